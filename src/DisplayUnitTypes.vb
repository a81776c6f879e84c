' Defines unit-type classes that each override the same cUnitTypeBase members to describe one
' display quantity. Each class says which eDisplayUnitType it stands for, builds a conversion
' factor from the length, force and temperature factors passed in, picks a number of decimal
' places for a given cUnitSet, and assembles a unit label from mUnitsNameHelper pieces. None of
' the classes declares fields and every constructor is empty, so the answers depend only on the
' arguments and the shared helper. In every class, DefaultZeroTolerance passes its own
' DefaultNumberDecimalPlaces result to GetDefaultZeroToleranceFromDecimalPlaces, so editing a
' decimal-places table also changes that type's tolerance. Factors that divide follow Double
' arithmetic, so a zero factor yields infinity or NaN rather than an exception.
Namespace DisplayUnitTypes

''' <summary>
''' Quantity whose factor multiplies the force and length factors and divides once by the
''' temperature factor. Its label puts the moment text over the temperature text and appends the
''' seconds text.
''' </summary>
Friend Class cUnitTypePowerOverTemp : Inherits cUnitTypeBase

#Region " New "

    Public Sub New()
    End Sub

#End Region

#Region " Overrides "

    Friend Overrides Function DisplayUnitType() As eDisplayUnitType
        Return eDisplayUnitType.PowerOverTemp
    End Function

    ''' <summary>
    ''' The factor is the product of force and length divided by temperature. Example: force 2,
    ''' length 3 and temperature 1.5 give 2 × 3 / 1.5 = 4.
    ''' </summary>
    Friend Overrides Function ConversionFactor(ByVal inLengthFactor As Double, ByVal inForceFactor As Double, ByVal inTempFactor As Double) As Double

        Return inForceFactor * inLengthFactor / inTempFactor

    End Function

    ''' <summary>
    ''' Selects by force unit first, then by length unit within that force. lb, N and kgf give 2
    ''' places for every length. kip, kN and tonf give 3 for inch and cm, 4 for ft and m, and 2 for
    ''' micron and mm. An unlisted force or length falls to a Case Else that returns 2, so a new
    ''' enum member gets 2 places until it is added here.
    ''' </summary>
    Friend Overrides Function DefaultNumberDecimalPlaces(ByVal inUnitSet As cUnitSet) As Integer

        Select Case inUnitSet.Force
            ' The lb branch returns 2 for every length, including its Case Else, so the inner
            ' Select changes nothing for this force.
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
            ' The kip, kN and tonf branches hold identical tables. Editing one of them without the
            ' other two makes those force units disagree.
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
            ' An unlisted force unit returns 2 without consulting the length unit at all.
            Case Else
                Return 2
        End Select

    End Function

    ''' <summary>
    ''' The tolerance follows this class's own table for the same unit set. For example, a kip with
    ''' ft set passes 4 places and any lb set passes 2.
    ''' </summary>
    Friend Overrides Function DefaultZeroTolerance(ByVal inUnitSet As cUnitSet) As Double
        Return GetDefaultZeroToleranceFromDecimalPlaces(Me.DefaultNumberDecimalPlaces(inUnitSet))
    End Function

    Friend Overrides Function Name(ByVal lengthUnit As eLength, ByVal forceUnit As eForce, ByVal temperatureUnit As eTemperature,
                                    Optional ByVal lengthUnitSpecial As eLengthSpecial = eLengthSpecial.NotApplicable, Optional ByVal useSpecialUnitName As Boolean = True,
                                    Optional ByVal suppressUnitlessText As Boolean = False) As String
        ' The label is the moment text for the length and force units (third argument True), a
        ' slash, the temperature text, a hyphen and the seconds text. lengthUnitSpecial,
        ' useSpecialUnitName and suppressUnitlessText do not affect it.
        Return mUnitsNameHelper.Moment(lengthUnit, forceUnit, True) & "/" & mUnitsNameHelper.Temp(temperatureUnit) & "-" & mUnitsNameHelper.Sec
    End Function

#Region " Data "


#End Region

#End Region

End Class

''' <summary>
''' Same shape as cUnitTypePowerOverTemp, except that the temperature factor enters to the fourth
''' power in the factor and the label carries a "4" exponent.
''' </summary>
Friend Class cUnitTypePowerOverTemp4 : Inherits cUnitTypeBase

#Region " New "

    Public Sub New()
    End Sub

#End Region

#Region " Overrides "

    Friend Overrides Function DisplayUnitType() As eDisplayUnitType
        Return eDisplayUnitType.PowerOverTemp4
    End Function

    Friend Overrides Function ConversionFactor(ByVal inLengthFactor As Double, ByVal inForceFactor As Double, ByVal inTempFactor As Double) As Double

        ' Math.Pow raises the temperature factor to the fourth power before dividing. Example:
        ' force 3, length 2 and temperature 2 give 6 / 16 = 0.375. A temperature factor of 1
        ' leaves force × length unchanged.
        Return inForceFactor * inLengthFactor / Math.Pow(inTempFactor, 4)

    End Function

    ''' <summary>
    ''' lb, N and kgf give 2 places for every length. kip, kN and tonf give 3 for each of the six
    ''' listed lengths and 2 only for an unlisted length. Unlike cUnitTypePowerOverTemp, the length
    ''' never raises the count to 4 here. An unlisted force gives 2.
    ''' </summary>
    Friend Overrides Function DefaultNumberDecimalPlaces(ByVal inUnitSet As cUnitSet) As Integer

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
            ' The kip, kN and tonf branches are identical and uniform across the listed lengths,
            ' so only the Case Else differs within each of them.
            Case eForce.kip
                Select Case inUnitSet.Length
                    Case eLength.inch
                        Return 3
                    Case eLength.ft
                        Return 3
                    Case eLength.micron
                        Return 3
                    Case eLength.mm
                        Return 3
                    Case eLength.cm
                        Return 3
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
                        Return 3
                    Case eLength.ft
                        Return 3
                    Case eLength.micron
                        Return 3
                    Case eLength.mm
                        Return 3
                    Case eLength.cm
                        Return 3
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
            Case eForce.tonf
                Select Case inUnitSet.Length
                    Case eLength.inch
                        Return 3
                    Case eLength.ft
                        Return 3
                    Case eLength.micron
                        Return 3
                    Case eLength.mm
                        Return 3
                    Case eLength.cm
                        Return 3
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
    ''' The tolerance follows the table above. For example, a kN set with any listed length passes 3
    ''' and an N set passes 2.
    ''' </summary>
    Friend Overrides Function DefaultZeroTolerance(ByVal inUnitSet As cUnitSet) As Double
        Return GetDefaultZeroToleranceFromDecimalPlaces(Me.DefaultNumberDecimalPlaces(inUnitSet))
    End Function

    Friend Overrides Function Name(ByVal lengthUnit As eLength, ByVal forceUnit As eForce, ByVal temperatureUnit As eTemperature,
                                    Optional ByVal lengthUnitSpecial As eLengthSpecial = eLengthSpecial.NotApplicable, Optional ByVal useSpecialUnitName As Boolean = True,
                                    Optional ByVal suppressUnitlessText As Boolean = False) As String
        ' Same layout as the first-power label, but "4-" follows the temperature text directly, so
        ' the exponent sits between the temperature unit and the seconds text.
        Return mUnitsNameHelper.Moment(lengthUnit, forceUnit, True) & "/" & mUnitsNameHelper.Temp(temperatureUnit) & "4-" & mUnitsNameHelper.Sec
    End Function

#Region " Data "


#End Region

#End Region

End Class

''' <summary>
''' Fourth-power temperature quantity with no length dependence. The factor ignores inLengthFactor
''' and the label contains no length text.
''' </summary>
Friend Class cUnitTypePowerOverTemp4L : Inherits cUnitTypeBase

#Region " New "

    Public Sub New()
    End Sub

#End Region

#Region " Overrides "


    Friend Overrides Function DisplayUnitType() As eDisplayUnitType
        Return eDisplayUnitType.PowerOverTemp4L
    End Function

    Friend Overrides Function ConversionFactor(ByVal inLengthFactor As Double, ByVal inForceFactor As Double, ByVal inTempFactor As Double) As Double

        ' inLengthFactor is accepted to match the base signature but takes no part. Example: force
        ' 8 and temperature 2 give 8 / 2^4 = 0.5.
        Return inForceFactor / Math.Pow(inTempFactor, 4)

    End Function

    ''' <summary>
    ''' Decimal places depend only on the force unit, because the length plays no part in this
    ''' quantity. kip, kN and tonf give 4, while lb, N, kgf and any unlisted force give 2.
    ''' </summary>
    Friend Overrides Function DefaultNumberDecimalPlaces(ByVal inUnitSet As cUnitSet) As Integer

        Select Case inUnitSet.Force
            Case eForce.lb
                Return 2
            Case eForce.kip
                Return 4
            Case eForce.N
                Return 2
            Case eForce.kN
                Return 4
            Case eForce.kgf
                Return 2
            Case eForce.tonf
                Return 4
            Case Else
                Return 2
        End Select

    End Function

    ''' <summary>
    ''' The tolerance follows the force-only table. For example, tonf passes 4 and lb passes 2,
    ''' whatever length the set holds.
    ''' </summary>
    Friend Overrides Function DefaultZeroTolerance(ByVal inUnitSet As cUnitSet) As Double
        Return GetDefaultZeroToleranceFromDecimalPlaces(Me.DefaultNumberDecimalPlaces(inUnitSet))
    End Function

    Friend Overrides Function Name(ByVal lengthUnit As eLength, ByVal forceUnit As eForce, ByVal temperatureUnit As eTemperature,
                                    Optional ByVal lengthUnitSpecial As eLengthSpecial = eLengthSpecial.NotApplicable, Optional ByVal useSpecialUnitName As Boolean = True,
                                    Optional ByVal suppressUnitlessText As Boolean = False) As String
        ' The label is the force text, a slash, the temperature text, "4-" and the seconds text.
        ' The length argument and the optional flags are ignored.
        Return mUnitsNameHelper.Force(forceUnit) & "/" & mUnitsNameHelper.Temp(temperatureUnit) & "4-" & mUnitsNameHelper.Sec
    End Function

#Region " Data "


#End Region

#End Region

End Class

''' <summary>
''' Fourth-power temperature quantity per unit length. The factor divides by both the length factor
''' and the fourth power of the temperature factor.
''' </summary>
Friend Class cUnitTypePowerOverTemp4L2 : Inherits cUnitTypeBase

#Region " New "

    Public Sub New()
    End Sub

#End Region

#Region " Overrides "


    Friend Overrides Function DisplayUnitType() As eDisplayUnitType
        Return eDisplayUnitType.PowerOverTemp4L2
    End Function

    Friend Overrides Function ConversionFactor(ByVal inLengthFactor As Double, ByVal inForceFactor As Double, ByVal inTempFactor As Double) As Double

        ' Evaluated left to right as (force / length) / temperature^4. Example: force 6, length 3
        ' and temperature 2 give 2 / 16 = 0.125.
        Return inForceFactor / inLengthFactor / Math.Pow(inTempFactor, 4)

    End Function

    ''' <summary>
    ''' For kip, kN and tonf, micron and mm give 4 places, inch and cm give 3, and ft and m give 2.
    ''' lb, N and kgf give 2 throughout, and anything unlisted gives 2. The smaller lengths get more
    ''' places here, the reverse of the force-times-length tables, which matches length now dividing
    ''' instead of multiplying.
    ''' </summary>
    Friend Overrides Function DefaultNumberDecimalPlaces(ByVal inUnitSet As cUnitSet) As Integer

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
            ' The kip, kN and tonf branches repeat the same length table, so all three must be
            ' edited together to stay consistent.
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
    ''' The tolerance follows the table above. For example, kN with mm passes 4 and kN with m passes
    ''' 2.
    ''' </summary>
    Friend Overrides Function DefaultZeroTolerance(ByVal inUnitSet As cUnitSet) As Double
        Return GetDefaultZeroToleranceFromDecimalPlaces(Me.DefaultNumberDecimalPlaces(inUnitSet))
    End Function

    Friend Overrides Function Name(ByVal lengthUnit As eLength, ByVal forceUnit As eForce, ByVal temperatureUnit As eTemperature,
                                    Optional ByVal lengthUnitSpecial As eLengthSpecial = eLengthSpecial.NotApplicable, Optional ByVal useSpecialUnitName As Boolean = True,
                                    Optional ByVal suppressUnitlessText As Boolean = False) As String
        ' The label is the force-over-length text (third argument True), a hyphen, the temperature
        ' text, "4-" and the seconds text. The length text therefore comes from FOverL rather than
        ' from a separate length call.
        Return mUnitsNameHelper.FOverL(lengthUnit, forceUnit, True) & "-" & mUnitsNameHelper.Temp(temperatureUnit) & "4-" & mUnitsNameHelper.Sec
    End Function

#Region " Data "


#End Region

#End Region

End Class

''' <summary>
''' First-power temperature quantity with no length dependence. Only the force and temperature units
''' shape its factor, its decimal places and its label.
''' </summary>
Friend Class cUnitTypePowerOverTempL : Inherits cUnitTypeBase

#Region " New "

    Public Sub New()
    End Sub

#End Region

#Region " Overrides "


    Friend Overrides Function DisplayUnitType() As eDisplayUnitType
        Return eDisplayUnitType.PowerOverTempL
    End Function

    Friend Overrides Function ConversionFactor(ByVal inLengthFactor As Double, ByVal inForceFactor As Double, ByVal inTempFactor As Double) As Double

        ' The length factor is ignored. Example: force 9 and temperature 1.5 give 6.
        Return inForceFactor / inTempFactor

    End Function

    ''' <summary>
    ''' Uses the same force-only table as cUnitTypePowerOverTemp4L: 4 places for kip, kN and tonf,
    ''' and 2 for every other force.
    ''' </summary>
    Friend Overrides Function DefaultNumberDecimalPlaces(ByVal inUnitSet As cUnitSet) As Integer

        Select Case inUnitSet.Force
            Case eForce.lb
                Return 2
            Case eForce.kip
                Return 4
            Case eForce.N
                Return 2
            Case eForce.kN
                Return 4
            Case eForce.kgf
                Return 2
            Case eForce.tonf
                Return 4
            Case Else
                Return 2
        End Select

    End Function

    ''' <summary>
    ''' The tolerance is derived from the force-only places, so the same force gives the same
    ''' tolerance whatever the length unit.
    ''' </summary>
    Friend Overrides Function DefaultZeroTolerance(ByVal inUnitSet As cUnitSet) As Double
        Return GetDefaultZeroToleranceFromDecimalPlaces(Me.DefaultNumberDecimalPlaces(inUnitSet))
    End Function

    Friend Overrides Function Name(ByVal lengthUnit As eLength, ByVal forceUnit As eForce, ByVal temperatureUnit As eTemperature,
                                    Optional ByVal lengthUnitSpecial As eLengthSpecial = eLengthSpecial.NotApplicable, Optional ByVal useSpecialUnitName As Boolean = True,
                                    Optional ByVal suppressUnitlessText As Boolean = False) As String
        ' The label is the force text, a slash, the temperature text, a hyphen and the seconds
        ' text. It omits the "4" exponent used by cUnitTypePowerOverTemp4L.
        Return mUnitsNameHelper.Force(forceUnit) & "/" & mUnitsNameHelper.Temp(temperatureUnit) & "-" & mUnitsNameHelper.Sec
    End Function

#Region " Data "


#End Region

#End Region

End Class

''' <summary>
''' First-power temperature quantity per unit length. The factor divides by both the length and
''' temperature factors.
''' </summary>
Friend Class cUnitTypePowerOverTempL2 : Inherits cUnitTypeBase

#Region " New "

    Public Sub New()
    End Sub

#End Region

#Region " Overrides "

    Friend Overrides Function DisplayUnitType() As eDisplayUnitType
        Return eDisplayUnitType.PowerOverTempL2
    End Function

    Friend Overrides Function ConversionFactor(ByVal inLengthFactor As Double, ByVal inForceFactor As Double, ByVal inTempFactor As Double) As Double

        ' Evaluated left to right as (force / length) / temperature. Example: force 6, length 3
        ' and temperature 0.5 give 2 / 0.5 = 4.
        Return inForceFactor / inLengthFactor / inTempFactor

    End Function

    ''' <summary>
    ''' Uses the same table as cUnitTypePowerOverTemp4L2. For kip, kN and tonf, micron and mm give 4
    ''' places, inch and cm give 3, and ft and m give 2. Every other combination gives 2.
    ''' </summary>
    Friend Overrides Function DefaultNumberDecimalPlaces(ByVal inUnitSet As cUnitSet) As Integer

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
            ' The kip, kN and tonf branches hold the same table, so a change to one belongs in all
            ' three.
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
    ''' The tolerance follows the force and length table. For example, tonf with micron passes 4 and
    ''' lb with any length passes 2.
    ''' </summary>
    Friend Overrides Function DefaultZeroTolerance(ByVal inUnitSet As cUnitSet) As Double
        Return GetDefaultZeroToleranceFromDecimalPlaces(Me.DefaultNumberDecimalPlaces(inUnitSet))
    End Function

    Friend Overrides Function Name(ByVal lengthUnit As eLength, ByVal forceUnit As eForce, ByVal temperatureUnit As eTemperature,
                                    Optional ByVal lengthUnitSpecial As eLengthSpecial = eLengthSpecial.NotApplicable, Optional ByVal useSpecialUnitName As Boolean = True,
                                    Optional ByVal suppressUnitlessText As Boolean = False) As String
        ' The label is the force-over-length text, a hyphen, the temperature text, a hyphen and
        ' the seconds text. It differs from cUnitTypePowerOverTemp4L2 only by the missing "4".
        Return mUnitsNameHelper.FOverL(lengthUnit, forceUnit, True) & "-" & mUnitsNameHelper.Temp(temperatureUnit) & "-" & mUnitsNameHelper.Sec
    End Function

#Region " Data "


#End Region

#End Region

End Class

''' <summary>
''' Price per unit of force. Only the force factor enters the factor, and it is inverted.
''' </summary>
Friend Class cUnitTypePriceOverWeight : Inherits cUnitTypeBase

#Region " New "

    Public Sub New()
    End Sub

#End Region

#Region " Overrides "


    Friend Overrides Function DisplayUnitType() As eDisplayUnitType
        Return eDisplayUnitType.PriceOverWeight
    End Function


    Friend Overrides Function ConversionFactor(ByVal inLengthFactor As Double, ByVal inForceFactor As Double, ByVal inTempFactor As Double) As Double

        ' The factor is the reciprocal of the force factor, since the force unit sits in the
        ' label's denominator. For example, a force factor of 4 gives 0.25. Length and temperature
        ' factors are ignored.
        Return 1.0 / inForceFactor

    End Function


    ''' <summary>
    ''' Force-only table: lb, N and kgf give 6 places, and kip, kN and tonf give 3. An unlisted
    ''' force gives 2, the only result below 3 here.
    ''' </summary>
    Friend Overrides Function DefaultNumberDecimalPlaces(ByVal inUnitSet As cUnitSet) As Integer

        Select Case inUnitSet.Force
            Case eForce.lb
                Return 6
            Case eForce.kip
                Return 3
            Case eForce.N
                Return 6
            Case eForce.kN
                Return 3
            Case eForce.kgf
                Return 6
            Case eForce.tonf
                Return 3
            Case Else
                Return 2
        End Select

    End Function

    ''' <summary>
    ''' The decimal places passed on are 6 for lb, N and kgf sets and 3 for kip, kN and tonf sets.
    ''' </summary>
    Friend Overrides Function DefaultZeroTolerance(ByVal inUnitSet As cUnitSet) As Double
        Return GetDefaultZeroToleranceFromDecimalPlaces(Me.DefaultNumberDecimalPlaces(inUnitSet))
    End Function


    Friend Overrides Function Name(ByVal lengthUnit As eLength, ByVal forceUnit As eForce, ByVal temperatureUnit As eTemperature,
                                    Optional ByVal lengthUnitSpecial As eLengthSpecial = eLengthSpecial.NotApplicable, Optional ByVal useSpecialUnitName As Boolean = True,
                                    Optional ByVal suppressUnitlessText As Boolean = False) As String
        ' The label is a fixed "Price/" prefix followed by the force text. No other argument or
        ' flag affects it.
        Return "Price/" & mUnitsNameHelper.Force(forceUnit)
    End Function


#Region " Data "


#End Region

#End Region

End Class

''' <summary>
''' Fixed unit that is never rescaled. The factor is 1, it always uses 2 places, its label is
''' constant whatever unit set is given, and it reports itself as an internal unit type.
''' </summary>
Friend Class cUnitTypePsf : Inherits cUnitTypeBase

#Region " New "

    Public Sub New()
    End Sub

#End Region

#Region " Overrides "


    Friend Overrides Function DisplayUnitType() As eDisplayUnitType
        Return eDisplayUnitType.psf
    End Function

    ''' <summary>
    ''' Returns True. No other class here overrides IsInternalUnitType.
    ''' </summary>
    Friend Overrides Function IsInternalUnitType() As Boolean
        Return True
    End Function

    Friend Overrides Function ConversionFactor(ByVal inLengthFactor As Double, ByVal inForceFactor As Double, ByVal inTempFactor As Double) As Double

        ' Returns 1.0 for any factors, so switching the length, force or temperature units leaves
        ' values of this type unchanged.
        Return 1.0

    End Function

    Friend Overrides Function DefaultNumberDecimalPlaces(ByVal inUnitSet As cUnitSet) As Integer

        ' The unit set is not consulted, so every set gets 2 places.
        Return 2

    End Function

    ''' <summary>
    ''' The tolerance is always derived from 2 places, because DefaultNumberDecimalPlaces ignores
    ''' the unit set.
    ''' </summary>
    Friend Overrides Function DefaultZeroTolerance(ByVal inUnitSet As cUnitSet) As Double
        Return GetDefaultZeroToleranceFromDecimalPlaces(Me.DefaultNumberDecimalPlaces(inUnitSet))
    End Function

    Friend Overrides Function Name(ByVal lengthUnit As eLength, ByVal forceUnit As eForce, ByVal temperatureUnit As eTemperature,
                                    Optional ByVal lengthUnitSpecial As eLengthSpecial = eLengthSpecial.NotApplicable, Optional ByVal useSpecialUnitName As Boolean = True,
                                    Optional ByVal suppressUnitlessText As Boolean = False) As String
        ' Constant label; the unit arguments and flags are ignored.
        Return "psf"
    End Function

#Region " Data "


#End Region

#End Region

End Class

''' <summary>
''' Rotation per unit length. Only the length unit affects its factor, its decimal places and its
''' label.
''' </summary>
Friend Class cUnitTypeRadOverLength : Inherits cUnitTypeBase

#Region " New "

    Public Sub New()
    End Sub

#End Region

#Region " Overrides "

    Friend Overrides Function DisplayUnitType() As eDisplayUnitType
        Return eDisplayUnitType.RadOverLength
    End Function

    'Rotation over length
    Friend Overrides Function ConversionFactor(ByVal inLengthFactor As Double, ByVal inForceFactor As Double, ByVal inTempFactor As Double) As Double

        ' Only the length factor matters, and it is inverted because length is the denominator.
        ' For example, a length factor of 4 gives 0.25. Force and temperature factors are ignored.
        Return 1.0 / inLengthFactor

    End Function

    Friend Overrides Function DefaultNumberDecimalPlaces(ByVal inUnitSet As cUnitSet) As Integer

        ' Length-only table: inch and cm give 4 places, while ft, micron, mm and m give 3. An
        ' unlisted length gives 2.
        Select Case inUnitSet.Length
            Case eLength.inch
                Return 4
            Case eLength.ft
                Return 3
            Case eLength.micron
                Return 3
            Case eLength.mm
                Return 3
            Case eLength.cm
                Return 4
            Case eLength.m
                Return 3
            Case Else
                Return 2
        End Select

    End Function


    ''' <summary>
    ''' The tolerance follows the length-only table. For example, inch passes 4 and m passes 3.
    ''' </summary>
    Friend Overrides Function DefaultZeroTolerance(ByVal inUnitSet As cUnitSet) As Double
        Return GetDefaultZeroToleranceFromDecimalPlaces(Me.DefaultNumberDecimalPlaces(inUnitSet))
    End Function

    Friend Overrides Function Name(ByVal lengthUnit As eLength, ByVal forceUnit As eForce, ByVal temperatureUnit As eTemperature,
                                    Optional ByVal lengthUnitSpecial As eLengthSpecial = eLengthSpecial.NotApplicable, Optional ByVal useSpecialUnitName As Boolean = True,
                                    Optional ByVal suppressUnitlessText As Boolean = False) As String
        ' The label is the rotation text, a slash and the length text. The force and temperature
        ' arguments do not affect it.
        Return mUnitsNameHelper.Rotation & "/" & mUnitsNameHelper.Length(lengthUnit)
    End Function

#Region " Data "


#End Region

#End Region

End Class

''' <summary>
''' Area quantity whose factor and label are both length squared. It also opts into tooltip display.
''' </summary>
Friend Class cUnitTypeRebarAreas : Inherits cUnitTypeBase

#Region " New "

    Public Sub New()
    End Sub

    Friend Overrides Function DisplayUnitType() As eDisplayUnitType
        Return eDisplayUnitType.RebarAreas
    End Function

#End Region

#Region " Overrides "
    ''' <summary>
    ''' Returns True. No other class here overrides ShowsInToolTip.
    ''' </summary>
    Friend Overrides Function ShowsInToolTip() As Boolean
        Return True
    End Function

    Friend Overrides Function ConversionFactor(ByVal inLengthFactor As Double, ByVal inForceFactor As Double, ByVal inTempFactor As Double) As Double
        ' The ^ operator returns a Double. A length factor of 3 gives 9 and a factor of 0.5 gives
        ' 0.25. Force and temperature are ignored.
        Return inLengthFactor ^ 2
    End Function

    Friend Overrides Function DefaultNumberDecimalPlaces(ByVal inUnitSet As cUnitSet) As Integer

        ' Length-only table with the widest spread in this file: mm gives 0 places, cm 2, micron
        ' 3, inch 4, and ft and m 6. An unlisted length gives 2.
        Select Case inUnitSet.Length
            Case eLength.inch
                Return 4
            Case eLength.ft
                Return 6
            Case eLength.micron
                Return 3
            Case eLength.mm
                Return 0
            Case eLength.cm
                Return 2
            Case eLength.m
                Return 6
            Case Else
                Return 2
        End Select

    End Function

    ''' <summary>
    ''' For an mm set the places are 0, so the tolerance is whatever
    ''' GetDefaultZeroToleranceFromDecimalPlaces returns for 0.
    ''' </summary>
    Friend Overrides Function DefaultZeroTolerance(ByVal inUnitSet As cUnitSet) As Double
        Return GetDefaultZeroToleranceFromDecimalPlaces(Me.DefaultNumberDecimalPlaces(inUnitSet))
    End Function

    Friend Overrides Function Name(ByVal lengthUnit As eLength, ByVal forceUnit As eForce, ByVal temperatureUnit As eTemperature,
                                    Optional ByVal lengthUnitSpecial As eLengthSpecial = eLengthSpecial.NotApplicable, Optional ByVal useSpecialUnitName As Boolean = True,
                                    Optional ByVal suppressUnitlessText As Boolean = False) As String
        ' The label is the squared-length text for the length unit alone.
        Return mUnitsNameHelper.Length2(lengthUnit)
    End Function

#End Region

End Class

''' <summary>
''' Dimensionless ratio. The factor is 1, it always uses 4 places, and its unitless label can be
''' blanked out by the caller.
''' </summary>
Friend Class cUnitTypeReinforcementRatio : Inherits cUnitTypeBase

#Region " New "

    Public Sub New()
    End Sub

#End Region

#Region " Overrides "

    Friend Overrides Function DisplayUnitType() As eDisplayUnitType
        Return eDisplayUnitType.ReinforcementRatio
    End Function

    Friend Overrides Function ConversionFactor(ByVal inLengthFactor As Double, ByVal inForceFactor As Double, ByVal inTempFactor As Double) As Double
        ' The factor is 1, so unit changes never rescale a ratio.
        Return 1.0
    End Function

    Friend Overrides Function DefaultNumberDecimalPlaces(ByVal inUnitSet As cUnitSet) As Integer
        ' Fixed at 4 places for every unit set, so DefaultZeroTolerance always passes 4.
        Return 4
    End Function

    Friend Overrides Function DefaultZeroTolerance(ByVal inUnitSet As cUnitSet) As Double
        Return GetDefaultZeroToleranceFromDecimalPlaces(Me.DefaultNumberDecimalPlaces(inUnitSet))
    End Function

    Friend Overrides Function Name(ByVal lengthUnit As eLength, ByVal forceUnit As eForce, ByVal temperatureUnit As eTemperature,
                                    Optional ByVal lengthUnitSpecial As eLengthSpecial = eLengthSpecial.NotApplicable, Optional ByVal useSpecialUnitName As Boolean = True,
                                    Optional ByVal suppressUnitlessText As Boolean = False) As String
        ' suppressUnitlessText lets a caller drop the unitless marker and receive an empty label.
        ' Otherwise the helper's unitless text is returned. The unit arguments are ignored either
        ' way.
        If suppressUnitlessText Then
            Return ""
        Else
            Return mUnitsNameHelper.Unitless
        End If

    End Function

#End Region

End Class

''' <summary>
''' Relative distance. Its conversion, decimal places, tolerance and label logic match
''' cUnitTypeReinforcementRatio line for line, differing only in the eDisplayUnitType it reports.
''' </summary>
Friend Class cUnitTypeRelDist : Inherits cUnitTypeBase

#Region " New "

    Public Sub New()
    End Sub

#End Region

#Region " Overrides "

    Friend Overrides Function DisplayUnitType() As eDisplayUnitType
        Return eDisplayUnitType.RelDist
    End Function

    Friend Overrides Function ConversionFactor(ByVal inLengthFactor As Double, ByVal inForceFactor As Double, ByVal inTempFactor As Double) As Double
        ' The factor is 1, so a relative distance keeps its value under any unit set.
        Return 1.0
    End Function

    Friend Overrides Function DefaultNumberDecimalPlaces(ByVal inUnitSet As cUnitSet) As Integer
        ' Fixed at 4 places, independent of the unit set.
        Return 4
    End Function

    Friend Overrides Function DefaultZeroTolerance(ByVal inUnitSet As cUnitSet) As Double
        Return GetDefaultZeroToleranceFromDecimalPlaces(Me.DefaultNumberDecimalPlaces(inUnitSet))
    End Function

    Friend Overrides Function Name(ByVal lengthUnit As eLength, ByVal forceUnit As eForce, ByVal temperatureUnit As eTemperature,
                                    Optional ByVal lengthUnitSpecial As eLengthSpecial = eLengthSpecial.NotApplicable, Optional ByVal useSpecialUnitName As Boolean = True,
                                    Optional ByVal suppressUnitlessText As Boolean = False) As String
        ' Same suppression rule as the ratio type: True gives an empty label and False gives the
        ' unitless text.
        If suppressUnitlessText Then
            Return ""
        Else
            Return mUnitsNameHelper.Unitless
        End If

    End Function

#End Region

End Class

''' <summary>
''' Quantity whose factor is force times length with no temperature term. Its label comes whole from
''' mUnitsNameHelper.RotInert.
''' </summary>
Friend Class cUnitTypeRotInert : Inherits cUnitTypeBase

#Region " New "

    Public Sub New()
    End Sub

#End Region

#Region " Overrides "


    Friend Overrides Function DisplayUnitType() As eDisplayUnitType
        Return eDisplayUnitType.RotInert
    End Function


    Friend Overrides Function ConversionFactor(ByVal inLengthFactor As Double, ByVal inForceFactor As Double, ByVal inTempFactor As Double) As Double

        ' Example: force 2 and length 3 give 6. inTempFactor is ignored.
        Return inForceFactor * inLengthFactor

    End Function


    ''' <summary>
    ''' Matches the cUnitTypePowerOverTemp table except that N with m gives 3 instead of 2. kip, kN
    ''' and tonf give 3 for inch and cm, 4 for ft and m, and 2 for micron and mm. lb and kgf give 2
    ''' throughout, and anything unlisted gives 2.
    ''' </summary>
    Friend Overrides Function DefaultNumberDecimalPlaces(ByVal inUnitSet As cUnitSet) As Integer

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
                        ' N with m is the only entry in the N branch that departs from 2.
                        Return 3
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
            Case Else
                Return 2
        End Select

    End Function


    ''' <summary>
    ''' The tolerance follows the table above. For example, N with m passes 3 while N with mm passes
    ''' 2.
    ''' </summary>
    Friend Overrides Function DefaultZeroTolerance(ByVal inUnitSet As cUnitSet) As Double
        Return GetDefaultZeroToleranceFromDecimalPlaces(Me.DefaultNumberDecimalPlaces(inUnitSet))
    End Function


    Friend Overrides Function Name(ByVal lengthUnit As eLength, ByVal forceUnit As eForce, ByVal temperatureUnit As eTemperature,
                                    Optional ByVal lengthUnitSpecial As eLengthSpecial = eLengthSpecial.NotApplicable, Optional ByVal useSpecialUnitName As Boolean = True,
                                    Optional ByVal suppressUnitlessText As Boolean = False) As String
        ' Both the length and force units go to the helper. The special-length and flag arguments
        ' are not passed on.
        Return mUnitsNameHelper.RotInert(lengthUnit, forceUnit)
    End Function


#Region " Data "


#End Region

#End Region

End Class

End Namespace
