' Describes a display unit labelled as a moment times seconds per rotation, raised to a literal
' Cexp exponent. The overrides give the scale factor, decimal places, zero tolerance and label for
' a unit set. The tolerance follows from the decimal-place table.
Namespace DisplayUnitTypes

  Friend Class cUnitTypeDampNLRot
    Inherits cUnitTypeBase

    Friend Overrides Function DisplayUnitType() As eDisplayUnitType
      Return eDisplayUnitType.DampNLRot
    End Function

    Friend Overrides Function ConversionFactor(ByVal inLengthFactor As Double, ByVal inForceFactor As Double, ByVal inTempFactor As Double) As Double
      ' Scales like a moment, as force times length; factors of 4 and 0.5 give 2. The Cexp
      ' exponent in the label plays no part in this scaling.
      Return inForceFactor * inLengthFactor
    End Function

    ''' <summary>
    ''' Looks up by force unit, then by length unit. The lb, N and kgf branches give 2 for every
    ''' length. The kip, kN and tonf branches give 4, 5, 3, 3, 4, 5 for inch, ft, micron, mm, cm and
    ''' m, so kN with ft gives 5.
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
            Case eLength.inch : Return 4
            Case eLength.ft : Return 5
            Case eLength.micron : Return 3
            Case eLength.mm : Return 3
            Case eLength.cm : Return 4
            Case eLength.m : Return 5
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
            Case eLength.inch : Return 4
            Case eLength.ft : Return 5
            Case eLength.micron : Return 3
            Case eLength.mm : Return 3
            Case eLength.cm : Return 4
            Case eLength.m : Return 5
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
            Case eLength.inch : Return 4
            Case eLength.ft : Return 5
            Case eLength.micron : Return 3
            Case eLength.mm : Return 3
            Case eLength.cm : Return 4
            Case eLength.m : Return 5
            Case Else : Return 2
          End Select
        ' An unlisted force unit gives 2, as does an unlisted length inside any branch.
        Case Else : Return 2
      End Select
    End Function

    Friend Overrides Function DefaultZeroTolerance(ByVal inUnitSet As cUnitSet) As Double
      ' The tolerance tracks the table above, so changing a decimal-place entry also moves the
      ' tolerance.
      Return GetDefaultZeroToleranceFromDecimalPlaces(Me.DefaultNumberDecimalPlaces(inUnitSet))
    End Function

    Friend Overrides Function Name(ByVal lengthUnit As eLength, ByVal forceUnit As eForce, ByVal temperatureUnit As eTemperature, Optional ByVal lengthUnitSpecial As eLengthSpecial = eLengthSpecial.NotApplicable, Optional ByVal useSpecialUnitName As Boolean = True, Optional ByVal suppressUnitlessText As Boolean = False) As String
      ' Always passes True as the third argument to Moment, so the caller's useSpecialUnitName has
      ' no effect here. The text "*(s/", the rotation name and ")^Cexp" are appended as literals.
      Return mUnitsNameHelper.Moment(lengthUnit, forceUnit, True) + "*(s/" + mUnitsNameHelper.Rotation + ")^Cexp"
    End Function

  End Class

End Namespace
