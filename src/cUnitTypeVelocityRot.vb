' Describes rotational velocity, labelled as the helper's rotation name over its seconds name. It
' is shown with a fixed 3 decimal places and a zero tolerance derived from them. It does not
' override ShowsInToolTip, so it keeps the base-class behaviour.
Namespace DisplayUnitTypes

    ''' <summary>
    ''' Calculation functions for a Rotational Velocity.
    ''' </summary>
    Friend Class cUnitTypeVelocityRot
        Inherits cUnitTypeBase

        Friend Overrides Function DisplayUnitType() As eDisplayUnitType
            Return eDisplayUnitType.VelocityRot
        End Function

        Friend Overrides Function ConversionFactor(ByVal inLengthFactor As Double, ByVal inForceFactor As Double, ByVal inTempFactor As Double) As Double
            ' Rotation is not tied to the length, force or temperature factors, so the factor
            ' stays 1 under every unit set.
            Return 1.0#
        End Function

        Friend Overrides Function DefaultNumberDecimalPlaces(ByVal inUnitSet As cUnitSet) As Integer
            Return 3
        End Function

        Friend Overrides Function DefaultZeroTolerance(ByVal inUnitSet As cUnitSet) As Double
            Return GetDefaultZeroToleranceFromDecimalPlaces(DefaultNumberDecimalPlaces(inUnitSet))
        End Function

        Friend Overrides Function Name(lengthUnit As eLength, forceUnit As eForce, temperatureUnit As eTemperature, Optional lengthUnitSpecial As eLengthSpecial = eLengthSpecial.NotApplicable, Optional useSpecialUnitName As Boolean = True, Optional suppressUnitlessText As Boolean = False) As String
            Return mUnitsNameHelper.Rotation() & "/" & mUnitsNameHelper.Sec()
        End Function

    End Class

End Namespace
