Namespace DisplayUnitTypes

    ''' <summary>
    ''' Effective rotational damping: the factor and places of cUnitTypeStiffnessRot (force times
    ''' length), with seconds in the label.
    ''' </summary>
    Friend Class cUnitTypeDampEffRot
        Inherits cUnitTypeStiffnessRot

        Friend Overrides Function DisplayUnitType() As eDisplayUnitType
            Return eDisplayUnitType.DampEffRot
        End Function

        Friend Overrides Function Name(ByVal lengthUnit As eLength, ByVal forceUnit As eForce, ByVal temperatureUnit As eTemperature, Optional ByVal lengthUnitSpecial As eLengthSpecial = eLengthSpecial.NotApplicable, Optional ByVal useSpecialUnitName As Boolean = True, Optional ByVal suppressUnitlessText As Boolean = False) As String
            Return mUnitsNameHelper.Moment(lengthUnit, forceUnit, True) + "-s/" + mUnitsNameHelper.Rotation()
        End Function

    End Class

End Namespace
