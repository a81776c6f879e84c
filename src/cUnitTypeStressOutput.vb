' Describes stress for output, shown in tooltips. It uses the same force-over-squared-length
' factor, decimal-place table, derived zero tolerance and name as the input-stress type; only the
' reported unit-type value differs. Keeping the two aligned means editing both files together.
Namespace DisplayUnitTypes
Friend Class cUnitTypeStressOutput
  Inherits cUnitTypeBase

  Friend Overrides Function DisplayUnitType() As eDisplayUnitType
    Return eDisplayUnitType.StressOutput
  End Function

  Friend Overrides Function ShowsInToolTip() As Boolean
    Return True
  End Function

  Friend Overrides Function ConversionFactor(ByVal inLengthFactor As Double, ByVal inForceFactor As Double, ByVal inTempFactor As Double) As Double

    ' Example: a force factor of 4 and a length factor of 2 give 4 / 4 = 1. A zero length factor
    ' gives Infinity rather than an exception.
    Return inForceFactor / (inLengthFactor ^ 2)

  End Function

  Friend Overrides Function DefaultNumberDecimalPlaces(ByVal inUnitSet As cUnitSet) As Integer

    ' lb, N and kgf return 2 for every length. kip, kN and tonf share a table: 4 for micron and
    ' mm, 3 for inch and cm, and 2 for ft and m. Any unlisted force or length falls to 2.
    Select Case inUnitSet.Force
      Case eForce.lb
        Select Case inUnitSet.Length
          Case eLength.inch
            Return 2
          Case eLength.ft
            Return 2
          Case eLength.micron
            Return 2
          Case eLength.mm
            Return 2
          Case eLength.cm
            Return 2
          Case eLength.m
            Return 2
          Case Else
            Return 2
        End Select
      Case eForce.kip
        Select Case inUnitSet.Length
          Case eLength.inch
            Return 3
          Case eLength.ft
            Return 2
          Case eLength.micron
            Return 4
          Case eLength.mm
            Return 4
          Case eLength.cm
            Return 3
          Case eLength.m
            Return 2
          Case Else
            Return 2
        End Select
      Case eForce.N
        Select Case inUnitSet.Length
          Case eLength.inch
            Return 2
          Case eLength.ft
            Return 2
          Case eLength.micron
            Return 2
          Case eLength.mm
            Return 2
          Case eLength.cm
            Return 2
          Case eLength.m
            Return 2
          Case Else
            Return 2
        End Select
      Case eForce.kN
        Select Case inUnitSet.Length
          Case eLength.inch
            Return 3
          Case eLength.ft
            Return 2
          Case eLength.micron
            Return 4
          Case eLength.mm
            Return 4
          Case eLength.cm
            Return 3
          Case eLength.m
            Return 2
          Case Else
            Return 2
        End Select
      Case eForce.kgf
        Select Case inUnitSet.Length
          Case eLength.inch
            Return 2
          Case eLength.ft
            Return 2
          Case eLength.micron
            Return 2
          Case eLength.mm
            Return 2
          Case eLength.cm
            Return 2
          Case eLength.m
            Return 2
          Case Else
            Return 2
        End Select
      Case eForce.tonf
        Select Case inUnitSet.Length
          Case eLength.inch
            Return 3
          Case eLength.ft
            Return 2
          Case eLength.micron
            Return 4
          Case eLength.mm
            Return 4
          Case eLength.cm
            Return 3
          Case eLength.m
            Return 2
          Case Else
            Return 2
        End Select
      Case Else
        Return 2
    End Select

  End Function

  Friend Overrides Function DefaultZeroTolerance(ByVal inUnitSet As cUnitSet) As Double

    ' Derived from the table above, so both defaults change together.
    Return GetDefaultZeroToleranceFromDecimalPlaces(DefaultNumberDecimalPlaces(inUnitSet))

  End Function

  Friend Overrides Function Name(ByVal lengthUnit As eLength, ByVal forceUnit As eForce, ByVal temperatureUnit As eTemperature, Optional ByVal lengthUnitSpecial As eLengthSpecial = eLengthSpecial.NotApplicable, Optional ByVal useSpecialUnitName As Boolean = True, Optional ByVal suppressUnitlessText As Boolean = False) As String
    ' Forwards the caller's useSpecialUnitName to the helper; the temperature and special-length
    ' parameters are ignored.
    Return mUnitsNameHelper.FOverL2(lengthUnit, forceUnit, useSpecialUnitName)
  End Function

End Class
End Namespace
