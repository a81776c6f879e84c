Namespace DisplayUnitTypes

    ''' <summary>
    ''' Absolute distance: a length, with the factor, places and label of cUnitTypeLength.
    ''' </summary>
    Friend Class cUnitTypeAbsDist
        Inherits cUnitTypeLength

        Friend Overrides Function DisplayUnitType() As eDisplayUnitType
            Return eDisplayUnitType.AbsDist
        End Function

    End Class

End Namespace
