Namespace DisplayUnitTypes

    ''' <summary>
    ''' Calculation functions for a Rotational Acceleration.
    ''' </summary>
    Friend Class cUnitTypeAccelRot
        Inherits cUnitTypeBase

        Friend Overrides Function DisplayUnitType() As eDisplayUnitType
            Return eDisplayUnitType.AccelRot
        End Function

        ''' <summary>
        ''' Returns 1 for any factors, so a rotational acceleration keeps the same number in every
        ''' unit set; the rules tests expect 1.0 from ft and kip.
        ''' </summary>
        Friend Overrides Function ConversionFactor(ByVal inLengthFactor As Double, ByVal inForceFactor As Double, ByVal inTempFactor As Double) As Double
            Return 1.0#
        End Function

        Friend Overrides Function DefaultNumberDecimalPlaces(ByVal inUnitSet As cUnitSet) As Integer
            ' Three places for every unit set, as the rotational velocity.
            Return 3
        End Function

        ''' <summary>
        ''' Three places give 1/(10^3) = 0.001, so any smaller magnitude counts as zero.
        ''' </summary>
        Friend Overrides Function DefaultZeroTolerance(ByVal inUnitSet As cUnitSet) As Double
            Return GetDefaultZeroToleranceFromDecimalPlaces(DefaultNumberDecimalPlaces(inUnitSet))
        End Function

        ''' <summary>
        ''' Every unit argument is ignored, so the label is rotation over seconds with a trailing 2
        ''' in any unit set, rad/sec2 in the rules tests.
        ''' </summary>
        Friend Overrides Function Name(ByVal lengthUnit As eLength, ByVal forceUnit As eForce, ByVal temperatureUnit As eTemperature, Optional ByVal lengthUnitSpecial As eLengthSpecial = eLengthSpecial.NotApplicable, Optional ByVal useSpecialUnitName As Boolean = True, Optional ByVal suppressUnitlessText As Boolean = False) As String
            Return mUnitsNameHelper.Rotation() & "/" & mUnitsNameHelper.Sec() & "2"
        End Function

    End Class

End Namespace
