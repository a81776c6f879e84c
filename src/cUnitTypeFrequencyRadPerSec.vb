' Defines a rotation-per-second frequency unit that reports itself as internal. Its factor is
' fixed at 1, so values never scale with the length, force or temperature units. It uses 4 decimal
' places regardless of the unit set, and the tolerance follows from that.
Namespace DisplayUnitTypes
Friend Class cUnitTypeFrequencyRadPerSec
  Inherits cUnitTypeBase

  Friend Overrides Function DisplayUnitType() As eDisplayUnitType
    Return eDisplayUnitType.FrequencyRadPerSec
  End Function

  Friend Overrides Function IsInternalUnitType() As Boolean
    Return True
  End Function

  Friend Overrides Function ConversionFactor(inLengthFactor As Double, inForceFactor As Double, inTempFactor As Double) As Double
    Return 1
  End Function

  Friend Overrides Function DefaultNumberDecimalPlaces(inUnitSet As cUnitSet) As Integer
    Return 4
  End Function

  Friend Overrides Function DefaultZeroTolerance(inUnitSet As cUnitSet) As Double
    Return GetDefaultZeroToleranceFromDecimalPlaces(DefaultNumberDecimalPlaces(inUnitSet))
  End Function

  Friend Overrides Function Name(lengthUnit As eLength, forceUnit As eForce, temperatureUnit As eTemperature,
        Optional lengthUnitSpecial As eLengthSpecial = eLengthSpecial.NotApplicable, Optional useSpecialUnitName As Boolean = True,
          Optional suppressUnitlessText As Boolean = False) As String

    ' The label joins the helper's rotation and seconds texts with a slash. None of the arguments
    ' affect it.
    Return mUnitsNameHelper.Rotation + "/" + mUnitsNameHelper.Sec
  End Function

End Class
End Namespace
