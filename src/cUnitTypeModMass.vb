' Defines four unit types, ModMass, ModParRot, ModParTrans and ModStiff, whose multiplier is the
' force factor times the length factor. They differ only in their tag, their decimal table and,
' for ModMass, a "-s2" suffix on the name built by the moment helper. The other three return
' identical moment text for the same units. In each class, DefaultZeroTolerance is derived from
' that class's own decimal table, so the two move together. Unlike the mass types, these classes
' do not override ShowsInToolTip.
Namespace DisplayUnitTypes

    ''' <summary>
    ''' Has no fields; every result depends only on its arguments. Its multiplier matches a moment,
    ''' while its name adds a seconds-squared suffix.
    ''' </summary>
    Friend Class cUnitTypeModMass
        Inherits cUnitTypeBase
        ''' <summary>
        ''' Fixed tag distinguishing this type from the three classes that share its multiplier and
        ''' name helper.
        ''' </summary>
        Friend Overrides Function DisplayUnitType() As eDisplayUnitType
            Return eDisplayUnitType.ModMass
        End Function
        ''' <summary>
        ''' Multiplies instead of dividing. A length factor of 2 and a force factor of 10 give 20,
        ''' and a length factor of 0 gives 0 rather than Infinity. inTempFactor is ignored. The same
        ''' product is written separately in each class below, so an edit here does not carry over.
        ''' </summary>
        Friend Overrides Function ConversionFactor(ByVal inLengthFactor As Double, _
                                                   ByVal inForceFactor As Double, _
                                                   ByVal inTempFactor As Double) As Double

            'Modified mass: mass/time2 * length: force/length * length
            Return (inForceFactor * inLengthFactor)

        End Function


        ''' <summary>
        ''' Every listed pair of force and length unit gives 4 decimals. Only a force or length unit
        ''' outside these cases gives 2, so the fallback is smaller than the normal value.
        ''' </summary>
        Friend Overrides Function DefaultNumberDecimalPlaces(ByVal inUnitSet As cUnitSet) As Integer

            Dim defaultDec As Integer

            ' Example: N with cm goes through the N branch to its cm case and returns 4, while N
            ' with an unlisted length reaches that branch's Case Else and returns 2.
            Select Case inUnitSet.Force
                Case eForce.lb
                    'Force based units
                    Select Case inUnitSet.Length
                        Case eLength.inch
                            defaultDec = 4
                        Case eLength.ft
                            defaultDec = 4
                        Case eLength.micron
                            defaultDec = 4
                        Case eLength.mm
                            defaultDec = 4
                        Case eLength.cm
                            defaultDec = 4
                        Case eLength.m
                            defaultDec = 4
                        Case Else
                            defaultDec = 2
                    End Select

                Case eForce.kip
                    'Force based units
                    Select Case inUnitSet.Length
                        Case eLength.inch
                            defaultDec = 4
                        Case eLength.ft
                            defaultDec = 4
                        Case eLength.micron
                            defaultDec = 4
                        Case eLength.mm
                            defaultDec = 4
                        Case eLength.cm
                            defaultDec = 4
                        Case eLength.m
                            defaultDec = 4
                        Case Else
                            defaultDec = 2
                    End Select

                Case eForce.N
                    'Force based units
                    Select Case inUnitSet.Length
                        Case eLength.inch
                            defaultDec = 4
                        Case eLength.ft
                            defaultDec = 4
                        Case eLength.micron
                            defaultDec = 4
                        Case eLength.mm
                            defaultDec = 4
                        Case eLength.cm
                            defaultDec = 4
                        Case eLength.m
                            defaultDec = 4
                        Case Else
                            defaultDec = 2
                    End Select

                Case eForce.kN
                    'Force based units
                    Select Case inUnitSet.Length
                        Case eLength.inch
                            defaultDec = 4
                        Case eLength.ft
                            defaultDec = 4
                        Case eLength.micron
                            defaultDec = 4
                        Case eLength.mm
                            defaultDec = 4
                        Case eLength.cm
                            defaultDec = 4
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
                            defaultDec = 4
                        Case eLength.micron
                            defaultDec = 4
                        Case eLength.mm
                            defaultDec = 4
                        Case eLength.cm
                            defaultDec = 4
                        Case eLength.m
                            defaultDec = 4
                        Case Else
                            defaultDec = 2
                    End Select

                Case eForce.tonf
                    'Force based units
                    Select Case inUnitSet.Length
                        Case eLength.inch
                            defaultDec = 4
                        Case eLength.ft
                            defaultDec = 4
                        Case eLength.micron
                            defaultDec = 4
                        Case eLength.mm
                            defaultDec = 4
                        Case eLength.cm
                            defaultDec = 4
                        Case eLength.m
                            defaultDec = 4
                        Case Else
                            defaultDec = 2
                    End Select

                ' Covers any force unit with no table. Without it, defaultDec would stay at its
                ' Integer default of 0.
                Case Else
                    defaultDec = 2
            End Select

            Return defaultDec
        End Function

        ''' <summary>
        ''' For every listed pair, the tolerance is the helper's value for 4 places, because the
        ''' decimal table returns 4 there.
        ''' </summary>
        Friend Overrides Function DefaultZeroTolerance(ByVal inUnitSet As cUnitSet) As Double

            Return GetDefaultZeroToleranceFromDecimalPlaces(DefaultNumberDecimalPlaces(inUnitSet))

        End Function

        ''' <summary>
        ''' Builds the moment name with True passed for the special-name flag, whatever the caller
        ''' gave as useSpecialUnitName, and then appends "-s2" to whatever text the helper returns.
        ''' The temperature unit, lengthUnitSpecial and suppressUnitlessText are ignored.
        ''' </summary>
        Friend Overrides Function Name(lengthUnit As eLength,
                                       forceUnit As eForce,
                                       TemperatureUnit As eTemperature,
                                       Optional lengthUnitSpecial As eLengthSpecial = eLengthSpecial.NotApplicable,
                                       Optional useSpecialUnitName As Boolean = True,
                                       Optional suppressUnitlessText As Boolean = False) As String

            Return mUnitsNameHelper.Moment(lengthUnit,
                                           forceUnit,
                                           True) & "-s2"
        End Function
    End Class


    ''' <summary>
    ''' Shares its multiplier and its moment-based name with ModParTrans and ModStiff. It stands
    ''' apart only through its tag and its decimal table.
    ''' </summary>
    Friend Class cUnitTypeModParRot
        Inherits cUnitTypeBase
        ''' <summary>
        ''' Fixed tag; it is the only member that separates this type from ModParTrans when the
        ''' decimal tables agree.
        ''' </summary>
        Friend Overrides Function DisplayUnitType() As eDisplayUnitType
            Return eDisplayUnitType.ModParRot
        End Function
        ''' <summary>
        ''' Returns force factor times length factor, the same as the other classes in this file.
        ''' For example, 3 and 4 give 12. The temperature factor is not used.
        ''' </summary>
        Friend Overrides Function ConversionFactor(ByVal inLengthFactor As Double, _
                                                   ByVal inForceFactor As Double, _
                                                   ByVal inTempFactor As Double) As Double

            Return (inForceFactor * inLengthFactor)

        End Function


        ''' <summary>
        ''' Returns 6 for every listed force and length pair and 2 for anything unlisted.
        ''' </summary>
        Friend Overrides Function DefaultNumberDecimalPlaces(ByVal inUnitSet As cUnitSet) As Integer

            Dim defaultDec As Integer

            ' Example: tonf with micron gives 6, the same as lb with inch.
            Select Case inUnitSet.Force
                Case eForce.lb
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

                ' Unlisted force units fall here. Without it, the result would be 0.
                Case Else
                    defaultDec = 2
            End Select

            Return defaultDec
        End Function

        ''' <summary>
        ''' Because the table gives 6 for listed pairs, the tolerance is the helper's value for 6
        ''' places in all those cases.
        ''' </summary>
        Friend Overrides Function DefaultZeroTolerance(ByVal inUnitSet As cUnitSet) As Double

            Return GetDefaultZeroToleranceFromDecimalPlaces(DefaultNumberDecimalPlaces(inUnitSet))

        End Function

        ''' <summary>
        ''' Forces the special-name flag to True and returns the moment text unchanged. For the same
        ''' units this yields the same string as ModParTrans and ModStiff, so the name alone cannot
        ''' tell them apart.
        ''' </summary>
        Friend Overrides Function Name(lengthUnit As eLength,
                                       forceUnit As eForce,
                                       TemperatureUnit As eTemperature,
                                       Optional lengthUnitSpecial As eLengthSpecial = eLengthSpecial.NotApplicable,
                                       Optional useSpecialUnitName As Boolean = True,
                                       Optional suppressUnitlessText As Boolean = False) As String

            Return mUnitsNameHelper.Moment(lengthUnit,
                                           forceUnit,
                                           True)
        End Function
    End Class


    ''' <summary>
    ''' Mirrors ModParRot in multiplier, decimals and name, and differs only in its tag. The two
    ''' decimal tables are separate copies, so changing one leaves the other as it was.
    ''' </summary>
    Friend Class cUnitTypeModParTrans
        Inherits cUnitTypeBase
        ''' <summary>
        ''' Fixed tag; it is the only output that differs from ModParRot for the same unit set.
        ''' </summary>
        Friend Overrides Function DisplayUnitType() As eDisplayUnitType
            Return eDisplayUnitType.ModParTrans
        End Function
        ''' <summary>
        ''' Product of the force and length factors. A length factor of 2 and a force factor of 10
        ''' give 20. Temperature is ignored.
        ''' </summary>
        Friend Overrides Function ConversionFactor(ByVal inLengthFactor As Double, _
                                                   ByVal inForceFactor As Double, _
                                                   ByVal inTempFactor As Double) As Double

            Return (inForceFactor * inLengthFactor)

        End Function


        ''' <summary>
        ''' Gives 6 for every listed force and length pair and 2 for any unit not listed.
        ''' </summary>
        Friend Overrides Function DefaultNumberDecimalPlaces(ByVal inUnitSet As cUnitSet) As Integer

            Dim defaultDec As Integer

            ' Example: kgf with ft gives 6, and kgf with an unlisted length gives 2.
            Select Case inUnitSet.Force
                Case eForce.lb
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

                ' Default for force units without a table. Without it, defaultDec would stay at 0.
                Case Else
                    defaultDec = 2
            End Select

            Return defaultDec
        End Function

        ''' <summary>
        ''' Feeds the decimal count into the base helper. For any listed pair, that is the helper's
        ''' value for 6 places.
        ''' </summary>
        Friend Overrides Function DefaultZeroTolerance(ByVal inUnitSet As cUnitSet) As Double

            Return GetDefaultZeroToleranceFromDecimalPlaces(DefaultNumberDecimalPlaces(inUnitSet))

        End Function

        ''' <summary>
        ''' Returns the moment text with the special-name flag forced to True. The caller's
        ''' useSpecialUnitName and the other optional parameters have no effect.
        ''' </summary>
        Friend Overrides Function Name(lengthUnit As eLength,
                                       forceUnit As eForce,
                                       TemperatureUnit As eTemperature,
                                       Optional lengthUnitSpecial As eLengthSpecial = eLengthSpecial.NotApplicable,
                                       Optional useSpecialUnitName As Boolean = True,
                                       Optional suppressUnitlessText As Boolean = False) As String
            Return mUnitsNameHelper.Moment(lengthUnit,
                                           forceUnit,
                                           True)
        End Function
    End Class


    ''' <summary>
    ''' Same multiplier and name as the other moment-dimension types here. It differs in its tag and
    ''' in a decimal table that varies with the length unit.
    ''' </summary>
    Friend Class cUnitTypeModStiff
        Inherits cUnitTypeBase

        ''' <summary>
        ''' Fixed tag for this stiffness-type entry, independent of the unit set.
        ''' </summary>
        Friend Overrides Function DisplayUnitType() As eDisplayUnitType
            Return eDisplayUnitType.ModStiff
        End Function
        ''' <summary>
        ''' Multiplies the force factor by the length factor. For example, 5 and 2 give 10.
        ''' inTempFactor is ignored.
        ''' </summary>
        Friend Overrides Function ConversionFactor(ByVal inLengthFactor As Double, _
                                                   ByVal inForceFactor As Double, _
                                                   ByVal inTempFactor As Double) As Double

            Return (inForceFactor * inLengthFactor)

        End Function


        ''' <summary>
        ''' lb, N and kgf give 2 for every length. kip, kN and tonf share the sequence 4, 5, 3, 3,
        ''' 4, 5 for inch, ft, micron, mm, cm and m, so in that group longer length units get more
        ''' decimals. Unlisted units give 2.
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

                ' Example: kip with m gives 5 decimals, while kip with micron gives 3.
                Case eForce.kip
                    'Force based units
                    Select Case inUnitSet.Length
                        Case eLength.inch
                            defaultDec = 4
                        Case eLength.ft
                            defaultDec = 5
                        Case eLength.micron
                            defaultDec = 3
                        Case eLength.mm
                            defaultDec = 3
                        Case eLength.cm
                            defaultDec = 4
                        Case eLength.m
                            defaultDec = 5
                        Case Else
                            defaultDec = 2
                    End Select

                ' N gives 2 for every listed length, the same as its Case Else, so the individual
                ' cases change nothing.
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
                            defaultDec = 2
                        Case Else
                            defaultDec = 2
                    End Select

                Case eForce.kN
                    'Force based units
                    Select Case inUnitSet.Length
                        Case eLength.inch
                            defaultDec = 4
                        Case eLength.ft
                            defaultDec = 5
                        Case eLength.micron
                            defaultDec = 3
                        Case eLength.mm
                            defaultDec = 3
                        Case eLength.cm
                            defaultDec = 4
                        Case eLength.m
                            defaultDec = 5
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
                            defaultDec = 4
                        Case eLength.ft
                            defaultDec = 5
                        Case eLength.micron
                            defaultDec = 3
                        Case eLength.mm
                            defaultDec = 3
                        Case eLength.cm
                            defaultDec = 4
                        Case eLength.m
                            defaultDec = 5
                        Case Else
                            defaultDec = 2
                    End Select

                ' Any other force unit gets 2. Without this branch, defaultDec would remain at 0.
                Case Else
                    defaultDec = 2
            End Select

            Return defaultDec
        End Function

        ''' <summary>
        ''' The tolerance tracks the table. For kN with ft, that is the helper's value for 5 places.
        ''' </summary>
        Friend Overrides Function DefaultZeroTolerance(ByVal inUnitSet As cUnitSet) As Double

            Return GetDefaultZeroToleranceFromDecimalPlaces(DefaultNumberDecimalPlaces(inUnitSet))

        End Function

        ''' <summary>
        ''' Returns the moment text with the special-name flag forced to True, identical to the
        ''' ModParRot and ModParTrans names for the same units. The remaining parameters are
        ''' ignored.
        ''' </summary>
        Friend Overrides Function Name(lengthUnit As eLength,
                                       forceUnit As eForce,
                                       TemperatureUnit As eTemperature,
                                       Optional lengthUnitSpecial As eLengthSpecial = eLengthSpecial.NotApplicable,
                                       Optional useSpecialUnitName As Boolean = True,
                                       Optional suppressUnitlessText As Boolean = False) As String
            Return mUnitsNameHelper.Moment(lengthUnit,
                                           forceUnit,
                                           True)
        End Function
    End Class

End Namespace
