' Describes translational stiffness per area, named as force-over-length followed by a squared
' length. Conversion divides the force factor by the cube of the length factor, since three
' lengths end up in the denominator. Decimal places come from a force-then-length lookup that also
' sets the zero tolerance, and the name uses only the length and force units.
Namespace DisplayUnitTypes
Friend Class cUnitTypeStiffnessTransOverL2
  Inherits cUnitTypeBase

  Friend Overrides Function DisplayUnitType() As eDisplayUnitType
    Return eDisplayUnitType.StiffnessTransOverL2
  End Function

  Friend Overrides Function ConversionFactor(ByVal inLengthFactor As Double, ByVal inForceFactor As Double, ByVal inTempFactor As Double) As Double

    ' Example: a force factor of 2 and a length factor of 10 give 2 / 1000 = 0.002. A zero length
    ' factor yields Infinity under Double arithmetic.
    Return inForceFactor / (inLengthFactor ^ 3)

  End Function

  Friend Overrides Function DefaultNumberDecimalPlaces(ByVal inUnitSet As cUnitSet) As Integer

    ' lb, N and kgf share one table: 3 for inch, micron and mm, and 2 for ft, cm and m. kip, kN
    ' and tonf share another: 6 for inch, micron, mm and cm, and 3 for ft and m. Any unlisted
    ' force or length falls to 2.
    Select Case inUnitSet.Force
      Case eForce.lb
        Select Case inUnitSet.Length
          Case eLength.inch
            Return 3
          Case eLength.ft
            Return 2
          Case eLength.micron
            Return 3
          Case eLength.mm
            Return 3
          Case eLength.cm
            Return 2
          Case eLength.m
            Return 2
          Case Else
            Return 2
        End Select
      Case eForce.kip
        Select Case inUnitSet.Length
          Case eLength.inch
            Return 6
          Case eLength.ft
            Return 3
          Case eLength.micron
            Return 6
          Case eLength.mm
            Return 6
          Case eLength.cm
            Return 6
          Case eLength.m
            Return 3
          Case Else
            Return 2
        End Select
      Case eForce.N
        Select Case inUnitSet.Length
          Case eLength.inch
            Return 3
          Case eLength.ft
            Return 2
          Case eLength.micron
            Return 3
          Case eLength.mm
            Return 3
          Case eLength.cm
            Return 2
          Case eLength.m
            Return 2
          Case Else
            Return 2
        End Select
      Case eForce.kN
        Select Case inUnitSet.Length
          Case eLength.inch
            Return 6
          Case eLength.ft
            Return 3
          Case eLength.micron
            Return 6
          Case eLength.mm
            Return 6
          Case eLength.cm
            Return 6
          Case eLength.m
            Return 3
          Case Else
            Return 2
        End Select
      Case eForce.kgf
        Select Case inUnitSet.Length
          Case eLength.inch
            Return 3
          Case eLength.ft
            Return 2
          Case eLength.micron
            Return 3
          Case eLength.mm
            Return 3
          Case eLength.cm
            Return 2
          Case eLength.m
            Return 2
          Case Else
            Return 2
        End Select
      Case eForce.tonf
        Select Case inUnitSet.Length
          Case eLength.inch
            Return 6
          Case eLength.ft
            Return 3
          Case eLength.micron
            Return 6
          Case eLength.mm
            Return 6
          Case eLength.cm
            Return 6
          Case eLength.m
            Return 3
          Case Else
            Return 2
        End Select
      Case Else
        Return 2
    End Select

  End Function

  Friend Overrides Function DefaultZeroTolerance(ByVal inUnitSet As cUnitSet) As Double

    ' Follows the table above, so changing an entry there moves the zero tolerance too.
    Return GetDefaultZeroToleranceFromDecimalPlaces(DefaultNumberDecimalPlaces(inUnitSet))

  End Function

  Friend Overrides Function Name(ByVal lengthUnit As eLength, ByVal forceUnit As eForce, ByVal temperatureUnit As eTemperature, Optional ByVal lengthUnitSpecial As eLengthSpecial = eLengthSpecial.NotApplicable, Optional ByVal useSpecialUnitName As Boolean = True, Optional ByVal suppressUnitlessText As Boolean = False) As String
    ' True is fixed for the helper call, and the squared length label from the second helper is
    ' appended after a slash.
    Return mUnitsNameHelper.FOverL(lengthUnit, forceUnit, True) & "/" & mUnitsNameHelper.Length2(lengthUnit)
  End Function

End Class
End Namespace
