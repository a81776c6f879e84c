' Defines an internal unit type labelled "ft" whose values are shown unscaled. The conversion
' factor is 1 whatever base factors are passed, the decimal count is fixed at 2, and the tolerance
' follows from that count.
Namespace DisplayUnitTypes
Friend Class cUnitTypeFt
  Inherits cUnitTypeBase

  Friend Overrides Function DisplayUnitType() As eDisplayUnitType
    Return eDisplayUnitType.ft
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

    ' The label is fixed text, so choosing a different length unit in the unit set does not change
    ' it.
    Return "ft"
  End Function

End Class
End Namespace
