Imports System.Math
Imports AlleRio47.CCModDefinitions
Namespace VelteRio
Partial Public Class UConv
    ''' <summary>
    ''' Copies these current unit IDs into their defaults, so a later recalc with code 87 restores
    ''' these choices.
    ''' </summary>
    Private Sub SaveCurrentUnitsAsDefaults()
        intDefaultVapLoadUnitID = intCurrentVapLoadUnitID
        intDefaultLiqVolRateUnitID = intCurrentLiqVolRateUnitID
        intDefaultMassRatePerAreaUnitID = intCurrentMassRatePerAreaUnitID
        intDefaultVelocityUnitID = intCurrentVelocityUnitID
        intDefaultCFactorUnitID = intCurrentCFactorUnitID
        intDefaultFFactorUnitID = intCurrentFFactorUnitID
        intDefaultSmallDimUnitID = intCurrentSmallDimUnitID
        intDefaultWeightUnitID = intCurrentWeightUnitID
        intDefaultEnthalpyUnitID = intCurrentEnthalpyUnitID
        intDefaultHeatRateUnitID = intCurrentHeatRateUnitID
        intDefaultLiqLoadUnitID = intCurrentLiqLoadUnitID
        intDefaultLiqDensityUnitID = intCurrentLiqDensityUnitID
        intDefaultVapVolRateUnitID = intCurrentVapVolRateUnitID
        intDefaultTotalVolRateUnitID = intCurrentTotalVolRateUnitID
        intDefaultHeightUnitID = intCurrentHeightUnitID
        intDefaultLengthUnitID = intCurrentLengthUnitID
        intDefaultTwrDiaUnitID = intCurrentTwrDiaUnitID
        intDefaultAreaUnitID = intCurrentAreaUnitID
        intDefaultPressureUnitID = intCurrentPressureUnitID
        intDefaultPDropIntUnitID = intCurrentPDropIntUnitID
        intDefaultPDropTrayUnitID = intCurrentPDropTrayUnitID
        intDefaultPDropAbsUnitID = intCurrentPDropAbsUnitID
        intDefaultMassRateUnitID = intCurrentMassRateUnitID
        intDefaultVapDensityUnitID = intCurrentVapDensityUnitID
        intDefaultHeadUnitID = intCurrentHeadUnitID
        intDefaultPDropPackUnitID = intCurrentPDropPackUnitID
        intDefaultVolumeUnitID = intCurrentVolumeUnitID
        intDefaultVapStdRateUnitID = intCurrentVapStdRateUnitID
        intDefaultTemperatureUnitID = intCurrentTemperatureUnitID
        intDefaultWeirLoadUnitID = intCurrentWeirLoadUnitID
        intDefaultCurrencyUnitID = intCurrentCurrencyUnitID
        intDefaultPDropIntPerLgtUnitID = intCurrentPDropIntPerLgtUnitID
    End Sub
    ''' <summary>
    ''' Overwrites the current unit IDs from the unit code and equipment type. strEqType is compared
    ''' with fixed names such as "Volume" and "Packings"; any other text takes the general branches.
    ''' </summary>
    Public Sub UpdateUnitsForCase(ByVal intUnitCode As Short, ByVal strEqType As String)
        '       This procedure sets consistent system of units upon recalc, so the user
        '       doesn't need to do an Update Units at every case
        Dim tempUnitID As Short
        ' There is no Case Else, so a code outside 70 to 87 leaves every current unit ID
        ' unchanged.
        Select Case intUnitCode
            'intUnitCode is passed in from MR_Module.  It is set by Update Units
            Case 70 To 86
                ' Only code 81 selects the base ID of key 1; every other code from 70 to 86 selects
                ' that of key 66, so this range yields just two unit sets. The IDs below are list
                ' positions looked up by the same keys that ResolveUnitCode uses.
                If intUnitCode = 81 Then
                    tempUnitID = CShort(ConstantLookup.LookupValue(1))
                Else
                    tempUnitID = CShort(ConstantLookup.LookupValue(66))
                End If
                intCurrentMassRateUnitID = tempUnitID
                intCurrentVapDensityUnitID = tempUnitID
                intCurrentLiqDensityUnitID = tempUnitID
                intCurrentVapVolRateUnitID = tempUnitID
                ' The offset of key 36 picks a second ID for these quantities.
                intCurrentTotalVolRateUnitID = tempUnitID + CShort(ConstantLookup.LookupValue(36))
                intCurrentVapStdRateUnitID = tempUnitID
                ' Vapor load does not follow the base ID: key 1 maps to key 71 and key 66 to key 2.
                If intUnitCode = 81 Then
                    intCurrentVapLoadUnitID = CShort(ConstantLookup.LookupValue(71))
                Else
                    intCurrentVapLoadUnitID = CShort(ConstantLookup.LookupValue(2))
                End If
                intCurrentLiqVolRateUnitID = tempUnitID
                intCurrentLiqLoadUnitID = tempUnitID
                intCurrentMassRatePerAreaUnitID = tempUnitID
                intCurrentTemperatureUnitID = tempUnitID
                intCurrentPressureUnitID = tempUnitID
                intCurrentTwrDiaUnitID = tempUnitID + CShort(ConstantLookup.LookupValue(36))
                intCurrentAreaUnitID = tempUnitID
                ' Volume equipment keeps the base ID while other equipment takes the offset ID, which
                ' matches the defaults branch below.
                If strEqType = "Volume" Then
                    intCurrentVolumeUnitID = tempUnitID
                Else
                    intCurrentVolumeUnitID = tempUnitID + CShort(ConstantLookup.LookupValue(36))
                End If
                intCurrentHeightUnitID = tempUnitID + CShort(ConstantLookup.LookupValue(36))
                intCurrentLengthUnitID = tempUnitID + CShort(ConstantLookup.LookupValue(36))
                intCurrentSmallDimUnitID = tempUnitID + CShort(ConstantLookup.LookupValue(36))
                ' Disengagement takes the offset velocity ID, the same shift the defaults branch
                ' applies to low velocity IDs.
                If strEqType = "Disengagement" Then
                    intCurrentVelocityUnitID = tempUnitID + CShort(ConstantLookup.LookupValue(36))
                Else
                    intCurrentVelocityUnitID = tempUnitID
                End If
                intCurrentCFactorUnitID = tempUnitID
                intCurrentFFactorUnitID = tempUnitID
                intCurrentPDropTrayUnitID = tempUnitID 'outputs
                ' Absolute pressure drop depends on the equipment: these five types get key 2 or
                ' 66, Packings gets 36 or 66, and any other type gets 1 under both systems.
                If strEqType = "Valve Tray" Or strEqType = "Bubble Cap" Or strEqType = "Sieve Tray" Or strEqType = "Volume" Or strEqType = "Disengagement" Then
                    If intUnitCode = 81 Then
                        intCurrentPDropAbsUnitID = CShort(ConstantLookup.LookupValue(2))
                    Else
                        intCurrentPDropAbsUnitID = CShort(ConstantLookup.LookupValue(66))
                    End If
                Else
                    If strEqType = "Packings" Then
                        If intUnitCode = 81 Then
                            intCurrentPDropAbsUnitID = CShort(ConstantLookup.LookupValue(36))
                        Else
                            intCurrentPDropAbsUnitID = CShort(ConstantLookup.LookupValue(66))
                        End If
                    Else
                        intCurrentPDropAbsUnitID = CShort(ConstantLookup.LookupValue(1))
                    End If
                End If
                ' These IDs are not derived from the base ID; each system has its own fixed
                ' keys, e.g. head is key 2 for the first system and key 8 for the second.
                If intUnitCode = 81 Then
                    intCurrentPDropPackUnitID = CShort(ConstantLookup.LookupValue(2))
                    intCurrentHeatRateUnitID = CShort(ConstantLookup.LookupValue(36))
                    intCurrentPDropIntUnitID = CShort(ConstantLookup.LookupValue(36))
                    intCurrentPDropIntPerLgtUnitID = CShort(ConstantLookup.LookupValue(36))
                    intCurrentHeadUnitID = CShort(ConstantLookup.LookupValue(2))
                Else
                    intCurrentPDropPackUnitID = tempUnitID
                    intCurrentHeatRateUnitID = CShort(ConstantLookup.LookupValue(66))
                    intCurrentPDropIntUnitID = CShort(ConstantLookup.LookupValue(2))
                    intCurrentPDropIntPerLgtUnitID = CShort(ConstantLookup.LookupValue(66))
                    intCurrentHeadUnitID = CShort(ConstantLookup.LookupValue(8))
                End If
                intCurrentWeirLoadUnitID = tempUnitID
                intCurrentEnthalpyUnitID = tempUnitID
                intCurrentWeightUnitID = tempUnitID
                intCurrentCurrencyUnitID = tempUnitID
            ' Code 87 ignores the unit system and restores the saved default IDs, such as those
            ' SaveCurrentUnitsAsDefaults stores.
            Case 87
                'intCurrentUnitID = 87 corresponds to Default Units
                'Set to the default units for the particular equipment
                intCurrentMassRateUnitID = intDefaultMassRateUnitID
                intCurrentVapDensityUnitID = intDefaultVapDensityUnitID
                intCurrentLiqDensityUnitID = intDefaultLiqDensityUnitID
                intCurrentVapVolRateUnitID = intDefaultVapVolRateUnitID
                intCurrentTotalVolRateUnitID = intDefaultTotalVolRateUnitID
                intCurrentVapStdRateUnitID = intDefaultVapStdRateUnitID
                intCurrentVapLoadUnitID = intDefaultVapLoadUnitID
                intCurrentLiqVolRateUnitID = intDefaultLiqVolRateUnitID
                intCurrentLiqLoadUnitID = intDefaultLiqLoadUnitID
                intCurrentMassRatePerAreaUnitID = intDefaultMassRatePerAreaUnitID
                intCurrentTemperatureUnitID = intDefaultTemperatureUnitID
                intCurrentPressureUnitID = intDefaultPressureUnitID
                intCurrentTwrDiaUnitID = intDefaultTwrDiaUnitID
                intCurrentAreaUnitID = intDefaultAreaUnitID
                'Coded this way so Column Volume being liquid always at boot up
                If strEqType = "Volume" And intDefaultVolumeUnitID > CShort(ConstantLookup.LookupValue(66)) Then
                    intCurrentVolumeUnitID = intDefaultVolumeUnitID - CShort(ConstantLookup.LookupValue(36))
                Else
                    intCurrentVolumeUnitID = intDefaultVolumeUnitID
                End If
                intCurrentHeightUnitID = intDefaultHeightUnitID
                intCurrentLengthUnitID = intDefaultLengthUnitID
                intCurrentSmallDimUnitID = intDefaultSmallDimUnitID
                ' Only a saved velocity default below the offset of key 36 is raised by it;
                ' other defaults are used unchanged.
                If strEqType = "Disengagement" And intDefaultVelocityUnitID < CShort(ConstantLookup.LookupValue(36)) Then
                    intCurrentVelocityUnitID = intDefaultVelocityUnitID + CShort(ConstantLookup.LookupValue(36))
                Else
                    intCurrentVelocityUnitID = intDefaultVelocityUnitID
                End If
                intCurrentCFactorUnitID = intDefaultCFactorUnitID
                intCurrentFFactorUnitID = intDefaultFFactorUnitID
                intCurrentPDropTrayUnitID = intDefaultPDropTrayUnitID
                intCurrentPDropAbsUnitID = intDefaultPDropAbsUnitID
                intCurrentPDropIntUnitID = intDefaultPDropIntUnitID
                intCurrentPDropIntPerLgtUnitID = intDefaultPDropIntPerLgtUnitID
                intCurrentHeadUnitID = intDefaultHeadUnitID
                intCurrentPDropPackUnitID = intDefaultPDropPackUnitID
                intCurrentWeirLoadUnitID = intDefaultWeirLoadUnitID
                intCurrentEnthalpyUnitID = intDefaultEnthalpyUnitID
                intCurrentHeatRateUnitID = intDefaultHeatRateUnitID
                intCurrentWeightUnitID = intDefaultWeightUnitID
                intCurrentCurrencyUnitID = intDefaultCurrencyUnitID
        End Select
    End Sub
End Class
End Namespace
