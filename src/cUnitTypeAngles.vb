Namespace DisplayUnitTypes

    ''' <summary>
    ''' Angles in degrees. No unit set changes their value or their 3 decimal places.
    ''' </summary>
    Friend Class cUnitTypeAngles
        Inherits cUnitTypeBase

        Friend Overrides Function DisplayUnitType() As eDisplayUnitType
            Return eDisplayUnitType.Angles
        End Function

        ''' <summary>
        ''' A factor of 1 lets degree values pass through every conversion unchanged, and the rules
        ''' tests expect 1.0 for ft and kip.
        ''' </summary>
        Friend Overrides Function ConversionFactor(ByVal inLengthFactor As Double, ByVal inForceFactor As Double, ByVal inTempFactor As Double) As Double
            Return 1.0#
        End Function

        ''' <summary>
        ''' The unit set is ignored because degrees are never rescaled.
        ''' </summary>
        Friend Overrides Function DefaultNumberDecimalPlaces(ByVal inUnitSet As cUnitSet) As Integer
            Return 3
        End Function

        ''' <summary>
        ''' The fixed 3 places give 1/(10^3) = 0.001, and any smaller angle counts as zero.
        ''' </summary>
        Friend Overrides Function DefaultZeroTolerance(ByVal inUnitSet As cUnitSet) As Double
            Return GetDefaultZeroToleranceFromDecimalPlaces(DefaultNumberDecimalPlaces(inUnitSet))
        End Function

        ''' <summary>
        ''' No unit argument is used, so the label reads deg in every unit set.
        ''' </summary>
        Friend Overrides Function Name(ByVal lengthUnit As eLength, ByVal forceUnit As eForce, ByVal temperatureUnit As eTemperature, Optional ByVal lengthUnitSpecial As eLengthSpecial = eLengthSpecial.NotApplicable, Optional ByVal useSpecialUnitName As Boolean = True, Optional ByVal suppressUnitlessText As Boolean = False) As String
            Return mUnitsNameHelper.Angle()
        End Function

    End Class

End Namespace
