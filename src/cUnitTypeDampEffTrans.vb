Namespace DisplayUnitTypes

    ''' <summary>
    ''' Effective translational damping: the factor and places of cUnitTypeStiffnessTrans (force per
    ''' length), with seconds in the label.
    ''' </summary>
    Friend Class cUnitTypeDampEffTrans
        Inherits cUnitTypeStiffnessTrans

        Friend Overrides Function DisplayUnitType() As eDisplayUnitType
            Return eDisplayUnitType.DampEffTrans
        End Function

        Friend Overrides Function Name(ByVal lengthUnit As eLength, ByVal forceUnit As eForce, ByVal temperatureUnit As eTemperature, Optional ByVal lengthUnitSpecial As eLengthSpecial = eLengthSpecial.NotApplicable, Optional ByVal useSpecialUnitName As Boolean = True, Optional ByVal suppressUnitlessText As Boolean = False) As String
            Return mUnitsNameHelper.Force(forceUnit) + "-s/" + mUnitsNameHelper.Length(lengthUnit)
        End Function

    End Class

End Namespace
