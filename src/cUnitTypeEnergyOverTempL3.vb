' Defines a display unit built from force per squared length per temperature. It reports its enum
' tag, a conversion factor made from the three base-unit factors, a default decimal count chosen
' from the active force and length units, a zero tolerance derived from that count, and a display
' name. DefaultZeroTolerance calls DefaultNumberDecimalPlaces, so any edit to the decimal table
' also changes the tolerance.
Namespace DisplayUnitTypes
Friend Class cUnitTypeEnergyOverTempL3
  Inherits cUnitTypeBase

  Friend Overrides Function DisplayUnitType() As eDisplayUnitType
    Return eDisplayUnitType.EnergyOverTempL3
  End Function

  ''' <summary>
  ''' VB evaluates ^ before /, so this computes (force / length²) / temperature. For example, force
  ''' 1000, length 12 and temperature 2 give 1000 / 144 / 2 ≈ 3.47. A zero length or temperature
  ''' factor produces Infinity or NaN in Double arithmetic, not an exception.
  ''' </summary>
  Friend Overrides Function ConversionFactor(inLengthFactor As Double, inForceFactor As Double, inTempFactor As Double) As Double
    Return inForceFactor / inLengthFactor ^ 2 / inTempFactor
  End Function

  Friend Overrides Function DefaultNumberDecimalPlaces(inUnitSet As cUnitSet) As Integer
    ' lb, N and kgf give 2 places for every length. kip, kN and tonf share one table: inch 3, ft
    ' 2, micron 4, mm 4, cm 3, m 2. Any force or length not listed falls to 2, so for example kN
    ' with mm returns 4.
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
            Return 2
          Case eLength.micron
            Return 4
          Case eLength.mm
            Return 4
          Case eLength.cm
            Return 3
          Case eLength.m
            Return 2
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
            Return 2
          Case eLength.micron
            Return 4
          Case eLength.mm
            Return 4
          Case eLength.cm
            Return 3
          Case eLength.m
            Return 2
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
            Return 2
          Case eLength.micron
            Return 4
          Case eLength.mm
            Return 4
          Case eLength.cm
            Return 3
          Case eLength.m
            Return 2
          Case Else
            Return 2
        End Select
      Case Else
        Return 2
    End Select
  End Function

  Friend Overrides Function DefaultZeroTolerance(inUnitSet As cUnitSet) As Double
    ' The tolerance comes only from the decimal count, so two unit sets with the same count get
    ' the same tolerance.
    Return GetDefaultZeroToleranceFromDecimalPlaces(DefaultNumberDecimalPlaces(inUnitSet))
  End Function

  Friend Overrides Function Name(lengthUnit As eLength, forceUnit As eForce, temperatureUnit As eTemperature,
        Optional lengthUnitSpecial As eLengthSpecial = eLengthSpecial.NotApplicable, Optional useSpecialUnitName As Boolean = True,
          Optional suppressUnitlessText As Boolean = False) As String

    ' The label is the force-over-squared-length text joined to the temperature text with a
    ' hyphen. True is passed to FOverL2 whatever useSpecialUnitName holds, and the other optional
    ' arguments are not read.
    Return mUnitsNameHelper.FOverL2(lengthUnit, forceUnit, True) + "-" + mUnitsNameHelper.Temp(temperatureUnit)
  End Function

End Class
End Namespace
