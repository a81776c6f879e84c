' Describes rotational stiffness, named as moment over rotation and shown in tooltips. Its
' conversion factor multiplies the force and length factors, matching force times length in the
' numerator. Decimal places come from a two-level lookup on force unit, then length unit. The zero
' tolerance is derived from that count, so the two defaults always move together.
Namespace DisplayUnitTypes
Friend Class cUnitTypeStiffnessRot
  Inherits cUnitTypeBase

  Friend Overrides Function DisplayUnitType() As eDisplayUnitType
    Return eDisplayUnitType.StiffnessRot
  End Function

  ''' <summary>
  ''' Opts this unit into tooltip display; only some of the types in this group override this.
  ''' </summary>
  Friend Overrides Function ShowsInToolTip() As Boolean
    Return True
  End Function

  Friend Overrides Function ConversionFactor(ByVal inLengthFactor As Double, ByVal inForceFactor As Double, ByVal inTempFactor As Double) As Double

    ' Example: a length factor of 12 and a force factor of 0.001 give 0.012. The temperature
    ' factor plays no part.
    Return inForceFactor * inLengthFactor

  End Function

  Friend Overrides Function DefaultNumberDecimalPlaces(ByVal inUnitSet As cUnitSet) As Integer
    ' lb, N and kgf return 2 for every length. kip, kN and tonf share one pattern: 3 for inch and
    ' cm, 4 for ft and m, and 2 for micron and mm. Any unlisted force or length falls to 2.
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
            Return 3
          Case eLength.ft
            Return 4
          Case eLength.micron
            Return 2
          Case eLength.mm
            Return 2
          Case eLength.cm
            Return 3
          Case eLength.m
            Return 4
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
            Return 3
          Case eLength.ft
            Return 4
          Case eLength.micron
            Return 2
          Case eLength.mm
            Return 2
          Case eLength.cm
            Return 3
          Case eLength.m
            Return 4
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
            Return 3
          Case eLength.ft
            Return 4
          Case eLength.micron
            Return 2
          Case eLength.mm
            Return 2
          Case eLength.cm
            Return 3
          Case eLength.m
            Return 4
          Case Else
            Return 2
        End Select
      Case Else
        Return 2
    End Select
  End Function

  Friend Overrides Function DefaultZeroTolerance(ByVal inUnitSet As cUnitSet) As Double

    ' Reads the table above, so editing a decimal-place entry also changes the zero tolerance for
    ' that unit set.
    Return GetDefaultZeroToleranceFromDecimalPlaces(DefaultNumberDecimalPlaces(inUnitSet))

  End Function

  Friend Overrides Function Name(ByVal lengthUnit As eLength, ByVal forceUnit As eForce, ByVal temperatureUnit As eTemperature, Optional ByVal lengthUnitSpecial As eLengthSpecial = eLengthSpecial.NotApplicable, Optional ByVal useSpecialUnitName As Boolean = True, Optional ByVal suppressUnitlessText As Boolean = False) As String
    ' Uses only the length and force units. The temperature, special-length and flag parameters
    ' are ignored, and the moment helper is always given True.
    Return mUnitsNameHelper.Moment(lengthUnit, forceUnit, True) & "/" & mUnitsNameHelper.Rotation()
  End Function

End Class
End Namespace
