' Describes the mass per length cubed display unit to the shared unit framework. It supplies a
' category tag, a multiplier equal to the force factor over the length factor to the fourth power,
' default decimal places by force and length unit, a zero tolerance derived from those places, and
' a display name. The tolerance depends on the decimal method, so a table change alters both.
' Temperature arguments are accepted but never used.
Namespace DisplayUnitTypes

    ''' <summary>
    ''' Stateless: no fields, so results depend only on the arguments.
    ''' </summary>
    Friend Class cUnitTypeMassOverL3
        Inherits cUnitTypeBase
        ''' <summary>
        ''' Fixed tag for this unit type, independent of the unit set.
        ''' </summary>
        Friend Overrides Function DisplayUnitType() As eDisplayUnitType
            Return eDisplayUnitType.MassOverL3
        End Function

        ''' <summary>
        ''' Returns True for every call.
        ''' </summary>
        Friend Overrides Function ShowsInToolTip() As Boolean
            Return True
        End Function
        ''' <summary>
        ''' Raises the length factor to the fourth power before dividing. With a length factor of 2
        ''' and a force factor of 10, 2 ^ 4 = 16 and 10 / 16 = 0.625. inTempFactor is ignored, and a
        ''' zero length factor gives Infinity or NaN rather than an error.
        ''' </summary>
        Friend Overrides Function ConversionFactor(ByVal inLengthFactor As Double, _
                                                   ByVal inForceFactor As Double, _
                                                   ByVal inTempFactor As Double) As Double

            'mass/length^3: force/length^4
            Return (inForceFactor / (inLengthFactor ^ 4))

        End Function


        ''' <summary>
        ''' Picks by force unit, then by length unit. kip, kN and tonf give 6 for every listed
        ''' length, while lb, N and kgf give 6 except for ft and m, which give 3. Any unlisted unit
        ''' falls to 2, the only way to get fewer than 3 decimals here.
        ''' </summary>
        Friend Overrides Function DefaultNumberDecimalPlaces(ByVal inUnitSet As cUnitSet) As Integer

            Dim defaultDec As Integer

            Select Case inUnitSet.Force
                Case eForce.lb
                    'Force based units
                    Select Case inUnitSet.Length
                        Case eLength.inch
                            defaultDec = 6
                        Case eLength.ft
                            defaultDec = 3
                        Case eLength.micron
                            defaultDec = 6
                        Case eLength.mm
                            defaultDec = 6
                        Case eLength.cm
                            defaultDec = 6
                        Case eLength.m
                            defaultDec = 3
                        Case Else
                            defaultDec = 2
                    End Select

                ' Example: kip with any listed length gives 6, but kip with an unlisted length
                ' drops to 2, fewer than any listed case.
                Case eForce.kip
                    'Force based units
                    Select Case inUnitSet.Length
                        Case eLength.inch
                            defaultDec = 6
                        Case eLength.ft
                            defaultDec = 6
                        Case eLength.micron
                            defaultDec = 6
                        Case eLength.mm
                            defaultDec = 6
                        Case eLength.cm
                            defaultDec = 6
                        Case eLength.m
                            defaultDec = 6
                        Case Else
                            defaultDec = 2
                    End Select

                Case eForce.N
                    'Force based units
                    Select Case inUnitSet.Length
                        Case eLength.inch
                            defaultDec = 6
                        Case eLength.ft
                            defaultDec = 3
                        Case eLength.micron
                            defaultDec = 6
                        Case eLength.mm
                            defaultDec = 6
                        Case eLength.cm
                            defaultDec = 6
                        Case eLength.m
                            defaultDec = 3
                        Case Else
                            defaultDec = 2
                    End Select

                Case eForce.kN
                    'Force based units
                    Select Case inUnitSet.Length
                        Case eLength.inch
                            defaultDec = 6
                        Case eLength.ft
                            defaultDec = 6
                        Case eLength.micron
                            defaultDec = 6
                        Case eLength.mm
                            defaultDec = 6
                        Case eLength.cm
                            defaultDec = 6
                        Case eLength.m
                            defaultDec = 6
                        Case Else
                            defaultDec = 2
                    End Select

                Case eForce.kgf
                    'Force based units
                    Select Case inUnitSet.Length
                        Case eLength.inch
                            defaultDec = 6
                        Case eLength.ft
                            defaultDec = 3
                        Case eLength.micron
                            defaultDec = 6
                        Case eLength.mm
                            defaultDec = 6
                        Case eLength.cm
                            defaultDec = 6
                        Case eLength.m
                            defaultDec = 3
                        Case Else
                            defaultDec = 2
                    End Select

                Case eForce.tonf
                    'Force based units
                    Select Case inUnitSet.Length
                        Case eLength.inch
                            defaultDec = 6
                        Case eLength.ft
                            defaultDec = 6
                        Case eLength.micron
                            defaultDec = 6
                        Case eLength.mm
                            defaultDec = 6
                        Case eLength.cm
                            defaultDec = 6
                        Case eLength.m
                            defaultDec = 6
                        Case Else
                            defaultDec = 2
                    End Select

                ' Default for force units with no table. Without it, defaultDec would be left at
                ' 0.
                Case Else
                    defaultDec = 2
            End Select

            Return defaultDec
        End Function

        ''' <summary>
        ''' Derives the tolerance from the decimal count above. For lb with ft, that is the helper's
        ''' value for 3 places.
        ''' </summary>
        Friend Overrides Function DefaultZeroTolerance(ByVal inUnitSet As cUnitSet) As Double

            Return GetDefaultZeroToleranceFromDecimalPlaces(DefaultNumberDecimalPlaces(inUnitSet))

        End Function

        ''' <summary>
        ''' Forwards only the length unit, the force unit and useSpecialUnitName to the name helper.
        ''' The remaining parameters satisfy the override signature and do not alter the text.
        ''' </summary>
        Friend Overrides Function Name(lengthUnit As eLength,
                                       forceUnit As eForce,
                                       TemperatureUnit As eTemperature,
                                       Optional lengthUnitSpecial As eLengthSpecial = eLengthSpecial.NotApplicable,
                                       Optional useSpecialUnitName As Boolean = True,
                                       Optional suppressUnitlessText As Boolean = False) As String

            Return mUnitsNameHelper.MassOverL3(lengthUnit,
                                               forceUnit,
                                               useSpecialUnitName)
        End Function
    End Class

End Namespace
