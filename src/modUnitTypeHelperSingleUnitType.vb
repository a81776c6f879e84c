' Defines one cUnitTypeBase subclass per display unit type, and every class answers the same
' overridden questions: which eDisplayUnitType it stands for, what factor scales a value for given
' length, force and temperature factors, how many decimal places and what zero tolerance to show
' for a unit set, and what unit label to print. Each factor is built only from the length and
' force factors passed in, by multiplying or dividing them by small powers, or is a constant 1.
' Labels come from mUnitsNameHelper pieces, fixed text, or both. In every class
' DefaultZeroTolerance is derived from that class's own DefaultNumberDecimalPlaces, so editing a
' decimal-places table also moves the tolerance. The classes hold no fields and share no state, so
' the order of calls does not matter.
Namespace DisplayUnitTypes

    '--------------------------------------------------------------------
    'Good source of conversion factors:
    ' http://www.onlineconversion.com/force.htm
    '--------------------------------------------------------------------

    'Reminder:  when adding a new UnitType, update the check function:
    '  USI_Select.vb
    '  Private Sub ValidateAllValues()
    '  If ValidDimensionsOK(mDisplayUnitType, Dimensions)

    ''' <summary>
    ''' Pa
    ''' </summary>
    ''' <remarks></remarks>
    Friend Class cUnitTypePa
        Inherits cUnitTypeBase

        ''' <summary>
        ''' Identifies which eDisplayUnitType this class answers for. Every class in this file
        ''' returns a different member, so no two classes claim the same type.
        ''' </summary>
        Friend Overrides Function DisplayUnitType() As eDisplayUnitType
            Return eDisplayUnitType.Pa
        End Function

        ''' <summary>
        ''' Overridden to True here. Only Pa, mph and mps do this in this file; the other classes
        ''' keep whatever the base class returns.
        ''' </summary>
        Friend Overrides Function IsInternalUnitType() As Boolean
            Return True
        End Function



        'Next function -- see Excel for formula
        Friend Overrides Function ConversionFactor(ByVal inLengthFactor As Double, ByVal inForceFactor As Double, ByVal inTempFactor As Double) As Double
            '------------------------------------------------------------------------
            '(1) Force (N) = 1 (kg)(1 m/sec/sec)
            '(2) Pressure (N/m/m) = (kg)(m/s/s) / (m)(m)
            '(3) 1 (N/m/m) =  (1)(kg)(m/s/s) / (m)(m)
            '------------------------------------------------------------------------
            Return 1
        End Function


        ''' <summary>
        ''' Fixed at 3 whatever the unit set, and inUnitSet is not read. This fits the constant
        ''' factor and fixed label of this class.
        ''' </summary>
        Friend Overrides Function DefaultNumberDecimalPlaces(inUnitSet As cUnitSet) As Integer
            Return 3
        End Function

        ''' <summary>
        ''' Feeds this class's own decimal places (3) into GetDefaultZeroToleranceFromDecimalPlaces,
        ''' so the tolerance changes with the precision. The same one-line pattern appears in every
        ''' class below, each reading its own DefaultNumberDecimalPlaces.
        ''' </summary>
        Friend Overrides Function DefaultZeroTolerance(inUnitSet As cUnitSet) As Double
            Return GetDefaultZeroToleranceFromDecimalPlaces(DefaultNumberDecimalPlaces(inUnitSet))
        End Function

        ''' <summary>
        ''' Returns the literal text Pa. None of the unit or flag arguments affect it, so the label
        ''' stays the same when the length or force unit changes.
        ''' </summary>
        Friend Overrides Function Name(ByVal lengthUnit As eLength, ByVal forceUnit As eForce, ByVal temperatureUnit As eTemperature, Optional ByVal lengthUnitSpecial As eLengthSpecial = eLengthSpecial.NotApplicable, Optional ByVal useSpecialUnitName As Boolean = True, Optional ByVal suppressUnitlessText As Boolean = False) As String
            Return "Pa"
        End Function

    End Class


    ''' <summary>
    ''' ParMassRatio
    ''' </summary>
    ''' <remarks></remarks>
    Friend Class cUnitTypeParMassRatio
        Inherits cUnitTypeBase

        ''' <summary>
        ''' Each class reports its own member; here it is ParMassRatio.
        ''' </summary>
        Friend Overrides Function DisplayUnitType() As eDisplayUnitType
            Return eDisplayUnitType.ParMassRatio
        End Function

        ''' <summary>
        ''' Constant 1, so a value of this type is passed through unchanged for every length, force
        ''' and temperature factor.
        ''' </summary>
        Friend Overrides Function ConversionFactor(ByVal inLengthFactor As Double, ByVal inForceFactor As Double, ByVal inTempFactor As Double) As Double
            Return 1
        End Function


        ''' <summary>
        ''' Four decimal places, one more than Pa, and independent of the unit set.
        ''' </summary>
        Friend Overrides Function DefaultNumberDecimalPlaces(inUnitSet As cUnitSet) As Integer
            Return 4
        End Function

        Friend Overrides Function DefaultZeroTolerance(inUnitSet As cUnitSet) As Double
            ' Because DefaultNumberDecimalPlaces is a fixed 4, the tolerance is the same for every
            ' unit set.
            Return GetDefaultZeroToleranceFromDecimalPlaces(DefaultNumberDecimalPlaces(inUnitSet))
        End Function


        ''' <summary>
        ''' Only suppressUnitlessText matters. When it is True the label is the empty string, so a
        ''' caller appending the label adds no text; otherwise the unitless wording from
        ''' mUnitsNameHelper is returned. The length, force, temperature and special-name arguments
        ''' are ignored.
        ''' </summary>
        Friend Overrides Function Name(ByVal lengthUnit As eLength, ByVal forceUnit As eForce, ByVal temperatureUnit As eTemperature, Optional ByVal lengthUnitSpecial As eLengthSpecial = eLengthSpecial.NotApplicable, Optional ByVal useSpecialUnitName As Boolean = True, Optional ByVal suppressUnitlessText As Boolean = False) As String
            If suppressUnitlessText Then
                Return ""
            Else : Return mUnitsNameHelper.Unitless()
            End If
        End Function

    End Class

    ''' <summary>
    ''' Period
    ''' </summary>
    ''' <remarks></remarks>
    Friend Class cUnitTypePeriod
        Inherits cUnitTypeBase

        ''' <summary>
        ''' Period is one of the four classes here that also override ShowsInToolTip.
        ''' </summary>
        Friend Overrides Function DisplayUnitType() As eDisplayUnitType
            Return eDisplayUnitType.Period
        End Function

        ''' <summary>
        ''' Overridden to True. In this file the same override appears only on Period, MomentOverL,
        ''' Moment and Modulus.
        ''' </summary>
        Friend Overrides Function ShowsInToolTip() As Boolean
            Return True
        End Function

        ''' <summary>
        ''' Constant 1, so a period value is not rescaled when the length or force unit changes, and
        ''' its label is always the seconds text.
        ''' </summary>
        Friend Overrides Function ConversionFactor(ByVal inLengthFactor As Double, ByVal inForceFactor As Double, ByVal inTempFactor As Double) As Double
            Return 1
        End Function


        ''' <summary>
        ''' Three places regardless of the unit set, one fewer than OtherTime even though both use
        ''' the seconds label.
        ''' </summary>
        Friend Overrides Function DefaultNumberDecimalPlaces(inUnitSet As cUnitSet) As Integer
            Return 3
        End Function

        Friend Overrides Function DefaultZeroTolerance(inUnitSet As cUnitSet) As Double
            ' The tolerance here is fixed, because DefaultNumberDecimalPlaces ignores inUnitSet.
            Return GetDefaultZeroToleranceFromDecimalPlaces(DefaultNumberDecimalPlaces(inUnitSet))
        End Function


        ''' <summary>
        ''' Uses the seconds label from mUnitsNameHelper whatever the unit arguments are. OtherTime
        ''' returns the same text.
        ''' </summary>
        Friend Overrides Function Name(ByVal lengthUnit As eLength, ByVal forceUnit As eForce, ByVal temperatureUnit As eTemperature, Optional ByVal lengthUnitSpecial As eLengthSpecial = eLengthSpecial.NotApplicable, Optional ByVal useSpecialUnitName As Boolean = True, Optional ByVal suppressUnitlessText As Boolean = False) As String
            Return mUnitsNameHelper.Sec()
        End Function

    End Class


    ''' <summary>
    ''' OneOverLength
    ''' </summary>
    ''' <remarks></remarks>
    Friend Class cUnitTypeOneOverLength
        Inherits cUnitTypeBase

        Friend Overrides Function DisplayUnitType() As eDisplayUnitType
            Return eDisplayUnitType.OneOverLength
        End Function


        ''' <summary>
        ''' Inverse of the length factor: inLengthFactor = 1000 gives 1/1000 = 0.001, and 0.001
        ''' gives 1000. With "/" on a Double, an inLengthFactor of 0 yields positive infinity rather
        ''' than raising an exception.
        ''' </summary>
        Friend Overrides Function ConversionFactor(ByVal inLengthFactor As Double, ByVal inForceFactor As Double, ByVal inTempFactor As Double) As Double
            Return 1 / (inLengthFactor)
        End Function

        ''' <summary>
        ''' Chooses precision from the length unit only. Inch, micron, mm and cm give 4, ft and m
        ''' give 3, and any other length gives 2. inUnitSet must not be Nothing, because its Length
        ''' is read immediately and would throw.
        ''' </summary>
        Friend Overrides Function DefaultNumberDecimalPlaces(inUnitSet As cUnitSet) As Integer
            Select Case inUnitSet.Length
                Case eLength.inch
                    Return 4
                Case eLength.ft
                    Return 3
                Case eLength.micron
                    Return 4
                Case eLength.mm
                    Return 4
                Case eLength.cm
                    Return 4
                Case eLength.m
                    Return 3
                ' Catch-all for any eLength member not listed above. A new length unit gets 2
                ' until a case is added here.
                Case Else
                    Return 2

            End Select
        End Function

        ''' <summary>
        ''' Tolerance follows the length-dependent table above. For example, ft and m share one
        ''' tolerance, and inch, micron, mm and cm share another.
        ''' </summary>
        Friend Overrides Function DefaultZeroTolerance(inUnitSet As cUnitSet) As Double
            Return GetDefaultZeroToleranceFromDecimalPlaces(DefaultNumberDecimalPlaces(inUnitSet))
        End Function

        ''' <summary>
        ''' Prefixes 1/ to the length label. If mUnitsNameHelper.Length returns X for lengthUnit,
        ''' the result is 1/X. Only lengthUnit is read.
        ''' </summary>
        Friend Overrides Function Name(ByVal lengthUnit As eLength, ByVal forceUnit As eForce, ByVal temperatureUnit As eTemperature, Optional ByVal lengthUnitSpecial As eLengthSpecial = eLengthSpecial.NotApplicable, Optional ByVal useSpecialUnitName As Boolean = True, Optional ByVal suppressUnitlessText As Boolean = False) As String
            Return "1/" & mUnitsNameHelper.Length(lengthUnit)
        End Function

    End Class


    ''' <summary>
    ''' OneOverLength2
    ''' </summary>
    ''' <remarks></remarks>
    Friend Class cUnitTypeOneOverLength2
        Inherits cUnitTypeBase

        Friend Overrides Function DisplayUnitType() As eDisplayUnitType
            Return eDisplayUnitType.OneOverLength2
        End Function


        ''' <summary>
        ''' Inverse square of the length factor: inLengthFactor = 10 gives 1/100 = 0.01, and 0.5
        ''' gives 1/0.25 = 4. A zero factor gives positive infinity, as in OneOverLength.
        ''' </summary>
        Friend Overrides Function ConversionFactor(ByVal inLengthFactor As Double, ByVal inForceFactor As Double, ByVal inTempFactor As Double) As Double
            Return 1 / (inLengthFactor ^ 2)
        End Function

        ''' <summary>
        ''' Length-only table like OneOverLength's, but finer for smaller units: micron and mm 6,
        ''' inch and cm 5, ft 4, m 3, anything else 2. Reads inUnitSet.Length, so inUnitSet must not
        ''' be Nothing.
        ''' </summary>
        Friend Overrides Function DefaultNumberDecimalPlaces(inUnitSet As cUnitSet) As Integer
            Select Case inUnitSet.Length
                Case eLength.inch
                    Return 5
                Case eLength.ft
                    Return 4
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
        End Function

        ''' <summary>
        ''' Because the table above tops out at 6 places for micron and mm, those two units get the
        ''' finest tolerance of any class in this file.
        ''' </summary>
        Friend Overrides Function DefaultZeroTolerance(inUnitSet As cUnitSet) As Double
            Return GetDefaultZeroToleranceFromDecimalPlaces(DefaultNumberDecimalPlaces(inUnitSet))
        End Function

        Friend Overrides Function Name(ByVal lengthUnit As eLength, ByVal forceUnit As eForce, ByVal temperatureUnit As eTemperature, Optional ByVal lengthUnitSpecial As eLengthSpecial = eLengthSpecial.NotApplicable, Optional ByVal useSpecialUnitName As Boolean = True, Optional ByVal suppressUnitlessText As Boolean = False) As String
            ' Writes the square as a plain trailing 2 after the length label, so with length label
            ' X the text is 1/X2. Any code that parses or compares these labels must expect that
            ' form.
            Return "1/" & mUnitsNameHelper.Length(lengthUnit) & "2"
        End Function

    End Class

    ''' <summary>
    ''' Power
    ''' </summary>
    ''' <remarks></remarks>
    Friend Class cUnitTypePower
        Inherits cUnitTypeBase

        Friend Overrides Function DisplayUnitType() As eDisplayUnitType
            Return eDisplayUnitType.Power
        End Function


        ''' <summary>
        ''' Multiplies the force and length factors, the same formula Moment uses, and no time
        ''' factor enters. Force factor 2 with length factor 3 gives 6.
        ''' </summary>
        Friend Overrides Function ConversionFactor(ByVal inLengthFactor As Double, ByVal inForceFactor As Double, ByVal inTempFactor As Double) As Double
            Return inForceFactor * inLengthFactor
        End Function


        ''' <summary>
        ''' Two-level lookup: force unit first, then length unit. With lb, N or kgf every length
        ''' gives 2. With kip, kN or tonf the values are inch 3, ft 4, micron 2, mm 2, cm 3, m 4.
        ''' Any force or length not named gives 2. This table is identical to cUnitTypeMoment's, so
        ''' a change to one is not seen by the other.
        ''' </summary>
        Friend Overrides Function DefaultNumberDecimalPlaces(inUnitSet As cUnitSet) As Integer
            Select Case inUnitSet.Force
                Case eForce.lb
                    Select Case inUnitSet.Length
                        Case eLength.inch
                            Return 2
                        Case eLength.ft
                            Return 2
                        Case eLength.micron
                            Return 2
                        Case eLength.mm
                            Return 2
                        Case eLength.cm
                            Return 2
                        Case eLength.m
                            Return 2
                        Case Else
                            Return 2
                    End Select
                ' Example: kip with ft returns 4, and kip with mm returns 2.
                Case eForce.kip
                    Select Case inUnitSet.Length
                        Case eLength.inch
                            Return 3
                        Case eLength.ft
                            Return 4
                        Case eLength.micron
                            Return 2
                        Case eLength.mm
                            Return 2
                        Case eLength.cm
                            Return 3
                        Case eLength.m
                            Return 4
                        Case Else
                            Return 2
                    End Select
                ' Every branch under N returns 2, so for N-based sets the length unit has no
                ' effect on precision.
                Case eForce.N
                    Select Case inUnitSet.Length
                        Case eLength.inch
                            Return 2
                        Case eLength.ft
                            Return 2
                        Case eLength.micron
                            Return 2
                        Case eLength.mm
                            Return 2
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
                            Return 3
                        Case eLength.ft
                            Return 4
                        Case eLength.micron
                            Return 2
                        Case eLength.mm
                            Return 2
                        Case eLength.cm
                            Return 3
                        Case eLength.m
                            Return 4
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
                            Return 2
                        Case eLength.mm
                            Return 2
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
                            Return 3
                        Case eLength.ft
                            Return 4
                        Case eLength.micron
                            Return 2
                        Case eLength.mm
                            Return 2
                        Case eLength.cm
                            Return 3
                        Case eLength.m
                            Return 4
                        Case Else
                            Return 2
                    End Select
                ' A force unit outside the six listed falls straight to 2 without the length unit
                ' being consulted.
                Case Else
                    Return 2
            End Select
        End Function

        ''' <summary>
        ''' The tolerance varies with both force and length unit, through the two-level table above.
        ''' </summary>
        Friend Overrides Function DefaultZeroTolerance(inUnitSet As cUnitSet) As Double
            Return GetDefaultZeroToleranceFromDecimalPlaces(DefaultNumberDecimalPlaces(inUnitSet))
        End Function

        Friend Overrides Function Name(ByVal lengthUnit As eLength, ByVal forceUnit As eForce, ByVal temperatureUnit As eTemperature, Optional ByVal lengthUnitSpecial As eLengthSpecial = eLengthSpecial.NotApplicable, Optional ByVal useSpecialUnitName As Boolean = True, Optional ByVal suppressUnitlessText As Boolean = False) As String
            ' Label is the moment label, a slash, then the seconds label. The third argument to
            ' mUnitsNameHelper.Moment is True here, while cUnitTypeMoment passes False for its own
            ' label.
            Return mUnitsNameHelper.Moment(lengthUnit, forceUnit, True) & "/" & mUnitsNameHelper.Sec()
        End Function

    End Class

    ''' <summary>
    ''' PowerOverL
    ''' </summary>
    ''' <remarks></remarks>
    Friend Class cUnitTypePowerOverL
        Inherits cUnitTypeBase

        Friend Overrides Function DisplayUnitType() As eDisplayUnitType
            Return eDisplayUnitType.PowerOverL
        End Function


        ''' <summary>
        ''' Returns the force factor alone and never reads the length factor. Force factor 2 gives 2
        ''' whatever the length factor, matching the cancelled length in force times length over
        ''' length.
        ''' </summary>
        Friend Overrides Function ConversionFactor(ByVal inLengthFactor As Double, ByVal inForceFactor As Double, ByVal inTempFactor As Double) As Double
            Return inForceFactor
        End Function


        ''' <summary>
        ''' Force-only table: lb, N and kgf give 2, kip and kN 3, tonf 4, anything else 2. The
        ''' values are the same as cUnitTypeMomentOverL's, but the two are kept separately.
        ''' </summary>
        Friend Overrides Function DefaultNumberDecimalPlaces(inUnitSet As cUnitSet) As Integer
            Select Case inUnitSet.Force
                Case eForce.lb
                    Return 2
                Case eForce.kip
                    Return 3
                Case eForce.N
                    Return 2
                Case eForce.kN
                    Return 3
                Case eForce.kgf
                    Return 2
                Case eForce.tonf
                    Return 4
                Case Else
                    Return 2
            End Select
        End Function

        ''' <summary>
        ''' Depends on the force unit only, since the table above never reads inUnitSet.Length.
        ''' </summary>
        Friend Overrides Function DefaultZeroTolerance(inUnitSet As cUnitSet) As Double
            Return GetDefaultZeroToleranceFromDecimalPlaces(DefaultNumberDecimalPlaces(inUnitSet))
        End Function

        Friend Overrides Function Name(ByVal lengthUnit As eLength, ByVal forceUnit As eForce, ByVal temperatureUnit As eTemperature, Optional ByVal lengthUnitSpecial As eLengthSpecial = eLengthSpecial.NotApplicable, Optional ByVal useSpecialUnitName As Boolean = True, Optional ByVal suppressUnitlessText As Boolean = False) As String
            ' Label is the force label, a slash, then the seconds label. It has no length part,
            ' which agrees with the force-only factor.
            Return mUnitsNameHelper.Force(forceUnit) & "/" & mUnitsNameHelper.Sec()
        End Function

    End Class

    ''' <summary>
    ''' PowerOverL2
    ''' </summary>
    ''' <remarks></remarks>
    Friend Class cUnitTypePowerOverL2
        Inherits cUnitTypeBase

        Friend Overrides Function DisplayUnitType() As eDisplayUnitType
            Return eDisplayUnitType.PowerOverL2
        End Function


        ''' <summary>
        ''' Force factor divided by length factor: force 10 and length 4 give 2.5. Under Double
        ''' division, a zero length factor gives infinity, or NaN if the force factor is also zero.
        ''' </summary>
        Friend Overrides Function ConversionFactor(ByVal inLengthFactor As Double, ByVal inForceFactor As Double, ByVal inTempFactor As Double) As Double
            Return inForceFactor / inLengthFactor
        End Function


        ''' <summary>
        ''' Force-then-length table. With lb, N and kgf every length gives 2. With kip, kN and tonf
        ''' the values are inch 4, ft 3, micron 5, mm 5, cm 4, m 3. Unlisted units give 2. The
        ''' values differ from the Power table, with more places for the smaller length units.
        ''' </summary>
        Friend Overrides Function DefaultNumberDecimalPlaces(inUnitSet As cUnitSet) As Integer
            Select Case inUnitSet.Force
                Case eForce.lb
                    Select Case inUnitSet.Length
                        Case eLength.inch
                            Return 2
                        Case eLength.ft
                            Return 2
                        Case eLength.micron
                            Return 2
                        Case eLength.mm
                            Return 2
                        Case eLength.cm
                            Return 2
                        Case eLength.m
                            Return 2
                        Case Else
                            Return 2
                    End Select
                ' Example: kip with mm returns 5, and kip with m returns 3.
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
                            Return 2
                    End Select
                Case eForce.N
                    Select Case inUnitSet.Length
                        Case eLength.inch
                            Return 2
                        Case eLength.ft
                            Return 2
                        Case eLength.micron
                            Return 2
                        Case eLength.mm
                            Return 2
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
                            Return 2
                        Case eLength.mm
                            Return 2
                        Case eLength.cm
                            Return 2
                        Case eLength.m
                            Return 2
                        Case Else
                            Return 2
                    End Select

                ' tonf repeats the kip and kN rows exactly, so all three large force units share
                ' one precision per length.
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
                Case Else
                    Return 2
            End Select
        End Function

        ''' <summary>
        ''' Tolerance follows the force-and-length table above, so it ranges across the 2 to 5
        ''' places found there.
        ''' </summary>
        Friend Overrides Function DefaultZeroTolerance(inUnitSet As cUnitSet) As Double
            Return GetDefaultZeroToleranceFromDecimalPlaces(DefaultNumberDecimalPlaces(inUnitSet))
        End Function

        Friend Overrides Function Name(ByVal lengthUnit As eLength, ByVal forceUnit As eForce, ByVal temperatureUnit As eTemperature, Optional ByVal lengthUnitSpecial As eLengthSpecial = eLengthSpecial.NotApplicable, Optional ByVal useSpecialUnitName As Boolean = True, Optional ByVal suppressUnitlessText As Boolean = False) As String
            ' Joins the force-per-length label and the seconds label with a hyphen, where
            ' cUnitTypePower and cUnitTypePowerOverL use a slash. The True argument is fixed
            ' regardless of useSpecialUnitName.
            Return mUnitsNameHelper.FOverL(lengthUnit, forceUnit, True) & "-" & mUnitsNameHelper.Sec()
        End Function

    End Class


    ''' <summary>
    ''' PowerOverL3
    ''' </summary>
    ''' <remarks></remarks>
    Friend Class cUnitTypePowerOverL3
        Inherits cUnitTypeBase

        Friend Overrides Function DisplayUnitType() As eDisplayUnitType
            Return eDisplayUnitType.PowerOverL3
        End Function


        ''' <summary>
        ''' Force factor divided by the squared length factor via Math.Pow: force 12 and length 2
        ''' give 12/4 = 3. Numerically this equals cUnitTypeModulus, which writes the square with ^.
        ''' </summary>
        Friend Overrides Function ConversionFactor(ByVal inLengthFactor As Double, ByVal inForceFactor As Double, ByVal inTempFactor As Double) As Double
            Return inForceFactor / System.Math.Pow(inLengthFactor, 2)
        End Function


        ''' <summary>
        ''' With kip, kN or tonf the values are inch 3, ft 2, micron 4, mm 4, cm 3, m 2. With lb, N,
        ''' kgf and unlisted units the result is 2. The values match cUnitTypeModulus's table entry
        ''' for entry.
        ''' </summary>
        Friend Overrides Function DefaultNumberDecimalPlaces(inUnitSet As cUnitSet) As Integer
            Select Case inUnitSet.Force
                Case eForce.lb
                    Select Case inUnitSet.Length
                        Case eLength.inch
                            Return 2
                        Case eLength.ft
                            Return 2
                        Case eLength.micron
                            Return 2
                        Case eLength.mm
                            Return 2
                        Case eLength.cm
                            Return 2
                        Case eLength.m
                            Return 2
                        Case Else
                            Return 2
                    End Select
                Case eForce.kip
                    Select Case inUnitSet.Length
                        Case eLength.inch
                            Return 3
                        Case eLength.ft
                            Return 2
                        Case eLength.micron
                            Return 4
                        Case eLength.mm
                            Return 4
                        Case eLength.cm
                            Return 3
                        Case eLength.m
                            Return 2
                        Case Else
                            Return 2
                    End Select
                Case eForce.N
                    Select Case inUnitSet.Length
                        Case eLength.inch
                            Return 2
                        Case eLength.ft
                            Return 2
                        Case eLength.micron
                            Return 2
                        Case eLength.mm
                            Return 2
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
                            Return 3
                        Case eLength.ft
                            Return 2
                        Case eLength.micron
                            Return 4
                        Case eLength.mm
                            Return 4
                        Case eLength.cm
                            Return 3
                        Case eLength.m
                            Return 2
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
                            Return 2
                        Case eLength.mm
                            Return 2
                        Case eLength.cm
                            Return 2
                        Case eLength.m
                            Return 2
                        Case Else
                            Return 2
                    End Select

                ' tonf again mirrors kip and kN, for example cm 3 and m 2.
                Case eForce.tonf
                    Select Case inUnitSet.Length
                        Case eLength.inch
                            Return 3
                        Case eLength.ft
                            Return 2
                        Case eLength.micron
                            Return 4
                        Case eLength.mm
                            Return 4
                        Case eLength.cm
                            Return 3
                        Case eLength.m
                            Return 2
                        Case Else
                            Return 2
                    End Select
                Case Else
                    Return 2
            End Select
        End Function

        ''' <summary>
        ''' Because the table matches Modulus, this class and Modulus produce the same tolerance for
        ''' any unit set.
        ''' </summary>
        Friend Overrides Function DefaultZeroTolerance(inUnitSet As cUnitSet) As Double
            Return GetDefaultZeroToleranceFromDecimalPlaces(DefaultNumberDecimalPlaces(inUnitSet))
        End Function

        Friend Overrides Function Name(ByVal lengthUnit As eLength, ByVal forceUnit As eForce, ByVal temperatureUnit As eTemperature, Optional ByVal lengthUnitSpecial As eLengthSpecial = eLengthSpecial.NotApplicable, Optional ByVal useSpecialUnitName As Boolean = True, Optional ByVal suppressUnitlessText As Boolean = False) As String
            ' Label is the force-per-area label, a hyphen, then the seconds label. The True
            ' argument is fixed here, whereas cUnitTypeModulus forwards useSpecialUnitName.
            Return mUnitsNameHelper.FOverL2(lengthUnit, forceUnit, True) & "-" & mUnitsNameHelper.Sec()
        End Function

    End Class


    ''' <summary>
    ''' MomentOverL
    ''' </summary>
    ''' <remarks></remarks>
    Friend Class cUnitTypeMomentOverL
        Inherits cUnitTypeBase

        ''' <summary>
        ''' MomentOverL also shows in the tooltip, unlike the PowerOverL classes with the same
        ''' factor.
        ''' </summary>
        Friend Overrides Function DisplayUnitType() As eDisplayUnitType
            Return eDisplayUnitType.MomentOverL
        End Function

        ''' <summary>
        ''' Overridden to True, as on Period, Moment and Modulus.
        ''' </summary>
        Friend Overrides Function ShowsInToolTip() As Boolean
            Return True
        End Function

        Friend Overrides Function ConversionFactor(ByVal inLengthFactor As Double, ByVal inForceFactor As Double, ByVal inTempFactor As Double) As Double
            ' Only the force factor scales the value; the length factor is not read, as in
            ' cUnitTypePowerOverL. Force factor 3 gives 3 for any length unit.
            Return inForceFactor
        End Function

        ''' <summary>
        ''' Force-only table: kip and kN 3, tonf 4, lb, N, kgf and anything else 2.
        ''' </summary>
        Friend Overrides Function DefaultNumberDecimalPlaces(inUnitSet As cUnitSet) As Integer
            Select Case inUnitSet.Force
                Case eForce.lb
                    Return 2
                Case eForce.kip
                    Return 3
                Case eForce.N
                    Return 2
                Case eForce.kN
                    Return 3
                Case eForce.kgf
                    Return 2
                Case eForce.tonf
                    Return 4
                Case Else
                    Return 2
            End Select
        End Function

        ''' <summary>
        ''' Since only the force unit matters, switching length units never changes this tolerance.
        ''' </summary>
        Friend Overrides Function DefaultZeroTolerance(inUnitSet As cUnitSet) As Double
            Return GetDefaultZeroToleranceFromDecimalPlaces(DefaultNumberDecimalPlaces(inUnitSet))
        End Function

        Friend Overrides Function Name(ByVal lengthUnit As eLength, ByVal forceUnit As eForce, ByVal temperatureUnit As eTemperature, Optional ByVal lengthUnitSpecial As eLengthSpecial = eLengthSpecial.NotApplicable, Optional ByVal useSpecialUnitName As Boolean = True, Optional ByVal suppressUnitlessText As Boolean = False) As String
            ' Delegates the whole label to mUnitsNameHelper.MomentOverL with just the length and
            ' force units. The flags and temperature unit are dropped.
            Return mUnitsNameHelper.MomentOverL(lengthUnit, forceUnit)
        End Function

    End Class


    ''' <summary>
    ''' Moment
    ''' </summary>
    ''' <remarks></remarks>
    Friend Class cUnitTypeMoment
        Inherits cUnitTypeBase

        Friend Overrides Function DisplayUnitType() As eDisplayUnitType
            Return eDisplayUnitType.Moment
        End Function

        ''' <summary>
        ''' Overridden to True, so moments are among the four types here flagged for the tooltip.
        ''' </summary>
        Friend Overrides Function ShowsInToolTip() As Boolean
            Return True
        End Function

        ''' <summary>
        ''' Product of force and length factors: force 2 and length 12 give 24. Zero or negative
        ''' factors are not checked, and the product is returned as is.
        ''' </summary>
        Friend Overrides Function ConversionFactor(ByVal inLengthFactor As Double, ByVal inForceFactor As Double, ByVal inTempFactor As Double) As Double
            Return inForceFactor * inLengthFactor
        End Function


        ''' <summary>
        ''' Same table as cUnitTypePower. lb, N and kgf give 2 everywhere. kip, kN and tonf give
        ''' inch 3, ft 4, micron 2, mm 2, cm 3, m 4. Unlisted units give 2.
        ''' </summary>
        Friend Overrides Function DefaultNumberDecimalPlaces(inUnitSet As cUnitSet) As Integer
            Select Case inUnitSet.Force
                Case eForce.lb
                    Select Case inUnitSet.Length
                        Case eLength.inch
                            Return 2
                        Case eLength.ft
                            Return 2
                        Case eLength.micron
                            Return 2
                        Case eLength.mm
                            Return 2
                        Case eLength.cm
                            Return 2
                        Case eLength.m
                            Return 2
                        Case Else
                            Return 2
                    End Select
                ' Example: kip with inch returns 3, and kip with ft returns 4.
                Case eForce.kip
                    Select Case inUnitSet.Length
                        Case eLength.inch
                            Return 3
                        Case eLength.ft
                            Return 4
                        Case eLength.micron
                            Return 2
                        Case eLength.mm
                            Return 2
                        Case eLength.cm
                            Return 3
                        Case eLength.m
                            Return 4
                        Case Else
                            Return 2
                    End Select
                Case eForce.N
                    Select Case inUnitSet.Length
                        Case eLength.inch
                            Return 2
                        Case eLength.ft
                            Return 2
                        Case eLength.micron
                            Return 2
                        Case eLength.mm
                            Return 2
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
                            Return 3
                        Case eLength.ft
                            Return 4
                        Case eLength.micron
                            Return 2
                        Case eLength.mm
                            Return 2
                        Case eLength.cm
                            Return 3
                        Case eLength.m
                            Return 4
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
                            Return 2
                        Case eLength.mm
                            Return 2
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
                            Return 3
                        Case eLength.ft
                            Return 4
                        Case eLength.micron
                            Return 2
                        Case eLength.mm
                            Return 2
                        Case eLength.cm
                            Return 3
                        Case eLength.m
                            Return 4
                        Case Else
                            Return 2
                    End Select
                ' An unknown force unit skips the length lookup and returns 2.
                Case Else
                    Return 2
            End Select
        End Function

        ''' <summary>
        ''' Tolerance follows the Moment table, so for the same unit set it equals Power's.
        ''' </summary>
        Friend Overrides Function DefaultZeroTolerance(inUnitSet As cUnitSet) As Double
            Return GetDefaultZeroToleranceFromDecimalPlaces(DefaultNumberDecimalPlaces(inUnitSet))
        End Function

        Friend Overrides Function Name(ByVal lengthUnit As eLength, ByVal forceUnit As eForce, ByVal temperatureUnit As eTemperature, Optional ByVal lengthUnitSpecial As eLengthSpecial = eLengthSpecial.NotApplicable, Optional ByVal useSpecialUnitName As Boolean = True, Optional ByVal suppressUnitlessText As Boolean = False) As String
            ' Passes False as the third argument to mUnitsNameHelper.Moment, the opposite of the
            ' call in cUnitTypePower.
            Return mUnitsNameHelper.Moment(lengthUnit, forceUnit, False)
        End Function

    End Class

    ''' <summary>
    ''' Modulus
    ''' </summary>
    ''' <remarks></remarks>
    Friend Class cUnitTypeModulus
        Inherits cUnitTypeBase

        Friend Overrides Function DisplayUnitType() As eDisplayUnitType
            Return eDisplayUnitType.Modulus
        End Function

        ''' <summary>
        ''' Overridden to True along with Period, MomentOverL and Moment.
        ''' </summary>
        Friend Overrides Function ShowsInToolTip() As Boolean
            Return True
        End Function

        ''' <summary>
        ''' Because ^ binds tighter than /, this is inForceFactor / (inLengthFactor ^ 2): force 9
        ''' and length 3 give 1. Rewriting it as (inForceFactor / inLengthFactor) ^ 2 would square
        ''' the force factor as well.
        ''' </summary>
        Friend Overrides Function ConversionFactor(ByVal inLengthFactor As Double, ByVal inForceFactor As Double, ByVal inTempFactor As Double) As Double
            Return inForceFactor / inLengthFactor ^ 2
        End Function

        ''' <summary>
        ''' Same values as cUnitTypePowerOverL3. kip, kN and tonf give inch 3, ft 2, micron 4, mm 4,
        ''' cm 3, m 2. lb, N, kgf and unlisted units give 2.
        ''' </summary>
        Friend Overrides Function DefaultNumberDecimalPlaces(inUnitSet As cUnitSet) As Integer
            Select Case inUnitSet.Force
                Case eForce.lb
                    Select Case inUnitSet.Length
                        Case eLength.inch
                            Return 2
                        Case eLength.ft
                            Return 2
                        Case eLength.micron
                            Return 2
                        Case eLength.mm
                            Return 2
                        Case eLength.cm
                            Return 2
                        Case eLength.m
                            Return 2
                        Case Else
                            Return 2
                    End Select
                ' Example: kip with micron returns 4, and kip with ft returns 2.
                Case eForce.kip
                    Select Case inUnitSet.Length
                        Case eLength.inch
                            Return 3
                        Case eLength.ft
                            Return 2
                        Case eLength.micron
                            Return 4
                        Case eLength.mm
                            Return 4
                        Case eLength.cm
                            Return 3
                        Case eLength.m
                            Return 2
                        Case Else
                            Return 2
                    End Select
                Case eForce.N
                    Select Case inUnitSet.Length
                        Case eLength.inch
                            Return 2
                        Case eLength.ft
                            Return 2
                        Case eLength.micron
                            Return 2
                        Case eLength.mm
                            Return 2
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
                            Return 3
                        Case eLength.ft
                            Return 2
                        Case eLength.micron
                            Return 4
                        Case eLength.mm
                            Return 4
                        Case eLength.cm
                            Return 3
                        Case eLength.m
                            Return 2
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
                            Return 2
                        Case eLength.mm
                            Return 2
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
                            Return 3
                        Case eLength.ft
                            Return 2
                        Case eLength.micron
                            Return 4
                        Case eLength.mm
                            Return 4
                        Case eLength.cm
                            Return 3
                        Case eLength.m
                            Return 2
                        Case Else
                            Return 2
                    End Select
                Case Else
                    Return 2
            End Select
        End Function

        ''' <summary>
        ''' Shares its tolerance with PowerOverL3 for every unit set, since the two tables match.
        ''' </summary>
        Friend Overrides Function DefaultZeroTolerance(inUnitSet As cUnitSet) As Double
            Return GetDefaultZeroToleranceFromDecimalPlaces(DefaultNumberDecimalPlaces(inUnitSet))
        End Function

        Friend Overrides Function Name(ByVal lengthUnit As eLength, ByVal forceUnit As eForce, ByVal temperatureUnit As eTemperature, Optional ByVal lengthUnitSpecial As eLengthSpecial = eLengthSpecial.NotApplicable, Optional ByVal useSpecialUnitName As Boolean = True, Optional ByVal suppressUnitlessText As Boolean = False) As String
            ' The only class here that forwards useSpecialUnitName to mUnitsNameHelper. With the
            ' default True, the call is the same one cUnitTypePowerOverL3 makes before adding its
            ' seconds suffix.
            Return mUnitsNameHelper.FOverL2(lengthUnit, forceUnit, useSpecialUnitName)
        End Function

    End Class
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''


    ''' <summary>
    ''' OtherTime
    ''' </summary>
    ''' <remarks></remarks>
    Friend Class cUnitTypeOtherTime
        Inherits cUnitTypeBase


        ''' <summary>
        ''' OtherTime shares the seconds label with Period but does not override ShowsInToolTip.
        ''' </summary>
        Friend Overrides Function DisplayUnitType() As eDisplayUnitType
            Return eDisplayUnitType.OtherTime
        End Function


        ''' <summary>
        ''' Constant 1, written in parentheses but equal to the plain 1 returned by the other
        ''' constant-factor classes.
        ''' </summary>
        Friend Overrides Function ConversionFactor(ByVal inLengthFactor As Double, ByVal inForceFactor As Double, ByVal inTempFactor As Double) As Double
            Return (1)
        End Function


        ''' <summary>
        ''' Four places, one more than Period, whatever the unit set.
        ''' </summary>
        Friend Overrides Function DefaultNumberDecimalPlaces(inUnitSet As cUnitSet) As Integer
            Return 4
        End Function

        Friend Overrides Function DefaultZeroTolerance(inUnitSet As cUnitSet) As Double
            ' Fixed tolerance, because the decimal places never depend on inUnitSet.
            Return GetDefaultZeroToleranceFromDecimalPlaces(DefaultNumberDecimalPlaces(inUnitSet))
        End Function

        Friend Overrides Function Name(ByVal lengthUnit As eLength, ByVal forceUnit As eForce, ByVal temperatureUnit As eTemperature, Optional ByVal lengthUnitSpecial As eLengthSpecial = eLengthSpecial.NotApplicable, Optional ByVal useSpecialUnitName As Boolean = True, Optional ByVal suppressUnitlessText As Boolean = False) As String
            ' Same seconds label as Period, independent of every argument.
            Return mUnitsNameHelper.Sec()
        End Function

    End Class


    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ''' <summary>
    ''' mph
    ''' </summary>
    ''' <remarks></remarks>
    Friend Class cUnitTypeMph
        Inherits cUnitTypeBase

        ''' <summary>
        ''' mph is one of the three classes here that override IsInternalUnitType.
        ''' </summary>
        Friend Overrides Function DisplayUnitType() As eDisplayUnitType
            Return eDisplayUnitType.mph
        End Function


        ''' <summary>
        ''' Overridden to True, as for Pa and mps.
        ''' </summary>
        Friend Overrides Function IsInternalUnitType() As Boolean
            Return True
        End Function


        ''' <summary>
        ''' Constant 1, so the value is never rescaled by the unit set and always appears under the
        ''' fixed mph label.
        ''' </summary>
        Friend Overrides Function ConversionFactor(ByVal inLengthFactor As Double, ByVal inForceFactor As Double, ByVal inTempFactor As Double) As Double
            Return 1
        End Function


        ''' <summary>
        ''' Two places, one fewer than mps.
        ''' </summary>
        Friend Overrides Function DefaultNumberDecimalPlaces(inUnitSet As cUnitSet) As Integer
            Return 2
        End Function

        Friend Overrides Function DefaultZeroTolerance(inUnitSet As cUnitSet) As Double
            Return GetDefaultZeroToleranceFromDecimalPlaces(DefaultNumberDecimalPlaces(inUnitSet))
        End Function

        Friend Overrides Function Name(ByVal lengthUnit As eLength, ByVal forceUnit As eForce, ByVal temperatureUnit As eTemperature, Optional ByVal lengthUnitSpecial As eLengthSpecial = eLengthSpecial.NotApplicable, Optional ByVal useSpecialUnitName As Boolean = True, Optional ByVal suppressUnitlessText As Boolean = False) As String
            ' Literal text. Unlike mps, no part comes from mUnitsNameHelper.
            Return "mph"
        End Function

    End Class


    ''' <summary>
    ''' mps
    ''' </summary>
    ''' <remarks></remarks>
    Friend Class cUnitTypeMps
        Inherits cUnitTypeBase

        Friend Overrides Function DisplayUnitType() As eDisplayUnitType
            Return eDisplayUnitType.mps
        End Function

        ''' <summary>
        ''' Overridden to True, as for Pa and mph.
        ''' </summary>
        Friend Overrides Function IsInternalUnitType() As Boolean
            Return True
        End Function

        Friend Overrides Function ConversionFactor(ByVal inLengthFactor As Double, ByVal inForceFactor As Double, ByVal inTempFactor As Double) As Double
            ' Constant 1, so a speed in this type is shown unscaled whatever length unit the set
            ' uses.
            Return 1
        End Function


        Friend Overrides Function DefaultNumberDecimalPlaces(inUnitSet As cUnitSet) As Integer
            ' Three places regardless of the unit set.
            Return 3
        End Function

        Friend Overrides Function DefaultZeroTolerance(inUnitSet As cUnitSet) As Double
            Return GetDefaultZeroToleranceFromDecimalPlaces(DefaultNumberDecimalPlaces(inUnitSet))
        End Function

        Friend Overrides Function Name(ByVal lengthUnit As eLength, ByVal forceUnit As eForce, ByVal temperatureUnit As eTemperature, Optional ByVal lengthUnitSpecial As eLengthSpecial = eLengthSpecial.NotApplicable, Optional ByVal useSpecialUnitName As Boolean = True, Optional ByVal suppressUnitlessText As Boolean = False) As String
            ' Combines the fixed text meter/ with the seconds label from mUnitsNameHelper, so only
            ' the time part of this label can vary.
            Return "meter/" & mUnitsNameHelper.Sec()
        End Function

    End Class

End Namespace
