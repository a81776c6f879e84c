' Describes a dimensionless ratio. It is never scaled, shows 3 decimal places for every unit set,
' and is labelled with the unitless text unless the caller suppresses it.
Namespace DisplayUnitTypes

  Friend Class cUnitTypeDemandCapacityRatio
    Inherits cUnitTypeBase

    Friend Overrides Function DisplayUnitType() As eDisplayUnitType
      Return eDisplayUnitType.DemandCapacityRatio
    End Function

    Friend Overrides Function ConversionFactor(ByVal inLengthFactor As Double, ByVal inForceFactor As Double, ByVal inTempFactor As Double) As Double
      ' A constant 1 means a value reads the same in every unit set.
      Return 1
    End Function

    Friend Overrides Function DefaultNumberDecimalPlaces(ByVal inUnitSet As cUnitSet) As Integer
      Return 3
    End Function

    Friend Overrides Function DefaultZeroTolerance(ByVal inUnitSet As cUnitSet) As Double
      ' The tolerance comes from the fixed 3 places, so it is the same for every unit set.
      Return GetDefaultZeroToleranceFromDecimalPlaces(Me.DefaultNumberDecimalPlaces(inUnitSet))
    End Function

    Friend Overrides Function Name(ByVal lengthUnit As eLength, ByVal forceUnit As eForce, ByVal temperatureUnit As eTemperature, Optional ByVal lengthUnitSpecial As eLengthSpecial = eLengthSpecial.NotApplicable, Optional ByVal useSpecialUnitName As Boolean = True, Optional ByVal suppressUnitlessText As Boolean = False) As String
      ' Passing suppressUnitlessText as True returns an empty string, which lets callers leave the
      ' label out.
      If suppressUnitlessText Then
        Return ""
      Else
        Return mUnitsNameHelper.Unitless
      End If
    End Function

  End Class

End Namespace
