Option Strict On
Option Explicit On

Imports System.ComponentModel
Imports System.Text
Imports ZENLELIX.Units.Formatting

''' <summary>
''' Class that handles units. Conversions, character formatting, grabbing the active units, etc.
''' </summary>
Public Class cUnitsController

#Region " Member Variables "

  ''' <summary>
  ''' Set only by the constructors; the factor dictionaries and the gravity constant are computed
  ''' from it once.
  ''' </summary>
  Private m_BaseUnitSet As cUnitSet

  Private m_ConsistentUnitSets As List(Of cUnitSet)
  ''' <summary>
  ''' Index into m_ConsistentUnitSets. Any value outside the list means the base set is active,
  ''' including the default -1.
  ''' </summary>
  Private m_ActiveUnitSet As Integer = -1

  Private m_FactorsToBase_Length As Dictionary(Of eLength, Double)
  Private m_FactorsToBase_Force As Dictionary(Of eForce, Double)
  Private m_FactorsToBase_Temp As Dictionary(Of eTemperature, Double)

  ''' <summary>
  ''' Standard gravity in base length units per second squared, derived from the N and kgf force
  ''' factors.
  ''' </summary>
  Private m_GravityConstant_DB As Double

#End Region

#Region " Constructors "

  Private Sub New()

  End Sub

  ''' <summary>
  ''' Construct using base units specified via the eLength, eForce, and eTemperature enums.
  ''' </summary>
  Public Sub New(inBaseLengthUnit As eLength, inBaseForceUnit As eForce, inBaseTempUnit As eTemperature)
    m_BaseUnitSet = New cUnitSet(inBaseLengthUnit, inBaseForceUnit, inBaseTempUnit)
    m_ConsistentUnitSets = New List(Of cUnitSet)

    ' m_BaseUnitSet must already be set, because the factors and gravity are derived from it. They
    ' are computed once; the base set is never reassigned afterwards, so they stay valid for the
    ' controller's life.
    CalculateToBaseFactors()
    CalculateGravityConstant()
  End Sub

  ''' <summary>
  ''' Construct using the specified base unit system.
  ''' </summary>
  ''' <remarks>If inBaseUnits is null, the US Customary base unit system will be set.</remarks>
  Public Sub New(inBaseUnits As cUnitSet)
    If inBaseUnits Is Nothing Then
      ' Nothing selects inch, lb and F, the same units as the parameterless cUnitSet.
      m_BaseUnitSet = New cUnitSet(eLength.inch, eForce.lb, eTemperature.F)
    Else
      ' Cloned so that later changes to the caller's set cannot alter the base units after the
      ' factors have been computed.
      m_BaseUnitSet = inBaseUnits.Clone()
    End If

    m_ConsistentUnitSets = New List(Of cUnitSet)

    CalculateToBaseFactors()
    CalculateGravityConstant()
  End Sub

  ''' <summary>
  ''' Clone this object.
  ''' </summary>
  Public Function Clone() As cUnitsController
    ' Passing the base set is enough, because the constructor clones it and recomputes the factors
    ' and gravity.
    Dim newUnits As New cUnitsController(m_BaseUnitSet)

    For i As Integer = 0 To m_ConsistentUnitSets.Count - 1
      ' False keeps each add from moving the active index. The index is copied directly below, so
      ' an out-of-range value such as -1 is kept as is.
      newUnits.AddConsistentUnitSet(m_ConsistentUnitSets(i).Clone(), False)
    Next

    newUnits.m_ActiveUnitSet = Me.m_ActiveUnitSet

    Return newUnits
  End Function
#End Region

#Region " Properties "

  ''' <summary>
  ''' Return the base length unit.
  ''' </summary>
  Public ReadOnly Property BaseLength As eLength
    Get
      Return m_BaseUnitSet.Length
    End Get
  End Property

  ''' <summary>
  ''' Return the base force unit.
  ''' </summary>
  Public ReadOnly Property BaseForce As eForce
    Get
      Return m_BaseUnitSet.Force
    End Get
  End Property

  ''' <summary>
  ''' Return the base temperature unit.
  ''' </summary>
  Public ReadOnly Property BaseTemperature As eTemperature
    Get
      Return m_BaseUnitSet.Temperature
    End Get
  End Property

  ''' <summary>
  ''' Return the base units as a cUnitSet object.
  ''' </summary>
  Public ReadOnly Property BaseUnitSet As cUnitSet
    Get
      ' Returns a new instance on each call, so callers cannot change the base units through it.
      Return New cUnitSet(Me.BaseLength, Me.BaseForce, Me.BaseTemperature)
    End Get
  End Property

  ''' <summary>
  ''' Return the active length unit.
  ''' </summary>
  Public ReadOnly Property ActiveLength As eLength
    Get
      ' An out-of-range index falls back to the base unit; the other Active properties and
      ' GetActiveUnitSet use the same rule.
      If m_ActiveUnitSet >= 0 AndAlso m_ActiveUnitSet < m_ConsistentUnitSets.Count Then
        Return m_ConsistentUnitSets(m_ActiveUnitSet).Length
      Else
        Return m_BaseUnitSet.Length
      End If
    End Get
  End Property

  ''' <summary>
  ''' Return the active force unit.
  ''' </summary>
  Public ReadOnly Property ActiveForce As eForce
    Get
      If m_ActiveUnitSet >= 0 AndAlso m_ActiveUnitSet < m_ConsistentUnitSets.Count Then
        Return m_ConsistentUnitSets(m_ActiveUnitSet).Force
      Else
        Return m_BaseUnitSet.Force
      End If
    End Get
  End Property

  ''' <summary>
  ''' Return the active temperature unit.
  ''' </summary>
  Public ReadOnly Property ActiveTemperature As eTemperature
    Get
      If m_ActiveUnitSet >= 0 AndAlso m_ActiveUnitSet < m_ConsistentUnitSets.Count Then
        Return m_ConsistentUnitSets(m_ActiveUnitSet).Temperature
      Else
        Return m_BaseUnitSet.Temperature
      End If
    End Get
  End Property

  ''' <summary>
  ''' The gravity constant in the base length unit.
  ''' </summary>
  Public ReadOnly Property GravityConstant_DB As Double
    Get
      Return m_GravityConstant_DB
    End Get
  End Property

#End Region

#Region " Unit Conversion Methods "

  ''' <summary>
  ''' Convert inValue into the specified unit set.
  ''' </summary>
  ''' <param name="inValue">value to be converted.</param>
  ''' <param name="inType">unit type of inValue.</param>
  ''' <param name="inUnitSet">units to convert to multiply value by conversion factor to the base units of inType.</param>
  ''' <returns>inValue converted to the current units.</returns>
  Public Overloads Function ConvertFromUnits(inValue As Double, inType As eDisplayUnitType, inUnitSet As cUnitSet) As Double
    Return ConvertFromUnits(inValue, inType, inUnitSet.Length, inUnitSet.Force, inUnitSet.Temperature)
  End Function

  ''' <summary>
  ''' Convert inValue into the current units.
  ''' </summary>
  ''' <param name="inValue">value to be converted.</param>
  ''' <param name="inType">unit type of inValue.</param>
  ''' <returns>inValue converted from the active units to the base units.</returns>
  Public Overloads Function ConvertFromUnits(inValue As Double, inType As eDisplayUnitType) As Double
    Return ConvertFromUnits(inValue, inType, Me.GetActiveUnitSet)
  End Function

  ''' <summary>
  ''' Convert inValue into the specified units.
  ''' </summary>
  ''' <param name="inValue">value to be converted.</param>
  ''' <param name="inType">unit type of inValue.</param>
  ''' <param name="inLengthUnit">length unit to multiply value by conversion factor to the base units of inType.</param>
  ''' <param name="inForceUnit">force unit to multiply value by conversion factor to the base units of inType.</param>
  ''' <param name="inTempUnit">temperature unit to multiply value by conversion factor to the base units of inType.</param>
  ''' <returns>inValue converted from the specified units to the base units.</returns>
  Public Overloads Function ConvertFromUnits(inValue As Double, inType As eDisplayUnitType, inLengthUnit As eLength, inForceUnit As eForce, inTempUnit As eTemperature) As Double
    ' Absolute temperatures need the 32-degree offset, which a multiplicative factor cannot carry,
    ' so they skip GetConversionFactor entirely.
    If inType = eDisplayUnitType.TempAbsolute Then
      Return ConvertAbsTemp(inValue, inTempUnit, m_BaseUnitSet.Temperature)
    End If

    ' Multiplying moves the value from the given units into the base units. ConvertToUnits divides
    ' by the same factor for the reverse direction, so the two round-trip.
    Dim conversionFactor As Double = GetConversionFactor(inType, inLengthUnit, inForceUnit, inTempUnit)
    Return inValue * conversionFactor
  End Function

  ''' <summary>
  ''' Convert inValue from the specified units to the base units.
  ''' </summary>
  ''' <param name="inValue">value to be converted.</param>
  ''' <param name="inType">unit type of inValue.</param>
  ''' <returns>inValue converted from the base units to the active units.</returns>
  Public Overloads Function ConvertToUnits(inValue As Double, inType As eDisplayUnitType) As Double
    Return ConvertToUnits(inValue, inType, Me.GetActiveUnitSet)
  End Function

  ''' <summary>
  ''' Convert inValue from the specified units to the base units.
  ''' </summary>
  ''' <param name="inValue">value to be converted.</param>
  ''' <param name="inType">unit type of inValue.</param>
  ''' <param name="inUnitSet">units to divide value by conversion factor to the base units of inType.</param>
  ''' <returns>inValue converted from the specifed units to the base units.</returns>
  Public Overloads Function ConvertToUnits(inValue As Double, inType As eDisplayUnitType, inUnitSet As cUnitSet) As Double
    Return ConvertToUnits(inValue, inType, inUnitSet.Length, inUnitSet.Force, inUnitSet.Temperature)
  End Function

  ''' <summary>
  ''' Convert inValue to the specified units.
  ''' </summary>
  ''' <param name="inValue">value to be converted.</param>
  ''' <param name="inType">unit type of inValue.</param>
  ''' <param name="inLengthUnit">length unit to divide value by conversion factor to the base units of inType.</param>
  ''' <param name="inForceUnit">force unit to divide value by conversion factor to the base units of inType.</param>
  ''' <param name="inTempUnit">temperature unit to divide value by conversion factor to the base units of inType.</param>
  ''' <returns>inValue converted to the base units.</returns>
  Public Overloads Function ConvertToUnits(inValue As Double, inType As eDisplayUnitType, inLengthUnit As eLength, inForceUnit As eForce, inTempUnit As eTemperature) As Double
    Dim convertedValue As Double = inValue

    If inType = eDisplayUnitType.TempAbsolute Then
      ' Argument order is the reverse of ConvertFromUnits: here the base temperature is the
      ' source.
      convertedValue = ConvertAbsTemp(inValue, m_BaseUnitSet.Temperature, inTempUnit)
    Else
      Dim conversionFactor As Double = GetConversionFactor(inType, inLengthUnit, inForceUnit, inTempUnit)
      ' Dividing by the same factor undoes ConvertFromUnits, taking a base-unit value into the
      ' given units.
      convertedValue = inValue / conversionFactor
    End If

    Return convertedValue
  End Function

  ''' <summary>
  ''' Returns the value from inValueStr as type inType.
  ''' </summary>
  Public Shared Function GetValueFromString(inValueStr As String, inType As eDisplayUnitType) As Object

    Dim unitHelper As DisplayUnitTypes.cUnitTypeBase = mEnumHelper.CreateUnitEnumClass(inType)
    Return unitHelper.GetValueFromString(inValueStr)

  End Function

#End Region

#Region " Unit Conversion Private Methods "

  Private Function GetConversionFactor(inType As eDisplayUnitType, inLengthUnit As eLength, inForceUnit As eForce, inTempUnit As eTemperature) As Double
    ' Dictionary lookups throw KeyNotFoundException for any unit not filled in by
    ' CalculateToBaseFactors, such as NotApplicable. All three lookups run whatever inType is, so
    ' every unit passed in must be listed.
    Dim lengthConversionFactor As Double = m_FactorsToBase_Length(inLengthUnit)
    Dim forceConversionFactor As Double = m_FactorsToBase_Force(inForceUnit)
    Dim tempConversionFactor As Double = m_FactorsToBase_Temp(inTempUnit)

    Dim unitHelper As DisplayUnitTypes.cUnitTypeBase = mEnumHelper.CreateUnitEnumClass(inType)
    Return unitHelper.ConversionFactor(lengthConversionFactor, forceConversionFactor, tempConversionFactor)
  End Function

  Private Function ConvertAbsTemp(inAbsTemp As Double, inFromUnit As eTemperature, inToUnit As eTemperature) As Double
    ' Only F and C are handled. When the target is neither, the value comes back unchanged. When
    ' the target is F or C but the source is not the other one of the pair, an exception is
    ' thrown. Example: 100 C gives 212 F, and 212 F gives 100 C.
    If inFromUnit = inToUnit Then Return inAbsTemp

    Select Case inToUnit
      Case eTemperature.F
        Select Case inFromUnit
          Case eTemperature.C
            Return 9 * inAbsTemp / 5 + 32
          Case Else
            Throw New System.Exception("Unexpected from temperature unit encountered")
        End Select

      Case eTemperature.C
        Select Case inFromUnit
          Case eTemperature.F
            Return 5 * (inAbsTemp - 32) / 9
          Case Else
            Throw New System.Exception("Unexpected from temperature unit encountered")
        End Select
    End Select

    Return inAbsTemp
  End Function
#End Region

#Region " User Unit Sets "

  ''' <summary>
  ''' Add units to the consistent unit list.
  ''' </summary>
  ''' <param name="inUnitSet">consistent units to add to the list.</param>
  ''' <param name="inSetAsActive">whether to set the added unit set as the active unit set.  Defaulted to true.</param>
  ''' <returns>the index of the added units in the consistent unit list.</returns>
  Public Function AddConsistentUnitSet(inUnitSet As cUnitSet, Optional inSetAsActive As Boolean = True) As Integer
    If inUnitSet Is Nothing Then
      Throw New ArgumentNullException("inUnitSet")
    End If

    'verify that the units added don't have N/A for the length/force/temp
    If inUnitSet.Length = eLength.NotApplicable Then
      ' NotApplicable has no entry in the factor dictionaries, so a set containing it could not be
      ' used for conversion.
      Throw New ArgumentException("Consistent length unit cannot be set to Not Applicable")
    End If
    If inUnitSet.Force = eForce.NotApplicable Then
      Throw New ArgumentException("Consistent force unit cannot be set to Not Applicable")
    End If
    If inUnitSet.Temperature = eTemperature.NotApplicable Then
      Throw New ArgumentException("Consistent temperature unit cannot be set to Not Applicable")
    End If

    If m_ConsistentUnitSets Is Nothing Then
      m_ConsistentUnitSets = New List(Of cUnitSet)()
    End If
    ' The caller's instance is stored, not a copy, so later changes to it through that reference
    ' change this entry.
    m_ConsistentUnitSets.Add(inUnitSet)
    Dim index As Integer = m_ConsistentUnitSets.Count - 1

    If inSetAsActive Then
      SetActiveUnitSet(index)
    End If

    Return index
  End Function


  ''' <summary>
  ''' Add units to the consistent unit list.
  ''' </summary>
  ''' <param name="inLengthUnit">length unit to add to the list.</param>
  ''' <param name="inForceUnit">force unit to add to the list.</param>
  ''' <param name="inTemperatureUnit">temperature unit to add to the list.</param>
  ''' <param name="inSetAsActive">whether to set the added unit set as the active unit set.  Defaulted to true.</param>
  ''' <returns>the index of the added units in the consistent unit list.</returns>
  Public Function AddConsistentUnitSet(inLengthUnit As eLength, inForceUnit As eForce, inTemperatureUnit As eTemperature, Optional inSetAsActive As Boolean = True) As Integer

    Dim consistentUnitSet As cUnitSet = New cUnitSet(inLengthUnit, inForceUnit, inTemperatureUnit)

    Return Me.AddConsistentUnitSet(consistentUnitSet, inSetAsActive)

  End Function

  ''' <summary>
  ''' Remove the unit set at the specified index.
  ''' </summary>
  ''' <param name="inUnitSetIndex">index of unit set to remove.</param>
  ''' <returns>true if the unit set was successfully removed, false if the unit set was not removed.</returns>
  Public Function RemoveUnitSet(inUnitSetIndex As Integer) As Boolean
    Dim returnValue As Boolean = False

    If inUnitSetIndex >= 0 AndAlso inUnitSetIndex < m_ConsistentUnitSets.Count Then
      m_ConsistentUnitSets.RemoveAt(inUnitSetIndex)
      returnValue = True
      ' After a removal the active index moves to the set before the removed one, or to 0 when the
      ' first was removed, regardless of which set had been active. Removing index 2 of 4 leaves
      ' index 1 active. Removing the last remaining set leaves -1, which the active getters read
      ' as the base set.
      If m_ConsistentUnitSets.Count > 0 Then
        If inUnitSetIndex > 0 Then
          m_ActiveUnitSet = inUnitSetIndex - 1
        Else
          m_ActiveUnitSet = 0
        End If
      Else
        m_ActiveUnitSet = -1
      End If
    Else
      ' An out-of-range index throws instead of returning False, so a returned value is always
      ' True.
      Throw New ArgumentOutOfRangeException()
    End If

    Return returnValue
  End Function

  ''' <summary>
  ''' Set the active unit set to the unit set located at the specified index.
  ''' </summary>
  ''' <param name="inUnitSetIndex">index of unit set to make active.</param>
  ''' <returns>true if the active unit set was successfully set, false if the active unit set was not changed.</returns>
  Public Function SetActiveUnitSet(inUnitSetIndex As Integer) As Boolean
    Dim returnValue As Boolean = False

    ' An out-of-range index returns False and leaves the current active index as it was.
    If inUnitSetIndex >= 0 AndAlso inUnitSetIndex < m_ConsistentUnitSets.Count Then
      m_ActiveUnitSet = inUnitSetIndex
      returnValue = True
    End If

    Return returnValue
  End Function

  ''' <summary>
  ''' Returns the number of consistent unit sets.
  ''' </summary>
  Public Function NumUnitSets() As Integer
    Return m_ConsistentUnitSets.Count
  End Function

  ''' <summary>
  ''' Get the active unit set.
  ''' </summary>
  ''' <returns>cUnitSet comprised of the Active length/force/temperature units in the controller.</returns>
  Public Function GetActiveUnitSet() As cUnitSet
    ' Any index outside the list means the base set, including the initial -1
    ' and the -1 set by RemoveUnitSet. The clone means changes to the returned set never reach the
    ' controller.
    If (m_ActiveUnitSet < 0) OrElse (m_ActiveUnitSet > m_ConsistentUnitSets.Count - 1) Then
      Return m_BaseUnitSet.Clone()
    Else
      Return m_ConsistentUnitSets(m_ActiveUnitSet).Clone()
    End If
  End Function

  ''' <summary>
  ''' Change the currently active unit set to a new set of units.
  ''' </summary>
  ''' <param name="inNewActiveUnitSet">new unit set to make active.</param>
  Public Sub UpdateActiveUnitSet(inNewActiveUnitSet As cUnitSet)

    'verify that the units added don't have N/A for the length/force/temp
    If inNewActiveUnitSet Is Nothing Then
      Throw New ArgumentNullException("inUnitSet")
    End If

    If inNewActiveUnitSet.Length = eLength.NotApplicable Then
      ' Same rule as AddConsistentUnitSet: a NotApplicable unit could not be converted.
      Throw New ArgumentException("Consistent length unit cannot be set to Not Applicable")
    End If

    If inNewActiveUnitSet.Force = eForce.NotApplicable Then
      Throw New ArgumentException("Consistent force unit cannot be set to Not Applicable")
    End If

    If inNewActiveUnitSet.Temperature = eTemperature.NotApplicable Then
      Throw New ArgumentException("Consistent temperature unit cannot be set to Not Applicable")
    End If

    ' With no valid active set, the new set is appended and made active rather than overwriting
    ' anything.
    If (m_ActiveUnitSet < 0) OrElse (m_ActiveUnitSet > m_ConsistentUnitSets.Count - 1) Then
      'Treat the base unit set as not user-defined. Since there's an option to lock base units, once you select a unit set that sets base 
      '   internal values to another unit set, all the custom unit sets are removed since you've reached full consistency for 
      '   the current unit set.  Therefore in this case there has to have been no other custom user-defined unit sets before so add
      '   the new set as the first to be active.
      AddConsistentUnitSet(inNewActiveUnitSet, True)
    Else
      ' Replaces the active entry in place; the index and the other sets stay as they are, and the
      ' caller's instance is stored as given.
      m_ConsistentUnitSets(m_ActiveUnitSet) = inNewActiveUnitSet
    End If

  End Sub

  ''' <summary>
  ''' Change the currently active unit set to a new set of units as described by the input units.
  ''' </summary>
  ''' <param name="inNewLengthUnit">active length unit in new active unit set.</param>
  ''' <param name="inNewForceUnit">active force unit in new active unit set.</param>
  ''' <param name="inNewTempUnit">active temperature unit in new active unit set.</param>
  Public Sub UpdateActiveUnitSet(inNewLengthUnit As eLength, inNewForceUnit As eForce, inNewTempUnit As eTemperature)

    ' Create a unit set out of these inputs and overload as above
    Dim newUnitSet As New cUnitSet(inNewLengthUnit, inNewForceUnit, inNewTempUnit)
    UpdateActiveUnitSet(newUnitSet)

  End Sub

#End Region

#Region " Formatting "

  ''' <summary>
  ''' Formats inValue for display.
  ''' </summary>
  ''' <param name="inValue">value to format.</param>
  ''' <param name="inType">unit type of inValue.</param>
  ''' <returns>formatted inValue with active units.</returns>
  Public Function FormatValueForDisplay(inValue As Double, inType As eDisplayUnitType, inFormatSettings As sFormatterSettings, inConvertToDisplay As Boolean) As String
    Dim theValue As Double = inValue
    ' When inConvertToDisplay is True, inValue is taken to be in base units and is converted to
    ' the active units. When False, it must already be in active units. Either way, the active set
    ' is passed for the label.
    If inConvertToDisplay Then theValue = Me.ConvertToUnits(inValue, inType)
    Return mUnitFormatter.FormatValueForDisplay(theValue, inType, Me.GetActiveUnitSet(), inFormatSettings)
  End Function

  ''' <summary>
  ''' Rounds inValue based on the given format settings.
  ''' </summary>
  ''' <param name="inValue">value to round.</param>
  ''' <param name="inType">unit type of inValue.</param>
  ''' <returns>inValue rounded off based on the format settings.</returns>
  Public Function RoundValueForDisplay(inValue As Double, inType As eDisplayUnitType, inFormatSettings As sFormatterSettings, inConvertToDisplay As Boolean) As Double
    Dim unitValue As Double = inValue
    ' Same rule as FormatValueForDisplay: True means inValue is in base units.
    If inConvertToDisplay Then unitValue = Me.ConvertToUnits(inValue, inType)
    Return mUnitFormatter.RoundValueForDisplay(unitValue, inType, Me.GetActiveUnitSet(), inFormatSettings)
  End Function

#End Region

#Region " UnitName "

  ''' <summary>
  ''' Name of units based on the active unit system.
  ''' </summary>
  ''' <param name="inDisplayUnitType">display unit type used to find associated unit name.</param>
  ''' <param name="inUnitNameStringOptions">any additional unit label formatting that should be applied to the generated unit label.</param>
  Public Function GetUnitsNameString(inDisplayUnitType As eDisplayUnitType, Optional inUnitNameStringOptions As sUnitLabelOptions? = Nothing) As String
    Dim unitNameOptions As sUnitLabelOptions
    If inUnitNameStringOptions Is Nothing Then
      ' Nothing means the sUnitLabelOptions(True) defaults: parentheses, a leading space and no
      ' superscripts.
      unitNameOptions = New sUnitLabelOptions(True)
    Else
      unitNameOptions = inUnitNameStringOptions.Value
    End If

    Return cUnitsController.GetUnitsNameString(inDisplayUnitType, Me.GetActiveUnitSet(), unitNameOptions)
  End Function

  ''' <summary>
  ''' Gets the unit name of inDisplayUnitType using inUnits.
  ''' </summary>
  ''' <param name="inDisplayUnitType">display unit type to find name of.</param>
  ''' <param name="inUnits">unit system to get the associated unit name from.</param>
  ''' <param name="inUnitNameStringOptions">any additional unit label formatting that should be applied to the generated unit label.</param>
  Public Shared Function GetUnitsNameString(inDisplayUnitType As eDisplayUnitType, inUnits As cUnitSet, Optional inUnitNameStringOptions As sUnitLabelOptions? = Nothing) As String
    Dim displayType As DisplayUnitTypes.cUnitTypeBase = mEnumHelper.CreateUnitEnumClass(inDisplayUnitType)
    Dim unitNameOptions As sUnitLabelOptions
    If inUnitNameStringOptions Is Nothing Then
      unitNameOptions = New sUnitLabelOptions(True)
    Else
      unitNameOptions = inUnitNameStringOptions.Value
    End If

    Dim name As String = displayType.Name(inUnits.Length, inUnits.Force, inUnits.Temperature, eLengthSpecial.NotApplicable, unitNameOptions.UseSpecialUnitLabels, unitNameOptions.SupressUnitlessText)

    ' An empty name is returned bare, so unitless types get no prefix, suffix, space or line
    ' break.
    If name = "" Then
      Return name
    Else
      If unitNameOptions.UseSuperScripts Then
        name = AddSuperscriptsToUnitName(name)
      End If

      ' Order matters: the prefix and suffix wrap the name first, then the space and then the line
      ' break go in front. With superscripts on and the other defaults, "ft2" becomes " (ft²)".
      ' Adding IncludeCRLF puts the CR LF before that space.
      name = unitNameOptions.UnitLabelPrefix & name & unitNameOptions.UnitLabelSuffix
      If unitNameOptions.IncludeSpace Then name = " " & name
      If unitNameOptions.IncludeCRLF Then name = vbCrLf & name

      Return name
    End If
  End Function

  ''' <summary>
  ''' Adds superscripts to the possible superscripts in inUnitName.
  ''' </summary>
  ''' <param name="inUnitName">string to replace superscripts for.</param>
  ''' <remarks>Possible superscripts include the numbers 2,3,4,5,6.</remarks>
  Public Shared Function AddSuperscriptsToUnitName(inUnitName As String) As String
    Dim sb As StringBuilder = New StringBuilder

    'replaces 2-6 with their superscript versions
    For i As Integer = 1 To inUnitName.Length
      ' Every 2 to 6 in the string is replaced, wherever it sits; 0, 1 and 7 to 9 are left as they
      ' are. ² and ³ come from the Latin-1 range and 4 to 6 from the Unicode superscripts block,
      ' hence the two code point ranges.
      Select Case inUnitName.Substring(i - 1, 1)
        Case "2"
          sb.Append(ChrW(&HB2))
        Case "3"
          sb.Append(ChrW(&HB3))
        Case "4"
          sb.Append(ChrW(&H2074))
        Case "5"
          sb.Append(ChrW(&H2075))
        Case "6"
          sb.Append(ChrW(&H2076))
        Case Else
          sb.Append(inUnitName.Substring(i - 1, 1))
      End Select
    Next

    Return sb.ToString()
  End Function

  ''' <summary>
  ''' Removes superscripts from inUnitName.
  ''' </summary>
  Public Shared Function RemoveSuperscriptsFromUnitName(inUnitName As String) As String
    Dim sb As StringBuilder = New StringBuilder

    'replaces superscript chars with the normal number value
    For i As Integer = 1 To inUnitName.Length
      ' Exact reverse of AddSuperscriptsToUnitName for the five characters it produces; all other
      ' characters pass through.
      Select Case inUnitName.Substring(i - 1, 1)
        Case ChrW(&HB2)
          sb.Append("2")
        Case ChrW(&HB3)
          sb.Append("3")
        Case ChrW(&H2074)
          sb.Append("4")
        Case ChrW(&H2075)
          sb.Append("5")
        Case ChrW(&H2076)
          sb.Append("6")
        Case Else
          sb.Append(inUnitName.Substring(i - 1, 1))
      End Select
    Next

    Return sb.ToString()
  End Function

#End Region

#Region " Standard Unitsets "

  ''' <summary>
  ''' Set outDatabaseUnits and outDisplayUnits based on inUnitSystem.
  ''' </summary>
  ''' <remarks>An exception is thrown if an unknown unit combination is encountered.</remarks>
  Public Shared Sub GetUnitsFromStandardUnitCombination(inUnitSystem As eDefaultUnitSystem, ByRef outDatabaseUnits As cUnitSet, ByRef outDisplayUnits As cUnitSet)

    ' Each system pairs finer stored units with coarser display units; MKS keeps kgf in both.
    Select Case inUnitSystem

      Case eDefaultUnitSystem.USCustomary
        outDatabaseUnits = New cUnitSet(eLength.inch, eForce.lb, eTemperature.F)
        outDisplayUnits = New cUnitSet(eLength.ft, eForce.kip, eTemperature.F)

      Case eDefaultUnitSystem.MetricSI
        outDatabaseUnits = New cUnitSet(eLength.mm, eForce.N, eTemperature.C)
        outDisplayUnits = New cUnitSet(eLength.m, eForce.kN, eTemperature.C)

      Case eDefaultUnitSystem.MetricMKS
        outDatabaseUnits = New cUnitSet(eLength.mm, eForce.kgf, eTemperature.C)
        outDisplayUnits = New cUnitSet(eLength.m, eForce.kgf, eTemperature.C)

      ' eDefaultUnitSystem starts at 1, so an unset value of 0 lands here and throws.
      Case Else
        Throw New Exception("An unknown unit combination was encountered")
    End Select

  End Sub

#End Region

#Region " Text Only "

  ''' <summary>
  ''' Returns whether inType represents a text-based or integer display type.
  ''' </summary>
  Public Shared Function IsTextDisplayType(inType As eDisplayUnitType) As Boolean
    Return mEnumHelper.CreateUnitEnumClass(inType).IsTextUnitType()
  End Function

#End Region

#Region " Base Unit and Conversion Functions "

  ''' <summary>
  ''' Calculates the factors that are used when converting to and from the internal base units.
  ''' These are the factors that connect all the units together.
  ''' </summary>
  Private Sub CalculateToBaseFactors()

    ' Every listed unit is converted against the base set, so m_BaseUnitSet must be assigned
    ' before this runs. A base unit outside these lists makes LengthFactor, ForceFactor or
    ' TemperatureFactor throw here, during construction.
    m_FactorsToBase_Force = New Dictionary(Of eForce, Double)
    m_FactorsToBase_Force.Add(eForce.kgf, GetFactor(eForce.kgf))
    m_FactorsToBase_Force.Add(eForce.kip, GetFactor(eForce.kip))
    m_FactorsToBase_Force.Add(eForce.kN, GetFactor(eForce.kN))
    m_FactorsToBase_Force.Add(eForce.lb, GetFactor(eForce.lb))
    m_FactorsToBase_Force.Add(eForce.N, GetFactor(eForce.N))
    m_FactorsToBase_Force.Add(eForce.tonf, GetFactor(eForce.tonf))

    m_FactorsToBase_Length = New Dictionary(Of eLength, Double)
    m_FactorsToBase_Length.Add(eLength.cm, GetFactor(eLength.cm))
    m_FactorsToBase_Length.Add(eLength.ft, GetFactor(eLength.ft))
    m_FactorsToBase_Length.Add(eLength.inch, GetFactor(eLength.inch))
    m_FactorsToBase_Length.Add(eLength.m, GetFactor(eLength.m))
    m_FactorsToBase_Length.Add(eLength.micron, GetFactor(eLength.micron))
    m_FactorsToBase_Length.Add(eLength.mm, GetFactor(eLength.mm))

    m_FactorsToBase_Temp = New Dictionary(Of eTemperature, Double)
    m_FactorsToBase_Temp.Add(eTemperature.C, GetFactor(eTemperature.C))
    m_FactorsToBase_Temp.Add(eTemperature.F, GetFactor(eTemperature.F))

  End Sub

  Private Function GetFactor(inUnitsIn As eLength) As Double
    ' Both factors are counts per inch, so this ratio turns a value in inUnitsIn into the base
    ' length. Base inch, unit ft: 1 / (1/12) = 12. Base mm, unit m: 25.4 / 0.0254 = 1000. The base
    ' unit itself always gets 1.
    Return LengthFactor(Me.BaseLength) / LengthFactor(inUnitsIn)
  End Function

  Private Function GetFactor(inUnitsIn As eForce) As Double
    ' Same ratio for force, using counts per lb. Base lb, unit kip: 1 / 0.001 = 1000. Base N, unit
    ' lb: 4.448222 / 1 = 4.448222.
    Return ForceFactor(Me.BaseForce) / ForceFactor(inUnitsIn)
  End Function

  Private Function GetFactor(inUnitsIn As eTemperature) As Double
    ' This is only a scale with no offset, so it fits temperature differences; absolute
    ' temperatures go through ConvertAbsTemp instead. Base F, unit C: 1 / (5/9) = 1.8, so a 10 C
    ' change becomes 18 F.
    Return TemperatureFactor(Me.BaseTemperature) / TemperatureFactor(inUnitsIn)
  End Function

  ''' <summary>
  ''' Return the amount of the specified length unit in one inch
  ''' </summary>
  Private Shared Function LengthFactor(inLengthUnit As eLength) As Double
    ' Count of the unit in one inch. Every ratio in GetFactor relies on this common reference.
    Select Case inLengthUnit
      Case eLength.inch
        Return 1.0
      Case eLength.ft
        Return 1.0 / 12.0
      Case eLength.micron
        Return 25400.0
      Case eLength.mm
        Return 25.4
      Case eLength.cm
        Return 2.54
      Case eLength.m
        Return 0.0254
      Case Else
        Throw New System.Exception("Specified length unitType not found")
    End Select
  End Function

  ''' <summary>
  ''' Return the amount of the specified force unit in one lb
  ''' </summary>
  Private Shared Function ForceFactor(inForceUnit As eForce) As Double
    ' Count of the unit in one lb; tonf here is 1000 kgf.
    Select Case inForceUnit
      Case eForce.lb
        Return 1.0
      Case eForce.kip
        Return 0.001
      Case eForce.N
        Return 4.448222
      Case eForce.kN
        Return 0.004448222
      Case eForce.kgf
        Return 0.4535924
      Case eForce.tonf
        Return 0.0004535924
      Case Else
        Throw New System.Exception("Specified force unitType not found")
    End Select
  End Function

  ''' <summary>
  ''' Returns 1.0 for F because the internal temperatures have all been converted to Fahrenheit and it's what we want when going to and from the database.
  ''' We do return the conversion factor for C which is used to and from the display as C is converted to F to go to the database.
  ''' </summary>
  Private Shared Function TemperatureFactor(inTempUnit As eTemperature) As Double
    ' F is the reference at 1.0. C gives 5/9, the number of Celsius degrees in one Fahrenheit
    ' degree.
    Select Case inTempUnit
      Case eTemperature.F
        Return 1.0
      Case eTemperature.C
        Return 5.0 / 9.0
      Case Else
        Throw New System.Exception("Specified temperature unitType not found")
    End Select
  End Function

  ''' <summary>
  ''' Calcs the gravity constant in the base length unit
  ''' </summary>
  Private Sub CalculateGravityConstant()

    ' Gravitational constant (m/(sec^2)) converted to the base length unit
    Dim lengthFact As Double = LengthFactor(Me.BaseLength)
    ' N per lb divided by kgf per lb gives newtons per kgf, which is standard gravity in m/s².
    ' Multiplying by base units per inch and dividing by metres per inch rescales the metre to the
    ' base length. With base inch: 4.448222 / 0.4535924 ≈ 9.80665, times 1 / 0.0254 ≈ 386.09. With
    ' base mm: 9.80665 × 25.4 / 0.0254 ≈ 9806.65.
    m_GravityConstant_DB = ForceFactor(eForce.N) / ForceFactor(eForce.kgf) * lengthFact / LengthFactor(eLength.m)

  End Sub
#End Region

End Class

#Region " cUnitSet class "

''' <summary>
''' Mutable unit triple. The parameterless constructor gives inch, lb and F. Clone copies the three
''' enum values, so a clone is fully independent.
''' </summary>
Public Class cUnitSet

#Region " Constructors "

  Public Sub New()
    Me.Length = eLength.inch
    Me.Force = eForce.lb
    Me.Temperature = eTemperature.F
  End Sub

  Public Sub New(inLengthUnit As eLength, inForceUnit As eForce, inTempUnit As eTemperature)
    Me.Length = inLengthUnit
    Me.Force = inForceUnit
    Me.Temperature = inTempUnit
  End Sub

#End Region

#Region " Properties "

  Public Property Length As eLength
  Public Property Force As eForce
  Public Property Temperature As eTemperature

#End Region

#Region " Public Functions "

  Public Function Clone() As cUnitSet
    Return New cUnitSet(Me.Length, Me.Force, Me.Temperature)
  End Function

#End Region

End Class

#End Region

#Region " sFormatterSettings Structure "

''' <summary>
''' Structure, so every assignment copies all settings, including the nested sUnitLabelOptions.
''' </summary>
Public Structure sFormatterSettings

  Private m_RoundingType As eRoundingType
  Private m_RemoveTrailingZeros As Boolean
  Private m_FormatArchitectural As Boolean
  Private m_ForceArchitectural As Boolean
  Private m_IncludeUnitLabel As Boolean
  Private m_UnitLabelOptions As sUnitLabelOptions

#Region " Constructor "

  ''' <param name="inInitialize">whether to initialize members with default values</param>
  Public Sub New(inInitialize As Boolean)
    ' Without initialization every field keeps its zero value: RoundingType None, all flags False,
    ' and label prefix and suffix Nothing.
    If inInitialize Then
      Me.Initialize()
    End If
  End Sub

  Private Sub Initialize()
    m_RoundingType = eRoundingType.NumberOfDecimalPlaces
    m_RemoveTrailingZeros = True
    m_FormatArchitectural = False
    m_ForceArchitectural = False
    m_IncludeUnitLabel = False
    ' These label options drop the parentheses and leading space that sUnitLabelOptions(True)
    ' gives, and they turn the space off explicitly.
    m_UnitLabelOptions = New sUnitLabelOptions(True)
    With m_UnitLabelOptions
      .UseSuperScripts = False
      .SupressUnitlessText = True
      .IncludeSpace = False
      .IncludeCRLF = False
      .UnitLabelPrefix = ""
      .UnitLabelSuffix = ""
      .UseSpecialUnitLabels = True
    End With
    m_OverrideZeroTolerance = False
    m_OverrideNumDecimalPlaces = False
    m_OverrideNumSigFigs = False

    m_CustomZeroTolerance = 0.0
    m_CustomNumDecimalPlaces = 0
    m_CustomNumSigFigs = 0
  End Sub

#End Region

#Region " Properties "

  Public Property RoundingType As eRoundingType
    Get
      Return m_RoundingType
    End Get
    Set(value As eRoundingType)
      m_RoundingType = value
    End Set
  End Property

  Public Property RemoveTrailingZeros As Boolean
    Get
      Return m_RemoveTrailingZeros
    End Get
    Set(value As Boolean)
      m_RemoveTrailingZeros = value
    End Set
  End Property

  Public Property FormatArchitectural As Boolean
    Get
      Return m_FormatArchitectural
    End Get
    Set(value As Boolean)
      m_FormatArchitectural = value
    End Set
  End Property

  Public Property ForceArchitectural As Boolean
    Get
      Return m_ForceArchitectural
    End Get
    Set(value As Boolean)
      m_ForceArchitectural = value
    End Set
  End Property

  Public Property IncludeUnitLabel As Boolean
    Get
      Return m_IncludeUnitLabel
    End Get
    Set(value As Boolean)
      m_IncludeUnitLabel = value
    End Set
  End Property

  Public Property UnitLabelSettings As sUnitLabelOptions
    Get
      Return m_UnitLabelOptions
    End Get
    Set(value As sUnitLabelOptions)
      m_UnitLabelOptions = value
    End Set
  End Property

  ' "Override" flags indicate whether the CustomX value should be used in lieu of the program unit preference value
  Private m_OverrideZeroTolerance As Boolean
  Private m_OverrideNumDecimalPlaces As Boolean
  Private m_OverrideNumSigFigs As Boolean

  Public ReadOnly Property OverrideZeroTolerance As Boolean
    Get
      Return m_OverrideZeroTolerance
    End Get
  End Property

  Public ReadOnly Property OverrideNumDecimalPlaces As Boolean
    Get
      Return m_OverrideNumDecimalPlaces
    End Get
  End Property

  Public ReadOnly Property OverridesNumSigFigs As Boolean
    Get
      Return m_OverrideNumSigFigs
    End Get
  End Property

  Private m_CustomZeroTolerance As Double
  Public Property CustomZeroTolerance As Double
    Get
      Return m_CustomZeroTolerance
    End Get
    Set(value As Double)
      ' A negative value throws before the flag is touched, so a rejected value leaves both the
      ' flag and the old value in place.
      If value < 0 Then Throw New ArgumentException("Zero tolerance must be greater than or equal to 0")
      ' Setting any custom value, even 0, switches its override flag on. The flags have no
      ' setters, and nothing here switches them off again.
      m_OverrideZeroTolerance = True
      m_CustomZeroTolerance = value
    End Set
  End Property

  Private m_CustomNumDecimalPlaces As Integer
  Public Property CustomNumDecimalPlaces As Integer
    Get
      Return m_CustomNumDecimalPlaces
    End Get
    Set(value As Integer)
      If value < 0 Then Throw New ArgumentException("Number of decimal places must be greater than or equal to 0")

      m_OverrideNumDecimalPlaces = True
      m_CustomNumDecimalPlaces = value
    End Set
  End Property

  Private m_CustomNumSigFigs As Integer
  Public Property CustomNumSigFigs As Integer
    Get
      Return m_CustomNumSigFigs
    End Get
    Set(value As Integer)
      If value < 0 Then Throw New ArgumentException("Number of significant figures must be greater than or equal to 0")
      m_OverrideNumSigFigs = True
      m_CustomNumSigFigs = value
    End Set
  End Property

#End Region

#Region " Public Enum eRoundingType "

  Public Enum eRoundingType
    None
    SignificantFigures
    NumberOfDecimalPlaces
  End Enum

#End Region

End Structure

#End Region

#Region " sUnitLabelOptions Structure "

Public Structure sUnitLabelOptions

#Region " Constructor "

  ''' <param name="inInitialize">Whether to initialize members with default values</param>
  Public Sub New(inInitialize As Boolean)
    ' Without initialization all options are False and the prefix and suffix are Nothing, which
    ' string concatenation treats as empty.
    If inInitialize Then
      Me.Initialize()
    End If
  End Sub

  Public Sub New(inUseSuperScripts As Boolean, inSupressUnitlessText As Boolean, inIncludeSpace As Boolean, inIncludeCRLF As Boolean,
                 inUnitLabelPrefix As String, inUnitLabelSuffix As String, inUseSpecialUnitLabels As Boolean)
    Me.Initialize()
    Me.UseSuperScripts = inUseSuperScripts
    Me.SupressUnitlessText = inSupressUnitlessText
    Me.IncludeSpace = inIncludeSpace
    Me.IncludeCRLF = inIncludeCRLF
    Me.UnitLabelPrefix = inUnitLabelPrefix
    Me.UnitLabelSuffix = inUnitLabelSuffix
    Me.UseSpecialUnitLabels = inUseSpecialUnitLabels
  End Sub

  Private Sub Initialize()
    Me.UseSuperScripts = False
    Me.SupressUnitlessText = True
    Me.IncludeSpace = True
    Me.IncludeCRLF = False
    Me.UnitLabelPrefix = "("
    Me.UnitLabelSuffix = ")"
    Me.UseSpecialUnitLabels = True
  End Sub

#End Region

#Region " Properties "
  Public Property UseSuperScripts As Boolean
  Public Property SupressUnitlessText As Boolean
  Public Property IncludeSpace As Boolean
  Public Property IncludeCRLF As Boolean
  Public Property UnitLabelPrefix As String
  Public Property UnitLabelSuffix As String
  Public Property UseSpecialUnitLabels As Boolean
#End Region

End Structure

#End Region

#Region " eDefaultUnitSystem Enum "

Public Enum eDefaultUnitSystem

  ''' <summary>
  ''' Numbering starts at 1, so the default value 0 matches no member.
  ''' </summary>
  <Description("U.S. Customary")>
  USCustomary = 1

  <Description("Metric SI")>
  MetricSI = 2

  <Description("Metric MKS")>
  MetricMKS = 3

End Enum

#End Region
