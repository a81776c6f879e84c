' Describes strain as a length-over-length ratio, so it does not change with the unit set. The
' conversion factor is 1, and a fixed 6 decimal places feeds the zero tolerance. The name repeats
' the length label on both sides of a slash.
Namespace DisplayUnitTypes
Friend Class cUnitTypeStrain
  Inherits cUnitTypeBase

  Friend Overrides Function DisplayUnitType() As eDisplayUnitType
    Return eDisplayUnitType.Strain
  End Function

  Friend Overrides Function ShowsInToolTip() As Boolean
    Return True
  End Function

  Friend Overrides Function ConversionFactor(ByVal inLengthFactor As Double, ByVal inForceFactor As Double, ByVal inTempFactor As Double) As Double

    Return 1

  End Function

  Friend Overrides Function DefaultNumberDecimalPlaces(ByVal inUnitSet As cUnitSet) As Integer
    Return 6
  End Function

  Friend Overrides Function DefaultZeroTolerance(ByVal inUnitSet As cUnitSet) As Double

    Return GetDefaultZeroToleranceFromDecimalPlaces(DefaultNumberDecimalPlaces(inUnitSet))

  End Function

  Friend Overrides Function Name(ByVal lengthUnit As eLength, ByVal forceUnit As eForce, ByVal temperatureUnit As eTemperature, Optional ByVal lengthUnitSpecial As eLengthSpecial = eLengthSpecial.NotApplicable, Optional ByVal useSpecialUnitName As Boolean = True, Optional ByVal suppressUnitlessText As Boolean = False) As String
    ' The label is fetched once and reused, so the numerator and denominator always match.
    Dim s As String = mUnitsNameHelper.Length(lengthUnit)
    Return s & "/" & s
  End Function

End Class
End Namespace
