' Describes an energy display unit whose scaling and decimal places match a force-times-length
' moment. The decimal-place table drives the zero tolerance. The label comes from the same moment
' name helper, with the special-name flag passed through from the caller.
Namespace DisplayUnitTypes

  Friend Class cUnitTypeEnergy
    Inherits cUnitTypeBase

    Friend Overrides Function DisplayUnitType() As eDisplayUnitType
      Return eDisplayUnitType.Energy
    End Function

    ''' <summary>
    ''' Multiplies the force factor by the length factor; factors of 3 and 2 give 6. The temperature
    ''' factor is not used.
    ''' </summary>
    Friend Overrides Function ConversionFactor(ByVal inLengthFactor As Double, ByVal inForceFactor As Double, ByVal inTempFactor As Double) As Double
      ' Same as moment
      Return inForceFactor * inLengthFactor
    End Function

    ''' <summary>
    ''' Looks up by force unit, then by length unit. The lb, N and kgf branches give 2 for every
    ''' length. The kip, kN and tonf branches give 3 for inch and cm, 4 for ft and m, and 2 for
    ''' micron and mm, so kip with ft gives 4.
    ''' </summary>
    Friend Overrides Function DefaultNumberDecimalPlaces(ByVal inUnitSet As cUnitSet) As Integer
      ' Same as moment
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
            Case eLength.ft : Return 4
            Case eLength.micron : Return 2
            Case eLength.mm : Return 2
            Case eLength.cm : Return 3
            Case eLength.m : Return 4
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
            Case eLength.ft : Return 4
            Case eLength.micron : Return 2
            Case eLength.mm : Return 2
            Case eLength.cm : Return 3
            Case eLength.m : Return 4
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
            Case eLength.ft : Return 4
            Case eLength.micron : Return 2
            Case eLength.mm : Return 2
            Case eLength.cm : Return 3
            Case eLength.m : Return 4
            Case Else : Return 2
          End Select
        ' An unlisted force unit gives 2, as does an unlisted length within any branch.
        Case Else : Return 2
      End Select
    End Function

    Friend Overrides Function DefaultZeroTolerance(ByVal inUnitSet As cUnitSet) As Double
      ' The tolerance is derived from the table above, so the two stay consistent when an entry is
      ' changed.
      Return GetDefaultZeroToleranceFromDecimalPlaces(Me.DefaultNumberDecimalPlaces(inUnitSet))
    End Function

    ''' <summary>
    ''' Passes the caller's useSpecialUnitName on to Moment, so the caller can turn off special
    ''' naming; the DampNLRot and EnergyOverTemp types always pass True instead. The temperature
    ''' unit and the special length unit are not used.
    ''' </summary>
    Friend Overrides Function Name(ByVal lengthUnit As eLength, ByVal forceUnit As eForce, ByVal temperatureUnit As eTemperature, Optional ByVal lengthUnitSpecial As eLengthSpecial = eLengthSpecial.NotApplicable, Optional ByVal useSpecialUnitName As Boolean = True, Optional ByVal suppressUnitlessText As Boolean = False) As String
      ' This unit is the same as "moment" except when the force unit is tonf and the length unit is mm or cm.
      ' For this unit those components are lowercase.
      Return mUnitsNameHelper.Moment(lengthUnit, forceUnit, useSpecialUnitName)
    End Function

  End Class

End Namespace
