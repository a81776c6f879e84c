Namespace DisplayUnitTypes

  ''' <summary>
  ''' Marked as internal, yet Name still builds a rotation-squared over seconds-squared label for
  ''' it.
  ''' </summary>
  Friend Class cUnitTypeEigenValue
    Inherits cUnitTypeBase

    Friend Overrides Function DisplayUnitType() As eDisplayUnitType
      Return eDisplayUnitType.EigenValue
    End Function

    Friend Overrides Function IsInternalUnitType() As Boolean
      ' No display units are associated with an eigenvalue because the value is not displayed.
      Return True
    End Function

    ''' <summary>
    ''' Eigenvalues are unchanged by length, force or temperature units.
    ''' </summary>
    Friend Overrides Function ConversionFactor(ByVal inLengthFactor As Double, ByVal inForceFactor As Double, ByVal inTempFactor As Double) As Double
      Return 1
    End Function

    ''' <summary>
    ''' These 4 places also set the zero tolerance below, and no unit set changes them.
    ''' </summary>
    Friend Overrides Function DefaultNumberDecimalPlaces(ByVal inUnitSet As cUnitSet) As Integer
      Return 4
    End Function

    Friend Overrides Function DefaultZeroTolerance(ByVal inUnitSet As cUnitSet) As Double
      ' Note: eigenvalues are not user settable, so DefaultZeroTolerance is not needed. It is
      '   defined just to be thorough.
      Return GetDefaultZeroToleranceFromDecimalPlaces(Me.DefaultNumberDecimalPlaces(inUnitSet))
    End Function

    Friend Overrides Function Name(ByVal lengthUnit As eLength, ByVal forceUnit As eForce, ByVal temperatureUnit As eTemperature, Optional ByVal lengthUnitSpecial As eLengthSpecial = eLengthSpecial.NotApplicable, Optional ByVal useSpecialUnitName As Boolean = True, Optional ByVal suppressUnitlessText As Boolean = False) As String
      Return mUnitsNameHelper.Rotation + "2/" + mUnitsNameHelper.Sec + "2"
    End Function

  End Class

End Namespace
