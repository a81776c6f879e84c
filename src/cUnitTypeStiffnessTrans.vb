' Describes translational stiffness as force per length, shown in tooltips. Conversion divides the
' force factor by the length factor. Decimal places come from a lookup on force unit, then length
' unit, and the zero tolerance is derived from those places, so both defaults track the same
' table. The name is built by the force-over-length helper from the length and force units only.
Namespace DisplayUnitTypes
Friend Class cUnitTypeStiffnessTrans
  Inherits cUnitTypeBase

  Friend Overrides Function DisplayUnitType() As eDisplayUnitType
    Return eDisplayUnitType.StiffnessTrans
  End Function

  Friend Overrides Function ShowsInToolTip() As Boolean
    Return True
  End Function

  Friend Overrides Function ConversionFactor(ByVal inLengthFactor As Double, ByVal inForceFactor As Double, ByVal inTempFactor As Double) As Double

    ' Example: a force factor of 1000 with a length factor of 1000 gives 1, and a force factor of
    ' 1 with a length factor of 0.001 gives 1000. A zero length factor yields Infinity for a
    ' Double, not an exception.
    Return inForceFactor / inLengthFactor

  End Function

  Friend Overrides Function DefaultNumberDecimalPlaces(ByVal inUnitSet As cUnitSet) As Integer
    ' lb, N and kgf return 2 for every length. kip, kN and tonf share a table where smaller length
    ' units get more places: 5 for micron and mm, 4 for inch and cm, and 3 for ft and m. Any
    ' unlisted force or length falls to 2.
    Select Case inUnitSet.Force
      Case eForce.lb
        Select Case inUnitSet.Length
          Case eLength.inch
            Return 2
          Case eLength.ft
            Return 2
          Case eLength.micron
            Return 2
          Case eLength.mm
            Return 2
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
      Case eForce.N
        Select Case inUnitSet.Length
          Case eLength.inch
            Return 2
          Case eLength.ft
            Return 2
          Case eLength.micron
            Return 2
          Case eLength.mm
            Return 2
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
      Case eForce.kgf
        Select Case inUnitSet.Length
          Case eLength.inch
            Return 2
          Case eLength.ft
            Return 2
          Case eLength.micron
            Return 2
          Case eLength.mm
            Return 2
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
      Case Else
        Return 2
    End Select
  End Function

  Friend Overrides Function DefaultZeroTolerance(ByVal inUnitSet As cUnitSet) As Double

    ' Reads the table above, so changing a decimal-place entry shifts the zero tolerance as well.
    Return GetDefaultZeroToleranceFromDecimalPlaces(DefaultNumberDecimalPlaces(inUnitSet))

  End Function

  Friend Overrides Function Name(ByVal lengthUnit As eLength, ByVal forceUnit As eForce, ByVal temperatureUnit As eTemperature, Optional ByVal lengthUnitSpecial As eLengthSpecial = eLengthSpecial.NotApplicable, Optional ByVal useSpecialUnitName As Boolean = True, Optional ByVal suppressUnitlessText As Boolean = False) As String
    ' The True argument is fixed whatever useSpecialUnitName holds. The temperature and
    ' special-length parameters go unused.
    Return mUnitsNameHelper.FOverL(lengthUnit, forceUnit, True)
  End Function

End Class
End Namespace
