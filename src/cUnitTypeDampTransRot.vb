' Describes a display unit labelled force-seconds per rotation. Its scaling and decimal places
' depend on the force unit alone, and its zero tolerance is derived from the decimal places.
Namespace DisplayUnitTypes

  Friend Class cUnitTypeDampTransRot
    Inherits cUnitTypeBase

    Friend Overrides Function DisplayUnitType() As eDisplayUnitType
      Return eDisplayUnitType.DampTransRot
    End Function

    Friend Overrides Function ConversionFactor(ByVal inLengthFactor As Double, ByVal inForceFactor As Double, ByVal inTempFactor As Double) As Double
      ' Scales by the force factor only; the length and temperature factors are ignored, so
      ' changing the length unit leaves values unchanged.
      Return inForceFactor
    End Function

    Friend Overrides Function DefaultNumberDecimalPlaces(ByVal inUnitSet As cUnitSet) As Integer
      ' Uses a single lookup on the force unit. tonf gets 5 places, one more than kip and kN, and
      ' an unlisted force unit gets 2.
      Select Case inUnitSet.Force
        Case eForce.lb : Return 2
        Case eForce.kip : Return 4
        Case eForce.N : Return 2
        Case eForce.kN : Return 4
        Case eForce.kgf : Return 2
        Case eForce.tonf : Return 5
        Case Else : Return 2
      End Select
    End Function

    Friend Overrides Function DefaultZeroTolerance(ByVal inUnitSet As cUnitSet) As Double
      Return GetDefaultZeroToleranceFromDecimalPlaces(Me.DefaultNumberDecimalPlaces(inUnitSet))
    End Function

    Friend Overrides Function Name(ByVal lengthUnit As eLength, ByVal forceUnit As eForce, ByVal temperatureUnit As eTemperature, Optional ByVal lengthUnitSpecial As eLengthSpecial = eLengthSpecial.NotApplicable, Optional ByVal useSpecialUnitName As Boolean = True, Optional ByVal suppressUnitlessText As Boolean = False) As String
      ' The length unit is ignored in the label, just as it is in the scaling.
      Return mUnitsNameHelper.Force(forceUnit) + "-s/" + mUnitsNameHelper.Rotation
    End Function

  End Class

End Namespace
