' Describes absolute temperature values for display. They are shown in tool tips, use the
' temperature unit's name as their label, and default to 3 decimal places whatever the unit set.
' The zero tolerance is derived from those 3 places through the base-class helper.
Namespace DisplayUnitTypes

    ''' <summary>
    ''' Calculation functions for an absolute temperature.
    ''' </summary>
    Friend Class cUnitTypeTempAbsolute
        Inherits cUnitTypeBase

        Friend Overrides Function DisplayUnitType() As eDisplayUnitType
            Return eDisplayUnitType.TempAbsolute
        End Function

        Friend Overrides Function ShowsInToolTip() As Boolean
            Return True
        End Function

        ''' <summary>
        ''' Returns 1 regardless of the length, force and temperature factors, so no scaling factor
        ''' is applied here even when the temperature unit changes.
        ''' </summary>
        Friend Overrides Function ConversionFactor(ByVal inLengthFactor As Double, ByVal inForceFactor As Double, ByVal inTempFactor As Double) As Double
            Return 1.0#
        End Function

        Friend Overrides Function DefaultNumberDecimalPlaces(ByVal inUnitSet As cUnitSet) As Integer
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
