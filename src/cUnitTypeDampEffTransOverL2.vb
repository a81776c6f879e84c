' Describes a display unit of force-seconds per length cubed. Each override answers one question
' for a chosen unit set: the scale factor, the decimal places to show, the zero tolerance and the
' label text. The tolerance is worked out from the decimal-place table, so the two always agree.
Namespace DisplayUnitTypes

  Friend Class cUnitTypeDampEffTransOverL2
    Inherits cUnitTypeBase

    Friend Overrides Function DisplayUnitType() As eDisplayUnitType
      Return eDisplayUnitType.DampEffTransOverL2
    End Function

    ''' <summary>
    ''' Divides the force factor by the cube of the length factor. For example, a length factor of 2
    ''' and a force factor of 3 give 3 / 8 = 0.375. The temperature factor is never used.
    ''' </summary>
    Friend Overrides Function ConversionFactor(ByVal inLengthFactor As Double, ByVal inForceFactor As Double, ByVal inTempFactor As Double) As Double
      Return inForceFactor / (inLengthFactor ^ 3)
    End Function

    ''' <summary>
    ''' Looks up the decimal places by force unit first, then by length unit. The lb, N and kgf
    ''' branches hold the same values, and the kip, kN and tonf branches hold another shared set.
    ''' For example, kip with mm gives 6 while lb with mm gives 3.
    ''' </summary>
    Friend Overrides Function DefaultNumberDecimalPlaces(ByVal inUnitSet As cUnitSet) As Integer
      Select Case inUnitSet.Force
        Case eForce.lb
          Select Case inUnitSet.Length
            Case eLength.inch : Return 2
            Case eLength.ft : Return 2
            Case eLength.micron : Return 3
            Case eLength.mm : Return 3
            Case eLength.cm : Return 2
            Case eLength.m : Return 2
            ' A length unit other than the six listed falls back to 2 places in every force
            ' branch.
            Case Else : Return 2
          End Select
        Case eForce.kip
          Select Case inUnitSet.Length
            Case eLength.inch : Return 5
            Case eLength.ft : Return 3
            Case eLength.micron : Return 6
            Case eLength.mm : Return 6
            Case eLength.cm : Return 5
            Case eLength.m : Return 3
            Case Else : Return 2
          End Select
        Case eForce.N
          Select Case inUnitSet.Length
            Case eLength.inch : Return 2
            Case eLength.ft : Return 2
            Case eLength.micron : Return 3
            Case eLength.mm : Return 3
            Case eLength.cm : Return 2
            Case eLength.m : Return 2
            Case Else : Return 2
          End Select
        Case eForce.kN
          Select Case inUnitSet.Length
            Case eLength.inch : Return 5
            Case eLength.ft : Return 3
            Case eLength.micron : Return 6
            Case eLength.mm : Return 6
            Case eLength.cm : Return 5
            Case eLength.m : Return 3
            Case Else : Return 2
          End Select
        Case eForce.kgf
          Select Case inUnitSet.Length
            Case eLength.inch : Return 2
            Case eLength.ft : Return 2
            Case eLength.micron : Return 3
            Case eLength.mm : Return 3
            Case eLength.cm : Return 2
            Case eLength.m : Return 2
            Case Else : Return 2
          End Select
        Case eForce.tonf
          Select Case inUnitSet.Length
            Case eLength.inch : Return 5
            Case eLength.ft : Return 3
            Case eLength.micron : Return 6
            Case eLength.mm : Return 6
            Case eLength.cm : Return 5
            Case eLength.m : Return 3
            Case Else : Return 2
          End Select
        ' An unlisted force unit also falls back to 2, whatever the length unit.
        Case Else : Return 2
      End Select
    End Function

    Friend Overrides Function DefaultZeroTolerance(ByVal inUnitSet As cUnitSet) As Double
      ' The tolerance comes from DefaultNumberDecimalPlaces, so editing the table above also
      ' changes the tolerance for that unit set.
      Return GetDefaultZeroToleranceFromDecimalPlaces(Me.DefaultNumberDecimalPlaces(inUnitSet))
    End Function

    Friend Overrides Function Name(ByVal lengthUnit As eLength, ByVal forceUnit As eForce, ByVal temperatureUnit As eTemperature, Optional ByVal lengthUnitSpecial As eLengthSpecial = eLengthSpecial.NotApplicable, Optional ByVal useSpecialUnitName As Boolean = True, Optional ByVal suppressUnitlessText As Boolean = False) As String
      ' Only the force and length units shape the label; the temperature unit, the special length
      ' unit and both flags are ignored.
      Return mUnitsNameHelper.Force(forceUnit) + "-s/" + mUnitsNameHelper.Length3(lengthUnit)
    End Function

  End Class

End Namespace
