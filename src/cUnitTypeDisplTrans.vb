' Describes a translational displacement unit that is scaled by the length factor alone and shown
' in tooltips. Its decimal places are chosen by the length unit, and its zero tolerance is fixed.
Namespace DisplayUnitTypes

  Friend Class cUnitTypeDisplTrans
    Inherits cUnitTypeBase

    Friend Overrides Function DisplayUnitType() As eDisplayUnitType
      Return eDisplayUnitType.DisplTrans
    End Function

    Friend Overrides Function ShowsInToolTip() As Boolean
      Return True
    End Function

    Friend Overrides Function ConversionFactor(ByVal inLengthFactor As Double, ByVal inForceFactor As Double, ByVal inTempFactor As Double) As Double
      ' Scales by the length factor only; the force and temperature factors have no effect.
      Return inLengthFactor
    End Function

    Friend Overrides Function DefaultNumberDecimalPlaces(ByVal inUnitSet As cUnitSet) As Integer
      ' Gives mm 3 places, cm 4, micron 5, and inch, ft and m 6. An unlisted length falls back to
      ' 2.
      Select Case inUnitSet.Length
        Case eLength.inch : Return 6
        Case eLength.ft : Return 6
        Case eLength.micron : Return 5
        Case eLength.mm : Return 3
        Case eLength.cm : Return 4
        Case eLength.m : Return 6
        Case Else : Return 2
      End Select
    End Function

    Friend Overrides Function DefaultZeroTolerance(ByVal inUnitSet As cUnitSet) As Double
      ' Fixed at 1e-12 for every unit set, so it does not follow the decimal places above.
      Return 0.000000000001
    End Function

    Friend Overrides Function Name(ByVal lengthUnit As eLength, ByVal forceUnit As eForce, ByVal temperatureUnit As eTemperature, Optional ByVal lengthUnitSpecial As eLengthSpecial = eLengthSpecial.NotApplicable, Optional ByVal useSpecialUnitName As Boolean = True, Optional ByVal suppressUnitlessText As Boolean = False) As String
      Return mUnitsNameHelper.Length(lengthUnit)
    End Function

  End Class

End Namespace
