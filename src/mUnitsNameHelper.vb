Option Strict On
Option Explicit On

''' <summary>
''' Helps in the getting of string names for the units in a consistent fashion.
''' </summary>
Friend Module mUnitsNameHelper

    Friend Function Length(ByVal MyLengthUnit As eLength) As String

        ' Every label here rests on GetEnumDescription, so a constant without a Description
        ' attribute shows its code name.
        Return GetEnumDescription(MyLengthUnit)

    End Function

    Friend Function Length2(ByVal MyLengthUnit As eLength) As String

        ' The power is written as a plain digit suffix, as in ft2, with no superscript or
        ' caret.
        Return GetEnumDescription(MyLengthUnit) + "2"

    End Function

    Friend Function Length3(ByVal MyLengthUnit As eLength) As String

        Return GetEnumDescription(MyLengthUnit) + "3"

    End Function

    Friend Function Length4(ByVal MyLengthUnit As eLength) As String

        Return GetEnumDescription(MyLengthUnit) + "4"

    End Function

    Friend Function Length5(ByVal MyLengthUnit As eLength) As String

        Return GetEnumDescription(MyLengthUnit) + "5"

    End Function

    Friend Function Length6(ByVal MyLengthUnit As eLength) As String

        Return GetEnumDescription(MyLengthUnit) + "6"

    End Function

    Friend Function Force(ByVal MyForceUnit As eForce) As String

        Return GetEnumDescription(MyForceUnit)

    End Function

    ''' <summary>
    ''' Get the string which represents the unit of force-per-length.
    ''' </summary>
    ''' <param name="MyLengthUnit">The length units.</param>
    ''' <param name="MyForceUnit">The force units.</param>
    ''' <param name="useSpecialUnitName">True, if we should consider the special unit name.</param>
    ''' <returns>String - the force-per-length unit.</returns>
    Friend Function FOverL(ByVal MyLengthUnit As eLength, ByVal MyForceUnit As eForce, Optional ByVal useSpecialUnitName As Boolean = True) As String

        Return GetEnumDescription(MyForceUnit) + "/" + GetEnumDescription(MyLengthUnit)

    End Function

    ''' <summary>
    ''' Get the string which represents the unit of force-per-length2.
    ''' </summary>
    ''' <param name="MyLengthUnit">The length units.</param>
    ''' <param name="MyForceUnit">The force units.</param>
    ''' <param name="useSpecialUnitName">True, if we should consider the special unit name.</param>
    ''' <returns>String - the force-per-length2 unit.</returns>
    Friend Function FOverL2(ByVal MyLengthUnit As eLength, ByVal MyForceUnit As eForce, Optional ByVal useSpecialUnitName As Boolean = True) As String

        Dim unitName As String = ""

        ' Passing False always gives the generic force/length2 form.
        If useSpecialUnitName = True Then
            ' Only the listed pairs have a named unit. Every other pair, such as kgf with cm,
            ' falls through to the generic form because unitName stays empty.
            Select Case MyForceUnit
                Case eForce.lb
                    Select Case MyLengthUnit
                        Case eLength.inch : unitName = "psi"
                        Case eLength.ft : unitName = "psf"
                    End Select
                Case eForce.kip
                    Select Case MyLengthUnit
                        Case eLength.inch : unitName = "ksi"
                        Case eLength.ft : unitName = "ksf"
                    End Select
                Case eForce.N
                    Select Case MyLengthUnit
                        ' N/mm2 and N/m2 describe the same quantity at a factor of a million,
                        ' hence MPa and Pa.
                        Case eLength.mm : unitName = "MPa"
                        Case eLength.m : unitName = "Pa"
                    End Select
                Case eForce.kN
                    Select Case MyLengthUnit
                        Case eLength.m : unitName = "kPa"
                    End Select
            End Select
        End If

        If unitName = "" Then
            Return GetEnumDescription(MyForceUnit) + "/" + GetEnumDescription(MyLengthUnit) + "2"
        Else
            Return unitName
        End If

    End Function

    ''' <summary>
    ''' Get the string which represents the unit of force-per-length3.
    ''' </summary>
    ''' <param name="MyLengthUnit">The length units.</param>
    ''' <param name="MyForceUnit">The force units.</param>
    ''' <returns>String - the force-per-length unit.</returns>
    Friend Function FOverL3(ByVal MyLengthUnit As eLength, ByVal MyForceUnit As eForce) As String

        Return GetEnumDescription(MyForceUnit) + "/" + GetEnumDescription(MyLengthUnit) + "3"

    End Function

    ''' <summary>
    ''' Get the string which represents the unit of force-times-length2.
    ''' </summary>
    ''' <param name="MyLengthUnit">The length units.</param>
    ''' <param name="MyForceUnit">The force units.</param>
    ''' <returns>String - the force-times-length2 unit.</returns>
    Friend Function FTimesL2(ByVal MyLengthUnit As eLength, ByVal MyForceUnit As eForce) As String

        ' Throughout these labels a hyphen marks a product and a slash marks a quotient.
        Return GetEnumDescription(MyForceUnit) + "-" + GetEnumDescription(MyLengthUnit) + "2"

    End Function

    ''' <summary>
    ''' Get the string which represents the unit of moment.
    ''' </summary>
    ''' <param name="MyLengthUnit">The length units.</param>
    ''' <param name="MyForceUnit">The force units.</param>
    ''' <param name="useSpecialUnitName">True, if we should consider the special unit name.</param>
    ''' <returns>String - the moment unit.</returns>
    Friend Function Moment(ByVal MyLengthUnit As eLength, ByVal MyForceUnit As eForce, Optional ByVal useSpecialUnitName As Boolean = True) As String

        Dim unitName As String = ""

        If useSpecialUnitName = True Then
            ' Only N and kN with m have joule names. Other moments join the force and length
            ' descriptions with a hyphen.
            Select Case MyLengthUnit
                Case eLength.m
                    Select Case MyForceUnit
                        Case eForce.N : unitName = "J"
                        Case eForce.kN : unitName = "kJ"
                    End Select
            End Select
        End If

        If unitName = "" Then
            Return GetEnumDescription(MyForceUnit) + "-" + GetEnumDescription(MyLengthUnit)
        Else
            Return unitName
        End If

    End Function

    ''' <summary>
    ''' Get the string which represents the unit of moment-per-length.
    ''' </summary>
    ''' <param name="MyLengthUnit">The length units.</param>
    ''' <param name="MyForceUnit">The force units.</param>
    ''' <returns>String - the moment-per-length unit.</returns>
    Friend Function MomentOverL(ByVal MyLengthUnit As eLength, ByVal MyForceUnit As eForce) As String

        ' Length appears both as the lever arm and as the divisor. It is kept rather than
        ' cancelled so the label states moment per length.
        Return GetEnumDescription(MyForceUnit) + "-" + GetEnumDescription(MyLengthUnit) + "/" + GetEnumDescription(MyLengthUnit)

    End Function

    Friend Function Temp(ByVal MyTemperatureUnit As eTemperature) As String

        Return GetEnumDescription(MyTemperatureUnit)

    End Function

    Friend Function TempOverL(ByVal MyLengthUnit As eLength, ByVal MyTemperatureUnit As eTemperature) As String

        Return GetEnumDescription(MyTemperatureUnit) + "/" + GetEnumDescription(MyLengthUnit)

    End Function

    ''' <summary>
    ''' Get the string which represents the unit of mass.
    ''' </summary>
    ''' <param name="MyLengthUnit">The length units.</param>
    ''' <param name="MyForceUnit">The force units.</param>
    ''' <param name="useSpecialUnitName">True, if we should consider the special unit name.</param>
    ''' <returns>String - the mass unit.</returns>
    Friend Function Mass(ByVal MyLengthUnit As eLength, ByVal MyForceUnit As eForce, Optional ByVal useSpecialUnitName As Boolean = True) As String

        Dim unitName As String = ""

        ' Mass is written as force times seconds squared over length, since force equals mass
        ' times acceleration. With m, N maps to kg and kN maps to ton.
        If MyLengthUnit = eLength.m AndAlso useSpecialUnitName Then
            Select Case MyForceUnit
                Case eForce.N : unitName = "kg"
                Case eForce.kN : unitName = "ton" ' Unfortunately, this is not a SI standard unit, but it is what it is.
            End Select
        End If

        If unitName = "" Then
            Return GetEnumDescription(MyForceUnit) + "-s2/" + GetEnumDescription(MyLengthUnit)
        Else
            Return unitName
        End If

    End Function

    ''' <summary>
    ''' Get the string which represents the unit of mass-per-length.
    ''' </summary>
    ''' <param name="MyLengthUnit">The length units.</param>
    ''' <param name="MyForceUnit">The force units.</param>
    ''' <param name="useSpecialUnitName">True, if we should consider the special unit name.</param>
    ''' <returns>String - the mass-per-length unit.</returns>
    Friend Function MassOverL(ByVal MyLengthUnit As eLength, ByVal MyForceUnit As eForce, Optional ByVal useSpecialUnitName As Boolean = True) As String

        Dim unitName As String = ""

        If useSpecialUnitName = True Then
            Select Case MyLengthUnit
                Case eLength.m
                    Select Case MyForceUnit
                        Case eForce.N : unitName = "kg/m"
                    End Select
            End Select
        End If

        ' The length power is one above the method name because mass itself already divides by
        ' length. Mass per length is force-s2 over length squared.
        If unitName = "" Then
            Return GetEnumDescription(MyForceUnit) + "-s2/" + GetEnumDescription(MyLengthUnit) + "2"
        Else
            Return unitName
        End If

    End Function

    ''' <summary>
    ''' Get the string which represents the unit of mass-per-length-squared.
    ''' </summary>
    ''' <param name="MyLengthUnit">The length units.</param>
    ''' <param name="MyForceUnit">The force units.</param>
    ''' <param name="useSpecialUnitName">True, if we should consider the special unit name.</param>
    ''' <returns>String - the mass-per-length-squared unit.</returns>
    Friend Function MassOverL2(ByVal MyLengthUnit As eLength, ByVal MyForceUnit As eForce, Optional ByVal useSpecialUnitName As Boolean = True) As String

        Dim unitName As String = ""

        If useSpecialUnitName = True Then
            Select Case MyLengthUnit
                Case eLength.m
                    Select Case MyForceUnit
                        Case eForce.N : unitName = "kg/m2"
                    End Select
            End Select
        End If

        ' The same shift applies: mass per length squared carries length cubed in the generic
        ' form.
        If unitName = "" Then
            Return GetEnumDescription(MyForceUnit) + "-s2/" + GetEnumDescription(MyLengthUnit) + "3"
        Else
            Return unitName
        End If

    End Function


    ''' <summary>
    ''' Get the string which represents the unit of mass-per-length-cubed.
    ''' </summary>
    ''' <param name="MyLengthUnit">The length units.</param>
    ''' <param name="MyForceUnit">The force units.</param>
    ''' <param name="useSpecialUnitName">True, if we should consider the special unit name.</param>
    ''' <returns>String - the mass-per-length-cubed unit.</returns>
    Friend Function MassOverL3(ByVal MyLengthUnit As eLength, ByVal MyForceUnit As eForce, Optional ByVal useSpecialUnitName As Boolean = True) As String

        Dim unitName As String = ""

        If useSpecialUnitName = True Then
            Select Case MyLengthUnit
                Case eLength.m
                    Select Case MyForceUnit
                        Case eForce.N : unitName = "kg/m3"
                    End Select
            End Select
        End If

        ' Mass per length cubed carries length to the fourth in the generic form.
        If unitName = "" Then
            Return GetEnumDescription(MyForceUnit) + "-s2/" + GetEnumDescription(MyLengthUnit) + "4"
        Else
            Return unitName
        End If

    End Function


    ''' <summary>
    ''' Get the string which represents the unit of rotational inertia.
    ''' </summary>
    ''' <param name="MyLengthUnit">The length units.</param>
    ''' <param name="MyForceUnit">The force units.</param>
    ''' <returns>String - the rotational inertia unit.</returns>
    Friend Function RotInert(ByVal MyLengthUnit As eLength, ByVal MyForceUnit As eForce) As String

        Dim unitName As String = ""

        ' Rotational inertia is mass times length squared. With the force-s2/length form of
        ' mass, one length cancels, leaving force-length-s2 in the generic label.
        If MyLengthUnit = eLength.m Then
            Select Case MyForceUnit
                Case eForce.N : unitName = "kg-m2"
                Case eForce.kN : unitName = "ton-m2"
            End Select
        End If

        If unitName = "" Then
            Return GetEnumDescription(MyForceUnit) + "-" + GetEnumDescription(MyLengthUnit) + "-s2"
        Else
            Return unitName
        End If

    End Function

    ''' <summary>
    ''' The fixed labels from here on do not depend on the unit set.
    ''' </summary>
    Friend Function Unitless() As String

        Return "Unitless"

    End Function


    Friend Function Angle() As String

        Return "deg"

    End Function


    Friend Function Rotation() As String

        Return "rad"

    End Function


    Friend Function Text() As String

        Return "Text"

    End Function


    Friend Function Frequency() As String

        Return "cyc/sec"

    End Function


    Friend Function Sec() As String

        Return "sec"

    End Function

End Module
