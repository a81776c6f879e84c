' Defines the frequency display unit, which shows in tooltips and does not change with the length,
' force or temperature units. The factor is fixed at 1, the decimal count at 3, and the name comes
' from the helper's frequency text.
Namespace DisplayUnitTypes
Friend Class cUnitTypeFrequency
  Inherits cUnitTypeBase

  Friend Overrides Function DisplayUnitType() As eDisplayUnitType
    Return eDisplayUnitType.Frequency
  End Function

  Friend Overrides Function ShowsInToolTip() As Boolean
    Return True
  End Function

  Friend Overrides Function ConversionFactor(inLengthFactor As Double, inForceFactor As Double, inTempFactor As Double) As Double
    Return 1
  End Function

  Friend Overrides Function DefaultNumberDecimalPlaces(inUnitSet As cUnitSet) As Integer
    Return 3
  End Function

  Friend Overrides Function DefaultZeroTolerance(inUnitSet As cUnitSet) As Double
    ' With the count fixed at 3, this tolerance is identical for every unit set.
    Return GetDefaultZeroToleranceFromDecimalPlaces(DefaultNumberDecimalPlaces(inUnitSet))
  End Function

  Friend Overrides Function Name(lengthUnit As eLength, forceUnit As eForce, temperatureUnit As eTemperature,
        Optional lengthUnitSpecial As eLengthSpecial = eLengthSpecial.NotApplicable, Optional useSpecialUnitName As Boolean = True,
          Optional suppressUnitlessText As Boolean = False) As String

    Return mUnitsNameHelper.Frequency
  End Function

End Class
End Namespace
