''' <summary>
''' Declares three enumerations: eLength for length units, eForce for force units, and
''' eDisplayUnitType for kinds of displayed quantity. Every member carries a Description attribute
''' with a label and a FileOps attribute whose string matches the member's own name.
''' eDisplayUnitType members also carry cEnumClassType, which ties each one to a class in
''' DisplayUnitTypes. The attributes are data only and take effect when something reads them by
''' reflection on the enum fields. Editing a string still compiles, but it changes what any such
''' reader gets, so label, member name and FileOps string must be kept apart when matching text to a
''' member.
''' </summary>
Public Enum eLength
  ''' <summary>
  ''' NotApplicable is 0, which is also what an unassigned eLength field holds because a VB enum
  ''' defaults to zero. An unset length unit therefore reads as NotApplicable rather than inch. The
  ''' label "Not Applicable" has a space that the member name and FileOps string lack.
  ''' </summary>
  <System.ComponentModel.Description("Not Applicable"), ZENLELIX.FileOps.cEnumObfuscationAttribute("NotApplicable")> NotApplicable = 0
  ''' <summary>
  ''' The member name is inch but its Description is "in", so ToString gives "inch" while a label
  ''' lookup gives "in". The FileOps string follows the member name, not the label.
  ''' </summary>
  <System.ComponentModel.Description("in"), ZENLELIX.FileOps.cEnumObfuscationAttribute("inch")> inch = 1
  ''' <summary>
  ''' eLength.ft is 2, but eDisplayUnitType.ft is 154. Converting between the two enums by integer
  ''' value does not carry ft across: CType(eLength.ft, eDisplayUnitType) yields 2, which names no
  ''' eDisplayUnitType member.
  ''' </summary>
  <System.ComponentModel.Description("ft"), ZENLELIX.FileOps.cEnumObfuscationAttribute("ft")> ft = 2
  ''' <summary>
  ''' Numeric order is not order of size: ft is 2 and micron is 3, so comparing two eLength values
  ''' with less-than compares list position, not physical length.
  ''' </summary>
  <System.ComponentModel.Description("micron"), ZENLELIX.FileOps.cEnumObfuscationAttribute("micron")> micron = 3
  ''' <summary>
  ''' From mm through m the values 4, 5 and 6 follow increasing size, but that does not extend back
  ''' to inch and ft.
  ''' </summary>
  <System.ComponentModel.Description("mm"), ZENLELIX.FileOps.cEnumObfuscationAttribute("mm")> mm = 4
  <System.ComponentModel.Description("cm"), ZENLELIX.FileOps.cEnumObfuscationAttribute("cm")> cm = 5
  ''' <summary>
  ''' Values run 0 to 6 with no gaps, so a range test from 0 to 6 covers exactly the named members.
  ''' A new unit numbered 7 keeps the run contiguous, while any other number breaks such a test.
  ''' </summary>
  <System.ComponentModel.Description("m"), ZENLELIX.FileOps.cEnumObfuscationAttribute("m")> m = 6
End Enum
''' <summary>
''' Force units are numbered like eLength: 0 for NotApplicable, then units at 1 to 6. The numbers
''' overlap eLength's, so an Integer alone cannot tell which enum it came from; for example, 2 is
''' both eLength.ft and eForce.kip.
''' </summary>
Public Enum eForce
  ''' <summary>
  ''' An unassigned eForce field defaults to 0 and so reads as NotApplicable. As in eLength, this
  ''' member's label has a space its name lacks.
  ''' </summary>
  <System.ComponentModel.Description("Not Applicable"), ZENLELIX.FileOps.cEnumObfuscationAttribute("NotApplicable")> NotApplicable = 0
  ''' <summary>
  ''' For lb and every later eForce member, the Description, the FileOps string and the member name
  ''' are the same text, so ToString and a label lookup agree. This differs from eLength.inch.
  ''' </summary>
  <System.ComponentModel.Description("lb"), ZENLELIX.FileOps.cEnumObfuscationAttribute("lb")> lb = 1
  <System.ComponentModel.Description("kip"), ZENLELIX.FileOps.cEnumObfuscationAttribute("kip")> kip = 2
  ''' <summary>
  ''' N and kN differ only by the k prefix and case-sensitive spelling, so any text match against
  ''' these strings must respect case.
  ''' </summary>
  <System.ComponentModel.Description("N"), ZENLELIX.FileOps.cEnumObfuscationAttribute("N")> N = 3
  <System.ComponentModel.Description("kN"), ZENLELIX.FileOps.cEnumObfuscationAttribute("kN")> kN = 4
  <System.ComponentModel.Description("kgf"), ZENLELIX.FileOps.cEnumObfuscationAttribute("kgf")> kgf = 5
  ''' <summary>
  ''' tonf is 6, the highest eForce value, ending the same 0 to 6 range as eLength.
  ''' </summary>
  <System.ComponentModel.Description("tonf"), ZENLELIX.FileOps.cEnumObfuscationAttribute("tonf")> tonf = 6
End Enum

''' <summary>
''' No eDisplayUnitType member is 0, so an unassigned field of this type matches no member:
''' Enum.IsDefined returns False for it and ToString returns "0". Values come in numbered blocks
''' with gaps, such as 3 to 6, 12 to 17 and 22 to 26. A numbered gap can still be held in a variable
''' through a cast, but it has no name, label or class.
''' </summary>
Public Enum eDisplayUnitType
  ''' <summary>
  ''' AbsDist is 3, the lowest value. Each member carries three attributes: its label, its class
  ''' through cEnumClassType, and a FileOps string equal to its name.
  ''' </summary>
  <System.ComponentModel.Description("Absolute Distance"), cEnumClassType(GetType(DisplayUnitTypes.cUnitTypeAbsDist)), ZENLELIX.FileOps.cEnumObfuscationAttribute("AbsDist")> AbsDist = 3
  <System.ComponentModel.Description("Relative Distance"), cEnumClassType(GetType(DisplayUnitTypes.cUnitTypeRelDist)), ZENLELIX.FileOps.cEnumObfuscationAttribute("RelDist")> RelDist = 4
  <System.ComponentModel.Description("Angles"), cEnumClassType(GetType(DisplayUnitTypes.cUnitTypeAngles)), ZENLELIX.FileOps.cEnumObfuscationAttribute("Angles")> Angles = 5
  <System.ComponentModel.Description("Structure Area"), cEnumClassType(GetType(DisplayUnitTypes.cUnitTypeStructureArea)), ZENLELIX.FileOps.cEnumObfuscationAttribute("StructureArea")> StructureArea = 6
  ''' <summary>
  ''' Length is 12 and starts the block of length powers. Length2 through Length4 follow at 13 to
  ''' 15, and Length6 at 16.
  ''' </summary>
  <System.ComponentModel.Description("Length"), cEnumClassType(GetType(DisplayUnitTypes.cUnitTypeLength)), ZENLELIX.FileOps.cEnumObfuscationAttribute("Length")> Length = 12
  ''' <summary>
  ''' Length2 has the label "Area", while StructureArea is labelled "Structure Area" and RebarAreas
  ''' "Rebar Area". These are three separate members with three separate classes, so area-like
  ''' values must pick the right one.
  ''' </summary>
  <System.ComponentModel.Description("Area"), cEnumClassType(GetType(DisplayUnitTypes.cUnitTypeLength2)), ZENLELIX.FileOps.cEnumObfuscationAttribute("Length2")> Length2 = 13
  <System.ComponentModel.Description("Length3"), cEnumClassType(GetType(DisplayUnitTypes.cUnitTypeLength3)), ZENLELIX.FileOps.cEnumObfuscationAttribute("Length3")> Length3 = 14
  <System.ComponentModel.Description("Length4"), cEnumClassType(GetType(DisplayUnitTypes.cUnitTypeLength4)), ZENLELIX.FileOps.cEnumObfuscationAttribute("Length4")> Length4 = 15
  ''' <summary>
  ''' Length6 comes right after Length4 because Length5 sits at 81 further down. A range test from
  ''' 12 to 16 therefore catches Length, Length2, Length3, Length4 and Length6, but not Length5.
  ''' </summary>
  <System.ComponentModel.Description("Length6"), cEnumClassType(GetType(DisplayUnitTypes.cUnitTypeLength6)), ZENLELIX.FileOps.cEnumObfuscationAttribute("Length6")> Length6 = 16
  ''' <summary>
  ''' RebarAreas is 17 and closes the 12 to 17 block; its class name keeps the plural member name,
  ''' cUnitTypeRebarAreas.
  ''' </summary>
  <System.ComponentModel.Description("Rebar Area"), cEnumClassType(GetType(DisplayUnitTypes.cUnitTypeRebarAreas)), ZENLELIX.FileOps.cEnumObfuscationAttribute("RebarAreas")> RebarAreas = 17
  ''' <summary>
  ''' The displacement block runs 22 to 26. Translational and rotational displacement are separate
  ''' members, so each can map to its own class.
  ''' </summary>
  <System.ComponentModel.Description("Translational Displ"), cEnumClassType(GetType(DisplayUnitTypes.cUnitTypeDisplTrans)), ZENLELIX.FileOps.cEnumObfuscationAttribute("DisplTrans")> DisplTrans = 22
  <System.ComponentModel.Description("Rotational Displ"), cEnumClassType(GetType(DisplayUnitTypes.cUnitTypeDisplRot)), ZENLELIX.FileOps.cEnumObfuscationAttribute("DisplRot")> DisplRot = 23
  <System.ComponentModel.Description("Drift"), cEnumClassType(GetType(DisplayUnitTypes.cUnitTypeDrift)), ZENLELIX.FileOps.cEnumObfuscationAttribute("Drift")> Drift = 24
  ''' <summary>
  ''' The labels "Gen Displ L/Rad" and "Gen Displ Rad/L" differ only in operand order, as do the
  ''' members LengthOverRad (25) and RadOverLength (26).
  ''' </summary>
  <System.ComponentModel.Description("Gen Displ L/Rad"), cEnumClassType(GetType(DisplayUnitTypes.cUnitTypeLengthOverRad)), ZENLELIX.FileOps.cEnumObfuscationAttribute("LengthOverRad")> LengthOverRad = 25
  <System.ComponentModel.Description("Gen Displ Rad/L"), cEnumClassType(GetType(DisplayUnitTypes.cUnitTypeRadOverLength)), ZENLELIX.FileOps.cEnumObfuscationAttribute("RadOverLength")> RadOverLength = 26
  ''' <summary>
  ''' Force is 32 and starts the 32 to 39 block, which holds force, moment and the temperature
  ''' kinds.
  ''' </summary>
  <System.ComponentModel.Description("Force"), cEnumClassType(GetType(DisplayUnitTypes.cUnitTypeForce)), ZENLELIX.FileOps.cEnumObfuscationAttribute("Force")> Force = 32
  <System.ComponentModel.Description("Force/Length"), cEnumClassType(GetType(DisplayUnitTypes.cUnitTypeFOverL)), ZENLELIX.FileOps.cEnumObfuscationAttribute("FOverL")> FOverL = 33
  <System.ComponentModel.Description("Force/Area"), cEnumClassType(GetType(DisplayUnitTypes.cUnitTypeFOverL2)), ZENLELIX.FileOps.cEnumObfuscationAttribute("FOverL2")> FOverL2 = 34
  <System.ComponentModel.Description("Moment"), cEnumClassType(GetType(DisplayUnitTypes.cUnitTypeMoment)), ZENLELIX.FileOps.cEnumObfuscationAttribute("Moment")> Moment = 35
  <System.ComponentModel.Description("Moment/Length"), cEnumClassType(GetType(DisplayUnitTypes.cUnitTypeMomentOverL)), ZENLELIX.FileOps.cEnumObfuscationAttribute("MomentOverL")> MomentOverL = 36
  ''' <summary>
  ''' TempAbsolute (37) and TempChange (38) are distinct members with distinct classes, both
  ''' labelled as temperature. Choosing between them depends on whether a value is a level or a
  ''' difference.
  ''' </summary>
  <System.ComponentModel.Description("Temperature"), cEnumClassType(GetType(DisplayUnitTypes.cUnitTypeTempAbsolute)), ZENLELIX.FileOps.cEnumObfuscationAttribute("TempAbsolute")> TempAbsolute = 37
  <System.ComponentModel.Description("Temperature Change"), cEnumClassType(GetType(DisplayUnitTypes.cUnitTypeTempChange)), ZENLELIX.FileOps.cEnumObfuscationAttribute("TempChange")> TempChange = 38
  <System.ComponentModel.Description("Temperature Gradient"), cEnumClassType(GetType(DisplayUnitTypes.cUnitTypeTempOverL)), ZENLELIX.FileOps.cEnumObfuscationAttribute("TempOverL")> TempOverL = 39
  ''' <summary>
  ''' StressInput (42) and StressOutput (43) are separate members, so stress entered and stress
  ''' reported can use different classes.
  ''' </summary>
  <System.ComponentModel.Description("Stress Input"), cEnumClassType(GetType(DisplayUnitTypes.cUnitTypeStressInput)), ZENLELIX.FileOps.cEnumObfuscationAttribute("StressInput")> StressInput = 42
  <System.ComponentModel.Description("Stress Output"), cEnumClassType(GetType(DisplayUnitTypes.cUnitTypeStressOutput)), ZENLELIX.FileOps.cEnumObfuscationAttribute("StressOutput")> StressOutput = 43
  <System.ComponentModel.Description("Strain"), cEnumClassType(GetType(DisplayUnitTypes.cUnitTypeStrain)), ZENLELIX.FileOps.cEnumObfuscationAttribute("Strain")> Strain = 44
  <System.ComponentModel.Description("Modulus"), cEnumClassType(GetType(DisplayUnitTypes.cUnitTypeModulus)), ZENLELIX.FileOps.cEnumObfuscationAttribute("Modulus")> Modulus = 45
  ''' <summary>
  ''' The stiffness block runs 52 to 57, pairing translational and rotational kinds with per-length
  ''' and per-area variants.
  ''' </summary>
  <System.ComponentModel.Description("Translational Stiffness"), cEnumClassType(GetType(DisplayUnitTypes.cUnitTypeStiffnessTrans)), ZENLELIX.FileOps.cEnumObfuscationAttribute("StiffnessTrans")> StiffnessTrans = 52
  <System.ComponentModel.Description("Rotational Stiffness"), cEnumClassType(GetType(DisplayUnitTypes.cUnitTypeStiffnessRot)), ZENLELIX.FileOps.cEnumObfuscationAttribute("StiffnessRot")> StiffnessRot = 53
  <System.ComponentModel.Description("TransRot Coupled Stiff"), cEnumClassType(GetType(DisplayUnitTypes.cUnitTypeStiffnessTransRot)), ZENLELIX.FileOps.cEnumObfuscationAttribute("StiffnessTransRot")> StiffnessTransRot = 54
  <System.ComponentModel.Description("Trans Stiffness/Length"), cEnumClassType(GetType(DisplayUnitTypes.cUnitTypeStiffnessTransOverL)), ZENLELIX.FileOps.cEnumObfuscationAttribute("StiffnessTransOverL")> StiffnessTransOverL = 55
  <System.ComponentModel.Description("Rot Stiffness/Length"), cEnumClassType(GetType(DisplayUnitTypes.cUnitTypeStiffnessRotOverL)), ZENLELIX.FileOps.cEnumObfuscationAttribute("StiffnessRotOverL")> StiffnessRotOverL = 56
  <System.ComponentModel.Description("Trans Stiffness/Area"), cEnumClassType(GetType(DisplayUnitTypes.cUnitTypeStiffnessTransOverL2)), ZENLELIX.FileOps.cEnumObfuscationAttribute("StiffnessTransOverL2")> StiffnessTransOverL2 = 57
  ''' <summary>
  ''' The time-based block runs 62 to 68: period, frequency, acceleration, velocity and OtherTime.
  ''' </summary>
  <System.ComponentModel.Description("Period"), cEnumClassType(GetType(DisplayUnitTypes.cUnitTypePeriod)), ZENLELIX.FileOps.cEnumObfuscationAttribute("Period")> Period = 62
  <System.ComponentModel.Description("Frequency"), cEnumClassType(GetType(DisplayUnitTypes.cUnitTypeFrequency)), ZENLELIX.FileOps.cEnumObfuscationAttribute("Frequency")> Frequency = 63
  <System.ComponentModel.Description("Acceleration-Trans"), cEnumClassType(GetType(DisplayUnitTypes.cUnitTypeAccelTrans)), ZENLELIX.FileOps.cEnumObfuscationAttribute("AccelTrans")> AccelTrans = 64
  <System.ComponentModel.Description("Acceleration-Rot"), cEnumClassType(GetType(DisplayUnitTypes.cUnitTypeAccelRot)), ZENLELIX.FileOps.cEnumObfuscationAttribute("AccelRot")> AccelRot = 65
  <System.ComponentModel.Description("Velocity-Trans"), cEnumClassType(GetType(DisplayUnitTypes.cUnitTypeVelocityTrans)), ZENLELIX.FileOps.cEnumObfuscationAttribute("VelocityTrans")> VelocityTrans = 66
  <System.ComponentModel.Description("Velocity-Rot"), cEnumClassType(GetType(DisplayUnitTypes.cUnitTypeVelocityRot)), ZENLELIX.FileOps.cEnumObfuscationAttribute("VelocityRot")> VelocityRot = 67
  ''' <summary>
  ''' OtherTime's label names seconds outright, unlike the other time-based labels here.
  ''' </summary>
  <System.ComponentModel.Description("Other Time (Seconds)"), cEnumClassType(GetType(DisplayUnitTypes.cUnitTypeOtherTime)), ZENLELIX.FileOps.cEnumObfuscationAttribute("OtherTime")> OtherTime = 68
  ''' <summary>
  ''' The mass and weight block runs 72 to 87 but is not ordered by kind. Weight/Length is 87, far
  ''' from Weight/Area at 77, because members were numbered apart from their meaning.
  ''' </summary>
  <System.ComponentModel.Description("Mass"), cEnumClassType(GetType(DisplayUnitTypes.cUnitTypeMass)), ZENLELIX.FileOps.cEnumObfuscationAttribute("Mass")> Mass = 72
  <System.ComponentModel.Description("Mass/Length"), cEnumClassType(GetType(DisplayUnitTypes.cUnitTypeMassOverL)), ZENLELIX.FileOps.cEnumObfuscationAttribute("MassOverL")> MassOverL = 73
  <System.ComponentModel.Description("Mass/Area"), cEnumClassType(GetType(DisplayUnitTypes.cUnitTypeMassOverL2)), ZENLELIX.FileOps.cEnumObfuscationAttribute("MassOverL2")> MassOverL2 = 74
  <System.ComponentModel.Description("Mass/Volume"), cEnumClassType(GetType(DisplayUnitTypes.cUnitTypeMassOverL3)), ZENLELIX.FileOps.cEnumObfuscationAttribute("MassOverL3")> MassOverL3 = 75
  <System.ComponentModel.Description("Weight"), cEnumClassType(GetType(DisplayUnitTypes.cUnitTypeWeight)), ZENLELIX.FileOps.cEnumObfuscationAttribute("Weight")> Weight = 76
  <System.ComponentModel.Description("Weight/Area"), cEnumClassType(GetType(DisplayUnitTypes.cUnitTypeWeightOverL2)), ZENLELIX.FileOps.cEnumObfuscationAttribute("WeightOverL2")> WeightOverL2 = 77
  <System.ComponentModel.Description("Weight/Volume"), cEnumClassType(GetType(DisplayUnitTypes.cUnitTypeWeightOverL3)), ZENLELIX.FileOps.cEnumObfuscationAttribute("WeightOverL3")> WeightOverL3 = 78
  <System.ComponentModel.Description("Weight*Length2"), cEnumClassType(GetType(DisplayUnitTypes.cUnitTypeWeightTimesL2)), ZENLELIX.FileOps.cEnumObfuscationAttribute("WeightTimesL2")> WeightTimesL2 = 79
  <System.ComponentModel.Description("Rotational Inertia"), cEnumClassType(GetType(DisplayUnitTypes.cUnitTypeRotInert)), ZENLELIX.FileOps.cEnumObfuscationAttribute("RotInert")> RotInert = 80
  ''' <summary>
  ''' Length5 is 81, between RotInert (80) and ModParTrans (82). Enum.GetValues sorts by value, so
  ''' it lists Length5 there and not beside the other length powers.
  ''' </summary>
  <System.ComponentModel.Description("Length5"), cEnumClassType(GetType(DisplayUnitTypes.cUnitTypeLength5)), ZENLELIX.FileOps.cEnumObfuscationAttribute("Length5")> Length5 = 81
  <System.ComponentModel.Description("Modal Participation - Trans"), cEnumClassType(GetType(DisplayUnitTypes.cUnitTypeModParTrans)), ZENLELIX.FileOps.cEnumObfuscationAttribute("ModParTrans")> ModParTrans = 82
  <System.ComponentModel.Description("Modal Participation - Rot"), cEnumClassType(GetType(DisplayUnitTypes.cUnitTypeModParRot)), ZENLELIX.FileOps.cEnumObfuscationAttribute("ModParRot")> ModParRot = 83
  <System.ComponentModel.Description("Modal Stiffness"), cEnumClassType(GetType(DisplayUnitTypes.cUnitTypeModStiff)), ZENLELIX.FileOps.cEnumObfuscationAttribute("ModStiff")> ModStiff = 84
  <System.ComponentModel.Description("Modal Mass"), cEnumClassType(GetType(DisplayUnitTypes.cUnitTypeModMass)), ZENLELIX.FileOps.cEnumObfuscationAttribute("ModMass")> ModMass = 85
  <System.ComponentModel.Description("Participation Mass Ratios"), cEnumClassType(GetType(DisplayUnitTypes.cUnitTypeParMassRatio)), ZENLELIX.FileOps.cEnumObfuscationAttribute("ParMassRatio")> ParMassRatio = 86
  ''' <summary>
  ''' WeightOverL is 87, the last value of the 72 to 87 block, with its label "Weight/Length".
  ''' </summary>
  <System.ComponentModel.Description("Weight/Length"), cEnumClassType(GetType(DisplayUnitTypes.cUnitTypeWeightOverL)), ZENLELIX.FileOps.cEnumObfuscationAttribute("WeightOverL")> WeightOverL = 87
  ''' <summary>
  ''' The damping block runs 92 to 99, covering effective, nonlinear and coupled damping, then
  ''' DampRatio at 99.
  ''' </summary>
  <System.ComponentModel.Description("Eff Damping - Trans"), cEnumClassType(GetType(DisplayUnitTypes.cUnitTypeDampEffTrans)), ZENLELIX.FileOps.cEnumObfuscationAttribute("DampEffTrans")> DampEffTrans = 92
  <System.ComponentModel.Description("Eff Damping - Rot"), cEnumClassType(GetType(DisplayUnitTypes.cUnitTypeDampEffRot)), ZENLELIX.FileOps.cEnumObfuscationAttribute("DampEffRot")> DampEffRot = 93
  <System.ComponentModel.Description("Eff Damping - Coupled"), cEnumClassType(GetType(DisplayUnitTypes.cUnitTypeDampTransRot)), ZENLELIX.FileOps.cEnumObfuscationAttribute("DampTransRot")> DampTransRot = 94
  <System.ComponentModel.Description("NL Damping - Trans"), cEnumClassType(GetType(DisplayUnitTypes.cUnitTypeDampNLTrans)), ZENLELIX.FileOps.cEnumObfuscationAttribute("DampNLTrans")> DampNLTrans = 95
  <System.ComponentModel.Description("NL Damping - Rot"), cEnumClassType(GetType(DisplayUnitTypes.cUnitTypeDampNLRot)), ZENLELIX.FileOps.cEnumObfuscationAttribute("DampNLRot")> DampNLRot = 96
  <System.ComponentModel.Description("Eff Damping - Trans/Length"), cEnumClassType(GetType(DisplayUnitTypes.cUnitTypeDampEffTransOverL)), ZENLELIX.FileOps.cEnumObfuscationAttribute("DampEffTransOverL")> DampEffTransOverL = 97
  <System.ComponentModel.Description("Eff Damping - Trans/Area"), cEnumClassType(GetType(DisplayUnitTypes.cUnitTypeDampEffTransOverL2)), ZENLELIX.FileOps.cEnumObfuscationAttribute("DampEffTransOverL2")> DampEffTransOverL2 = 98
  <System.ComponentModel.Description("Damping Ratio"), cEnumClassType(GetType(DisplayUnitTypes.cUnitTypeDampRatio)), ZENLELIX.FileOps.cEnumObfuscationAttribute("DampRatio")> DampRatio = 99
  ''' <summary>
  ''' The block from 102 to 109 mixes inverse lengths, price, energy, thermal and ratio kinds.
  ''' OneOverLength and OneOverLength2 start it.
  ''' </summary>
  <System.ComponentModel.Description("1/Length"), cEnumClassType(GetType(DisplayUnitTypes.cUnitTypeOneOverLength)), ZENLELIX.FileOps.cEnumObfuscationAttribute("OneOverLength")> OneOverLength = 102
  <System.ComponentModel.Description("1/Length2"), cEnumClassType(GetType(DisplayUnitTypes.cUnitTypeOneOverLength2)), ZENLELIX.FileOps.cEnumObfuscationAttribute("OneOverLength2")> OneOverLength2 = 103
  <System.ComponentModel.Description("Price/Weight"), cEnumClassType(GetType(DisplayUnitTypes.cUnitTypePriceOverWeight)), ZENLELIX.FileOps.cEnumObfuscationAttribute("PriceOverWeight")> PriceOverWeight = 104
  <System.ComponentModel.Description("Energy"), cEnumClassType(GetType(DisplayUnitTypes.cUnitTypeEnergy)), ZENLELIX.FileOps.cEnumObfuscationAttribute("Energy")> Energy = 105
  <System.ComponentModel.Description("Thermal Coefficient"), cEnumClassType(GetType(DisplayUnitTypes.cUnitTypeThermCoeff)), ZENLELIX.FileOps.cEnumObfuscationAttribute("ThermCoeff")> ThermCoeff = 106
  <System.ComponentModel.Description("Slider Rate"), cEnumClassType(GetType(DisplayUnitTypes.cUnitTypeSliderRate)), ZENLELIX.FileOps.cEnumObfuscationAttribute("SliderRate")> SliderRate = 107
  <System.ComponentModel.Description("Demand Capacity Ratio"), cEnumClassType(GetType(DisplayUnitTypes.cUnitTypeDemandCapacityRatio)), ZENLELIX.FileOps.cEnumObfuscationAttribute("DemandCapacityRatio")> DemandCapacityRatio = 108
  <System.ComponentModel.Description("Reinforcement Ratio"), cEnumClassType(GetType(DisplayUnitTypes.cUnitTypeReinforcementRatio)), ZENLELIX.FileOps.cEnumObfuscationAttribute("ReinforcementRatio")> ReinforcementRatio = 109
  ''' <summary>
  ''' The power block runs 112 to 124. Temp4 in names and labels marks temperature to the fourth
  ''' power, as in PowerOverTemp4 (114).
  ''' </summary>
  <System.ComponentModel.Description("Power"), cEnumClassType(GetType(DisplayUnitTypes.cUnitTypePower)), ZENLELIX.FileOps.cEnumObfuscationAttribute("Power")> Power = 112
  <System.ComponentModel.Description("Power/Temp"), cEnumClassType(GetType(DisplayUnitTypes.cUnitTypePowerOverTemp)), ZENLELIX.FileOps.cEnumObfuscationAttribute("PowerOverTemp")> PowerOverTemp = 113
  <System.ComponentModel.Description("Power/Temp4"), cEnumClassType(GetType(DisplayUnitTypes.cUnitTypePowerOverTemp4)), ZENLELIX.FileOps.cEnumObfuscationAttribute("PowerOverTemp4")> PowerOverTemp4 = 114
  <System.ComponentModel.Description("Power/Length"), cEnumClassType(GetType(DisplayUnitTypes.cUnitTypePowerOverL)), ZENLELIX.FileOps.cEnumObfuscationAttribute("PowerOverL")> PowerOverL = 115
  <System.ComponentModel.Description("Power/Area"), cEnumClassType(GetType(DisplayUnitTypes.cUnitTypePowerOverL2)), ZENLELIX.FileOps.cEnumObfuscationAttribute("PowerOverL2")> PowerOverL2 = 116
  <System.ComponentModel.Description("Power/Volume"), cEnumClassType(GetType(DisplayUnitTypes.cUnitTypePowerOverL3)), ZENLELIX.FileOps.cEnumObfuscationAttribute("PowerOverL3")> PowerOverL3 = 117
  <System.ComponentModel.Description("Power/(Temp*Length)"), cEnumClassType(GetType(DisplayUnitTypes.cUnitTypePowerOverTempL)), ZENLELIX.FileOps.cEnumObfuscationAttribute("PowerOverTempL")> PowerOverTempL = 118
  <System.ComponentModel.Description("Power/(Temp4*Length)"), cEnumClassType(GetType(DisplayUnitTypes.cUnitTypePowerOverTemp4L)), ZENLELIX.FileOps.cEnumObfuscationAttribute("PowerOverTemp4L")> PowerOverTemp4L = 119
  <System.ComponentModel.Description("Power/(Temp*Length2)"), cEnumClassType(GetType(DisplayUnitTypes.cUnitTypePowerOverTempL2)), ZENLELIX.FileOps.cEnumObfuscationAttribute("PowerOverTempL2")> PowerOverTempL2 = 120
  <System.ComponentModel.Description("Power/(Temp4*Length2)"), cEnumClassType(GetType(DisplayUnitTypes.cUnitTypePowerOverTemp4L2)), ZENLELIX.FileOps.cEnumObfuscationAttribute("PowerOverTemp4L2")> PowerOverTemp4L2 = 121
  <System.ComponentModel.Description("Energy/Temp"), cEnumClassType(GetType(DisplayUnitTypes.cUnitTypeEnergyOverTemp)), ZENLELIX.FileOps.cEnumObfuscationAttribute("EnergyOverTemp")> EnergyOverTemp = 122
  <System.ComponentModel.Description("Energy/(Temp*Length3)"), cEnumClassType(GetType(DisplayUnitTypes.cUnitTypeEnergyOverTempL3)), ZENLELIX.FileOps.cEnumObfuscationAttribute("EnergyOverTempL3")> EnergyOverTempL3 = 123
  <System.ComponentModel.Description("Temp/Sec"), cEnumClassType(GetType(DisplayUnitTypes.cUnitTypeTempOverTime)), ZENLELIX.FileOps.cEnumObfuscationAttribute("TempOverTime")> TempOverTime = 124
  ''' <summary>
  ''' FrequencyRadPerSec is 132, kept apart from Frequency at 63, so the two frequency forms have
  ''' separate classes.
  ''' </summary>
  <System.ComponentModel.Description("Radians/Sec"), cEnumClassType(GetType(DisplayUnitTypes.cUnitTypeFrequencyRadPerSec)), ZENLELIX.FileOps.cEnumObfuscationAttribute("FrequencyRadPerSec")> FrequencyRadPerSec = 132
  <System.ComponentModel.Description("Eigenvalue"), cEnumClassType(GetType(DisplayUnitTypes.cUnitTypeEigenValue)), ZENLELIX.FileOps.cEnumObfuscationAttribute("EigenValue")> EigenValue = 133
  ''' <summary>
  ''' kM is spelled four ways: member kM, label "km", FileOps string "kM" and class cUnitTypeKm. A
  ''' class name built by prefixing cUnitType to the member name would not match the declared type's
  ''' casing.
  ''' </summary>
  <System.ComponentModel.Description("km"), cEnumClassType(GetType(DisplayUnitTypes.cUnitTypeKm)), ZENLELIX.FileOps.cEnumObfuscationAttribute("kM")> kM = 134
  <System.ComponentModel.Description("mph"), cEnumClassType(GetType(DisplayUnitTypes.cUnitTypeMph)), ZENLELIX.FileOps.cEnumObfuscationAttribute("mph")> mph = 135
  ''' <summary>
  ''' kpa likewise differs by case from its label "kPa" and its class cUnitTypeKpa. Lookups by label
  ''' and by name need separate case handling.
  ''' </summary>
  <System.ComponentModel.Description("kPa"), cEnumClassType(GetType(DisplayUnitTypes.cUnitTypeKpa)), ZENLELIX.FileOps.cEnumObfuscationAttribute("kpa")> kpa = 136
  <System.ComponentModel.Description("mps"), cEnumClassType(GetType(DisplayUnitTypes.cUnitTypeMps)), ZENLELIX.FileOps.cEnumObfuscationAttribute("mps")> mps = 137
  ''' <summary>
  ''' The member name is rpm and the FileOps string is "rpm", but the label is "RPM".
  ''' </summary>
  <System.ComponentModel.Description("RPM"), cEnumClassType(GetType(DisplayUnitTypes.cUnitTypeRpm)), ZENLELIX.FileOps.cEnumObfuscationAttribute("rpm")> rpm = 138
  ''' <summary>
  ''' Text is 140, and the text and unitless members are spaced unevenly at 140, 145, 146 and 148.
  ''' The numbers 141 to 144, 147 and 149 have no member.
  ''' </summary>
  <System.ComponentModel.Description("Text Regular"), cEnumClassType(GetType(DisplayUnitTypes.cUnitTypeText)), ZENLELIX.FileOps.cEnumObfuscationAttribute("Text")> Text = 140
  <System.ComponentModel.Description("Text Yes/No"), cEnumClassType(GetType(DisplayUnitTypes.cUnitTypeTextYesNo)), ZENLELIX.FileOps.cEnumObfuscationAttribute("TextYesNo")> TextYesNo = 145
  ''' <summary>
  ''' UnitlessInteger (146) and UnitlessDouble (148) are separate members, so integer and floating
  ''' values without units map to different classes.
  ''' </summary>
  <System.ComponentModel.Description("Unitless Integer"), cEnumClassType(GetType(DisplayUnitTypes.cUnitTypeUnitlessInteger)), ZENLELIX.FileOps.cEnumObfuscationAttribute("UnitlessInteger")> UnitlessInteger = 146
  <System.ComponentModel.Description("Unitless Double"), cEnumClassType(GetType(DisplayUnitTypes.cUnitTypeUnitlessDouble)), ZENLELIX.FileOps.cEnumObfuscationAttribute("UnitlessDouble")> UnitlessDouble = 148
  ''' <summary>
  ''' UnitlessPercent is 150 and starts the final run, 150 to 158, which has no gaps.
  ''' </summary>
  <System.ComponentModel.Description("Unitless Percent"), cEnumClassType(GetType(DisplayUnitTypes.cUnitTypeUnitlessPercent)), ZENLELIX.FileOps.cEnumObfuscationAttribute("UnitlessPercent")> UnitlessPercent = 150
  <System.ComponentModel.Description("1/sec"), cEnumClassType(GetType(DisplayUnitTypes.cUnitTypeUnitlessOneOverSec)), ZENLELIX.FileOps.cEnumObfuscationAttribute("UnitlessOneOverSec")> UnitlessOneOverSec = 151
  <System.ComponentModel.Description("1/sec2"), cEnumClassType(GetType(DisplayUnitTypes.cUnitTypeUnitlessOneOverSec2)), ZENLELIX.FileOps.cEnumObfuscationAttribute("UnitlessOneOverSec2")> UnitlessOneOverSec2 = 152
  <System.ComponentModel.Description("psf"), cEnumClassType(GetType(DisplayUnitTypes.cUnitTypePsf)), ZENLELIX.FileOps.cEnumObfuscationAttribute("psf")> psf = 153
  ''' <summary>
  ''' ft here is 154 and m below is 157. These share names with eLength.ft (2) and eLength.m (6) but
  ''' share no values. An unqualified ft or m must be read by its enum type.
  ''' </summary>
  <System.ComponentModel.Description("ft"), cEnumClassType(GetType(DisplayUnitTypes.cUnitTypeFt)), ZENLELIX.FileOps.cEnumObfuscationAttribute("ft")> ft = 154
  <System.ComponentModel.Description("Pa"), cEnumClassType(GetType(DisplayUnitTypes.cUnitTypePa)), ZENLELIX.FileOps.cEnumObfuscationAttribute("Pa")> Pa = 155
  ''' <summary>
  ''' The member name is kgOverMeter3 while the label is "kg/m3"; its class is
  ''' cUnitTypeKgOverMeter3, with a capital K.
  ''' </summary>
  <System.ComponentModel.Description("kg/m3"), cEnumClassType(GetType(DisplayUnitTypes.cUnitTypeKgOverMeter3)), ZENLELIX.FileOps.cEnumObfuscationAttribute("kgOverMeter3")> kgOverMeter3 = 156
  <System.ComponentModel.Description("m"), cEnumClassType(GetType(DisplayUnitTypes.cUnitTypeM)), ZENLELIX.FileOps.cEnumObfuscationAttribute("m")> m = 157
  ''' <summary>
  ''' ConvergenceTol is 158, the highest value in the enum. Enum.GetValues lists it last, and an
  ''' array indexed directly by value would need 159 slots.
  ''' </summary>
  <System.ComponentModel.Description("Convergence Tolerance"), cEnumClassType(GetType(DisplayUnitTypes.cUnitTypeConvergenceTol)), ZENLELIX.FileOps.cEnumObfuscationAttribute("ConvergenceTol")> ConvergenceTol = 158
End Enum
