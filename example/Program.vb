Imports ZENLELIX.Units

Module Program

    Sub Main()
        ' Values are stored in US base units (in, lb, F) and shown in ft, kip and F.
        Dim units As New cUnitsController(eLength.inch, eForce.lb, eTemperature.F)
        ' AddConsistentUnitSet with its default makes the new set active, so values are converted
        ' from base in, lb, F into ft, kip, F for display.
        units.AddConsistentUnitSet(eLength.ft, eForce.kip, eTemperature.F)

        Dim labels As New sUnitLabelOptions(True, True, True, False, "", "", True)
        Dim settings As New sFormatterSettings(True)
        settings.IncludeUnitLabel = True
        settings.UnitLabelSettings = labels

        ' Matched by index with the types in the next array, so both arrays must stay the same
        ' length.
        Dim values As Double() = {144.0, 1000.0, 24000.0, 600.0}
        Dim types As eDisplayUnitType() = {eDisplayUnitType.Length2, eDisplayUnitType.StressInput, eDisplayUnitType.Moment, eDisplayUnitType.FOverL}
        For i As Integer = 0 To values.Length - 1
            ' The label of each type in the base units, printed beside the raw stored value.
            Dim baseLabel As String = cUnitsController.GetUnitsNameString(types(i), units.BaseUnitSet, labels)
            Console.WriteLine("{0}{1} = {2}", values(i), baseLabel, units.FormatValueForDisplay(values(i), types(i), settings, True))
        Next

        ' The passed units describe the 100 being given, and ConvertFromUnits returns it in the
        ' base F, about 212.
        Dim fahrenheit As Double = units.ConvertFromUnits(100.0, eDisplayUnitType.TempAbsolute, eLength.ft, eForce.kip, eTemperature.C)
        Console.WriteLine("100 C = {0} F", fahrenheit)
    End Sub

End Module
