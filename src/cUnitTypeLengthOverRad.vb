' Defines a length-per-rotation display unit. Only the length part scales, so the factor equals
' the length factor. The decimal count is chosen from the length unit, the tolerance follows from
' it, and the name is the length text over the rotation text.
Namespace DisplayUnitTypes
Friend Class cUnitTypeLengthOverRad
  Inherits cUnitTypeBase

  Friend Overrides Function DisplayUnitType() As eDisplayUnitType
    Return eDisplayUnitType.LengthOverRad
  End Function

  Friend Overrides Function ConversionFactor(inLengthFactor As Double, inForceFactor As Double, inTempFactor As Double) As Double
    ' The rotation part of the unit does not scale, so a length factor of 12 returns 12.
    Return inLengthFactor
  End Function

  Friend Overrides Function DefaultNumberDecimalPlaces(inUnitSet As cUnitSet) As Integer
    ' Decimal places by length unit: micron and mm 3, inch and cm 4, ft and m 5. An unlisted
    ' length gets 2.
    Select Case inUnitSet.Length
      Case eLength.inch
        Return 4
      Case eLength.ft
        Return 5
      Case eLength.micron
        Return 3
      Case eLength.mm
        Return 3
      Case eLength.cm
        Return 4
      Case eLength.m
        Return 5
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

    ' The length label comes from the given length unit and is joined to the helper's rotation
    ' text with a slash.
    Return mUnitsNameHelper.Length(lengthUnit) + "/" + mUnitsNameHelper.Rotation
  End Function

End Class
End Namespace
