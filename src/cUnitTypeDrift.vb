' Describes a dimensionless drift value. It is never scaled, shows 6 decimal places for every unit
' set, and is labelled with the unitless text or an empty string.
Namespace DisplayUnitTypes

  Friend Class cUnitTypeDrift
    Inherits cUnitTypeBase

    Friend Overrides Function DisplayUnitType() As eDisplayUnitType
      Return eDisplayUnitType.Drift
    End Function

    Friend Overrides Function ConversionFactor(ByVal inLengthFactor As Double, ByVal inForceFactor As Double, ByVal inTempFactor As Double) As Double
      Return 1
    End Function

    Friend Overrides Function DefaultNumberDecimalPlaces(ByVal inUnitSet As cUnitSet) As Integer
      ' Six places for every unit set; DefaultZeroTolerance below is derived from this number.
      Return 6
    End Function

    Friend Overrides Function DefaultZeroTolerance(ByVal inUnitSet As cUnitSet) As Double
      Return GetDefaultZeroToleranceFromDecimalPlaces(Me.DefaultNumberDecimalPlaces(inUnitSet))
    End Function

    Friend Overrides Function Name(ByVal lengthUnit As eLength, ByVal forceUnit As eForce, ByVal temperatureUnit As eTemperature, Optional ByVal lengthUnitSpecial As eLengthSpecial = eLengthSpecial.NotApplicable, Optional ByVal useSpecialUnitName As Boolean = True, Optional ByVal suppressUnitlessText As Boolean = False) As String
      ' When suppressUnitlessText is True the label is empty; otherwise the unitless name is
      ' returned, whatever units are passed.
      If suppressUnitlessText Then
        Return ""
      Else
        Return mUnitsNameHelper.Unitless
      End If
    End Function

  End Class

End Namespace
