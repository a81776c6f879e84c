' Defines the length display unit and reports that it shows in tooltips. The factor is the length
' factor itself, the decimal count is chosen from the length unit, the tolerance is derived from
' that count, and the name comes from the name helper for the given length unit.
Namespace DisplayUnitTypes
Friend Class cUnitTypeLength
  Inherits cUnitTypeBase

  Friend Overrides Function DisplayUnitType() As eDisplayUnitType
    Return eDisplayUnitType.Length
  End Function

  Friend Overrides Function ShowsInToolTip() As Boolean
    Return True
  End Function

  Friend Overrides Function ConversionFactor(inLengthFactor As Double, inForceFactor As Double, inTempFactor As Double) As Double
    ' Force and temperature factors are ignored, so a length factor of 12 returns 12.
    Return inLengthFactor
  End Function

  Friend Overrides Function DefaultNumberDecimalPlaces(inUnitSet As cUnitSet) As Integer
    ' Decimal places by length unit: mm 1, micron and cm 3, inch 4, ft and m 5. Any other value
    ' gets 2. The force unit is not consulted.
    Select Case inUnitSet.Length
      Case eLength.inch
        Return 4
      Case eLength.ft
        Return 5
      Case eLength.micron
        Return 3
      Case eLength.mm
        Return 1
      Case eLength.cm
        Return 3
      Case eLength.m
        Return 5
      Case Else
        Return 2
    End Select
  End Function

  Friend Overrides Function DefaultZeroTolerance(inUnitSet As cUnitSet) As Double
    Return GetDefaultZeroToleranceFromDecimalPlaces(DefaultNumberDecimalPlaces(inUnitSet))
  End Function

  Friend Overrides Function Name(lengthUnit As eLength, forceUnit As eForce, temperatureUnit As eTemperature,
        Optional lengthUnitSpecial As eLengthSpecial = eLengthSpecial.NotApplicable, Optional useSpecialUnitName As Boolean = True,
          Optional suppressUnitlessText As Boolean = False) As String

    Return mUnitsNameHelper.Length(lengthUnit)
  End Function

End Class
End Namespace
