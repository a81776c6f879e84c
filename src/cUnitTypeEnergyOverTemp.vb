' Describes an energy-per-temperature display unit. It scales like a moment divided by the
' temperature factor, and its decimal places depend on the force and length units, with the zero
' tolerance derived from them. The label joins the moment name and the temperature name.
Namespace DisplayUnitTypes

  Friend Class cUnitTypeEnergyOverTemp
    Inherits cUnitTypeBase

    Friend Overrides Function DisplayUnitType() As eDisplayUnitType
      Return eDisplayUnitType.EnergyOverTemp
    End Function

    Friend Overrides Function ConversionFactor(ByVal inLengthFactor As Double, ByVal inForceFactor As Double, ByVal inTempFactor As Double) As Double
      ' Divides the moment scaling by the temperature factor: force 3, length 2 and temperature
      ' 1.5 give 6 / 1.5 = 4. Because these are Doubles, a temperature factor of 0 gives infinity
      ' (or NaN when the numerator is also 0) rather than an exception.
      Return inForceFactor * inLengthFactor / inTempFactor
    End Function

    ''' <summary>
    ''' Looks up by force unit, then by length unit. The lb, N and kgf branches give 2 for every
    ''' length. The kip, kN and tonf branches give 4 for micron and mm, 3 for inch and cm, and 2 for
    ''' ft and m, so kN with mm gives 4.
    ''' </summary>
    Friend Overrides Function DefaultNumberDecimalPlaces(ByVal inUnitSet As cUnitSet) As Integer
      Select Case inUnitSet.Force
        Case eForce.lb
          Select Case inUnitSet.Length
            Case eLength.inch : Return 2
            Case eLength.ft : Return 2
            Case eLength.micron : Return 2
            Case eLength.mm : Return 2
            Case eLength.cm : Return 2
            Case eLength.m : Return 2
            Case Else : Return 2
          End Select
        Case eForce.kip
          Select Case inUnitSet.Length
            Case eLength.inch : Return 3
            Case eLength.ft : Return 2
            Case eLength.micron : Return 4
            Case eLength.mm : Return 4
            Case eLength.cm : Return 3
            Case eLength.m : Return 2
            Case Else : Return 2
          End Select
        Case eForce.N
          Select Case inUnitSet.Length
            Case eLength.inch : Return 2
            Case eLength.ft : Return 2
            Case eLength.micron : Return 2
            Case eLength.mm : Return 2
            Case eLength.cm : Return 2
            Case eLength.m : Return 2
            Case Else : Return 2
          End Select
        Case eForce.kN
          Select Case inUnitSet.Length
            Case eLength.inch : Return 3
            Case eLength.ft : Return 2
            Case eLength.micron : Return 4
            Case eLength.mm : Return 4
            Case eLength.cm : Return 3
            Case eLength.m : Return 2
            Case Else : Return 2
          End Select
        Case eForce.kgf
          Select Case inUnitSet.Length
            Case eLength.inch : Return 2
            Case eLength.ft : Return 2
            Case eLength.micron : Return 2
            Case eLength.mm : Return 2
            Case eLength.cm : Return 2
            Case eLength.m : Return 2
            Case Else : Return 2
          End Select
        Case eForce.tonf
          Select Case inUnitSet.Length
            Case eLength.inch : Return 3
            Case eLength.ft : Return 2
            Case eLength.micron : Return 4
            Case eLength.mm : Return 4
            Case eLength.cm : Return 3
            Case eLength.m : Return 2
            Case Else : Return 2
          End Select
        ' Any force unit not listed falls back to 2 places.
        Case Else : Return 2
      End Select
    End Function

    Friend Overrides Function DefaultZeroTolerance(ByVal inUnitSet As cUnitSet) As Double
      ' The tolerance follows the decimal-place table, so changing an entry there also changes the
      ' tolerance.
      Return GetDefaultZeroToleranceFromDecimalPlaces(Me.DefaultNumberDecimalPlaces(inUnitSet))
    End Function

    Friend Overrides Function Name(ByVal lengthUnit As eLength, ByVal forceUnit As eForce, ByVal temperatureUnit As eTemperature, Optional ByVal lengthUnitSpecial As eLengthSpecial = eLengthSpecial.NotApplicable, Optional ByVal useSpecialUnitName As Boolean = True, Optional ByVal suppressUnitlessText As Boolean = False) As String
      ' Joins the moment name, built with special naming always on, a slash and the temperature
      ' name. The optional arguments do not affect the result.
      Return mUnitsNameHelper.Moment(lengthUnit, forceUnit, True) + "/" + mUnitsNameHelper.Temp(temperatureUnit)
    End Function

  End Class

End Namespace
