' Describes translational velocity for display and tool tips. Values scale with the length factor,
' precision is chosen from the length unit, and the zero tolerance follows that precision. The
' label is the length unit name over the seconds name.
Namespace DisplayUnitTypes

    ''' <summary>
    ''' Calculation functions for a Translational Velocity.
    ''' </summary>
    Friend Class cUnitTypeVelocityTrans
        Inherits cUnitTypeBase

        Friend Overrides Function DisplayUnitType() As eDisplayUnitType
            Return eDisplayUnitType.VelocityTrans
        End Function

        Friend Overrides Function ShowsInToolTip() As Boolean
            Return True
        End Function

        Friend Overrides Function ConversionFactor(ByVal inLengthFactor As Double, ByVal inForceFactor As Double, ByVal inTempFactor As Double) As Double
            ' Only the length part converts and seconds carry no factor, so a length factor of 3
            ' gives a factor of 3.
            Return inLengthFactor
        End Function

        Friend Overrides Function DefaultNumberDecimalPlaces(ByVal inUnitSet As cUnitSet) As Integer
            Select Case inUnitSet.Length
                Case eLength.inch
                    Return 2
                Case eLength.ft
                    Return 3
                Case eLength.micron
                    Return 2
                Case eLength.mm
                    Return 2
                Case eLength.cm
                    Return 2
                Case eLength.m
                    Return 3
                Case Else
                    ' Length units outside the listed six fall back to 2 places, the same as inch,
                    ' micron, mm and cm.
                    Return 2
            End Select
        End Function

        Friend Overrides Function DefaultZeroTolerance(ByVal inUnitSet As cUnitSet) As Double
            Return GetDefaultZeroToleranceFromDecimalPlaces(DefaultNumberDecimalPlaces(inUnitSet))
        End Function

        Friend Overrides Function Name(lengthUnit As eLength, forceUnit As eForce, temperatureUnit As eTemperature, Optional lengthUnitSpecial As eLengthSpecial = eLengthSpecial.NotApplicable, Optional useSpecialUnitName As Boolean = True, Optional suppressUnitlessText As Boolean = False) As String
            ' The label uses plain length, not squared length, matching the first-power factor
            ' above.
            Return mUnitsNameHelper.Length(lengthUnit) & "/" & mUnitsNameHelper.Sec()
        End Function

    End Class

End Namespace
