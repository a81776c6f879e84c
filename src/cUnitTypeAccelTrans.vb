Namespace DisplayUnitTypes

    ''' <summary>
    ''' Calculation functions for a Translational Acceleration.
    ''' </summary>
    Friend Class cUnitTypeAccelTrans
        Inherits cUnitTypeBase

        Friend Overrides Function DisplayUnitType() As eDisplayUnitType
            Return eDisplayUnitType.AccelTrans
        End Function

        ''' <summary>
        ''' With base inches and a ft display, the length factor is 12, so 1 ft/sec2 becomes 12
        ''' in/sec2, as the rules tests expect.
        ''' </summary>
        Friend Overrides Function ConversionFactor(ByVal inLengthFactor As Double, ByVal inForceFactor As Double, ByVal inTempFactor As Double) As Double
            ' Only the length factor applies; the per-second-squared part is never scaled.
            Return inLengthFactor
        End Function

        ''' <summary>
        ''' A new cUnitTypeVelocityTrans is built on each call only to read its places, so any
        ''' change to velocity places changes acceleration rounding too.
        ''' </summary>
        Friend Overrides Function DefaultNumberDecimalPlaces(ByVal inUnitSet As cUnitSet) As Integer
            ' The same places as the translational velocity.
            Return New cUnitTypeVelocityTrans().DefaultNumberDecimalPlaces(inUnitSet)
        End Function

        ''' <summary>
        ''' The tolerance is 1/(10^places) of those borrowed places, for example 0.001 when the
        ''' velocity uses 3 places.
        ''' </summary>
        Friend Overrides Function DefaultZeroTolerance(ByVal inUnitSet As cUnitSet) As Double
            Return GetDefaultZeroToleranceFromDecimalPlaces(DefaultNumberDecimalPlaces(inUnitSet))
        End Function

        ''' <summary>
        ''' Only the length unit goes into the label, for example ft/sec2; the force and temperature
        ''' arguments are ignored.
        ''' </summary>
        Friend Overrides Function Name(ByVal lengthUnit As eLength, ByVal forceUnit As eForce, ByVal temperatureUnit As eTemperature, Optional ByVal lengthUnitSpecial As eLengthSpecial = eLengthSpecial.NotApplicable, Optional ByVal useSpecialUnitName As Boolean = True, Optional ByVal suppressUnitlessText As Boolean = False) As String
            Return mUnitsNameHelper.Length(lengthUnit) & "/" & mUnitsNameHelper.Sec() & "2"
        End Function

    End Class

End Namespace
