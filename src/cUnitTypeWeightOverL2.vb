' Describes force per unit area for display and tool tips. The factor divides the force factor by
' the squared length factor. Precision comes from a table keyed by force unit and then by length
' unit, and the zero tolerance follows that precision. The label comes from the name helper for
' both units.
Namespace DisplayUnitTypes

    ''' <summary>
    ''' Calculation functions for a force divided by length^2.
    ''' </summary>
    Friend Class cUnitTypeWeightOverL2
        Inherits cUnitTypeBase

        Friend Overrides Function DisplayUnitType() As eDisplayUnitType
            Return eDisplayUnitType.WeightOverL2
        End Function

        Friend Overrides Function ShowsInToolTip() As Boolean
            Return True
        End Function

        Friend Overrides Function ConversionFactor(ByVal inLengthFactor As Double, ByVal inForceFactor As Double, ByVal inTempFactor As Double) As Double
            ' A force factor of 8 and a length factor of 2 give 8 / 4 = 2. The temperature factor
            ' is ignored.
            Return inForceFactor / Math.Pow(inLengthFactor, 2)
        End Function

        Friend Overrides Function DefaultNumberDecimalPlaces(ByVal inUnitSet As cUnitSet) As Integer
            ' Each force case holds its own length table and returns from every branch, so the
            ' result depends on the pair of units. An lb and ft set takes the lb case, then ft,
            ' giving 2 places.
            Select Case inUnitSet.Force
                Case eForce.lb
                    Select Case inUnitSet.Length
                        Case eLength.inch
                            Return 4
                        Case eLength.ft
                            Return 2
                        Case eLength.micron
                            Return 5
                        Case eLength.mm
                            Return 5
                        Case eLength.cm
                            Return 4
                        Case eLength.m
                            Return 2
                        Case Else
                            ' Unlisted length units fall back to 2 places under every force unit.
                            Return 2
                    End Select
                ' The kip, kN and tonf tables hold identical values, with 5 places for inch,
                ' micron, mm and cm, and 4 for ft and m.
                Case eForce.kip
                    Select Case inUnitSet.Length
                        Case eLength.inch
                            Return 5
                        Case eLength.ft
                            Return 4
                        Case eLength.micron
                            Return 5
                        Case eLength.mm
                            Return 5
                        Case eLength.cm
                            Return 5
                        Case eLength.m
                            Return 4
                        Case Else
                            ' Even under kip, where every listed length gets 4 or 5 places, an
                            ' unlisted length gets only 2.
                            Return 2
                    End Select
                ' N matches the lb and kgf tables except for metres, which get 3 places instead of
                ' 2.
                Case eForce.N
                    Select Case inUnitSet.Length
                        Case eLength.inch
                            Return 4
                        Case eLength.ft
                            Return 2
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
                Case eForce.kN
                    Select Case inUnitSet.Length
                        Case eLength.inch
                            Return 5
                        Case eLength.ft
                            Return 4
                        Case eLength.micron
                            Return 5
                        Case eLength.mm
                            Return 5
                        Case eLength.cm
                            Return 5
                        Case eLength.m
                            Return 4
                        Case Else
                            Return 2
                    End Select
                Case eForce.kgf
                    Select Case inUnitSet.Length
                        Case eLength.inch
                            Return 4
                        Case eLength.ft
                            Return 2
                        Case eLength.micron
                            Return 5
                        Case eLength.mm
                            Return 5
                        Case eLength.cm
                            Return 4
                        Case eLength.m
                            Return 2
                        Case Else
                            Return 2
                    End Select
                Case eForce.tonf
                    Select Case inUnitSet.Length
                        Case eLength.inch
                            Return 5
                        Case eLength.ft
                            Return 4
                        Case eLength.micron
                            Return 5
                        Case eLength.mm
                            Return 5
                        Case eLength.cm
                            Return 5
                        Case eLength.m
                            Return 4
                        Case Else
                            Return 2
                    End Select
                Case Else
                    ' A force unit outside the six listed gets 2 places whatever the length unit.
                    Return 2
            End Select
        End Function

        Friend Overrides Function DefaultZeroTolerance(ByVal inUnitSet As cUnitSet) As Double
            ' The tolerance tracks the table entry, so an N and m set takes its tolerance from 3
            ' places, while an lb and m set takes it from 2.
            Return GetDefaultZeroToleranceFromDecimalPlaces(DefaultNumberDecimalPlaces(inUnitSet))
        End Function

        Friend Overrides Function Name(lengthUnit As eLength, forceUnit As eForce, temperatureUnit As eTemperature, Optional lengthUnitSpecial As eLengthSpecial = eLengthSpecial.NotApplicable, Optional useSpecialUnitName As Boolean = True, Optional suppressUnitlessText As Boolean = False) As String
            ' True is passed in place of the caller's useSpecialUnitName, so that argument has no
            ' effect on this label. The temperature and special-length arguments are not used
            ' either.
            Return mUnitsNameHelper.FOverL2(lengthUnit, forceUnit, True)
        End Function

    End Class

End Namespace
