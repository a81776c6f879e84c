Option Strict On
Option Explicit On

Imports ZENLELIX.Units.DisplayUnitTypes

Namespace DisplayUnitTypes

    ''' <summary>
    ''' Unit type for force times length squared. Its factor, decimal places and label follow from
    ''' the force and length units of the set only.
    ''' </summary>
    Friend Class cUnitTypeWeightTimesL2
        Inherits cUnitTypeBase

        ''' <summary>
        ''' Returns the eDisplayUnitType for the units.
        ''' </summary>
        ''' <returns>eDisplayUnitType</returns>
        Friend Overrides Function DisplayUnitType() As eDisplayUnitType

            Return eDisplayUnitType.WeightTimesL2

        End Function

        ''' <summary>
        ''' Get the conversion factor for the units.
        ''' </summary>
        ''' <param name="inLengthFactor">The conversion factor of length units.</param>
        ''' <param name="inForceFactor">The conversion factor of force units.</param>
        ''' <param name="inTempFactor">The conversion factor of temp units.</param>
        ''' <returns>Double - factor to convert from internal units to display units</returns>
        Friend Overrides Function ConversionFactor(ByVal inLengthFactor As Double, ByVal inForceFactor As Double, ByVal inTempFactor As Double) As Double

            ' Length enters squared, so a length factor of 12 and a force factor of 0.001 give
            ' 0.001 * 144 = 0.144.
            Return inForceFactor * (inLengthFactor) ^ 2

        End Function

        ''' <summary>
        ''' Gets the default number maximum number of decimal places to
        ''' display the value based on the specified unit set.
        ''' </summary>
        ''' <param name="inUnitSet">The set of units to look at.</param>
        ''' <returns>Integer - the default maximum number of decimal places</returns>
        Friend Overrides Function DefaultNumberDecimalPlaces(ByVal inUnitSet As ZENLELIX.Units.cUnitSet) As Integer

            ' Defaults are chosen by force unit, then by length unit. lb and kgf give 2 for every
            ' length. kip, kN and tonf give 3 for inch and cm and 4 for ft and m. N gives 3 only
            ' for m. Any unlisted force or length falls back to 2. The default zero tolerance is
            ' derived from these counts, so changing a value here also moves the zero cutoff.
            Select Case inUnitSet.Force
                Case eForce.lb
                    Select Case inUnitSet.Length
                        Case eLength.inch : Return 2
                        Case eLength.ft : Return 2
                        Case eLength.micron : Return 2
                        Case eLength.mm : Return 2
                        Case eLength.cm : Return 2
                        Case eLength.m : Return 2
                        Case Else : Return 2
                    End Select
                Case eForce.kip
                    Select Case inUnitSet.Length
                        Case eLength.inch : Return 3
                        Case eLength.ft : Return 4
                        Case eLength.micron : Return 2
                        Case eLength.mm : Return 2
                        Case eLength.cm : Return 3
                        Case eLength.m : Return 4
                        Case Else : Return 2
                    End Select
                Case eForce.N
                    Select Case inUnitSet.Length
                        Case eLength.inch : Return 2
                        Case eLength.ft : Return 2
                        Case eLength.micron : Return 2
                        Case eLength.mm : Return 2
                        Case eLength.cm : Return 2
                        Case eLength.m : Return 3
                        Case Else : Return 2
                    End Select
                Case eForce.kN
                    Select Case inUnitSet.Length
                        Case eLength.inch : Return 3
                        Case eLength.ft : Return 4
                        Case eLength.micron : Return 2
                        Case eLength.mm : Return 2
                        Case eLength.cm : Return 3
                        Case eLength.m : Return 4
                        Case Else : Return 2
                    End Select
                Case eForce.kgf
                    Select Case inUnitSet.Length
                        Case eLength.inch : Return 2
                        Case eLength.ft : Return 2
                        Case eLength.micron : Return 2
                        Case eLength.mm : Return 2
                        Case eLength.cm : Return 2
                        Case eLength.m : Return 2
                        Case Else : Return 2
                    End Select
                Case eForce.tonf
                    Select Case inUnitSet.Length
                        Case eLength.inch : Return 3
                        Case eLength.ft : Return 4
                        Case eLength.micron : Return 2
                        Case eLength.mm : Return 2
                        Case eLength.cm : Return 3
                        Case eLength.m : Return 4
                        Case Else : Return 2
                    End Select
                Case Else : Return 2
            End Select

        End Function

        ''' <summary>
        ''' Gets the default zero tolerance based on the specified unit set.
        ''' Any values which are below this value are considered zero.
        ''' </summary>
        ''' <param name="inUnitSet">The set of units to look at.</param>
        ''' <returns>Double - the default zero tolerance</returns>
        Friend Overrides Function DefaultZeroTolerance(ByVal inUnitSet As ZENLELIX.Units.cUnitSet) As Double

            ' Note: Derived from DefaultNumberDecimalPlaces() as 1/(10^(num decimal places))
            Return cUnitTypeBase.GetDefaultZeroToleranceFromDecimalPlaces(Me.DefaultNumberDecimalPlaces(inUnitSet))

        End Function

        ''' <summary>
        ''' The name of the units.
        ''' </summary>
        ''' <param name="lengthUnit">The length units.</param>
        ''' <param name="forceUnit">The force units.</param>
        ''' <param name="temperatureUnit">The temp units.</param>
        ''' <param name="lengthUnitSpecial">The length unit, if it is special, otherwise eLengthSpecial.NotApplicable.</param>
        ''' <param name="useSpecialUnitName">True, if we should consider (and use, if applicable) the special unit name.</param>
        ''' <returns>String - the name of the units</returns>
        Friend Overrides Function Name(ByVal lengthUnit As eLength, ByVal forceUnit As eForce, ByVal temperatureUnit As eTemperature, Optional ByVal lengthUnitSpecial As eLengthSpecial = eLengthSpecial.NotApplicable, Optional ByVal useSpecialUnitName As Boolean = True, Optional ByVal suppressUnitlessText As Boolean = False) As String

            ' The label is the force description, a hyphen, the length description and 2, such as
            ' kip-ft2.
            Return ZENLELIX.Units.mUnitsNameHelper.FTimesL2(lengthUnit, forceUnit)

        End Function

    End Class


End Namespace
