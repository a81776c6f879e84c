' Describes unitless whole-number values as an internal unit type with no scaling, 0 decimal
' places and the usual unitless or empty label. It also overrides parsing, so a string is read as
' an Integer but handed back as a boxed Double.
Namespace DisplayUnitTypes

    ''' <summary>
    ''' Calculation functions for values of Physical Type UnitlessInteger.
    ''' </summary>
    Friend Class cUnitTypeUnitlessInteger
        Inherits cUnitTypeBase

        Friend Overrides Function DisplayUnitType() As eDisplayUnitType
            Return eDisplayUnitType.UnitlessInteger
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

        Friend Overrides Function Name(lengthUnit As eLength, forceUnit As eForce, temperatureUnit As eTemperature, Optional lengthUnitSpecial As eLengthSpecial = eLengthSpecial.NotApplicable, Optional useSpecialUnitName As Boolean = True, Optional suppressUnitlessText As Boolean = False) As String
            If (suppressUnitlessText = True) Then
                Return ""
            Else
                Return mUnitsNameHelper.Unitless
            End If
        End Function

        ' We have an Integer data type we need to convert to a Double output type.
        Friend Overrides Function GetValueFromString(inValueStr As String) As Object
            ' Starts at 0.0, so non-numeric input, including an empty string, yields zero instead
            ' of an error.
            Dim zValue As Double = 0.0
            If IsNumeric(inValueStr) Then
                ' CInt rounds fractional text to the nearest even whole number at halves, so "2.5"
                ' becomes 2 and "3.5" becomes 4. Numeric text beyond the Integer range makes CInt
                ' throw OverflowException.
                zValue = CInt(inValueStr)
            End If
            Return zValue
        End Function

    End Class

End Namespace
