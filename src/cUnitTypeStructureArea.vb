' Supplies the conversion factor, display precision and label for structural area values as one
' override of cUnitTypeBase. Precision is chosen from the length unit of the given unit set. The
' zero tolerance is computed from that precision, so changing one table entry moves both. Values
' are flagged to appear in tool tips.
Namespace DisplayUnitTypes

    ''' <summary>
    ''' Calculation functions for a Structure Area.
    ''' </summary>
    Friend Class cUnitTypeStructureArea
        Inherits cUnitTypeBase

        Friend Overrides Function DisplayUnitType() As eDisplayUnitType
            Return eDisplayUnitType.StructureArea
        End Function

        Friend Overrides Function ShowsInToolTip() As Boolean
            Return True
        End Function

        ''' <summary>
        ''' Area scales with the square of length, so a length factor of 3 gives 9. The force and
        ''' temperature factors are ignored.
        ''' </summary>
        Friend Overrides Function ConversionFactor(ByVal inLengthFactor As Double, ByVal inForceFactor As Double, ByVal inTempFactor As Double) As Double
            Return Math.Pow(inLengthFactor, 2)
        End Function

        Friend Overrides Function DefaultNumberDecimalPlaces(ByVal inUnitSet As cUnitSet) As Integer
            Select Case inUnitSet.Length
                Case eLength.inch
                    Return 1
                Case eLength.ft
                    Return 2
                Case eLength.micron
                    Return 1
                Case eLength.mm
                    Return 1
                Case eLength.cm
                    Return 1
                Case eLength.m
                    Return 2
                ' Length units not listed above fall back to 2 decimal places.
                Case Else
                    Return 2
            End Select
        End Function

        Friend Overrides Function DefaultZeroTolerance(ByVal inUnitSet As cUnitSet) As Double
            Return GetDefaultZeroToleranceFromDecimalPlaces(DefaultNumberDecimalPlaces(inUnitSet))
        End Function

        Friend Overrides Function Name(lengthUnit As eLength, forceUnit As eForce, temperatureUnit As eTemperature, Optional lengthUnitSpecial As eLengthSpecial = eLengthSpecial.NotApplicable, Optional useSpecialUnitName As Boolean = True, Optional suppressUnitlessText As Boolean = False) As String
            Return mUnitsNameHelper.Length2(lengthUnit)
        End Function

    End Class

End Namespace
