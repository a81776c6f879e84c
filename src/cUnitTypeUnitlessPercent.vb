' Describes percentages as an internal unit type with the fixed label %, 2 decimal places, and a
' zero tolerance derived from those places.
Namespace DisplayUnitTypes

    ''' <summary>
    ''' Calculation functions for a percent unit (dimensionless).
    ''' </summary>
    Friend Class cUnitTypeUnitlessPercent
        Inherits cUnitTypeBase

        Friend Overrides Function DisplayUnitType() As eDisplayUnitType
            Return eDisplayUnitType.UnitlessPercent
        End Function

        Friend Overrides Function IsInternalUnitType() As Boolean
            Return True
        End Function

        Friend Overrides Function ConversionFactor(ByVal inLengthFactor As Double, ByVal inForceFactor As Double, ByVal inTempFactor As Double) As Double
            ' 0.01 is the ratio between a percent and a fraction, so 25 percent corresponds to
            ' 0.25. This is the only unitless type in this group whose factor is not 1, and it
            ' ignores all three inputs.
            Return 0.01
        End Function

        Friend Overrides Function DefaultNumberDecimalPlaces(ByVal inUnitSet As cUnitSet) As Integer
            Return 2
        End Function

        Friend Overrides Function DefaultZeroTolerance(ByVal inUnitSet As cUnitSet) As Double
            Return GetDefaultZeroToleranceFromDecimalPlaces(DefaultNumberDecimalPlaces(inUnitSet))
        End Function

        Friend Overrides Function Name(lengthUnit As eLength, forceUnit As eForce, temperatureUnit As eTemperature, Optional lengthUnitSpecial As eLengthSpecial = eLengthSpecial.NotApplicable, Optional useSpecialUnitName As Boolean = True, Optional suppressUnitlessText As Boolean = False) As String
            Return "%"
        End Function

    End Class

End Namespace
