Option Strict On
Option Explicit On

Imports ZENLELIX.Units.DisplayUnitTypes

Namespace Formatting

    Friend Module mUnitFormatter


        ''' <summary>
        ''' Formats a value for display.
        ''' </summary>
        ''' <param name="inValue">The value to format - input value is in display units.</param>
        ''' <param name="inDisplayUnitType">The type of display units.</param>
        ''' <param name="inDisplayUnitSet">The current set of display units being used.</param>
        ''' <param name="inFormatSettings">The formatting settings.</param>
        ''' <returns>A string which represents the value to be displayed to the user.</returns>
        Friend Function FormatValueForDisplay(ByVal inValue As Double, _
                                    ByVal inDisplayUnitType As eDisplayUnitType, _
                                    ByVal inDisplayUnitSet As cUnitSet, _
                                    ByVal inFormatSettings As sFormatterSettings) As String

            ' A new units object is built through reflection on every call. No unit conversion
            ' happens here, so the value must already be in display units.
            Dim unitsObj As ZENLELIX.Units.DisplayUnitTypes.cUnitTypeBase = ZENLELIX.Units.mEnumHelper.CreateUnitEnumClass(inDisplayUnitType)
            Dim roundedValue As Double = RoundValue(inValue, unitsObj, inDisplayUnitSet, inFormatSettings)
            Dim formattedValue As String = FormatValue(roundedValue, unitsObj, inDisplayUnitSet, inFormatSettings)
            Return formattedValue

        End Function

        ''' <summary>
        ''' Rounds a value for display.
        ''' </summary>
        ''' <param name="inValue">The value to round - input value is in display units.</param>
        ''' <param name="inDisplayUnitType">The type of display units.</param>
        ''' <param name="inDisplayUnitSet">The current set of display units being used.</param>
        ''' <param name="inFormatSettings">The formatting settings.</param>
        ''' <returns>A double which represents the rounded value.</returns>
        Friend Function RoundValueForDisplay(ByVal inValue As Double, _
                                    ByVal inDisplayUnitType As eDisplayUnitType, _
                                    ByVal inDisplayUnitSet As cUnitSet, _
                                    ByVal inFormatSettings As sFormatterSettings) As Double

            Dim unitsObj As ZENLELIX.Units.DisplayUnitTypes.cUnitTypeBase = ZENLELIX.Units.mEnumHelper.CreateUnitEnumClass(inDisplayUnitType)
            Dim roundedValue As Double = RoundValue(inValue, unitsObj, inDisplayUnitSet, inFormatSettings)
            Return roundedValue

        End Function


        ''' <summary>
        ''' Rounds the value based on the settings in a sFormatterSettingsObject.
        ''' </summary>
        ''' <param name="inValue">The value to round - input value is in display units</param>
        ''' <param name="inDisplayUnitObj">Provides information about the display units.</param>
        ''' <param name="inDisplayUnitSet">The current set of display units being used.</param>
        ''' <param name="inFormatSettings">Provides the current formatting settings.</param>
        ''' <returns>A double which represents the rounded value.</returns>
        Private Function RoundValue(ByVal inValue As Double, _
                                                        ByVal inDisplayUnitObj As ZENLELIX.Units.DisplayUnitTypes.cUnitTypeBase, _
                                                        ByVal inDisplayUnitSet As cUnitSet, _
                                                        ByVal inFormatSettings As sFormatterSettings) As Double

            Dim outValue As Double = inValue

            ' The zero test runs before any rounding and for every rounding type, including None,
            ' so tiny values come out as exactly 0 even when no rounding is requested.
            If RoundValue_ZeroTolerance(inValue, inDisplayUnitObj, inDisplayUnitSet, inFormatSettings) = True Then
                outValue = 0
            Else
                ' An unlisted rounding type leaves the value unchanged.
                Select Case inFormatSettings.RoundingType
                    Case sFormatterSettings.eRoundingType.None
                        outValue = RoundValue_ByNone(inValue, inDisplayUnitObj, inDisplayUnitSet, inFormatSettings)
                    Case sFormatterSettings.eRoundingType.NumberOfDecimalPlaces
                        outValue = RoundValue_ByNumDecPlaces(inValue, inDisplayUnitObj, inDisplayUnitSet, inFormatSettings)
                    Case sFormatterSettings.eRoundingType.SignificantFigures
                        outValue = RoundValue_BySigFigs(inValue, inDisplayUnitObj, inDisplayUnitSet, inFormatSettings)
                End Select
            End If

            Return outValue

        End Function

        ''' <summary>
        ''' Determines if the value should be considered zero by using a zero tolerance.
        ''' </summary>
        ''' <param name="inValue">The value to round.</param>
        ''' <param name="inDisplayUnitObj">Provides information about the display units.</param>
        ''' <param name="inDisplayUnitSet">The current set of display units being used.</param>
        ''' <param name="inFormatSettings">Provides the current formatting settings.</param>
        ''' <returns>A boolean which represents whether inValue should be considered zero.</returns>
        Private Function RoundValue_ZeroTolerance(ByVal inValue As Double, _
                                                           ByVal inDisplayUnitObj As ZENLELIX.Units.DisplayUnitTypes.cUnitTypeBase, _
                                                           ByVal inDisplayUnitSet As cUnitSet, _
                                                           ByVal inFormatSettings As sFormatterSettings) As Boolean

            Dim tolerance As Double = 0

            ' A custom tolerance replaces the unit default entirely, even when it is zero.
            If inFormatSettings.OverrideZeroTolerance = True Then
                tolerance = inFormatSettings.CustomZeroTolerance
            Else
                tolerance = inDisplayUnitObj.DefaultZeroTolerance(inDisplayUnitSet)
            End If

            ' The comparison is strict. A value equal to the tolerance is kept, and a tolerance of
            ' 0 or less zeroes only 0 itself. Abs makes the test symmetric, so -0.004 with a
            ' tolerance of 0.01 becomes 0.
            If Math.Abs(inValue) < tolerance OrElse inValue = 0 Then
                Return True
            Else
                Return False
            End If

        End Function

        ''' <summary>
        ''' Rounds the value to no specified amount, so no changes to input are made.
        ''' </summary>
        ''' <param name="inValue">The value to round - input value is in display units</param>
        ''' <param name="inDisplayUnitObj">Provides information about the display units.</param>
        ''' <param name="inDisplayUnitSet">The current set of display units being used.</param>
        ''' <param name="inFormatSettings">Provides the current formatting settings.</param>
        ''' <returns>A double which represents the rounded value.</returns>
        Private Function RoundValue_ByNone(ByVal inValue As Double, _
                                                        ByVal inDisplayUnitObj As ZENLELIX.Units.DisplayUnitTypes.cUnitTypeBase, _
                                                        ByVal inDisplayUnitSet As cUnitSet, _
                                                        ByVal inFormatSettings As sFormatterSettings) As Double

            Return inValue

        End Function

        ''' <summary>
        ''' Rounds the value to a specified amount of decimal places.
        ''' </summary>
        ''' <param name="inValue">The value to round - input value is in display units</param>
        ''' <param name="inDisplayUnitObj">Provides information about the display units.</param>
        ''' <param name="inDisplayUnitSet">The current set of display units being used.</param>
        ''' <param name="inFormatSettings">Provides the current formatting settings.</param>
        ''' <returns>A double which represents the rounded value.</returns>
        Private Function RoundValue_ByNumDecPlaces(ByVal inValue As Double, _
                                                        ByVal inDisplayUnitObj As ZENLELIX.Units.DisplayUnitTypes.cUnitTypeBase, _
                                                        ByVal inDisplayUnitSet As cUnitSet, _
                                                        ByVal inFormatSettings As sFormatterSettings) As Double

            Dim numDecimalPlaces As Integer = 0

            If inFormatSettings.OverrideNumDecimalPlaces = True Then
                numDecimalPlaces = inFormatSettings.CustomNumDecimalPlaces
            Else
                numDecimalPlaces = inDisplayUnitObj.DefaultNumberDecimalPlaces(inDisplayUnitSet)
            End If

            Dim valueAsString As String = inValue.ToString()
            Dim eIndex As Integer = InStr(valueAsString, "E", CompareMethod.Text)

            ' Double.ToString switches to exponent form for very large or very small magnitudes,
            ' e.g. 1.23456E-07. Rounding that whole value to 2 places would give 0, so only the
            ' mantissa is rounded to 1.23 and E-07 is put back, giving 1.23E-07.
            If eIndex > 0 Then
                ' Strip off the exponent, round the number to the left of it
                ' and then return the exponent back to the number.
                Dim roundThisNumber As Double = CType(Microsoft.VisualBasic.Left(valueAsString, eIndex - 1), Double)
                Dim theExponent As String = Microsoft.VisualBasic.Right(valueAsString, Len(valueAsString) - eIndex + 1)
                ' The string round trip uses the current culture in both directions, so the
                ' separator written by CStr is the one the conversion back expects.
                Return CType(CStr(RoundValue_ByNumDecPlaces(roundThisNumber, inDisplayUnitObj, inDisplayUnitSet, inFormatSettings)) & theExponent, Double)
            Else
                ' Midpoints round away from zero, so 0.125 to 2 places gives 0.13 rather than the
                ' even 0.12.
                Return Math.Round(inValue, numDecimalPlaces, MidpointRounding.AwayFromZero)
            End If

        End Function

        ''' <summary>
        ''' Rounds the value to a specified number of significant figures.
        ''' </summary>
        ''' <param name="inValue">The value to round - input value is in display units</param>
        ''' <param name="inDisplayUnitObj">Provides information about the display units.</param>
        ''' <param name="inDisplayUnitSet">The current set of display units being used.</param>
        ''' <param name="inFormatSettings">Provides the current formatting settings.</param>
        ''' <returns>A double which represents the rounded value.</returns>
        Private Function RoundValue_BySigFigs(ByVal inValue As Double, _
                                                        ByVal inDisplayUnitObj As ZENLELIX.Units.DisplayUnitTypes.cUnitTypeBase, _
                                                        ByVal inDisplayUnitSet As cUnitSet, _
                                                        ByVal inFormatSettings As sFormatterSettings) As Double

            Dim numSigFigs As Integer = 0

            If inFormatSettings.OverridesNumSigFigs = True Then
                numSigFigs = inFormatSettings.CustomNumSigFigs
            Else
                numSigFigs = inDisplayUnitObj.DefaultNumberSignificantFigures(inDisplayUnitSet)
            End If

            Dim valueAsString As String = inValue.ToString()
            Dim eIndex As Integer = InStr(valueAsString, "E", CompareMethod.Text)

            ' The figure count is applied to the mantissa, which already carries the full
            ' precision of the value.
            If eIndex > 0 Then
                ' Strip off the exponent, round the number to the left of it
                ' and then return the exponent back to the number.
                Dim roundThisNumber As Double = CType(Microsoft.VisualBasic.Left(valueAsString, eIndex - 1), Double)
                Dim theExponent As String = Microsoft.VisualBasic.Right(valueAsString, Len(valueAsString) - eIndex + 1)
                Return CType(CStr(RoundValue_BySigFigs_GetRoundedValue(roundThisNumber, numSigFigs)) & theExponent, Double)
            Else
                Return RoundValue_BySigFigs_GetRoundedValue(inValue, numSigFigs)
            End If

        End Function

        ''' <summary>
        ''' Rounds to inNumSigFigs figures counted from the leading digit. A zero input makes Log10
        ''' return negative infinity, which CInt cannot convert, so zero must be caught before this
        ''' point, as the zero tolerance does.
        ''' </summary>
        Private Function RoundValue_BySigFigs_GetRoundedValue(ByVal inValue As Double, ByVal inNumSigFigs As Integer) As Double

            ' Begin the rounding including specified number of significant figures
            Dim tempNumDisplayDigits As Integer = inNumSigFigs - 1 - CInt(Math.Floor(Math.Log10(Math.Abs(inValue))))

            ' The floor of the base-10 logarithm is the order of magnitude. For 3 figures of 1234.5,
            ' Log10 is 3.09, which gives 3 - 1 - 3 = -1, so the value is rounded to tens.
            If tempNumDisplayDigits >= 0 Then
                ' Math.Round here uses its default midpoint rule, which is to even, unlike the
                ' away-from-zero rule of the decimal-places path. It throws when the digit count
                ' is above 15.
                Return Math.Round(inValue, tempNumDisplayDigits)
            Else
                ' A negative digit count means rounding left of the decimal point. The value is
                ' scaled down, rounded to a whole number and scaled back: 1234.5 with -1 gives 123
                ' * 10 = 1230.
                Dim mult As Double = 10 ^ Math.Abs(tempNumDisplayDigits)
                Return Math.Round(inValue / mult, 0) * mult
            End If

        End Function


        ''' <summary>
        ''' Only used for unit types which are percentages, such as Percent and PercentPerTempC.
        ''' The value is displayed as a percent rather than as a decimal,
        ''' so 0.5 is displayed to the user as 50.
        ''' </summary>
        ''' <param name="inValue">The value to round in display units - value is expected to be a percentage expressed as a decimal.</param>
        ''' <returns>The value expressed as a percentage.</returns>
        Private Function RoundValue_DisplayPercentAsPercentage(ByVal inValue As Double) As Double

            Return inValue * 100

        End Function

        ''' <summary>
        ''' Formats a rounded value based on the formatter settings.
        ''' </summary>
        ''' <param name="inRoundedValue">The rounded value to format.</param>
        ''' <param name="inDisplayUnitObj">Provides information about the display units.</param>
        ''' <param name="inDisplayUnitSet">The current set of display units being used.</param>
        ''' <param name="inFormatSettings">The formatting settings.</param>
        ''' <returns>A string which represents the value to be displayed to the user.</returns>
        Private Function FormatValue(ByVal inRoundedValue As Double, _
                                        ByVal inDisplayUnitObj As ZENLELIX.Units.DisplayUnitTypes.cUnitTypeBase, _
                                        ByVal inDisplayUnitSet As cUnitSet, _
                                        ByVal inFormatSettings As sFormatterSettings) As String

            Dim formattedValue As String = inRoundedValue.ToString()

            ' Padding to a fixed number of decimals happens only in the decimal-places mode; other
            ' modes keep the default ToString text.
            If inFormatSettings.RoundingType = sFormatterSettings.eRoundingType.NumberOfDecimalPlaces Then
                formattedValue = AdditionalFormatting_NumberOfDigits(inRoundedValue, inDisplayUnitObj, inDisplayUnitSet, inFormatSettings)
            End If

            ' This runs after padding, so with both options set the zeros added by the F or E
            ' format are stripped again, down to one digit after the separator.
            If inFormatSettings.RemoveTrailingZeros Then
                formattedValue = AdditionalFormatting_RemoveTrailingZeros(formattedValue)
            End If

            ' The label is appended last so trailing-zero removal never touches it. No separator
            ' is inserted here.
            If inFormatSettings.IncludeUnitLabel Then
                formattedValue = AdditionalFormatting_UnitLabel(formattedValue, inDisplayUnitObj, inDisplayUnitSet, inFormatSettings)
            End If

            Return formattedValue

        End Function

        ''' <summary>
        ''' Adds the specified number of digits to the value.
        ''' Example, if num decimal places is 2, 0.9 is formatted as 0.90
        '''          if num decimal places is 3, 0.9 is formatted as 0.900
        ''' </summary>
        ''' <param name="inRoundedValue">The rounded value to format.</param>
        ''' <param name="inDisplayUnitObj">Provides information about the display units.</param>
        ''' <param name="inDisplayUnitSet">The current set of display units being used.</param>
        ''' <param name="inFormatSettings">The formatting settings.</param>
        ''' <returns>A string which represents the value to be displayed to the user.</returns>
        Public Function AdditionalFormatting_NumberOfDigits(ByVal inRoundedValue As Double, _
                                        ByVal inDisplayUnitObj As ZENLELIX.Units.DisplayUnitTypes.cUnitTypeBase, _
                                        ByVal inDisplayUnitSet As cUnitSet, _
                                        ByVal inFormatSettings As sFormatterSettings) As String

            Dim numDecimalPlaces As Integer = 0

            If inFormatSettings.OverrideNumDecimalPlaces Then
                numDecimalPlaces = inFormatSettings.CustomNumDecimalPlaces
            Else
                numDecimalPlaces = inDisplayUnitObj.DefaultNumberDecimalPlaces(inDisplayUnitSet)
            End If

            Dim outFormatType As String = ""
            ' Values already printed in exponent form keep it. For 1.23E-07 with 2 places the
            ' format is E2, which gives a three-digit exponent such as 1.23E-007.
            If InStr(inRoundedValue.ToString(), "E", CompareMethod.Text) > 0 Then
                outFormatType = "E" + numDecimalPlaces.ToString()
            Else
                ' F pads with zeros and never switches to exponent form.
                outFormatType = "F" + numDecimalPlaces.ToString()
            End If

            Return inRoundedValue.ToString(outFormatType)

        End Function

        ''' <summary>
        ''' Removes zeros at the end of the string representation of a number.
        ''' </summary>
        ''' <param name="inValue">A string representation of a number.</param>
        ''' <returns>inValue without trailing zeros at the end.</returns>
        Private Function AdditionalFormatting_RemoveTrailingZeros(ByVal inValue As String) As String

            Dim outValue As String = ""
            Dim eIndex As Integer = InStr(inValue, "E", CompareMethod.Text)

            ' The exponent is split off first so its digits are never stripped. 1.50E+010 becomes
            ' 1.5E+010; scanning the whole string would eat the final 0 of the exponent.
            If eIndex > 0 Then
                ' Strip off the exponent, remove trailing zeros from the number to the left of the exponent
                ' and then return the exponent back to the number.
                Dim formatThisNumber As String = Microsoft.VisualBasic.Left(inValue, eIndex - 1)
                Dim theExponent As String = Microsoft.VisualBasic.Right(inValue, Len(inValue) - eIndex + 1)
                outValue = AdditionalFormatting_RemoveTrailingZeros(formatThisNumber) + theExponent
            Else
                ' The separator comes from the current culture, the same culture that produced the
                ' number text.
                Dim decimalChar As String = Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator()

                ' Text without a decimal separator is an integer, whose trailing zeros are
                ' significant, so 1200 is returned unchanged.
                If inValue.IndexOf(decimalChar) <> -1 Then
                    ' Find the first index which has a zero at the end of the number
                    Dim lastDigit As Integer = Len(inValue)
                    ' Scans from the end and stops at the first non-zero digit or at the digit
                    ' right after the separator, so 12.500 gives 12.5 and 3.000 gives 3.0.
                    For currDigit As Integer = Len(inValue) - 1 To 1 Step -1
                        If inValue(currDigit) <> "0" Then
                            Exit For
                        ElseIf inValue(currDigit - 1) = decimalChar Then
                            ' Make sure at least one number after the decimal point is shown
                            Exit For
                        Else
                            lastDigit = lastDigit - 1
                        End If
                    Next

                    ' Left capture only the numbers before the first trailling zero
                    outValue = Microsoft.VisualBasic.Left(inValue, lastDigit)
                Else
                    outValue = inValue
                End If
            End If

            Return outValue

        End Function

        ''' <summary>
        ''' Returns a string with the unit label appended to the end of the input string.
        ''' </summary>
        ''' <param name="inValue">The value represented as a string.</param>
        ''' <param name="inDisplayUnitObj">Provides information about the display units.</param>
        ''' <param name="inDisplayUnitSet">The current set of display units being used.</param>
        ''' <param name="inFormatSettings">The formatting settings.</param>
        ''' <returns>A string representation of the value with the unit label appended to the end.</returns>
        Private Function AdditionalFormatting_UnitLabel(ByVal inValue As String, _
                                        ByVal inDisplayUnitObj As ZENLELIX.Units.DisplayUnitTypes.cUnitTypeBase, _
                                        ByVal inDisplayUnitSet As cUnitSet, _
                                        ByVal inFormatSettings As sFormatterSettings) As String

            Dim UnitLabel As String = cUnitsController.GetUnitsNameString(inDisplayUnitObj.DisplayUnitType(), inDisplayUnitSet, inFormatSettings.UnitLabelSettings)
            Return inValue + UnitLabel

        End Function


    End Module

End Namespace
