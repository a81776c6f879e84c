' Describes thermal coefficients, per-degree quantities that are shown in tool tips. The factor
' and the label are both the reciprocal of the temperature ones. Precision is a fixed 8 places,
' with a zero tolerance derived from it.
Namespace DisplayUnitTypes

    ''' <summary>
    ''' Calculation functions for a Thermal Coefficient.
    ''' </summary>
    Friend Class cUnitTypeThermCoeff
        Inherits cUnitTypeBase

        Friend Overrides Function DisplayUnitType() As eDisplayUnitType
            Return eDisplayUnitType.ThermCoeff
        End Function

        Friend Overrides Function ShowsInToolTip() As Boolean
            Return True
        End Function

        Friend Overrides Function ConversionFactor(ByVal inLengthFactor As Double, ByVal inForceFactor As Double, ByVal inTempFactor As Double) As Double
            ' Per-degree values scale inversely with temperature, so a temperature factor of 2
            ' gives 0.5. A factor of 0 would give positive infinity under Double division.
            Return 1.0# / inTempFactor
        End Function

        Friend Overrides Function DefaultNumberDecimalPlaces(ByVal inUnitSet As cUnitSet) As Integer
            Return 8
        End Function

        Friend Overrides Function DefaultZeroTolerance(ByVal inUnitSet As cUnitSet) As Double
            Return GetDefaultZeroToleranceFromDecimalPlaces(DefaultNumberDecimalPlaces(inUnitSet))
        End Function

        Friend Overrides Function Name(lengthUnit As eLength, forceUnit As eForce, temperatureUnit As eTemperature, Optional lengthUnitSpecial As eLengthSpecial = eLengthSpecial.NotApplicable, Optional useSpecialUnitName As Boolean = True, Optional suppressUnitlessText As Boolean = False) As String
            Return "1/" & mUnitsNameHelper.Temp(temperatureUnit)
        End Function

    End Class

End Namespace
