' Describes force per unit volume for display and tool tips. The factor divides the force factor
' by the cubed length factor. Precision comes from a table keyed by force unit and then by length
' unit, and the zero tolerance follows that precision. The label comes from the name helper.
Namespace DisplayUnitTypes

    ''' <summary>
    ''' Calculation functions for a force divided by length^3.
    ''' </summary>
    Friend Class cUnitTypeWeightOverL3
        Inherits cUnitTypeBase

        Friend Overrides Function DisplayUnitType() As eDisplayUnitType
            Return eDisplayUnitType.WeightOverL3
        End Function

        Friend Overrides Function ShowsInToolTip() As Boolean
            Return True
        End Function

        Friend Overrides Function ConversionFactor(ByVal inLengthFactor As Double, ByVal inForceFactor As Double, ByVal inTempFactor As Double) As Double
            ' A force factor of 8 and a length factor of 2 give 8 / 8 = 1, and a length factor of
            ' 10 shrinks a force factor of 1 to 0.001.
            Return inForceFactor / Math.Pow(inLengthFactor, 3)
        End Function

        Friend Overrides Function DefaultNumberDecimalPlaces(ByVal inUnitSet As cUnitSet) As Integer
            ' Compared with the force-per-area table, inch, micron, mm and cm each get one more
            ' place for the same force unit, while ft and m keep the same count. Each inner Select
            ' returns from every case.
            Select Case inUnitSet.Force
                Case eForce.lb
                    Select Case inUnitSet.Length
                        Case eLength.inch
                            Return 5
                        Case eLength.ft
                            Return 2
                        Case eLength.micron
                            Return 6
                        Case eLength.mm
                            Return 6
                        Case eLength.cm
                            Return 5
                        Case eLength.m
                            Return 2
                        Case Else
                            ' Unlisted length units fall back to 2 places under every force unit.
                            Return 2
                    End Select
                ' The kip, kN and tonf tables hold identical values: 6 places for inch, micron, mm
                ' and cm, and 4 for ft and m.
                Case eForce.kip
                    Select Case inUnitSet.Length
                        Case eLength.inch
                            Return 6
                        Case eLength.ft
                            Return 4
                        Case eLength.micron
                            Return 6
                        Case eLength.mm
                            Return 6
                        Case eLength.cm
                            Return 6
                        Case eLength.m
                            Return 4
                        Case Else
                            Return 2
                    End Select
                ' N repeats the lb and kgf tables except for metres, which get 3 places instead of
                ' 2.
                Case eForce.N
                    Select Case inUnitSet.Length
                        Case eLength.inch
                            Return 5
                        Case eLength.ft
                            Return 2
                        Case eLength.micron
                            Return 6
                        Case eLength.mm
                            Return 6
                        Case eLength.cm
                            Return 5
                        Case eLength.m
                            Return 3
                        Case Else
                            Return 2
                    End Select
                Case eForce.kN
                    Select Case inUnitSet.Length
                        Case eLength.inch
                            Return 6
                        Case eLength.ft
                            Return 4
                        Case eLength.micron
                            Return 6
                        Case eLength.mm
                            Return 6
                        Case eLength.cm
                            Return 6
                        Case eLength.m
                            Return 4
                        Case Else
                            Return 2
                    End Select
                ' The kgf table is the same as the lb table, value for value.
                Case eForce.kgf
                    Select Case inUnitSet.Length
                        Case eLength.inch
                            Return 5
                        Case eLength.ft
                            Return 2
                        Case eLength.micron
                            Return 6
                        Case eLength.mm
                            Return 6
                        Case eLength.cm
                            Return 5
                        Case eLength.m
                            Return 2
                        Case Else
                            Return 2
                    End Select
                Case eForce.tonf
                    Select Case inUnitSet.Length
                        Case eLength.inch
                            Return 6
                        Case eLength.ft
                            Return 4
                        Case eLength.micron
                            Return 6
                        Case eLength.mm
                            Return 6
                        Case eLength.cm
                            Return 6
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
            ' A kN and cm set reads 6 from the table, so its tolerance is derived from 6 places.
            Return GetDefaultZeroToleranceFromDecimalPlaces(DefaultNumberDecimalPlaces(inUnitSet))
        End Function

        Friend Overrides Function Name(lengthUnit As eLength, forceUnit As eForce, temperatureUnit As eTemperature, Optional lengthUnitSpecial As eLengthSpecial = eLengthSpecial.NotApplicable, Optional useSpecialUnitName As Boolean = True, Optional suppressUnitlessText As Boolean = False) As String
            ' Neither the special-name flag nor the special length unit reaches the helper, and
            ' the temperature unit is unused, so only the length and force units shape the label.
            Return mUnitsNameHelper.FOverL3(lengthUnit, forceUnit)
        End Function

    End Class

End Namespace
