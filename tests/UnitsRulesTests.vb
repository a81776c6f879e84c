Imports System.Globalization
Imports Xunit
Imports ZENLELIX.Units

''' <summary>
''' The rules, branches and error paths of conversion, formatting and labels, through cUnitsController.
''' </summary>
Public Class UnitsRulesTests

    ''' <summary>
    ''' Invariant culture keeps formatted strings such as 1.50000 and 1E-08 the same on any machine.
    ''' </summary>
    Public Sub New()
        CultureInfo.CurrentCulture = CultureInfo.InvariantCulture
    End Sub

    ''' <summary>
    ''' Wraps each enum member in a one-item array, the row shape MemberData needs, so the theory
    ''' runs once for each display type.
    ''' </summary>
    Public Shared Function AllDisplayUnitTypes() As IEnumerable(Of Object())
        Return [Enum].GetValues(GetType(eDisplayUnitType)).Cast(Of Object)().Select(Function(t) New Object() {t})
    End Function

    <Theory>
    <MemberData(NameOf(AllDisplayUnitTypes))>
    Public Sub EveryDisplayUnitTypeConvertsLabelsFormatsAndParses(type As eDisplayUnitType)
        Dim units As New cUnitsController(eLength.inch, eForce.lb, eTemperature.F)
        units.AddConsistentUnitSet(eLength.m, eForce.kN, eTemperature.C)
        ' The active set is m, kN, C. Converting 2.5 to base units and back must give 2.5 to 9
        ' places for every type, including temperature, which has an offset.
        Dim baseValue As Double = units.ConvertFromUnits(2.5, type)
        Assert.Equal(2.5, units.ConvertToUnits(baseValue, type), 9)
        ' With these options every type, unitless ones included, must produce some label text.
        Assert.NotEmpty(units.GetUnitsNameString(type, New sUnitLabelOptions(False, False, False, False, "", "", True)))
        ' Formatting and parsing only need to give some result. IsTextDisplayType is called only
        ' to show it does not throw for any member.
        Assert.NotEmpty(units.FormatValueForDisplay(baseValue, type, New sFormatterSettings(True), True))
        Assert.NotNull(cUnitsController.GetValueFromString("2.5", type))
        cUnitsController.IsTextDisplayType(type)
    End Sub

    ''' <summary>
    ''' Each row gives a type, its label under ft and kip, and the base value of one display unit.
    ''' For example, kip-s/ft is 1000 lb over 12 in, and kip-ft-s/rad is 1000 lb times 12 in.
    ''' </summary>
    <Theory>
    <InlineData(eDisplayUnitType.AbsDist, "ft", 12.0)>
    <InlineData(eDisplayUnitType.Angles, "deg", 1.0)>
    <InlineData(eDisplayUnitType.AccelTrans, "ft/sec2", 12.0)>
    <InlineData(eDisplayUnitType.AccelRot, "rad/sec2", 1.0)>
    <InlineData(eDisplayUnitType.DampEffTrans, "kip-s/ft", 1000.0 / 12.0)>
    <InlineData(eDisplayUnitType.DampEffRot, "kip-ft-s/rad", 12000.0)>
    <InlineData(eDisplayUnitType.DampEffTransOverL, "kip-s/ft2", 1000.0 / 144.0)>
    <InlineData(eDisplayUnitType.ConvergenceTol, "Unitless", 1.0)>
    Public Sub DisplayTypesConvertLabelAndFormat(type As eDisplayUnitType, label As String, toBaseFactor As Double)
        Dim units As cUnitsController = UnitsControllerTests.USController()
        Assert.Equal(toBaseFactor, units.ConvertFromUnits(1.0, type), 9)
        Assert.Equal(label, units.GetUnitsNameString(type, New sUnitLabelOptions(False, False, False, False, "", "", True)))
        Dim settings As New sFormatterSettings(True)
        settings.IncludeUnitLabel = True
        settings.UnitLabelSettings = New sUnitLabelOptions(False, False, True, False, "", "", True)
        ' Formatting the base value of one display unit must give 1.0, then a space and the label.
        Assert.Equal("1.0 " & label, units.FormatValueForDisplay(toBaseFactor, type, settings, True))
    End Sub

    <Fact>
    Public Sub ConversionFailsForUnitsOutsideTheFactorTables()
        Dim units As New cUnitsController(eLength.inch, eForce.lb, eTemperature.F)
        ' A NotApplicable force has no entry in the factor table, so the lookup throws
        ' KeyNotFoundException. A NotApplicable base length fails in the constructor.
        Assert.Throws(Of KeyNotFoundException)(Function() units.ConvertToUnits(1.0, eDisplayUnitType.Force, eLength.inch, eForce.NotApplicable, eTemperature.F))
        Assert.ThrowsAny(Of Exception)(Function() units.ConvertFromUnits(1.0, eDisplayUnitType.TempAbsolute, eLength.inch, eForce.lb, eTemperature.NotApplicable))
        Assert.ThrowsAny(Of Exception)(Function() New cUnitsController(eLength.NotApplicable, eForce.lb, eTemperature.F))
    End Sub

    <Fact>
    Public Sub ActiveSetFollowsRemovalAndUpdateRules()
        Dim units As New cUnitsController(eLength.inch, eForce.lb, eTemperature.F)
        units.AddConsistentUnitSet(eLength.ft, eForce.kip, eTemperature.F)
        units.AddConsistentUnitSet(eLength.m, eForce.kN, eTemperature.C)
        ' Only indexes 0 and 1 exist, so this returns False. m stays active because the default
        ' add made it active.
        Assert.False(units.SetActiveUnitSet(2))
        Assert.Equal(eLength.m, units.ActiveLength)

        ' Removing index 0 (ft) shifts m down to index 0 and it stays active. Removing that last
        ' set falls back to the base in, lb, F.
        units.RemoveUnitSet(0)
        Assert.Equal(eLength.m, units.ActiveLength)
        units.RemoveUnitSet(0)
        Assert.Equal(eLength.inch, units.ActiveLength)

        ' With no display sets left, the update adds one instead of replacing one, so the count
        ' becomes 1.
        units.UpdateActiveUnitSet(New cUnitSet(eLength.cm, eForce.N, eTemperature.C))
        Assert.Equal(1, units.NumUnitSets())
        Assert.Equal(eLength.cm, units.ActiveLength)
        ' A NotApplicable unit or Nothing is rejected here too.
        Assert.Throws(Of ArgumentException)(Sub() units.UpdateActiveUnitSet(eLength.cm, eForce.N, eTemperature.NotApplicable))
        Assert.Throws(Of ArgumentNullException)(Sub() units.UpdateActiveUnitSet(Nothing))
    End Sub

    <Fact>
    Public Sub ZeroToleranceZeroesSmallValuesBeforeRounding()
        Dim units As cUnitsController = UnitsControllerTests.USController()
        Dim settings As New sFormatterSettings(True)
        ' With rounding None, only the zero tolerance changes the value, and the last argument
        ' False means no conversion from base units.
        settings.RoundingType = sFormatterSettings.eRoundingType.None
        ' ft lengths show 5 places, so anything under 1E-05 ft is zero.
        Assert.Equal("0", units.FormatValueForDisplay(0.000004, eDisplayUnitType.Length, settings, False))
        ' 1E-08 is far above ConvergenceTol's 1e-12 tolerance, so it stays and is written with an
        ' exponent.
        Assert.Equal("1E-08", units.FormatValueForDisplay(0.00000001, eDisplayUnitType.ConvergenceTol, settings, False))

        ' A custom tolerance of 0.5 replaces the type default. 0.5 itself is kept, and -0.4
        ' becomes zero because its magnitude is under 0.5.
        settings.CustomZeroTolerance = 0.5
        Assert.Equal(0.5, units.RoundValueForDisplay(0.5, eDisplayUnitType.Length, settings, False))
        Assert.Equal(0.0, units.RoundValueForDisplay(-0.4, eDisplayUnitType.Length, settings, False))
        ' A tolerance of zero turns the check off, so 4E-06 is kept.
        settings.CustomZeroTolerance = 0.0
        Assert.Equal(0.000004, units.RoundValueForDisplay(0.000004, eDisplayUnitType.Length, settings, False))
        Assert.Throws(Of ArgumentException)(Sub() settings.CustomZeroTolerance = -1.0)
    End Sub

    <Fact>
    Public Sub DecimalPlacesRoundAwayFromZeroAndKeepExponents()
        Dim units As cUnitsController = UnitsControllerTests.USController()
        Dim settings As New sFormatterSettings(True)
        settings.CustomNumDecimalPlaces = 2
        settings.CustomZeroTolerance = 0.0
        ' Two places of 0.125 give 0.13, so midpoints round away from zero.
        Assert.Equal(0.13, units.RoundValueForDisplay(0.125, eDisplayUnitType.UnitlessDouble, settings, False))
        ' In exponent form the places count on the mantissa, so 1.23456E-07 becomes 1.23E-07
        ' instead of 0.
        Assert.Equal(0.000000123, units.RoundValueForDisplay(0.000000123456, eDisplayUnitType.UnitlessDouble, settings, False), 15)
        Assert.Throws(Of ArgumentException)(Sub() settings.CustomNumDecimalPlaces = -1)
    End Sub

    <Fact>
    Public Sub SignificantFiguresCountFromTheLeadingDigit()
        Dim units As cUnitsController = UnitsControllerTests.USController()
        Dim settings As New sFormatterSettings(True)
        ' Figures count from the first nonzero digit, so 123456 at 4 figures gives 123500.
        settings.RoundingType = sFormatterSettings.eRoundingType.SignificantFigures
        ' Without a custom count, 4 figures.
        Assert.Equal(123500.0, units.RoundValueForDisplay(123456.0, eDisplayUnitType.UnitlessDouble, settings, False))

        ' At three figures, 1234.5 gives 1230, 5678 rounds up to 5680, 9.876 gives 9.88 and 0.5678
        ' gives 0.568. Whole results are printed with no decimal point.
        settings.CustomNumSigFigs = 3
        Assert.Equal("1230", units.FormatValueForDisplay(1234.5, eDisplayUnitType.UnitlessDouble, settings, False))
        Assert.Equal("5680", units.FormatValueForDisplay(5678.0, eDisplayUnitType.UnitlessDouble, settings, False))
        Assert.Equal("9.88", units.FormatValueForDisplay(9.876, eDisplayUnitType.UnitlessDouble, settings, False))
        Assert.Equal(0.568, units.RoundValueForDisplay(0.5678, eDisplayUnitType.UnitlessDouble, settings, False))
    End Sub

    <Fact>
    Public Sub PaddingAndTrailingZeroRemoval()
        Dim units As cUnitsController = UnitsControllerTests.USController()
        Dim settings As New sFormatterSettings(True)
        settings.RemoveTrailingZeros = False
        ' 18 in is 1.5 ft, padded out to the 5 places of a ft length unless trailing zeros are
        ' removed.
        Assert.Equal("1.50000", units.FormatValueForDisplay(18.0, eDisplayUnitType.Length, settings, True))
        settings.RemoveTrailingZeros = True
        Assert.Equal("1.5", units.FormatValueForDisplay(18.0, eDisplayUnitType.Length, settings, True))
        settings.RoundingType = sFormatterSettings.eRoundingType.None
        ' Removing trailing zeros never touches zeros of the integer part, so 1200 stays 1200.
        Assert.Equal("1200", units.FormatValueForDisplay(1200.0, eDisplayUnitType.Length, settings, False))
    End Sub

    <Fact>
    Public Sub LabelOptionsWrapTheNameInOrder()
        Dim units As cUnitsController = UnitsControllerTests.USController()
        ' With these options the name comes after a line break and a space, inside the given
        ' brackets, with a superscript 2.
        Dim options As New sUnitLabelOptions(True, True, True, True, "[", "]", True)
        Assert.Equal(vbCrLf & " [ft" & ChrW(&HB2) & "]", units.GetUnitsNameString(eDisplayUnitType.Length2, options))
        ' A suppressed unitless name leaves everything empty, even the line break. When
        ' suppression is turned off it reads Unitless.
        Assert.Equal("", units.GetUnitsNameString(eDisplayUnitType.DampRatio, options))
        options.SupressUnitlessText = False
        Assert.Equal(vbCrLf & " [Unitless]", units.GetUnitsNameString(eDisplayUnitType.DampRatio, options))
        ' Without special labels the stress is shown as kip/ft2 instead of ksf.
        options.UseSpecialUnitLabels = False
        Assert.Equal(vbCrLf & " [kip/ft" & ChrW(&HB2) & "]", units.GetUnitsNameString(eDisplayUnitType.StressInput, options))
    End Sub

    ''' <summary>
    ''' When the units match, a special name replaces the generic form: lb and in give psi, N and mm
    ''' give MPa, kN and m give kPa, and kN with m gives kJ for energy and kg for mass with N and m.
    ''' </summary>
    <Theory>
    <InlineData(eLength.inch, eForce.lb, eDisplayUnitType.StressInput, "psi")>
    <InlineData(eLength.ft, eForce.kip, eDisplayUnitType.StressOutput, "ksf")>
    <InlineData(eLength.mm, eForce.N, eDisplayUnitType.StressInput, "MPa")>
    <InlineData(eLength.m, eForce.kN, eDisplayUnitType.StressInput, "kPa")>
    <InlineData(eLength.m, eForce.kN, eDisplayUnitType.Energy, "kJ")>
    <InlineData(eLength.m, eForce.N, eDisplayUnitType.Mass, "kg")>
    Public Sub SpecialUnitNamesReplaceTheGenericLabel(length As eLength, force As eForce, type As eDisplayUnitType, label As String)
        Dim unitSet As New cUnitSet(length, force, eTemperature.C)
        Dim options As New sUnitLabelOptions(False, True, False, False, "", "", True)
        Assert.Equal(label, cUnitsController.GetUnitsNameString(type, unitSet, options))
    End Sub

    <Fact>
    Public Sub UnitlessIntegerTextFallsBackToZero()
        ' Non-numeric text also gives 0.0 for an integer type, returned as a Double.
        Assert.Equal(Of Object)(0.0, cUnitsController.GetValueFromString("abc", eDisplayUnitType.UnitlessInteger))
    End Sub

End Class
