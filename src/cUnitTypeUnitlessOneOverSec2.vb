' Describes per-second-squared values treated as unitless: an internal unit type with no scaling,
' a fixed 4 decimal places and a zero tolerance derived from them.
Namespace DisplayUnitTypes

    ''' <summary>
    ''' Calculation functions for a 1/Secs2 unit (dimensionless).
    ''' </summary>
    Friend Class cUnitTypeUnitlessOneOverSec2
        Inherits cUnitTypeBase

        Friend Overrides Function DisplayUnitType() As eDisplayUnitType
            Return eDisplayUnitType.UnitlessOneOverSec2
        End Function

        Friend Overrides Function IsInternalUnitType() As Boolean
            Return True
        End Function

        Friend Overrides Function ConversionFactor(ByVal inLengthFactor As Double, ByVal inForceFactor As Double, ByVal inTempFactor As Double) As Double
            ' A factor of 1 keeps values unscaled under every unit set.
            Return 1.0#
        End Function

        Friend Overrides Function DefaultNumberDecimalPlaces(ByVal inUnitSet As cUnitSet) As Integer
            Return 4
        End Function

        Friend Overrides Function DefaultZeroTolerance(ByVal inUnitSet As cUnitSet) As Double
            Return GetDefaultZeroToleranceFromDecimalPlaces(DefaultNumberDecimalPlaces(inUnitSet))
        End Function

        Friend Overrides Function Name(lengthUnit As eLength, forceUnit As eForce, temperatureUnit As eTemperature, Optional lengthUnitSpecial As eLengthSpecial = eLengthSpecial.NotApplicable, Optional useSpecialUnitName As Boolean = True, Optional suppressUnitlessText As Boolean = False) As String
            ' The label is 1/, then the seconds name, then a plain 2 appended as text, so a
            ' seconds name of s reads 1/s2. suppressUnitlessText is ignored.
            Return "1/" & mUnitsNameHelper.Sec() & "2"
        End Function

    End Class

End Namespace
