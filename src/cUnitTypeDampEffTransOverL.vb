Namespace DisplayUnitTypes

    ''' <summary>
    ''' Effective translational damping per length: the factor and places of
    ''' cUnitTypeStiffnessTransOverL (force per length squared), with seconds in the label.
    ''' </summary>
    Friend Class cUnitTypeDampEffTransOverL
        Inherits cUnitTypeStiffnessTransOverL

        Friend Overrides Function DisplayUnitType() As eDisplayUnitType
            Return eDisplayUnitType.DampEffTransOverL
        End Function

        Friend Overrides Function Name(ByVal lengthUnit As eLength, ByVal forceUnit As eForce, ByVal temperatureUnit As eTemperature, Optional ByVal lengthUnitSpecial As eLengthSpecial = eLengthSpecial.NotApplicable, Optional ByVal useSpecialUnitName As Boolean = True, Optional ByVal suppressUnitlessText As Boolean = False) As String
            Return mUnitsNameHelper.Force(forceUnit) + "-s/" + mUnitsNameHelper.Length2(lengthUnit)
        End Function

    End Class

End Namespace
