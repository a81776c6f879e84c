' Defines an internal unit type labelled "km" whose values pass through unscaled. The factor is
' fixed at 1, the decimal count is fixed at 2, and the tolerance is derived from that count, so
' none of these depend on the unit set.
Namespace DisplayUnitTypes
Friend Class cUnitTypeKm
  Inherits cUnitTypeBase

  Friend Overrides Function DisplayUnitType() As eDisplayUnitType
    Return eDisplayUnitType.kM
  End Function

  Friend Overrides Function IsInternalUnitType() As Boolean
    Return True
  End Function

  Friend Overrides Function ConversionFactor(inLengthFactor As Double, inForceFactor As Double, inTempFactor As Double) As Double
    Return 1
  End Function

  Friend Overrides Function DefaultNumberDecimalPlaces(inUnitSet As cUnitSet) As Integer
    Return 2
  End Function

  Friend Overrides Function DefaultZeroTolerance(inUnitSet As cUnitSet) As Double
    Return GetDefaultZeroToleranceFromDecimalPlaces(DefaultNumberDecimalPlaces(inUnitSet))
  End Function

  Friend Overrides Function Name(lengthUnit As eLength, forceUnit As eForce, temperatureUnit As eTemperature,
        Optional lengthUnitSpecial As eLengthSpecial = eLengthSpecial.NotApplicable, Optional useSpecialUnitName As Boolean = True,
          Optional suppressUnitlessText As Boolean = False) As String

    ' The label is constant and ignores every argument, including the length unit of the active
    ' set.
    Return "km"
  End Function

End Class
End Namespace
