' Describes yes/no text values as an internal, text unit type with a factor of 1, 0 decimal places
' and a zero tolerance derived from those places. It differs from the plain text type only in its
' identifier and its label.
Namespace DisplayUnitTypes

    ''' <summary>
    ''' Calculation functions for text.
    ''' </summary>
    Friend Class cUnitTypeTextYesNo
        Inherits cUnitTypeBase

        Friend Overrides Function DisplayUnitType() As eDisplayUnitType
            Return eDisplayUnitType.TextYesNo
        End Function

        Friend Overrides Function IsInternalUnitType() As Boolean
            Return True
        End Function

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

        ''' <summary>
        ''' Returns the literal Yes/No label rather than a helper-supplied name, so the label does
        ''' not change with the unit set. The suppress flag, False by default, swaps it for an empty
        ''' string.
        ''' </summary>
        Friend Overrides Function Name(lengthUnit As eLength, forceUnit As eForce, temperatureUnit As eTemperature, Optional lengthUnitSpecial As eLengthSpecial = eLengthSpecial.NotApplicable, Optional useSpecialUnitName As Boolean = True, Optional suppressUnitlessText As Boolean = False) As String
            If (suppressUnitlessText = True) Then
                Return ""
            Else
                Return "Yes/No"
            End If

        End Function

    End Class

End Namespace
