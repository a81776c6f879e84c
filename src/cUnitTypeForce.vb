' Defines the force display unit. Its factor is the force factor alone, its decimal count depends
' only on the force unit, its tolerance follows from that count, and its name comes from the force
' unit.
Namespace DisplayUnitTypes
Friend Class cUnitTypeForce
  Inherits cUnitTypeBase

  Friend Overrides Function DisplayUnitType() As eDisplayUnitType
    Return eDisplayUnitType.Force
  End Function

  Friend Overrides Function ShowsInToolTip() As Boolean
    Return True
  End Function

  Friend Overrides Function ConversionFactor(inLengthFactor As Double, inForceFactor As Double, inTempFactor As Double) As Double
    ' Length and temperature factors are ignored, so force 1000 with any length gives 1000.
    Return inForceFactor
  End Function

  Friend Overrides Function DefaultNumberDecimalPlaces(inUnitSet As cUnitSet) As Integer
    ' The length unit plays no part here. kN and tonf get 4 places, kip gets 3, and lb, N, kgf or
    ' any unlisted unit gets 2.
    Select Case inUnitSet.Force
      Case eForce.lb
        Return 2
      Case eForce.kip
        Return 3
      Case eForce.N
        Return 2
      Case eForce.kN
        Return 4
      Case eForce.kgf
        Return 2
      Case eForce.tonf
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

    Return mUnitsNameHelper.Force(forceUnit)
  End Function

End Class
End Namespace
