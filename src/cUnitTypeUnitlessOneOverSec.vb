' Describes per-second values treated as unitless: an internal unit type with no scaling, a fixed
' 4 decimal places and a zero tolerance derived from them. The label is built as 1/ followed by
' the helper's seconds name.
Namespace DisplayUnitTypes

    ''' <summary>
    ''' Calculation functions for a 1/Secs unit (dimensionless).
    ''' </summary>
    Friend Class cUnitTypeUnitlessOneOverSec
        Inherits cUnitTypeBase

        Friend Overrides Function DisplayUnitType() As eDisplayUnitType
            Return eDisplayUnitType.UnitlessOneOverSec
        End Function

        Friend Overrides Function IsInternalUnitType() As Boolean
            Return True
        End Function

        ''' <summary>
        ''' Time has no factor in this signature, so the value is not rescaled under any unit set.
        ''' </summary>
        Friend Overrides Function ConversionFactor(ByVal inLengthFactor As Double, ByVal inForceFactor As Double, ByVal inTempFactor As Double) As Double
            Return 1.0#
        End Function

        Friend Overrides Function DefaultNumberDecimalPlaces(ByVal inUnitSet As cUnitSet) As Integer
            Return 4
        End Function

        Friend Overrides Function DefaultZeroTolerance(ByVal inUnitSet As cUnitSet) As Double
            Return GetDefaultZeroToleranceFromDecimalPlaces(DefaultNumberDecimalPlaces(inUnitSet))
        End Function

        Friend Overrides Function Name(lengthUnit As eLength, forceUnit As eForce, temperatureUnit As eTemperature, Optional lengthUnitSpecial As eLengthSpecial = eLengthSpecial.NotApplicable, Optional useSpecialUnitName As Boolean = True, Optional suppressUnitlessText As Boolean = False) As String
            ' Unlike the plain unitless types, this label is returned even when
            ' suppressUnitlessText is True.
            Return "1/" & mUnitsNameHelper.Sec()
        End Function

    End Class

End Namespace
