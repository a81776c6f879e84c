' Describes a temperature change per unit time for display, labelled as the temperature unit name,
' a slash and the seconds name. It uses a fixed 4 decimal places and a zero tolerance derived from
' them. Unlike the temperature types above, it does not override ShowsInToolTip, so it keeps
' whatever the base class returns.
Namespace DisplayUnitTypes

    ''' <summary>
    ''' Calculation functions for a change in temperature over time.
    ''' </summary>
    Friend Class cUnitTypeTempOverTime
        Inherits cUnitTypeBase

        Friend Overrides Function DisplayUnitType() As eDisplayUnitType
            Return eDisplayUnitType.TempOverTime
        End Function

        ''' <summary>
        ''' Only the temperature factor applies; time is not scaled.
        ''' </summary>
        Friend Overrides Function ConversionFactor(ByVal inLengthFactor As Double, ByVal inForceFactor As Double, ByVal inTempFactor As Double) As Double
            Return inTempFactor
        End Function

        Friend Overrides Function DefaultNumberDecimalPlaces(ByVal inUnitSet As cUnitSet) As Integer
            Return 4
        End Function

        Friend Overrides Function DefaultZeroTolerance(ByVal inUnitSet As cUnitSet) As Double
            Return GetDefaultZeroToleranceFromDecimalPlaces(DefaultNumberDecimalPlaces(inUnitSet))
        End Function

        Friend Overrides Function Name(lengthUnit As eLength, forceUnit As eForce, temperatureUnit As eTemperature, Optional lengthUnitSpecial As eLengthSpecial = eLengthSpecial.NotApplicable, Optional useSpecialUnitName As Boolean = True, Optional suppressUnitlessText As Boolean = False) As String
            Return mUnitsNameHelper.Temp(temperatureUnit) & "/" & mUnitsNameHelper.Sec()
        End Function

    End Class

End Namespace
