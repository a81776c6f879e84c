' Describes the mass-per-length display unit to the shared unit framework. It supplies a category
' tag, a multiplier equal to the force factor over the squared length factor, default decimal
' places chosen by force and length unit, a zero tolerance derived from those places, and a
' display name. The tolerance method passes the decimal count into the base helper, so the two
' must be changed together. The temperature factor and the temperature unit are accepted but play
' no part.
Namespace DisplayUnitTypes

    ''' <summary>
    ''' Has no fields; each result depends only on its arguments.
    ''' </summary>
    Friend Class cUnitTypeMassOverL
        Inherits cUnitTypeBase

        ''' <summary>
        ''' Fixed tag for this unit type, returned whatever the unit set is.
        ''' </summary>
        Friend Overrides Function DisplayUnitType() As eDisplayUnitType
            Return eDisplayUnitType.MassOverL
        End Function

        ''' <summary>
        ''' Returns True in every case.
        ''' </summary>
        Friend Overrides Function ShowsInToolTip() As Boolean
            Return True
        End Function
        ''' <summary>
        ''' Squares the length factor before dividing, one power more than the plain mass type. With
        ''' a length factor of 2 and a force factor of 10, 2 ^ 2 = 4 and 10 / 4 = 2.5. inTempFactor
        ''' is ignored, and a zero length factor yields Infinity or NaN rather than an exception.
        ''' </summary>
        Friend Overrides Function ConversionFactor(ByVal inLengthFactor As Double, _
                                                   ByVal inForceFactor As Double, _
                                                   ByVal inTempFactor As Double) As Double

            'mass/length: force/length^2
            Return (inForceFactor / (inLengthFactor ^ 2))

        End Function

        ''' <summary>
        ''' Chooses the force unit first and the length unit inside it. lb and kgf give 2 for every
        ''' length, while kip, kN and tonf share the sequence 5, 3, 6, 6, 5, 3 for inch, ft, micron,
        ''' mm, cm and m. Unlisted units give 2, so all results stay between 2 and 6.
        ''' </summary>
        Friend Overrides Function DefaultNumberDecimalPlaces(ByVal inUnitSet As cUnitSet) As Integer

            Dim defaultDec As Integer

            Select Case inUnitSet.Force
                Case eForce.lb
                    'Force based units
                    Select Case inUnitSet.Length
                        Case eLength.inch
                            defaultDec = 2
                        Case eLength.ft
                            defaultDec = 2
                        Case eLength.micron
                            defaultDec = 2
                        Case eLength.mm
                            defaultDec = 2
                        Case eLength.cm
                            defaultDec = 2
                        Case eLength.m
                            defaultDec = 2
                        Case Else
                            defaultDec = 2
                    End Select

                ' Example: kip with mm gives 6 decimals, while kip with ft gives only 3.
                Case eForce.kip
                    'Force based units
                    Select Case inUnitSet.Length
                        Case eLength.inch
                            defaultDec = 5
                        Case eLength.ft
                            defaultDec = 3
                        Case eLength.micron
                            defaultDec = 6
                        Case eLength.mm
                            defaultDec = 6
                        Case eLength.cm
                            defaultDec = 5
                        Case eLength.m
                            defaultDec = 3
                        Case Else
                            defaultDec = 2
                    End Select

                ' N matches lb except for m, which takes 3 decimals instead of 2.
                Case eForce.N
                    'Force based units
                    Select Case inUnitSet.Length
                        Case eLength.inch
                            defaultDec = 2
                        Case eLength.ft
                            defaultDec = 2
                        Case eLength.micron
                            defaultDec = 2
                        Case eLength.mm
                            defaultDec = 2
                        Case eLength.cm
                            defaultDec = 2
                        Case eLength.m
                            defaultDec = 3
                        Case Else
                            defaultDec = 2
                    End Select

                Case eForce.kN
                    'Force based units
                    Select Case inUnitSet.Length
                        Case eLength.inch
                            defaultDec = 5
                        Case eLength.ft
                            defaultDec = 3
                        Case eLength.micron
                            defaultDec = 6
                        Case eLength.mm
                            defaultDec = 6
                        Case eLength.cm
                            defaultDec = 5
                        Case eLength.m
                            defaultDec = 3
                        Case Else
                            defaultDec = 2
                    End Select

                Case eForce.kgf
                    'Force based units
                    Select Case inUnitSet.Length
                        Case eLength.inch
                            defaultDec = 2
                        Case eLength.ft
                            defaultDec = 2
                        Case eLength.micron
                            defaultDec = 2
                        Case eLength.mm
                            defaultDec = 2
                        Case eLength.cm
                            defaultDec = 2
                        Case eLength.m
                            defaultDec = 2
                        Case Else
                            defaultDec = 2
                    End Select

                Case eForce.tonf
                    'Force based units
                    Select Case inUnitSet.Length
                        Case eLength.inch
                            defaultDec = 5
                        Case eLength.ft
                            defaultDec = 3
                        Case eLength.micron
                            defaultDec = 6
                        Case eLength.mm
                            defaultDec = 6
                        Case eLength.cm
                            defaultDec = 5
                        Case eLength.m
                            defaultDec = 3
                        Case Else
                            defaultDec = 2
                    End Select

                ' Keeps the result at 2 for any other force unit. Without this branch, defaultDec
                ' would remain at 0.
                Case Else
                    defaultDec = 2
            End Select

            Return defaultDec
        End Function

        ''' <summary>
        ''' The tolerance is derived from the decimal count. For lb with any length, that is the
        ''' helper's value for 2 places.
        ''' </summary>
        Friend Overrides Function DefaultZeroTolerance(ByVal inUnitSet As cUnitSet) As Double

            Return GetDefaultZeroToleranceFromDecimalPlaces(DefaultNumberDecimalPlaces(inUnitSet))

        End Function

        ''' <summary>
        ''' Passes only the length unit, the force unit and useSpecialUnitName to the name helper.
        ''' The other parameters exist to match the overridden signature and leave the text
        ''' unchanged.
        ''' </summary>
        Friend Overrides Function Name(lengthUnit As eLength,
                                       forceUnit As eForce,
                                       TemperatureUnit As eTemperature,
                                       Optional lengthUnitSpecial As eLengthSpecial = eLengthSpecial.NotApplicable,
                                       Optional useSpecialUnitName As Boolean = True,
                                       Optional suppressUnitlessText As Boolean = False) As String

            Return mUnitsNameHelper.MassOverL(lengthUnit,
                                              forceUnit,
                                              useSpecialUnitName)
        End Function
    End Class

End Namespace
