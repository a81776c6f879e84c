Imports System.Globalization
Imports Xunit
Imports ZENLELIX.Units

''' <summary>
''' One test for each task a caller gives cUnitsController, through its public members.
''' </summary>
Public Class UnitsControllerTests

    ''' <summary>
    ''' Each test instance sets the invariant culture, so decimal points in parsed and formatted
    ''' numbers match on any machine.
    ''' </summary>
    Public Sub New()
        CultureInfo.CurrentCulture = CultureInfo.InvariantCulture
    End Sub

    ''' <summary>
    ''' Base in, lb, F with an active ft, kip, F display set.
    ''' </summary>
    Friend Shared Function USController() As cUnitsController
        ' UnitsRulesTests uses this helper too. The added set becomes active, so values stored in
        ' in, lb, F are shown in ft, kip, F.
        Dim units As New cUnitsController(eLength.inch, eForce.lb, eTemperature.F)
        units.AddConsistentUnitSet(eLength.ft, eForce.kip, eTemperature.F)
        Return units
    End Function

    <Fact>
    Public Sub ControllerKeepsBaseUnitsAndGravity()
        Dim metric As New cUnitsController(eLength.mm, eForce.N, eTemperature.C)
        Assert.Equal(eLength.mm, metric.BaseLength)
        Assert.Equal(eForce.N, metric.BaseForce)
        Assert.Equal(eTemperature.C, metric.BaseTemperature)
        ' The gravity constant follows the base units: about 9806.65 in mm/s2 here and 386.09 in
        ' in/s2 below.
        Assert.Equal(9806.65, metric.GravityConstant_DB, 2)

        ' A Nothing unit set falls back to in, lb, F as the base.
        Dim us As New cUnitsController(CType(Nothing, cUnitSet))
        Assert.Equal(eLength.inch, us.BaseUnitSet.Length)
        Assert.Equal(eForce.lb, us.BaseUnitSet.Force)
        Assert.Equal(eTemperature.F, us.BaseUnitSet.Temperature)
        Assert.Equal(386.09, us.GravityConstant_DB, 2)

        metric.AddConsistentUnitSet(eLength.m, eForce.kN, eTemperature.C)
        ' The clone keeps the base units, the one added set and the active choice.
        Dim copy As cUnitsController = metric.Clone()
        Assert.Equal(eLength.mm, copy.BaseLength)
        Assert.Equal(1, copy.NumUnitSets())
        Assert.Equal(eLength.m, copy.ActiveLength)
    End Sub

    <Fact>
    Public Sub ConvertsBetweenBaseAndDisplayUnits()
        Dim units As cUnitsController = USController()
        ' ConvertFromUnits takes a display value to base units, so 1 ft gives 12 in.
        ' ConvertToUnits goes the other way, so 144 in2 gives 1 ft2.
        Assert.Equal(12.0, units.ConvertFromUnits(1.0, eDisplayUnitType.Length), 9)
        Assert.Equal(1.0, units.ConvertToUnits(144.0, eDisplayUnitType.Length2), 9)
        ' An explicit cUnitSet, or a length, force and temperature triple, takes the place of the
        ' active set: 1 kip gives 1000 lb.
        Assert.Equal(1000.0, units.ConvertFromUnits(1.0, eDisplayUnitType.Force, New cUnitSet(eLength.inch, eForce.kip, eTemperature.F)), 9)
        Assert.Equal(1.0, units.ConvertToUnits(1000.0, eDisplayUnitType.Force, eLength.inch, eForce.kip, eTemperature.F), 9)
        ' Temperature is offset as well as scaled: 100 C gives 212 F, and 212 F gives back 100 C.
        Assert.Equal(212.0, units.ConvertFromUnits(100.0, eDisplayUnitType.TempAbsolute, eLength.inch, eForce.lb, eTemperature.C), 9)
        Assert.Equal(100.0, units.ConvertToUnits(212.0, eDisplayUnitType.TempAbsolute, New cUnitSet(eLength.inch, eForce.lb, eTemperature.C)), 9)
        ' A NotApplicable length has no factor, so the conversion throws.
        Assert.ThrowsAny(Of Exception)(Function() units.ConvertFromUnits(1.0, eDisplayUnitType.Length, eLength.NotApplicable, eForce.lb, eTemperature.F))
    End Sub

    <Fact>
    Public Sub ManagesConsistentUnitSets()
        Dim units As New cUnitsController(eLength.inch, eForce.lb, eTemperature.F)
        ' AddConsistentUnitSet returns the new set's index. The first call makes ft active, and
        ' passing False on the second call leaves ft active.
        Assert.Equal(0, units.AddConsistentUnitSet(eLength.ft, eForce.kip, eTemperature.F))
        Assert.Equal(1, units.AddConsistentUnitSet(New cUnitSet(eLength.m, eForce.kN, eTemperature.C), False))
        Assert.Equal(eLength.ft, units.ActiveLength)
        ' SetActiveUnitSet returns True for an existing index, and from then on kN and C are
        ' active.
        Assert.True(units.SetActiveUnitSet(1))
        Assert.Equal(eForce.kN, units.ActiveForce)
        Assert.Equal(eTemperature.C, units.GetActiveUnitSet().Temperature)

        ' UpdateActiveUnitSet replaces the active set in place, so the count stays 2.
        units.UpdateActiveUnitSet(eLength.mm, eForce.N, eTemperature.C)
        Assert.Equal(eLength.mm, units.ActiveLength)
        Assert.Equal(2, units.NumUnitSets())

        ' Removing the active set at index 1 makes ft at index 0 active again.
        Assert.True(units.RemoveUnitSet(1))
        Assert.Equal(eLength.ft, units.ActiveLength)
        ' A bad index, a NotApplicable unit and Nothing each throw a different exception type.
        Assert.Throws(Of ArgumentOutOfRangeException)(Function() units.RemoveUnitSet(5))
        Assert.Throws(Of ArgumentException)(Function() units.AddConsistentUnitSet(eLength.NotApplicable, eForce.lb, eTemperature.F))
        Assert.Throws(Of ArgumentNullException)(Function() units.AddConsistentUnitSet(Nothing))
    End Sub

    <Fact>
    Public Sub FormatsValueForDisplay()
        Dim units As cUnitsController = USController()
        Dim settings As New sFormatterSettings(True)
        settings.IncludeUnitLabel = True
        ' With the ft, kip display and a label, 144 in2 shows as 1.0ft2. 1000 psi shows as
        ' 144.0ksf, because 1000 lb/in2 times 144 in2/ft2, divided by 1000 lb/kip, is 144.
        Assert.Equal("1.0ft2", units.FormatValueForDisplay(144.0, eDisplayUnitType.Length2, settings, True))
        Assert.Equal("144.0ksf", units.FormatValueForDisplay(1000.0, eDisplayUnitType.StressInput, settings, True))
    End Sub

    <Fact>
    Public Sub RoundsValueForDisplay()
        Dim units As cUnitsController = USController()
        Dim settings As New sFormatterSettings(True)
        settings.CustomNumDecimalPlaces = 1
        ' 15 in is 1.25 ft. One place gives 1.3, so the midpoint rounds away from zero.
        Assert.Equal(1.3, units.RoundValueForDisplay(15.0, eDisplayUnitType.Length, settings, True))
        settings.RoundingType = sFormatterSettings.eRoundingType.SignificantFigures
        settings.CustomZeroTolerance = 0.0
        ' Zero stays zero under significant figures, even with no zero tolerance.
        Assert.Equal(0.0, units.RoundValueForDisplay(0.0, eDisplayUnitType.Length, settings, True))
        ' The setter refuses a negative count.
        Assert.Throws(Of ArgumentException)(Sub() settings.CustomNumSigFigs = -1)
    End Sub

    <Fact>
    Public Sub BuildsUnitLabels()
        Dim units As cUnitsController = USController()
        ' With its default options, the instance overload wraps the active set's name as " (ft2)".
        Assert.Equal(" (ft2)", units.GetUnitsNameString(eDisplayUnitType.Length2))
        Assert.Equal("kip-ft2", cUnitsController.GetUnitsNameString(eDisplayUnitType.WeightTimesL2, units.GetActiveUnitSet(), New sUnitLabelOptions(False, True, False, False, "", "", True)))
        ' By default a unitless type gets an empty label, while rpm gets its own fixed name.
        Assert.Equal("", units.GetUnitsNameString(eDisplayUnitType.UnitlessDouble))
        Assert.Equal(" (RPM)", units.GetUnitsNameString(eDisplayUnitType.rpm))
    End Sub

    <Fact>
    Public Sub AddsAndRemovesSuperscripts()
        ' A 2 through 6 after a unit becomes a single superscript character and a 7 stays as it
        ' is. Removing the superscripts gives back the exact input.
        Dim withSuperscripts As String = cUnitsController.AddSuperscriptsToUnitName("in2 in3 in4 in5 in6 in7")
        Assert.Equal("in" & ChrW(&HB2) & " in" & ChrW(&HB3) & " in" & ChrW(&H2074) & " in" & ChrW(&H2075) & " in" & ChrW(&H2076) & " in7", withSuperscripts)
        Assert.Equal("in2 in3 in4 in5 in6 in7", cUnitsController.RemoveSuperscriptsFromUnitName(withSuperscripts))
    End Sub

    <Fact>
    Public Sub GivesStandardUnitSystems()
        Dim database As cUnitSet = Nothing
        Dim display As cUnitSet = Nothing
        ' Each standard system fills both ByRef sets: the database set and the display set.
        cUnitsController.GetUnitsFromStandardUnitCombination(eDefaultUnitSystem.USCustomary, database, display)
        Assert.Equal(eLength.inch, database.Length)
        Assert.Equal(eForce.kip, display.Force)
        cUnitsController.GetUnitsFromStandardUnitCombination(eDefaultUnitSystem.MetricSI, database, display)
        Assert.Equal(eForce.N, database.Force)
        Assert.Equal(eLength.m, display.Length)
        cUnitsController.GetUnitsFromStandardUnitCombination(eDefaultUnitSystem.MetricMKS, database, display)
        Assert.Equal(eForce.kgf, display.Force)
        ' Zero cast to the enum throws.
        Assert.ThrowsAny(Of Exception)(Sub() cUnitsController.GetUnitsFromStandardUnitCombination(CType(0, eDefaultUnitSystem), database, display))
    End Sub

    <Fact>
    Public Sub ParsesTypedValuesFromText()
        ' An integer type rounds the parsed number and returns it as a Double, so 3.5 gives 4.0.
        Assert.Equal(Of Object)(4.0, cUnitsController.GetValueFromString("3.5", eDisplayUnitType.UnitlessInteger))
        Assert.Equal(Of Object)(2.25, cUnitsController.GetValueFromString("2.25", eDisplayUnitType.Length))
        ' A text type returns the text unchanged. Non-numeric text for a number type gives 0.0.
        Assert.Equal(Of Object)("2.25 m", cUnitsController.GetValueFromString("2.25 m", eDisplayUnitType.Text))
        Assert.Equal(Of Object)(0.0, cUnitsController.GetValueFromString("abc", eDisplayUnitType.Force))
    End Sub

    <Fact>
    Public Sub TellsTextTypes()
        ' Both Text and TextYesNo count as text types.
        Assert.True(cUnitsController.IsTextDisplayType(eDisplayUnitType.Text))
        Assert.True(cUnitsController.IsTextDisplayType(eDisplayUnitType.TextYesNo))
        Assert.False(cUnitsController.IsTextDisplayType(eDisplayUnitType.UnitlessInteger))
    End Sub

End Class
