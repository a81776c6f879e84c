' Lists area-per-length units for display through their Description texts, with zero meaning not
' used.
Imports System.ComponentModel

Public Enum eLengthSpecial
    <Description("Not Used")>
    NotApplicable = 0

    <Description("in2/ft")>
    in2Overft = 1

    <Description("mm2/m")>
    mm2Overm = 2

    <Description("cm2/m")>
    cm2Overm = 3

End Enum
