' Stand-in for the maker's separate FileOps library, which can't be had here. It holds only the
' attribute that the Units enums are marked with.

''' <summary>
''' Marks an enum member with its name string.
''' </summary>
Public Class cEnumObfuscationAttribute
    Inherits Attribute

    Public Sub New(inName As String)
        Name = inName
    End Sub

    Public ReadOnly Property Name As String

End Class
