' Describes a dimensionless damping ratio. Values are never scaled and always show 4 decimal
' places, and the label is either the unitless text or an empty string.
Namespace DisplayUnitTypes

  Friend Class cUnitTypeDampRatio
    Inherits cUnitTypeBase

    Friend Overrides Function DisplayUnitType() As eDisplayUnitType
      Return eDisplayUnitType.DampRatio
    End Function

    Friend Overrides Function ConversionFactor(ByVal inLengthFactor As Double, ByVal inForceFactor As Double, ByVal inTempFactor As Double) As Double
      ' A constant 1 leaves values unchanged for every unit set.
      Return 1
    End Function

    Friend Overrides Function DefaultNumberDecimalPlaces(ByVal inUnitSet As cUnitSet) As Integer
      ' Four places for every unit set; DefaultZeroTolerance below is derived from this fixed
      ' number.
      Return 4
    End Function

    Friend Overrides Function DefaultZeroTolerance(ByVal inUnitSet As cUnitSet) As Double
      Return GetDefaultZeroToleranceFromDecimalPlaces(Me.DefaultNumberDecimalPlaces(inUnitSet))
    End Function

    Friend Overrides Function Name(ByVal lengthUnit As eLength, ByVal forceUnit As eForce, ByVal temperatureUnit As eTemperature, Optional ByVal lengthUnitSpecial As eLengthSpecial = eLengthSpecial.NotApplicable, Optional ByVal useSpecialUnitName As Boolean = True, Optional ByVal suppressUnitlessText As Boolean = False) As String
      ' When suppressUnitlessText is True, the result is an empty string instead of the unitless
      ' label. The unit arguments are ignored either way.
      If suppressUnitlessText Then
        Return ""
      Else
        Return mUnitsNameHelper.Unitless
      End If
    End Function

  End Class

End Namespace
