' Describes the mass display unit to the shared unit framework. It supplies a category tag, a
' multiplier built from the length and force factors, a table of default decimal places keyed by
' force unit and then length unit, a zero tolerance derived from that table, and a display name.
' DefaultZeroTolerance calls DefaultNumberDecimalPlaces, so editing the decimal table also shifts
' the tolerance. Temperature never enters the multiplier or the name.
Namespace DisplayUnitTypes

    ''' <summary>
    ''' Holds no fields, so each answer depends only on the arguments passed in.
    ''' </summary>
    Friend Class cUnitTypeMass
        Inherits cUnitTypeBase

        ''' <summary>
        ''' Fixed tag that callers can compare to recognise this unit type; it does not depend on
        ''' any unit set.
        ''' </summary>
        Friend Overrides Function DisplayUnitType() As eDisplayUnitType
            Return eDisplayUnitType.Mass
        End Function

        ''' <summary>
        ''' Returns True for every unit set and every caller.
        ''' </summary>
        Friend Overrides Function ShowsInToolTip() As Boolean
            Return True
        End Function

        ''' <summary>
        ''' Divides the force factor by the length factor once; inTempFactor is accepted but
        ''' ignored. With a length factor of 2 and a force factor of 10 the result is 10 / 2 = 5. A
        ''' zero length factor gives Infinity or NaN under Double arithmetic rather than raising an
        ''' error.
        ''' </summary>
        Friend Overrides Function ConversionFactor(ByVal inLengthFactor As Double, _
                                                   ByVal inForceFactor As Double, _
                                                   ByVal inTempFactor As Double) As Double

            'mass: force/length
            Return (inForceFactor / inLengthFactor)

        End Function


        ''' <summary>
        ''' Chooses a decimal count by force unit first and then by length unit within that force.
        ''' lb and N share one table, and kip and kN share another. Every branch yields a value from
        ''' 2 to 6, and any force or length unit not listed falls through to 2.
        ''' </summary>
        Friend Overrides Function DefaultNumberDecimalPlaces(ByVal inUnitSet As cUnitSet) As Integer

            Dim defaultDec As Integer

            ' Example: kgf with mm takes the kgf branch and then its mm case, giving 5 decimals.
            ' kgf with a length unit not listed gives 2.
            Select Case inUnitSet.Force
                Case eForce.lb
                    'Force based units
                    Select Case inUnitSet.Length
                        Case eLength.inch
                            defaultDec = 3
                        Case eLength.ft
                            defaultDec = 2
                        Case eLength.micron
                            defaultDec = 6
                        Case eLength.mm
                            defaultDec = 4
                        Case eLength.cm
                            defaultDec = 3
                        Case eLength.m
                            defaultDec = 2
                        Case Else
                            defaultDec = 2
                    End Select

                Case eForce.kip
                    'Force based units
                    Select Case inUnitSet.Length
                        Case eLength.inch
                            defaultDec = 6
                        Case eLength.ft
                            defaultDec = 5
                        Case eLength.micron
                            defaultDec = 6
                        Case eLength.mm
                            defaultDec = 6
                        Case eLength.cm
                            defaultDec = 6
                        Case eLength.m
                            defaultDec = 4
                        Case Else
                            defaultDec = 2
                    End Select

                Case eForce.N
                    'Force based units
                    Select Case inUnitSet.Length
                        Case eLength.inch
                            defaultDec = 3
                        Case eLength.ft
                            defaultDec = 2
                        Case eLength.micron
                            defaultDec = 6
                        Case eLength.mm
                            defaultDec = 4
                        Case eLength.cm
                            defaultDec = 3
                        Case eLength.m
                            defaultDec = 2
                        Case Else
                            defaultDec = 2
                    End Select

                Case eForce.kN
                    'Force based units
                    Select Case inUnitSet.Length
                        Case eLength.inch
                            defaultDec = 6
                        Case eLength.ft
                            defaultDec = 5
                        Case eLength.micron
                            defaultDec = 6
                        Case eLength.mm
                            defaultDec = 6
                        Case eLength.cm
                            defaultDec = 6
                        Case eLength.m
                            defaultDec = 4
                        Case Else
                            defaultDec = 2
                    End Select

                Case eForce.kgf
                    'Force based units
                    Select Case inUnitSet.Length
                        Case eLength.inch
                            defaultDec = 4
                        Case eLength.ft
                            defaultDec = 3
                        Case eLength.micron
                            defaultDec = 6
                        Case eLength.mm
                            defaultDec = 5
                        Case eLength.cm
                            defaultDec = 4
                        Case eLength.m
                            defaultDec = 2
                        Case Else
                            defaultDec = 2
                    End Select

                ' tonf needs 6 decimals for every listed length except m, which takes 5.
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
                            defaultDec = 5
                        Case Else
                            defaultDec = 2
                    End Select

                ' Catches any force unit without its own table. Without this branch, defaultDec
                ' would stay at the Integer default of 0.
                Case Else
                    defaultDec = 2
            End Select

            Return defaultDec
        End Function

        ''' <summary>
        ''' Feeds this class's decimal count into the base helper, so the tolerance follows the
        ''' table above. For kip with inch, the result is the helper's value for 6 places.
        ''' </summary>
        Friend Overrides Function DefaultZeroTolerance(ByVal inUnitSet As cUnitSet) As Double

            Return GetDefaultZeroToleranceFromDecimalPlaces(DefaultNumberDecimalPlaces(inUnitSet))

        End Function

        ''' <summary>
        ''' Only the length unit, the force unit and useSpecialUnitName reach the name helper. The
        ''' temperature unit, lengthUnitSpecial and suppressUnitlessText are present because an
        ''' override must match the base signature, and they do not change the text.
        ''' </summary>
        Friend Overrides Function Name(lengthUnit As eLength,
                                       forceUnit As eForce,
                                       TemperatureUnit As eTemperature,
                                       Optional lengthUnitSpecial As eLengthSpecial = eLengthSpecial.NotApplicable,
                                       Optional useSpecialUnitName As Boolean = True,
                                       Optional suppressUnitlessText As Boolean = False) As String

            Return mUnitsNameHelper.Mass(lengthUnit,
                                         forceUnit,
                                         useSpecialUnitName)
        End Function
    End Class

End Namespace
