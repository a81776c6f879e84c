' Defines the force-per-squared-length display unit and reports that it shows in tooltips.
' ConversionFactor divides the force factor by the squared length factor.
' DefaultNumberDecimalPlaces picks a count from the force and length units, and
' DefaultZeroTolerance derives its tolerance from that count. Name hands the caller's units and
' special-name flag to the name helper.
Namespace DisplayUnitTypes
Friend Class cUnitTypeFOverL2
  Inherits cUnitTypeBase

  Friend Overrides Function DisplayUnitType() As eDisplayUnitType
    Return eDisplayUnitType.FOverL2
  End Function

  Friend Overrides Function ShowsInToolTip() As Boolean
    Return True
  End Function

  Friend Overrides Function ConversionFactor(inLengthFactor As Double, inForceFactor As Double, inTempFactor As Double) As Double
    ' ^ binds tighter than /, so this is force / length². For example, force 1000 and length 12
    ' give 1000 / 144 ≈ 6.94. Temperature plays no part.
    Return inForceFactor / inLengthFactor ^ 2
  End Function

  Friend Overrides Function DefaultNumberDecimalPlaces(inUnitSet As cUnitSet) As Integer
    ' lb, N and kgf share a table: inch 3, ft 2, micron 4, mm 4, cm 3, m 2. kip, kN and tonf use
    ' inch 5, ft 3, micron 6, mm 6, cm 5, m 3. Anything unlisted returns 2, so kip with cm gives
    ' 5.
    Select Case inUnitSet.Force
      Case eForce.lb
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
      Case eForce.kip
        Select Case inUnitSet.Length
          Case eLength.inch
            Return 5
          Case eLength.ft
            Return 3
          Case eLength.micron
            Return 6
          Case eLength.mm
            Return 6
          Case eLength.cm
            Return 5
          Case eLength.m
            Return 3
          Case Else
            Return 2
        End Select
      Case eForce.N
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
      Case eForce.kN
        Select Case inUnitSet.Length
          Case eLength.inch
            Return 5
          Case eLength.ft
            Return 3
          Case eLength.micron
            Return 6
          Case eLength.mm
            Return 6
          Case eLength.cm
            Return 5
          Case eLength.m
            Return 3
          Case Else
            Return 2
        End Select
      Case eForce.kgf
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
      Case eForce.tonf
        Select Case inUnitSet.Length
          Case eLength.inch
            Return 5
          Case eLength.ft
            Return 3
          Case eLength.micron
            Return 6
          Case eLength.mm
            Return 6
          Case eLength.cm
            Return 5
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
    ' The tolerance follows the decimal count chosen above, so it varies with both the force and
    ' the length unit.
    Return GetDefaultZeroToleranceFromDecimalPlaces(DefaultNumberDecimalPlaces(inUnitSet))
  End Function

  Friend Overrides Function Name(lengthUnit As eLength, forceUnit As eForce, temperatureUnit As eTemperature,
        Optional lengthUnitSpecial As eLengthSpecial = eLengthSpecial.NotApplicable, Optional useSpecialUnitName As Boolean = True,
          Optional suppressUnitlessText As Boolean = False) As String

    ' The caller's useSpecialUnitName is passed through here. The temperature unit and the
    ' remaining optional arguments are ignored.
    Return mUnitsNameHelper.FOverL2(lengthUnit, forceUnit, useSpecialUnitName)
  End Function

End Class
End Namespace
