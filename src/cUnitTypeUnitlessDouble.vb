' Describes unitless floating values as an internal unit type: no scaling, 6 decimal places
' whatever the unit set, and a zero tolerance derived from those places. The label is the helper's
' unitless text unless the caller suppresses it, in which case it is empty.
Namespace DisplayUnitTypes

    ''' <summary>
    ''' Calculation functions for values of Physical Type UnitlessDouble.
    ''' </summary>
    Friend Class cUnitTypeUnitlessDouble
        Inherits cUnitTypeBase

        Friend Overrides Function DisplayUnitType() As eDisplayUnitType
            Return eDisplayUnitType.UnitlessDouble
        End Function

        Friend Overrides Function IsInternalUnitType() As Boolean
            Return True
        End Function

        ''' <summary>
        ''' Neither length, force nor temperature factors apply to a unitless value.
        ''' </summary>
        Friend Overrides Function ConversionFactor(ByVal inLengthFactor As Double, ByVal inForceFactor As Double, ByVal inTempFactor As Double) As Double
            Return 1.0#
        End Function

        Friend Overrides Function DefaultNumberDecimalPlaces(ByVal inUnitSet As cUnitSet) As Integer
            ' Six places is more than the other unitless types here use, which is 0, 2 or 4.
            Return 6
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

    End Class

End Namespace
