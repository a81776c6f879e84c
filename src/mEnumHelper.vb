Option Strict On
Option Explicit On

Imports System.ComponentModel


''' <summary>
''' Provides the ability to get a custom string name from an enumerator constant.
''' The enumerator constant must have a custom [Description] attribute.
''' </summary>
Friend Module mEnumHelper

    ''' <summary>
    ''' Gets the custom string name associated with an enumerator constant.
    ''' The constant must have a custom [Description] attribute.
    ''' </summary>
    ''' <param name="EnumConstant">An Enumerator constant</param>
    ''' <returns>The [Description] attribute of the enumerator constant</returns>
    Friend Function GetEnumDescription(ByVal EnumConstant As System.Enum) As String
        ' An enum value with no named constant, such as an undefined number, finds no field
        ' here and fails on the next line instead of returning text.
        Dim fi As System.Reflection.FieldInfo = EnumConstant.GetType().GetField(EnumConstant.ToString())
        Dim aattr() As DescriptionAttribute = DirectCast(fi.GetCustomAttributes(GetType(DescriptionAttribute), False), DescriptionAttribute())
        ' Constants without a Description attribute fall back to their code name, so a label
        ' is never empty.
        If aattr.Length > 0 Then
            Return aattr(0).Description
        Else
            Return EnumConstant.ToString()
        End If
    End Function

    Friend Function CreateUnitEnumClass(ByVal inDisplayUnitType As ZENLELIX.Units.eDisplayUnitType) As ZENLELIX.Units.DisplayUnitTypes.cUnitTypeBase

        Dim outUnitsClass As DisplayUnitTypes.cUnitTypeBase = Nothing

        Dim unitsType As Type = GetType(eDisplayUnitType)

        ' The Description-free attribute on the constant picks the class to build. An
        ' undefined enum value has no name, and GetField then throws before the attribute
        ' check runs.
        Dim field As System.Reflection.FieldInfo = unitsType.GetField([Enum].GetName(unitsType, inDisplayUnitType))
        Dim customAttributes As cEnumClassTypeAttribute() = _
                    DirectCast(field.GetCustomAttributes(GetType(cEnumClassTypeAttribute), False), cEnumClassTypeAttribute())

        If customAttributes Is Nothing OrElse customAttributes.Length = 0 Then
            Throw (New Exception("Illegal Argument"))
        End If

        Dim eAttr As cEnumClassTypeAttribute = customAttributes(0)

        If (eAttr IsNot Nothing) Then
            ' ClassType needs a parameterless constructor and must derive from cUnitTypeBase,
            ' otherwise the cast throws.
            outUnitsClass = CType(Activator.CreateInstance(eAttr.ClassType), DisplayUnitTypes.cUnitTypeBase)
        Else
            Throw (New Exception("Illegal Argument"))
        End If

        Return outUnitsClass

    End Function


End Module
