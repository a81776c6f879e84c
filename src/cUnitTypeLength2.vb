' Defines the squared-length display unit and reports that it shows in tooltips. The factor is the
' length factor squared, the decimal count depends only on the length unit, the tolerance follows
' from that count, and the name comes from the helper's squared-length text.
Namespace DisplayUnitTypes
Friend Class cUnitTypeLength2
  Inherits cUnitTypeBase

  Friend Overrides Function DisplayUnitType() As eDisplayUnitType
    Return eDisplayUnitType.Length2
  End Function

  Friend Overrides Function ShowsInToolTip() As Boolean
    Return True
  End Function

  Friend Overrides Function ConversionFactor(inLengthFactor As Double, inForceFactor As Double, inTempFactor As Double) As Double
    ' For example, a length factor of 12 gives 144, so a squared value scales with the square of
    ' the length ratio.
    Return inLengthFactor ^ 2
  End Function

  Friend Overrides Function DefaultNumberDecimalPlaces(inUnitSet As cUnitSet) As Integer
    ' Decimal places by length unit: mm and cm 1, inch and micron 2, ft and m 4. An unlisted
    ' length gets 2.
    Select Case inUnitSet.Length
      Case eLength.inch
        Return 2
      Case eLength.ft
        Return 4
      Case eLength.micron
        Return 2
      Case eLength.mm
        Return 1
      Case eLength.cm
        Return 1
      Case eLength.m
        Return 4
      Case Else
        Return 2
    End Select
  End Function

  Friend Overrides Function DefaultZeroTolerance(inUnitSet As cUnitSet) As Double
    Return GetDefaultZeroToleranceFromDecimalPlaces(DefaultNumberDecimalPlaces(inUnitSet))
  End Function

  Friend Overrides Function Name(lengthUnit As eLength, forceUnit As eForce, temperatureUnit As eTemperature,
        Optional lengthUnitSpecial As eLengthSpecial = eLengthSpecial.NotApplicable, Optional useSpecialUnitName As Boolean = True,
          Optional suppressUnitlessText As Boolean = False) As String

    Return mUnitsNameHelper.Length2(lengthUnit)
  End Function

End Class
End Namespace
