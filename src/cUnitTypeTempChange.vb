' Describes temperature change values for display. They are shown in tool tips, labelled with the
' temperature unit's name, fixed at 3 decimal places, and given a zero tolerance derived from
' those places.
Namespace DisplayUnitTypes

    ''' <summary>
    ''' Calculation functions for a change in temperature.
    ''' </summary>
    Friend Class cUnitTypeTempChange
        Inherits cUnitTypeBase

        Friend Overrides Function DisplayUnitType() As eDisplayUnitType
            Return eDisplayUnitType.TempChange
        End Function

        Friend Overrides Function ShowsInToolTip() As Boolean
            Return True
        End Function

        ''' <summary>
        ''' A difference scales by the temperature factor alone, while the absolute temperature type
        ''' returns 1 here. Length and force factors are ignored.
        ''' </summary>
        Friend Overrides Function ConversionFactor(ByVal inLengthFactor As Double, ByVal inForceFactor As Double, ByVal inTempFactor As Double) As Double
            Return inTempFactor
        End Function

        Friend Overrides Function DefaultNumberDecimalPlaces(ByVal inUnitSet As cUnitSet) As Integer
            ' Fixed precision: the unit set is not consulted.
            Return 3
        End Function

        Friend Overrides Function DefaultZeroTolerance(ByVal inUnitSet As cUnitSet) As Double
            Return GetDefaultZeroToleranceFromDecimalPlaces(DefaultNumberDecimalPlaces(inUnitSet))
        End Function

        Friend Overrides Function Name(lengthUnit As eLength, forceUnit As eForce, temperatureUnit As eTemperature, Optional lengthUnitSpecial As eLengthSpecial = eLengthSpecial.NotApplicable, Optional useSpecialUnitName As Boolean = True, Optional suppressUnitlessText As Boolean = False) As String
            Return mUnitsNameHelper.Temp(temperatureUnit)
        End Function

    End Class

End Namespace
