' Describes rotational stiffness per length, named as force over rotation, so only the force unit
' affects it. The conversion factor is the force factor alone, and the decimal places depend only
' on the force unit. Those places also set the zero tolerance.
Namespace DisplayUnitTypes
Friend Class cUnitTypeStiffnessRotOverL
  Inherits cUnitTypeBase

  Friend Overrides Function DisplayUnitType() As eDisplayUnitType
    Return eDisplayUnitType.StiffnessRotOverL
  End Function

  Friend Overrides Function ConversionFactor(ByVal inLengthFactor As Double, ByVal inForceFactor As Double, ByVal inTempFactor As Double) As Double

    ' The length factor drops out, so a force factor of 4.45 gives 4.45 with any length unit.
    Return inForceFactor

  End Function

  Friend Overrides Function DefaultNumberDecimalPlaces(ByVal inUnitSet As cUnitSet) As Integer

    ' kip, kN and tonf get 4 places; lb, N, kgf and any other force unit get 2. The length unit is
    ' never read.
    Select Case inUnitSet.Force
      Case eForce.lb
        Return 2
      Case eForce.kip
        Return 4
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

  Friend Overrides Function DefaultZeroTolerance(ByVal inUnitSet As cUnitSet) As Double

    Return GetDefaultZeroToleranceFromDecimalPlaces(DefaultNumberDecimalPlaces(inUnitSet))

  End Function

  Friend Overrides Function Name(ByVal lengthUnit As eLength, ByVal forceUnit As eForce, ByVal temperatureUnit As eTemperature, Optional ByVal lengthUnitSpecial As eLengthSpecial = eLengthSpecial.NotApplicable, Optional ByVal useSpecialUnitName As Boolean = True, Optional ByVal suppressUnitlessText As Boolean = False) As String
    Return mUnitsNameHelper.Force(forceUnit) & "/" & mUnitsNameHelper.Rotation()
  End Function

End Class
End Namespace
