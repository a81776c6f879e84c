Namespace DisplayUnitTypes

    ''' <summary>
    ''' Unitless convergence tolerance. No unit set changes its value.
    ''' </summary>
    Friend Class cUnitTypeConvergenceTol
        Inherits cUnitTypeBase

        Friend Overrides Function DisplayUnitType() As eDisplayUnitType
            Return eDisplayUnitType.ConvergenceTol
        End Function

        Friend Overrides Function ConversionFactor(ByVal inLengthFactor As Double, ByVal inForceFactor As Double, ByVal inTempFactor As Double) As Double
            Return 1.0#
        End Function

        Friend Overrides Function DefaultNumberDecimalPlaces(ByVal inUnitSet As cUnitSet) As Integer
            Return 6
        End Function

        ''' <summary>
        ''' Fixed at 1e-12 rather than derived from the places, so that a tolerance such as 1E-08 is
        ''' not shown as 0.
        ''' </summary>
        Friend Overrides Function DefaultZeroTolerance(ByVal inUnitSet As cUnitSet) As Double
            Return 0.000000000001
        End Function

        Friend Overrides Function Name(ByVal lengthUnit As eLength, ByVal forceUnit As eForce, ByVal temperatureUnit As eTemperature, Optional ByVal lengthUnitSpecial As eLengthSpecial = eLengthSpecial.NotApplicable, Optional ByVal useSpecialUnitName As Boolean = True, Optional ByVal suppressUnitlessText As Boolean = False) As String
            If suppressUnitlessText Then
                Return ""
            Else
                Return mUnitsNameHelper.Unitless
            End If
        End Function

    End Class

End Namespace
