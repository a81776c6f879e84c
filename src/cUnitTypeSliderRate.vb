' Describes a time-per-length rate, so only the length part of the unit set matters. Conversion
' scales by the reciprocal of the length factor, and the decimal places are picked by length unit
' alone. The zero tolerance is derived from those places, and the name puts seconds over the
' length label.
Namespace DisplayUnitTypes
Friend Class cUnitTypeSliderRate
  Inherits cUnitTypeBase

  Friend Overrides Function DisplayUnitType() As eDisplayUnitType
    Return eDisplayUnitType.SliderRate
  End Function

  Friend Overrides Function ConversionFactor(ByVal inLengthFactor As Double, ByVal inForceFactor As Double, ByVal inTempFactor As Double) As Double

    ' Reciprocal because length sits in the denominator: a length factor of 12 gives 1/12, about
    ' 0.0833. A zero factor gives Infinity under Double arithmetic rather than an error.
    Return 1 / inLengthFactor

  End Function

  Friend Overrides Function DefaultNumberDecimalPlaces(ByVal inUnitSet As cUnitSet) As Integer
    ' Smaller length units get more places, for example 5 for micron and mm and 3 for ft and m.
    ' Any unlisted length falls to 2.
    Select Case inUnitSet.Length
      Case eLength.inch
        Return 4
      Case eLength.ft
        Return 3
      Case eLength.micron
        Return 5
      Case eLength.mm
        Return 5
      Case eLength.cm
        Return 4
      Case eLength.m
        Return 3
      Case Else
        Return 2
    End Select
  End Function

  Friend Overrides Function DefaultZeroTolerance(ByVal inUnitSet As cUnitSet) As Double

    Return GetDefaultZeroToleranceFromDecimalPlaces(DefaultNumberDecimalPlaces(inUnitSet))

  End Function


  Friend Overrides Function Name(ByVal lengthUnit As eLength, ByVal forceUnit As eForce, ByVal temperatureUnit As eTemperature, Optional ByVal lengthUnitSpecial As eLengthSpecial = eLengthSpecial.NotApplicable, Optional ByVal useSpecialUnitName As Boolean = True, Optional ByVal suppressUnitlessText As Boolean = False) As String
    Return mUnitsNameHelper.Sec() & "/" & mUnitsNameHelper.Length(lengthUnit)
  End Function

End Class
End Namespace
