' Describes force per unit length for display and tool tips. The factor divides the force factor
' by the length factor. Precision comes from a two-level table keyed first by force unit and then
' by length unit, and the zero tolerance is computed from whichever precision the table yields.
' The label is produced by the name helper from both units, passing through the caller's choice of
' whether to use a special unit name.
Namespace DisplayUnitTypes

    ''' <summary>
    ''' Calculation functions for a force divided by length.
    ''' </summary>
    Friend Class cUnitTypeWeightOverL
        Inherits cUnitTypeBase

        Friend Overrides Function DisplayUnitType() As eDisplayUnitType
            Return eDisplayUnitType.WeightOverL
        End Function

        Friend Overrides Function ShowsInToolTip() As Boolean
            Return True
        End Function

        Friend Overrides Function ConversionFactor(ByVal inLengthFactor As Double, ByVal inForceFactor As Double, ByVal inTempFactor As Double) As Double
            ' Force factor over length factor: a force factor of 6 and a length factor of 3 give
            ' 2. The temperature factor is ignored.
            Return inForceFactor / inLengthFactor
        End Function

        Friend Overrides Function DefaultNumberDecimalPlaces(ByVal inUnitSet As cUnitSet) As Integer
            ' Every inner Select returns from each of its cases, so a result always comes from the
            ' matched force and length pair. For example, a kip and mm set takes the kip branch
            ' and then the mm case, giving 5 places.
            Select Case inUnitSet.Force
                Case eForce.lb
                    Select Case inUnitSet.Length
                        Case eLength.inch
                            Return 2
                        Case eLength.ft
                            Return 2
                        Case eLength.micron
                            Return 3
                        Case eLength.mm
                            Return 3
                        Case eLength.cm
                            Return 2
                        Case eLength.m
                            Return 2
                        Case Else
                            ' A length unit outside the six listed falls back to 2 places, which
                            ' matches most of the lb table.
                            Return 2
                    End Select
                ' The kip, kN and tonf tables hold identical values, as do the lb, N and kgf
                ' tables, so editing one table leaves its matching ones unchanged.
                Case eForce.kip
                    Select Case inUnitSet.Length
                        Case eLength.inch
                            Return 4
                        Case eLength.ft
                            Return 3
                        Case eLength.micron
                            Return 5
                        Case eLength.mm
                            Return 5
                        Case eLength.cm
                            Return 4
                        Case eLength.m
                            Return 3
                        Case Else
                            ' Under kip every listed length gets 3 or more places, but an unlisted
                            ' length still falls back to 2.
                            Return 2
                    End Select
                ' The N table repeats the lb values, including 3 places for micron and mm.
                Case eForce.N
                    Select Case inUnitSet.Length
                        Case eLength.inch
                            Return 2
                        Case eLength.ft
                            Return 2
                        Case eLength.micron
                            Return 3
                        Case eLength.mm
                            Return 3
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
                            Return 4
                        Case eLength.ft
                            Return 3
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
                Case eForce.kgf
                    Select Case inUnitSet.Length
                        Case eLength.inch
                            Return 2
                        Case eLength.ft
                            Return 2
                        Case eLength.micron
                            Return 3
                        Case eLength.mm
                            Return 3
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
                            Return 4
                        Case eLength.ft
                            Return 3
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
                ' A force unit outside the six listed gets 2 places whatever the length unit.
                Case Else
                    Return 2
            End Select
        End Function

        Friend Overrides Function DefaultZeroTolerance(ByVal inUnitSet As cUnitSet) As Double
            ' The tolerance tracks the table, so the kip and mm set gets its tolerance from 5
            ' places.
            Return GetDefaultZeroToleranceFromDecimalPlaces(DefaultNumberDecimalPlaces(inUnitSet))
        End Function

        Friend Overrides Function Name(lengthUnit As eLength, forceUnit As eForce, temperatureUnit As eTemperature, Optional lengthUnitSpecial As eLengthSpecial = eLengthSpecial.NotApplicable, Optional useSpecialUnitName As Boolean = True, Optional suppressUnitlessText As Boolean = False) As String
            ' The caller's useSpecialUnitName, True when omitted, is forwarded to the helper,
            ' unlike the force-per-area type, which always passes True. The temperature and
            ' special-length arguments are not used.
            Return mUnitsNameHelper.FOverL(lengthUnit, forceUnit, useSpecialUnitName)
        End Function

    End Class

End Namespace
