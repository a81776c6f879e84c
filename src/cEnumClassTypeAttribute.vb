''' <summary>
''' Names the class that mEnumHelper.CreateUnitEnumClass creates for an eDisplayUnitType member.
''' </summary>
Friend Class cEnumClassTypeAttribute
    Inherits Attribute

    Public Sub New(ByVal inClassType As Type)
        ClassType = inClassType
    End Sub

    Friend ReadOnly Property ClassType As Type

End Class
