' Defines the cubed-length display unit. The factor is the length factor cubed, the decimal count
' is chosen from the length unit alone, the tolerance is derived from that count, and the name
' comes from the helper's cubed-length text.
Namespace DisplayUnitTypes
Friend Class cUnitTypeLength3
  Inherits cUnitTypeBase

  Friend Overrides Function DisplayUnitType() As eDisplayUnitType
    Return eDisplayUnitType.Length3
  End Function

  Friend Overrides Function ConversionFactor(inLengthFactor As Double, inForceFactor As Double, inTempFactor As Double) As Double
    ' For example, a length factor of 12 gives 1728. Force and temperature are ignored.
    Return inLengthFactor ^ 3
  End Function

  Friend Overrides Function DefaultNumberDecimalPlaces(inUnitSet As cUnitSet) As Integer
    ' Decimal places by length unit: mm and cm 1, inch and micron 2, ft and m 6. Anything else
    ' gets 2.
    Select Case inUnitSet.Length
      Case eLength.inch
        Return 2
      Case eLength.ft
        Return 6
      Case eLength.micron
        Return 2
      Case eLength.mm
        Return 1
      Case eLength.cm
        Return 1
      Case eLength.m
        Return 6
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

    Return mUnitsNameHelper.Length3(lengthUnit)
  End Function

End Class
End Namespace
