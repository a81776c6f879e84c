' Defines the force-per-length display unit and reports that it shows in tooltips.
' ConversionFactor divides the force factor by the length factor. DefaultNumberDecimalPlaces picks
' a count from the force and length units, and DefaultZeroTolerance turns that count into a
' tolerance through the base-class helper. Name hands the caller's units and special-name flag to
' the name helper.
Namespace DisplayUnitTypes
Friend Class cUnitTypeFOverL
  Inherits cUnitTypeBase

  Friend Overrides Function DisplayUnitType() As eDisplayUnitType
    Return eDisplayUnitType.FOverL
  End Function

  Friend Overrides Function ShowsInToolTip() As Boolean
    Return True
  End Function

  Friend Overrides Function ConversionFactor(inLengthFactor As Double, inForceFactor As Double, inTempFactor As Double) As Double
    ' Only the ratio of the force and length factors matters, so the temperature factor is
    ' ignored. For example, force 1000 and length 12 give about 83.33.
    Return inForceFactor / inLengthFactor
  End Function

  Friend Overrides Function DefaultNumberDecimalPlaces(inUnitSet As cUnitSet) As Integer
    ' lb, N and kgf share a table: inch 2, ft 2, micron 3, mm 3, cm 2, m 2. kip, kN and tonf share
    ' another that is one place higher for each length: 4, 3, 5, 5, 4, 3. An unlisted force or
    ' length returns 2, so tonf with micron gives 5.
    Select Case inUnitSet.Force
      Case eForce.lb
        Select Case inUnitSet.Length
          Case eLength.inch
            Return 2
          Case eLength.ft
            Return 2
          Case eLength.micron
            Return 3
          Case eLength.mm
            Return 3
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
            Return 4
          Case eLength.ft
            Return 3
          Case eLength.micron
            Return 5
          Case eLength.mm
            Return 5
          Case eLength.cm
            Return 4
          Case eLength.m
            Return 3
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
            Return 3
          Case eLength.mm
            Return 3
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
            Return 4
          Case eLength.ft
            Return 3
          Case eLength.micron
            Return 5
          Case eLength.mm
            Return 5
          Case eLength.cm
            Return 4
          Case eLength.m
            Return 3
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
            Return 3
          Case eLength.mm
            Return 3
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
            Return 4
          Case eLength.ft
            Return 3
          Case eLength.micron
            Return 5
          Case eLength.mm
            Return 5
          Case eLength.cm
            Return 4
          Case eLength.m
            Return 3
          Case Else
            Return 2
        End Select
      Case Else
        Return 2
    End Select
  End Function

  Friend Overrides Function DefaultZeroTolerance(inUnitSet As cUnitSet) As Double
    ' Because the tolerance is derived from the decimal count, the two change together whenever
    ' the table above is edited.
    Return GetDefaultZeroToleranceFromDecimalPlaces(DefaultNumberDecimalPlaces(inUnitSet))
  End Function

  Friend Overrides Function Name(lengthUnit As eLength, forceUnit As eForce, temperatureUnit As eTemperature,
        Optional lengthUnitSpecial As eLengthSpecial = eLengthSpecial.NotApplicable, Optional useSpecialUnitName As Boolean = True,
          Optional suppressUnitlessText As Boolean = False) As String

    ' Unlike the energy-per-temperature unit, this passes the caller's useSpecialUnitName through
    ' unchanged. The temperature unit and the other optional arguments are unused.
    Return mUnitsNameHelper.FOverL(lengthUnit, forceUnit, useSpecialUnitName)
  End Function

End Class
End Namespace
