' Describes a display unit that stays the same under every unit set. The conversion factor is
' always 1, the name is a constant label, and a fixed 3 decimal places also sets the zero
' tolerance through the base-class helper.
Namespace DisplayUnitTypes
Friend Class cUnitTypeRpm
  Inherits cUnitTypeBase

  Friend Overrides Function DisplayUnitType() As eDisplayUnitType
    Return eDisplayUnitType.rpm
  End Function

  Friend Overrides Function IsInternalUnitType() As Boolean
    Return True
  End Function

  ''' <summary>
  ''' All three factors are ignored, so values pass through unchanged whatever length, force or
  ''' temperature units are active.
  ''' </summary>
  Friend Overrides Function ConversionFactor(ByVal inLengthFactor As Double, ByVal inForceFactor As Double, ByVal inTempFactor As Double) As Double

    Return 1

  End Function

  Friend Overrides Function DefaultNumberDecimalPlaces(ByVal inUnitSet As cUnitSet) As Integer
    Return 3
  End Function

  Friend Overrides Function DefaultZeroTolerance(ByVal inUnitSet As cUnitSet) As Double

    Return GetDefaultZeroToleranceFromDecimalPlaces(DefaultNumberDecimalPlaces(inUnitSet))

  End Function

  Friend Overrides Function Name(ByVal lengthUnit As eLength, ByVal forceUnit As eForce, ByVal temperatureUnit As eTemperature, Optional ByVal lengthUnitSpecial As eLengthSpecial = eLengthSpecial.NotApplicable, Optional ByVal useSpecialUnitName As Boolean = True, Optional ByVal suppressUnitlessText As Boolean = False) As String
    Return "RPM"
  End Function

End Class
End Namespace
