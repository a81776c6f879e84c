Imports ZENLELIX.FileOps
Imports System.ComponentModel

''' <summary>
''' Zero is NotApplicable, so an unset value means no unit.
''' </summary>
Public Enum eTemperature
    <Description("Not Applicable")>
    <cEnumObfuscation("NotApplicable")> NotApplicable = 0

    <Description("F")>
    <cEnumObfuscation("F")> F = 1

    <Description("C")>
    <cEnumObfuscation("C")> C = 2

End Enum
