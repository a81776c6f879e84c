' Defines the fourth-power length display unit. The factor raises the length factor to the fourth
' power, the decimal count depends only on the length unit, and the tolerance and the helper-built
' name follow from those.
Namespace DisplayUnitTypes
Friend Class cUnitTypeLength4
  Inherits cUnitTypeBase

  Friend Overrides Function DisplayUnitType() As eDisplayUnitType
    Return eDisplayUnitType.Length4
  End Function

  Friend Overrides Function ConversionFactor(inLengthFactor As Double, inForceFactor As Double, inTempFactor As Double) As Double
    ' For example, a length factor of 10 gives 10000. Small length factors shrink quickly, since
    ' 0.1 gives 0.0001.
    Return inLengthFactor ^ 4
  End Function

  Friend Overrides Function DefaultNumberDecimalPlaces(inUnitSet As cUnitSet) As Integer
    ' This is the same table as the cubed unit: mm and cm 1, inch and micron 2, ft and m 6.
    ' Anything unlisted gets 2.
    Select Case inUnitSet.Length
      Case eLength.inch
        Return 2
      Case eLength.ft
        Return 6
      Case eLength.micron
        Return 2
      Case eLength.mm
        Return 1
      Case eLength.cm
        Return 1
      Case eLength.m
        Return 6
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

    Return mUnitsNameHelper.Length4(lengthUnit)
  End Function

End Class
End Namespace
