' Describes a rotation display unit that is shown in tooltips and never scaled. It always shows 6
' decimal places and uses a fixed zero tolerance rather than one derived from those places.
Namespace DisplayUnitTypes

  Friend Class cUnitTypeDisplRot
    Inherits cUnitTypeBase

    Friend Overrides Function DisplayUnitType() As eDisplayUnitType
      Return eDisplayUnitType.DisplRot
    End Function

    Friend Overrides Function ShowsInToolTip() As Boolean
      ' Overrides the base answer with True, so this type reports itself as shown in tooltips.
      Return True
    End Function

    Friend Overrides Function ConversionFactor(ByVal inLengthFactor As Double, ByVal inForceFactor As Double, ByVal inTempFactor As Double) As Double
      ' A constant 1: rotation values are the same under every length, force and temperature unit.
      Return 1
    End Function

    Friend Overrides Function DefaultNumberDecimalPlaces(ByVal inUnitSet As cUnitSet) As Integer
      Return 6
    End Function

    Friend Overrides Function DefaultZeroTolerance(ByVal inUnitSet As cUnitSet) As Double
      ' A fixed 1e-12, independent of both the unit set and the 6 decimal places above. Changing
      ' DefaultNumberDecimalPlaces will not change it.
      Return 0.000000000001
    End Function

    Friend Overrides Function Name(ByVal lengthUnit As eLength, ByVal forceUnit As eForce, ByVal temperatureUnit As eTemperature, Optional ByVal lengthUnitSpecial As eLengthSpecial = eLengthSpecial.NotApplicable, Optional ByVal useSpecialUnitName As Boolean = True, Optional ByVal suppressUnitlessText As Boolean = False) As String
      Return mUnitsNameHelper.Rotation
    End Function

  End Class

End Namespace
