Namespace DisplayUnitTypes

    ''' <summary>
    ''' Base of every display unit type: its factor, default rounding and label.
    ''' </summary>
    Friend MustInherit Class cUnitTypeBase

        Friend MustOverride Function DisplayUnitType() As eDisplayUnitType

        Friend MustOverride Function ConversionFactor(ByVal inLengthFactor As Double, ByVal inForceFactor As Double, ByVal inTempFactor As Double) As Double

        Friend MustOverride Function DefaultNumberDecimalPlaces(ByVal inUnitSet As cUnitSet) As Integer

        Friend MustOverride Function DefaultZeroTolerance(ByVal inUnitSet As cUnitSet) As Double

        Friend MustOverride Function Name(ByVal lengthUnit As eLength, ByVal forceUnit As eForce, ByVal temperatureUnit As eTemperature, Optional ByVal lengthUnitSpecial As eLengthSpecial = eLengthSpecial.NotApplicable, Optional ByVal useSpecialUnitName As Boolean = True, Optional ByVal suppressUnitlessText As Boolean = False) As String

        Friend Overridable Function IsInternalUnitType() As Boolean
            Return False
        End Function

        Friend Overridable Function ShowsInToolTip() As Boolean
            Return False
        End Function

        Friend Overridable Function IsTextUnitType() As Boolean
            Return False
        End Function

        ''' <summary>
        ''' A text type gives back the text as given; any other type gives a Double, 0.0 when the
        ''' text is not numeric.
        ''' </summary>
        Friend Overridable Function GetValueFromString(ByVal inValueStr As String) As Object
            If IsTextUnitType() Then Return inValueStr
            Dim zValue As Double = 0.0
            If IsNumeric(inValueStr) Then
                zValue = CDbl(inValueStr)
            End If
            Return zValue
        End Function

        Friend Overridable Function DefaultNumberSignificantFigures(ByVal inUnitSet As cUnitSet) As Integer
            Return 4
        End Function

        ''' <summary>
        ''' 1/(10^(num decimal places)), so 2 places give 0.01.
        ''' </summary>
        Friend Shared Function GetDefaultZeroToleranceFromDecimalPlaces(ByVal inNumDecimalPlaces As Integer) As Double
            Return 1 / (10 ^ inNumDecimalPlaces)
        End Function

    End Class

End Namespace
