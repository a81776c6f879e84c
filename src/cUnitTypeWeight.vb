' Describes weights as forces. Values scale with the force factor, precision is chosen from the
' force unit of the unit set, and the zero tolerance follows that precision. The label is the
' force unit's name, and the type shows in tool tips.
Namespace DisplayUnitTypes

    ''' <summary>
    ''' Calculation functions for a weight (a force).
    ''' </summary>
    Friend Class cUnitTypeWeight
        Inherits cUnitTypeBase

        Friend Overrides Function DisplayUnitType() As eDisplayUnitType
            Return eDisplayUnitType.Weight
        End Function

        Friend Overrides Function ShowsInToolTip() As Boolean
            Return True
        End Function

        Friend Overrides Function ConversionFactor(ByVal inLengthFactor As Double, ByVal inForceFactor As Double, ByVal inTempFactor As Double) As Double
            ' Length and temperature factors play no part, so a force factor of 2 gives 2.
            Return inForceFactor
        End Function

        Friend Overrides Function DefaultNumberDecimalPlaces(ByVal inUnitSet As cUnitSet) As Integer
            ' Precision depends on the force unit alone, so changing the set's length unit does
            ' not change it.
            Select Case inUnitSet.Force
                Case eForce.lb
                    Return 2
                Case eForce.kip
                    Return 4
                Case eForce.N
                    Return 2
                Case eForce.kN
                    Return 4
                Case eForce.kgf
                    Return 2
                Case eForce.tonf
                    Return 5
                Case Else
                    ' Unlisted force units fall back to 2 places.
                    Return 2
            End Select
        End Function

        Friend Overrides Function DefaultZeroTolerance(ByVal inUnitSet As cUnitSet) As Double
            Return GetDefaultZeroToleranceFromDecimalPlaces(DefaultNumberDecimalPlaces(inUnitSet))
        End Function

        Friend Overrides Function Name(lengthUnit As eLength, forceUnit As eForce, temperatureUnit As eTemperature, Optional lengthUnitSpecial As eLengthSpecial = eLengthSpecial.NotApplicable, Optional useSpecialUnitName As Boolean = True, Optional suppressUnitlessText As Boolean = False) As String
            Return mUnitsNameHelper.Force(forceUnit)
        End Function

    End Class

End Namespace
