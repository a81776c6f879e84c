' Describes a display unit labelled as force times seconds per length, raised to a literal Cexp
' exponent. Values are never scaled. The decimal places depend on both the force and the length
' unit, and the zero tolerance is derived from them.
Namespace DisplayUnitTypes

  Friend Class cUnitTypeDampNLTrans
    Inherits cUnitTypeBase

    Friend Overrides Function DisplayUnitType() As eDisplayUnitType
      Return eDisplayUnitType.DampNLTrans
    End Function

    Friend Overrides Function ConversionFactor(ByVal inLengthFactor As Double, ByVal inForceFactor As Double, ByVal inTempFactor As Double) As Double
      ' Returns 1 for every combination of factors, so values of this type are shown unscaled
      ' whatever the length or force unit.
      Return 1
    End Function

    ''' <summary>
    ''' Looks up by force unit, then by length unit. The lb, N and kgf branches give 2 for every
    ''' length. The kip, kN and tonf branches give 3 for inch and cm, 4 for ft and m, and 2 for
    ''' micron and mm, so tonf with m gives 4.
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
        ' Any force unit not listed falls back to 2 places.
        Case Else : Return 2
      End Select
    End Function

    Friend Overrides Function DefaultZeroTolerance(ByVal inUnitSet As cUnitSet) As Double
      ' The tolerance follows the decimal places, so editing the table changes both.
      Return GetDefaultZeroToleranceFromDecimalPlaces(Me.DefaultNumberDecimalPlaces(inUnitSet))
    End Function

    Friend Overrides Function Name(ByVal lengthUnit As eLength, ByVal forceUnit As eForce, ByVal temperatureUnit As eTemperature, Optional ByVal lengthUnitSpecial As eLengthSpecial = eLengthSpecial.NotApplicable, Optional ByVal useSpecialUnitName As Boolean = True, Optional ByVal suppressUnitlessText As Boolean = False) As String
      ' Uses the plain length name, not a cubed or moment form, inside the parentheses. The
      ' temperature unit and all optional arguments are ignored.
      Return mUnitsNameHelper.Force(forceUnit) + "*(s/" + mUnitsNameHelper.Length(lengthUnit) + ")^Cexp"
    End Function

  End Class

End Namespace
