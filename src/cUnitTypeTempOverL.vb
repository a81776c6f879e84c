' Describes a temperature change per unit length for display. Its factor combines the temperature
' and length factors, its precision is chosen from the length unit, and its zero tolerance follows
' that precision. The label is built by the name helper from both the length unit and the
' temperature unit, and the type shows in tool tips.
Namespace DisplayUnitTypes

    ''' <summary>
    ''' Calculation functions for a temperature change divided by length.
    ''' </summary>
    Friend Class cUnitTypeTempOverL
        Inherits cUnitTypeBase

        Friend Overrides Function DisplayUnitType() As eDisplayUnitType
            Return eDisplayUnitType.TempOverL
        End Function

        Friend Overrides Function ShowsInToolTip() As Boolean
            Return True
        End Function

        ''' <summary>
        ''' Temperature factor divided by length factor, so 2 over 4 gives 0.5. The force factor is
        ''' ignored.
        ''' </summary>
        Friend Overrides Function ConversionFactor(ByVal inLengthFactor As Double, ByVal inForceFactor As Double, ByVal inTempFactor As Double) As Double
            Return inTempFactor / inLengthFactor
        End Function

        Friend Overrides Function DefaultNumberDecimalPlaces(ByVal inUnitSet As cUnitSet) As Integer
            Select Case inUnitSet.Length
                Case eLength.inch
                    Return 3
                Case eLength.ft
                    Return 2
                Case eLength.micron
                    Return 4
                Case eLength.mm
                    Return 4
                Case eLength.cm
                    Return 3
                Case eLength.m
                    Return 2
                ' Unlisted length units get 2 places.
                Case Else
                    Return 2
            End Select
        End Function

        Friend Overrides Function DefaultZeroTolerance(ByVal inUnitSet As cUnitSet) As Double
            Return GetDefaultZeroToleranceFromDecimalPlaces(DefaultNumberDecimalPlaces(inUnitSet))
        End Function

        Friend Overrides Function Name(lengthUnit As eLength, forceUnit As eForce, temperatureUnit As eTemperature, Optional lengthUnitSpecial As eLengthSpecial = eLengthSpecial.NotApplicable, Optional useSpecialUnitName As Boolean = True, Optional suppressUnitlessText As Boolean = False) As String
            Return mUnitsNameHelper.TempOverL(lengthUnit, temperatureUnit)
        End Function

    End Class

End Namespace
