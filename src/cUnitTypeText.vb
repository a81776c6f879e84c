' Marks text values as both an internal unit type and a text unit type, with a neutral factor of 1
' and 0 decimal places. Its label is the helper's unitless text, or an empty string when the
' caller asks to suppress unitless text.
Namespace DisplayUnitTypes

    ''' <summary>
    ''' Calculation functions for text.
    ''' </summary>
    Friend Class cUnitTypeText
        Inherits cUnitTypeBase

        Friend Overrides Function DisplayUnitType() As eDisplayUnitType
            Return eDisplayUnitType.Text
        End Function

        Friend Overrides Function IsInternalUnitType() As Boolean
            Return True
        End Function

        ''' <summary>
        ''' A factor of 1 leaves values unchanged under any unit set.
        ''' </summary>
        Friend Overrides Function ConversionFactor(ByVal inLengthFactor As Double, ByVal inForceFactor As Double, ByVal inTempFactor As Double) As Double
            Return 1.0#
        End Function

        Friend Overrides Function DefaultNumberDecimalPlaces(ByVal inUnitSet As cUnitSet) As Integer
            Return 0
        End Function

        Friend Overrides Function DefaultZeroTolerance(ByVal inUnitSet As cUnitSet) As Double
            Return GetDefaultZeroToleranceFromDecimalPlaces(DefaultNumberDecimalPlaces(inUnitSet))
        End Function

        Friend Overrides Function IsTextUnitType() As Boolean
            Return True
        End Function

        Friend Overrides Function Name(lengthUnit As eLength, forceUnit As eForce, temperatureUnit As eTemperature, Optional lengthUnitSpecial As eLengthSpecial = eLengthSpecial.NotApplicable, Optional useSpecialUnitName As Boolean = True, Optional suppressUnitlessText As Boolean = False) As String
            ' The optional flag defaults to False, so callers that omit it get the unitless label.
            If (suppressUnitlessText = True) Then
                Return ""
            Else
                Return mUnitsNameHelper.Unitless
            End If
        End Function

    End Class

End Namespace
