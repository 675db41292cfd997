' Copies a tray zone's per-panel hydraulic results onto its downcomer result objects, then runs
' the downcomer calculation for each downcomer the tray layout has. Liquid rates are set first.
' Kittel and disc-and-donut trays scale panel rates by a weep term; other trays take panel rates
' directly and derive each downcomer's share of the tray's total liquid. A Select on intPasses
' decides which panels feed which downcomer. Some downcomers take one panel's values, while
' off-center and off-side downcomers merge a pair of panels: numbers are summed and divided, pass
' flags are ANDed, and both formatted values are joined into one text. The rates are then copied
' onto the class-level downcomer members passed to DcFMain.DcmCalc, which runs last.
Imports System.String
Imports System.Math
Imports KGTrayCalcPDrop47.PressureDrop
Imports KGTrayCalcFlood47.Flood
Imports KGTrayObjects
Imports Bootstrap

Namespace KGTrayCalcDesign
Partial Public Class TrDTray

    ''' <summary>
    ''' Reads the panels (PnlA–PnlF) and writes the downcomers (DcmSide, DcmCenter, DcmOffCenter,
    ''' DcmOffSide) of DnZ, so the panel results must already be final when this runs. Members
    ''' without a leading dot, such as DcmSide.TopNetAreaSqFt or DcmOffCenterToC, are the tray's own
    ''' objects, not the zone's.
    ''' </summary>
    Private Sub ApplyZoneResults(ByRef DnZ As TrDZone)
        ' A new calculator is created on each call and is used only for the DcmCalc calls at the
        ' end.
        Dim dcmCalculator As New KGTrayCalcDcm.DcFMain
        ' Holds the weep term that scales panel liquid for Kittel trays; disc-and-donut trays use
        ' table entry 0 instead.
        Dim BkgTruePnl As Double

        With DnZ
            '----Adding calculation on Kittel Tray and Disc and Donut Tray
            If isKittelTray Or isDiscAndDonutTray Then
                ' Kittel trays subtract the panel's weep value, and disc-and-donut trays subtract
                ' a fixed table value, before the panel liquid is passed to the downcomer.
                If isKittelTray Then
                    BkgTruePnl = .PnlA.pctWeepKittel
                Else
                    BkgTruePnl = ConstantTable.GetDouble(0)
                End If
                ' Scales the panel rate by (K − weep) / K, with K read from table entry 14. If the
                ' weep equals K, the downcomer rate is zero, and a weep above K makes it negative.
                ' The ratio below is then a table constant, not this rate divided by the tray
                ' rate.
                .DcmSide.LiqRateGPM = .PnlA.LiqRateWithoutMSDGPM * (ConstantTable.GetDouble(14) - BkgTruePnl) / ConstantTable.GetDouble(14)
                .DcmSide.rtLiqRate = ConstantTable.GetDouble(23)
                .DcmCenter.LiqRateGPM = .PnlB.LiqRateWithoutMSDGPM * (ConstantTable.GetDouble(14) - BkgTruePnl) / ConstantTable.GetDouble(14)
                .DcmCenter.rtLiqRate = ConstantTable.GetDouble(23)
            Else
            ' Only DcmSide is set on this path, and DcmCenter is left for the pass-count cases
            ' below. Only the Kittel path sets DcmCenter before the Select.
            .DcmSide.LiqRateGPM = .PnlA.LiqRateWithoutMSDGPM
            ' Fraction of the tray's liquid that reaches this downcomer. For example, 300 gpm from
            ' PnlA on a 1200 gpm tray gives 0.25. These are Double divisions, so a zero tray rate
            ' yields infinity or NaN, not an exception.
            .DcmSide.rtLiqRate = .PnlA.LiqRateWithoutMSDGPM / _tray.LiqRateGPM
            End If
            ' The class-level CenterDowncomer takes the side rate here. Unlike the rates set after
            ' the Select, it is assigned before the pass-count cases run.
            CenterDowncomer.LiqRateGPM = .DcmSide.LiqRateGPM
            ' Velocity is the tray's volumetric rate times this downcomer's share, divided by the
            ' top net area. The area is in square feet, so dividing by the unit-converter factor
            ' converts it to square metres.
            .DcmSide.DcmVelocityM3HRM2 = ConstantTable.GetDouble(372) * _tray.LiqRateM3S * .DcmSide.rtLiqRate / DcmSide.TopNetAreaSqFt / _unitConverter.M2toFt2CFac
            ' Panel liquid loading uses the whole tray rate over each panel's gross active area,
            ' with no downcomer share applied.
            .PnlA.LiqLoadAAM3HrM2 = ConstantTable.GetDouble(372) * _tray.LiqRateM3S / PanelA.GrossActiveAreaM2
            .PnlB.LiqLoadAAM3HrM2 = ConstantTable.GetDouble(372) * _tray.LiqRateM3S / PanelB.GrossActiveAreaM2
            ' The side downcomer's SF choke value comes from PnlA here. Some later cases overwrite
            ' the downcomer values with other panels' results.
            .DcmSide.PctDCChokeFloodNewSF = .PnlA.PctDCChokeFloodSFNew
            ' The case labels count from intPasses minus table integer 1. Each case fixes which
            ' panel's backup and flood results belong to which downcomer.
            Select Case intPasses - ConstantTable.GetInteger(1)
                Case 0
                    ' Backup ratio is the panel's final backup over the downcomer's net length
                    ' below plus weir, times table entry 14. The same value is written back to the
                    ' panel so both objects report it.
                    .DcmSide.pctBackup = .PnlA.BackupInFinal / DcmSide.DcmNetLgtBelowPlusWeirIn * ConstantTable.GetDouble(14)
                    .PnlA.pctBackup = .DcmSide.pctBackup
                    ' Runs after pctBackup is assigned to both the panel and the downcomer.
                    UpdateDowncomerFromPanel(.PnlA, .DcmSide)
                Case 1
                    '----Adding calculation on Kittel Tray and Disc and Donut Tray
                    If isKittelTray Or isDiscAndDonutTray Then
                        If isKittelTray Then
                            BkgTruePnl = .PnlB.pctWeepKittel
                        Else
                            BkgTruePnl = ConstantTable.GetDouble(0)
                        End If
                        .DcmCenter.LiqRateGPM = .PnlB.LiqRateWithoutMSDGPM * (ConstantTable.GetDouble(14) - BkgTruePnl) / ConstantTable.GetDouble(14)
                        .DcmCenter.rtLiqRate = ConstantTable.GetDouble(23)
                    Else
                    ' Center downcomer liquid is PnlB's rate times table entry 3. Its ratio to the
                    ' tray rate then feeds the velocity on the next lines.
                    .DcmCenter.LiqRateGPM = ConstantTable.GetDouble(3) * .PnlB.LiqRateWithoutMSDGPM
                    .DcmCenter.rtLiqRate = .DcmCenter.LiqRateGPM / _tray.LiqRateGPM
                    End If
                    .DcmCenter.DcmVelocityM3HRM2 = ConstantTable.GetDouble(372) * _tray.LiqRateM3S * .DcmCenter.rtLiqRate / DcmCenter.TopNetAreaSqFt / _unitConverter.M2toFt2CFac
                    ' In this case PnlB, not PnlA, backs up into the side downcomer, while PnlA
                    ' pairs with the center downcomer below.
                    .DcmSide.pctBackup = .PnlB.BackupInFinal / DcmSide.DcmNetLgtBelowPlusWeirIn * ConstantTable.GetDouble(14)
                    .PnlB.pctBackup = .DcmSide.pctBackup
                    .DcmCenter.pctBackup = .PnlA.BackupInFinal / DcmCenter.DcmNetLgtBelowPlusWeirIn * ConstantTable.GetDouble(14)
                    .PnlA.pctBackup = .DcmCenter.pctBackup
                    UpdateDowncomerFromPanel(.PnlA, .DcmCenter)
                    UpdateDowncomerFromPanel(.PnlB, .DcmSide)
                    .DcmCenter.PctDCChokeFloodNewSF = .PnlB.PctDCChokeFloodSFNew
                Case 2, 3
                    ' The off-center downcomer is shared by PnlA and PnlB. Each numeric result is
                    ' their sum divided by table entry 3, and each OK flag is true only if both
                    ' panels' flags are true.
                    .DcmOffCenter.BackupInFinal = (.PnlA.BackupInFinal + .PnlB.BackupInFinal) / ConstantTable.GetDouble(3)
                    ' Both panels' final backups are formatted with the same looked-up pattern and
                    ' joined by a second looked-up string, so the display shows both values rather
                    ' than the merged number.
                    .DcmOffCenter.strBackupFinalX = Format(.PnlA.BackupFinal, ResourceLoader.LookupString(10233)) & ResourceLoader.LookupString(10119) & Format(.PnlB.BackupFinal, ResourceLoader.LookupString(10233))
                    .DcmOffCenter.isFinalBackupOK = .PnlA.isFinalBackupOK And .PnlB.isFinalBackupOK
                    .DcmOffCenter.BackupInTR101 = (.PnlA.BackupInTR101 + .PnlB.BackupInTR101) / ConstantTable.GetDouble(3)
                    .DcmOffCenter.BackupInTR123 = (.PnlA.BackupInTR123 + .PnlB.BackupInTR123) / ConstantTable.GetDouble(3)
                    .DcmOffCenter.BackupBU4900In = (.PnlA.BackupBU4900In + .PnlB.BackupBU4900In) / ConstantTable.GetDouble(3)
                    ' The outer panel PnlC feeds the side downcomer alone.
                    .DcmSide.pctBackup = .PnlC.BackupInFinal / DcmSide.DcmNetLgtBelowPlusWeirIn * ConstantTable.GetDouble(14)
                    .PnlC.pctBackup = .DcmSide.pctBackup
                    ' The merged backup is measured against the tray-level DcmOffCenterToC length.
                    ' The resulting ratio is copied to both contributing panels.
                    .DcmOffCenter.pctBackup = .DcmOffCenter.BackupInFinal / DcmOffCenterToC.DcmNetLgtBelowPlusWeirIn * ConstantTable.GetDouble(14)
                    .PnlA.pctBackup = .DcmOffCenter.pctBackup
                    .PnlB.pctBackup = .DcmOffCenter.pctBackup
                    ' The SF choke flood, froth and aerated flood results below follow the same
                    ' sum-and-divide and AND rules as the backup values above.
                    .DcmOffCenter.pctDcmChokeFloodSF = (.PnlA.pctDcmChokeFloodSF + .PnlB.pctDcmChokeFloodSF) / ConstantTable.GetDouble(3)
                    .DcmOffCenter.isDcmChokeFloodSFOK = .PnlA.isSFDcmFloodOK And .PnlB.isSFDcmFloodOK
                    .DcmOffCenter.AvgFrothDensFinal = (.PnlA.AvgFrothDensFinal + .PnlB.AvgFrothDensFinal) / ConstantTable.GetDouble(3)
                    .DcmOffCenter.BtmFrothDensFinal = (.PnlA.BtmFrothDensFinal + .PnlB.BtmFrothDensFinal) / ConstantTable.GetDouble(3)
                    .DcmOffCenter.TotalFrothHtInFinalX = (.PnlA.TotalFrothHtInFinal + .PnlB.TotalFrothHtInFinal) / ConstantTable.GetDouble(3)
                    .DcmOffCenter.strTotalFrothHtX = Format(.PnlA.TotalFrothHtFinal, ResourceLoader.LookupString(10233)) & ResourceLoader.LookupString(10119) & Format(.PnlB.TotalFrothHtFinal, ResourceLoader.LookupString(10233))
                    .DcmOffCenter.pctDcmChokeFloodTR123 = (.PnlA.pctDcmChokeFloodTR123 + .PnlB.pctDcmChokeFloodTR123) / ConstantTable.GetDouble(3)
                    .DcmOffCenter.isChokeFloodTR123OK = .PnlA.isTR123DcmFloodOK And .PnlB.isTR123DcmFloodOK
                    .DcmOffCenter.pctDcmAerFloodTR123 = (.PnlA.pctDcmAerFloodTR123 + .PnlB.pctDcmAerFloodTR123) / ConstantTable.GetDouble(3)
                    .DcmOffCenter.isDcmAerFloodTR123OK = .PnlA.isDcmAerFloodTR123OK And .PnlB.isDcmAerFloodTR123OK
                    .DcmOffCenter.pctDcmAerFloodSF = (.PnlA.pctDcmAerFloodSF + .PnlB.pctDcmAerFloodSF) / ConstantTable.GetDouble(3)
                    .DcmOffCenter.isDcmAerFloodSFOK = .PnlA.isDcmAerFloodSFOK And .PnlB.isDcmAerFloodSFOK
                    .DcmOffCenter.isFinalResultSFTROK = .PnlA.isFinalResultSFTROK And .PnlB.isFinalResultSFTROK
                    .DcmOffCenter.pctBackupNorPro = (.PnlA.pctBackupNorPro + .PnlB.pctBackupNorPro) / ConstantTable.GetDouble(3)
                    UpdateDowncomerFromPanel(.PnlC, .DcmSide)
                    ' Only when intPasses equals table integer 4 does PnlD exist for a center
                    ' downcomer. Otherwise the off-center rate pairs PnlC with PnlB.
                    If intPasses = ConstantTable.GetInteger(4) Then
                        .DcmCenter.LiqRateGPM = ConstantTable.GetDouble(3) * .PnlB.LiqRateWithoutMSDGPM
                        .DcmCenter.rtLiqRate = .DcmCenter.LiqRateGPM / _tray.LiqRateGPM
                        .DcmCenter.DcmVelocityM3HRM2 = ConstantTable.GetDouble(372) * _tray.LiqRateM3S * .DcmCenter.rtLiqRate / DcmCenter.TopNetAreaSqFt / _unitConverter.M2toFt2CFac
                        .DcmCenter.pctBackup = .PnlD.BackupInFinal / DcmCenter.DcmNetLgtBelowPlusWeirIn * ConstantTable.GetDouble(14)
                        .PnlD.pctBackup = .DcmCenter.pctBackup
                        UpdateDowncomerFromPanel(.PnlD, .DcmCenter)
                        ' The off-center liquid is the plain sum of the two feeding panels, with
                        ' no constant applied. For example, 150 + 150 gpm gives 300 gpm, which is
                        ' 0.25 of a 1200 gpm tray.
                        .DcmOffCenter.LiqRateGPM = .PnlC.LiqRateWithoutMSDGPM + .PnlD.LiqRateWithoutMSDGPM
                        .DcmCenter.PctDCChokeFloodNewSF = .PnlB.PctDCChokeFloodSFNew
                        .DcmOffCenter.PctDCChokeFloodNewSF = (.PnlC.PctDCChokeFloodSFNew + .PnlD.PctDCChokeFloodSFNew) / ConstantTable.GetDouble(3)
                    Else
                        .DcmOffCenter.LiqRateGPM = .PnlC.LiqRateWithoutMSDGPM + .PnlB.LiqRateWithoutMSDGPM
                        .DcmOffCenter.PctDCChokeFloodNewSF = (.PnlB.PctDCChokeFloodSFNew + .PnlC.PctDCChokeFloodSFNew) / ConstantTable.GetDouble(3)

                    End If
                    ' This comes after the If so that the ratio and velocity use whichever
                    ' off-center rate the branch chose.
                    .DcmOffCenter.rtLiqRate = .DcmOffCenter.LiqRateGPM / _tray.LiqRateGPM
                    .DcmOffCenter.DcmVelocityM3HRM2 = ConstantTable.GetDouble(372) * _tray.LiqRateM3S * .DcmOffCenter.rtLiqRate / DcmOffCenterToC.TopNetAreaSqFt / _unitConverter.M2toFt2CFac
                    ' The insert height is taken from PnlA only; PnlB's value is not used.
                    .DcmOffCenter.NyeInsertHtIn = .PnlA.NyeInsertHtIn
                Case 5
                    ' In this case the center downcomer is fed by PnlF, and its rate and ratio are
                    ' set before the backup merges. The velocity is computed further down.
                    .DcmCenter.LiqRateGPM = ConstantTable.GetDouble(3) * .PnlF.LiqRateWithoutMSDGPM
                    .DcmCenter.rtLiqRate = .DcmCenter.LiqRateGPM / _tray.LiqRateGPM
                    ' Two merged downcomers exist here. Off-side combines PnlA and PnlB, and
                    ' off-center combines PnlE and PnlF, each using the same sum-and-divide and
                    ' AND rules.
                    .DcmOffSide.BackupInFinal = (.PnlA.BackupInFinal + .PnlB.BackupInFinal) / ConstantTable.GetDouble(3)
                    .DcmOffSide.strBackupFinalX = Format(.PnlA.BackupFinal, ResourceLoader.LookupString(10233)) & ResourceLoader.LookupString(10119) & Format(.PnlB.BackupFinal, ResourceLoader.LookupString(10233))
                    .DcmOffSide.isFinalBackupOK = .PnlA.isFinalBackupOK And .PnlB.isFinalBackupOK
                    .DcmOffSide.BackupInTR101 = (.PnlA.BackupInTR101 + .PnlB.BackupInTR101) / ConstantTable.GetDouble(3)
                    .DcmOffSide.BackupInTR123 = (.PnlA.BackupInTR123 + .PnlB.BackupInTR123) / ConstantTable.GetDouble(3)
                    .DcmOffSide.BackupBU4900In = (.PnlA.BackupBU4900In + .PnlB.BackupBU4900In) / ConstantTable.GetDouble(3)

                    ' Off-center now draws on PnlE and PnlF, unlike the pass count above where it
                    ' used PnlA and PnlB.
                    .DcmOffCenter.BackupInFinal = (.PnlE.BackupInFinal + .PnlF.BackupInFinal) / ConstantTable.GetDouble(3)
                    .DcmOffCenter.strBackupFinalX = Format(.PnlE.BackupFinal, ResourceLoader.LookupString(10233)) & ResourceLoader.LookupString(10119) & Format(.PnlF.BackupFinal, ResourceLoader.LookupString(10233))
                    .DcmOffCenter.isFinalBackupOK = .PnlE.isFinalBackupOK And .PnlF.isFinalBackupOK
                    .DcmOffCenter.BackupInTR101 = (.PnlE.BackupInTR101 + .PnlF.BackupInTR101) / ConstantTable.GetDouble(3)
                    .DcmOffCenter.BackupInTR123 = (.PnlE.BackupInTR123 + .PnlF.BackupInTR123) / ConstantTable.GetDouble(3)
                    .DcmOffCenter.BackupBU4900In = (.PnlE.BackupBU4900In + .PnlF.BackupBU4900In) / ConstantTable.GetDouble(3)

                    ' PnlD, not PnlC, backs up into the side downcomer for this pass count.
                    .DcmSide.pctBackup = .PnlD.BackupInFinal / DcmSide.DcmNetLgtBelowPlusWeirIn * ConstantTable.GetDouble(14)
                    .PnlD.pctBackup = .DcmSide.pctBackup
                    ' The off-side ratio uses the tray-level DcmOffSideToC length and is copied to
                    ' both PnlA and PnlB.
                    .DcmOffSide.pctBackup = .DcmOffSide.BackupInFinal / DcmOffSideToC.DcmNetLgtBelowPlusWeirIn * ConstantTable.GetDouble(14)
                    .PnlA.pctBackup = .DcmOffSide.pctBackup
                    .PnlB.pctBackup = .DcmOffSide.pctBackup
                    .DcmOffCenter.pctBackup = .DcmOffCenter.BackupInFinal / DcmOffCenterToC.DcmNetLgtBelowPlusWeirIn * ConstantTable.GetDouble(14)
                    .PnlE.pctBackup = .DcmOffCenter.pctBackup
                    .PnlF.pctBackup = .DcmOffCenter.pctBackup

                    .DcmOffSide.pctDcmChokeFloodSF = (.PnlA.pctDcmChokeFloodSF + .PnlB.pctDcmChokeFloodSF) / ConstantTable.GetDouble(3)
                    .DcmOffSide.isDcmChokeFloodSFOK = .PnlA.isSFDcmFloodOK And .PnlB.isSFDcmFloodOK
                    .DcmOffSide.AvgFrothDensFinal = (.PnlA.AvgFrothDensFinal + .PnlB.AvgFrothDensFinal) / ConstantTable.GetDouble(3)
                    .DcmOffSide.BtmFrothDensFinal = (.PnlA.BtmFrothDensFinal + .PnlB.BtmFrothDensFinal) / ConstantTable.GetDouble(3)
                    .DcmOffSide.TotalFrothHtInFinalX = (.PnlA.TotalFrothHtInFinal + .PnlB.TotalFrothHtInFinal) / ConstantTable.GetDouble(3)
                    .DcmOffSide.strTotalFrothHtX = Format(.PnlA.TotalFrothHtFinal, ResourceLoader.LookupString(10233)) & ResourceLoader.LookupString(10119) & Format(.PnlB.TotalFrothHtFinal, ResourceLoader.LookupString(10233))
                    .DcmOffSide.pctDcmChokeFloodTR123 = (.PnlA.pctDcmChokeFloodTR123 + .PnlB.pctDcmChokeFloodTR123) / ConstantTable.GetDouble(3)
                    .DcmOffSide.isChokeFloodTR123OK = .PnlA.isTR123DcmFloodOK And .PnlB.isTR123DcmFloodOK
                    .DcmOffSide.pctDcmAerFloodTR123 = (.PnlA.pctDcmAerFloodTR123 + .PnlB.pctDcmAerFloodTR123) / ConstantTable.GetDouble(3)
                    .DcmOffSide.isDcmAerFloodTR123OK = .PnlA.isDcmAerFloodTR123OK And .PnlB.isDcmAerFloodTR123OK
                    .DcmOffSide.PctDCChokeFloodNewSF = (.PnlA.PctDCChokeFloodSFNew + .PnlB.PctDCChokeFloodSFNew) / ConstantTable.GetDouble(3)
                    .DcmOffSide.pctDcmAerFloodSF = (.PnlA.pctDcmAerFloodSF + .PnlB.pctDcmAerFloodSF) / ConstantTable.GetDouble(3)
                    .DcmOffSide.isDcmAerFloodSFOK = .PnlA.isDcmAerFloodSFOK And .PnlB.isDcmAerFloodSFOK
                    .DcmOffSide.isFinalResultSFTROK = .PnlA.isFinalResultSFTROK And .PnlB.isFinalResultSFTROK
                    .DcmOffSide.pctBackupNorPro = (.PnlA.pctBackupNorPro + .PnlB.pctBackupNorPro) / ConstantTable.GetDouble(3)

                    .DcmOffCenter.pctDcmChokeFloodSF = (.PnlE.pctDcmChokeFloodSF + .PnlF.pctDcmChokeFloodSF) / ConstantTable.GetDouble(3)
                    .DcmOffCenter.isDcmChokeFloodSFOK = .PnlE.isSFDcmFloodOK And .PnlF.isSFDcmFloodOK
                    .DcmOffCenter.AvgFrothDensFinal = (.PnlE.AvgFrothDensFinal + .PnlF.AvgFrothDensFinal) / ConstantTable.GetDouble(3)
                    .DcmOffCenter.BtmFrothDensFinal = (.PnlE.BtmFrothDensFinal + .PnlF.BtmFrothDensFinal) / ConstantTable.GetDouble(3)
                    .DcmOffCenter.TotalFrothHtInFinalX = (.PnlE.TotalFrothHtInFinal + .PnlF.TotalFrothHtInFinal) / ConstantTable.GetDouble(3)
                    .DcmOffCenter.strTotalFrothHtX = Format(.PnlE.TotalFrothHtFinal, ResourceLoader.LookupString(10233)) & ResourceLoader.LookupString(10119) & Format(.PnlF.TotalFrothHtFinal, ResourceLoader.LookupString(10233))
                    .DcmOffCenter.pctDcmChokeFloodTR123 = (.PnlE.pctDcmChokeFloodTR123 + .PnlF.pctDcmChokeFloodTR123) / ConstantTable.GetDouble(3)
                    .DcmOffCenter.isChokeFloodTR123OK = .PnlE.isTR123DcmFloodOK And .PnlF.isTR123DcmFloodOK
                    .DcmOffCenter.pctDcmAerFloodTR123 = (.PnlE.pctDcmAerFloodTR123 + .PnlF.pctDcmAerFloodTR123) / ConstantTable.GetDouble(3)
                    .DcmOffCenter.PctDCChokeFloodNewSF = (.PnlE.PctDCChokeFloodSFNew + .PnlF.PctDCChokeFloodSFNew) / ConstantTable.GetDouble(3)
                    .DcmOffCenter.isDcmAerFloodTR123OK = .PnlE.isDcmAerFloodTR123OK And .PnlF.isDcmAerFloodTR123OK
                    .DcmOffCenter.pctDcmAerFloodSF = (.PnlE.pctDcmAerFloodSF + .PnlF.pctDcmAerFloodSF) / ConstantTable.GetDouble(3)
                    .DcmOffCenter.isDcmAerFloodSFOK = .PnlE.isDcmAerFloodSFOK And .PnlF.isDcmAerFloodSFOK
                    .DcmOffCenter.isFinalResultSFTROK = .PnlE.isFinalResultSFTROK And .PnlF.isFinalResultSFTROK
                    .DcmOffCenter.pctBackupNorPro = (.PnlE.pctBackupNorPro + .PnlF.pctBackupNorPro) / ConstantTable.GetDouble(3)

                    ' The side and center updates run only after all merged values are assigned,
                    ' and each comes after its pctBackup is set.
                    UpdateDowncomerFromPanel(.PnlD, .DcmSide)
                    .DcmCenter.DcmVelocityM3HRM2 = ConstantTable.GetDouble(372) * _tray.LiqRateM3S * .DcmCenter.rtLiqRate / DcmCenter.TopNetAreaSqFt / _unitConverter.M2toFt2CFac
                    ' PnlC backs up into the center downcomer, although the center liquid rate
                    ' came from PnlF above.
                    .DcmCenter.pctBackup = .PnlC.BackupInFinal / DcmCenter.DcmNetLgtBelowPlusWeirIn * ConstantTable.GetDouble(14)
                    .PnlC.pctBackup = .DcmCenter.pctBackup
                    UpdateDowncomerFromPanel(.PnlC, .DcmCenter)

                    ' Off-side liquid is the sum of PnlA and PnlB, and its ratio and velocity
                    ' follow the same pattern as the off-center lines below.
                    .DcmOffSide.LiqRateGPM = .PnlA.LiqRateWithoutMSDGPM + .PnlB.LiqRateWithoutMSDGPM
                    .DcmOffSide.rtLiqRate = .DcmOffSide.LiqRateGPM / _tray.LiqRateGPM
                    .DcmOffSide.DcmVelocityM3HRM2 = ConstantTable.GetDouble(372) * _tray.LiqRateM3S * .DcmOffSide.rtLiqRate / DcmOffSideToC.TopNetAreaSqFt / _unitConverter.M2toFt2CFac

                    .DcmOffCenter.LiqRateGPM = .PnlE.LiqRateWithoutMSDGPM + .PnlF.LiqRateWithoutMSDGPM
                    .DcmOffCenter.rtLiqRate = .DcmOffCenter.LiqRateGPM / _tray.LiqRateGPM
                    .DcmOffCenter.DcmVelocityM3HRM2 = ConstantTable.GetDouble(372) * _tray.LiqRateM3S * .DcmOffCenter.rtLiqRate / DcmOffCenterToC.TopNetAreaSqFt / _unitConverter.M2toFt2CFac

                    ' These assignments repeat the values written above for the off-side and
                    ' off-center downcomers, and they set DcmCenter's value from PnlF.
                    .DcmCenter.PctDCChokeFloodNewSF = .PnlF.PctDCChokeFloodSFNew
                    .DcmOffCenter.PctDCChokeFloodNewSF = (.PnlE.PctDCChokeFloodSFNew + .PnlF.PctDCChokeFloodSFNew) / ConstantTable.GetDouble(3)
                    .DcmOffSide.PctDCChokeFloodNewSF = (.PnlA.PctDCChokeFloodSFNew + .PnlB.PctDCChokeFloodSFNew) / ConstantTable.GetDouble(3)
            End Select

            ' Copies zone rates onto the class-level downcomer members passed to DcmCalc.
            ' Downcomer and SecondaryDowncomer share the off-center rate, and LeftDowncomer and
            ' FourthDowncomer share the off-side rate. Pass counts that never set a downcomer copy
            ' whatever value it already held.
            CenterDowncomer2.LiqRateGPM = .DcmCenter.LiqRateGPM
            Downcomer.LiqRateGPM = .DcmOffCenter.LiqRateGPM
            SecondaryDowncomer.LiqRateGPM = .DcmOffCenter.LiqRateGPM
            LeftDowncomer.LiqRateGPM = .DcmOffSide.LiqRateGPM
            FourthDowncomer.LiqRateGPM = .DcmOffSide.LiqRateGPM

            ' The side downcomer is always calculated. The center, off-center and off-side
            ' calculations run only when isCenterDcm or the _trayType thresholds from table
            ' integers 2 and 4 allow them.
            dcmCalculator.DcmCalc(_tray, CenterDowncomer, .DcmSide)
            If isCenterDcm() Then dcmCalculator.DcmCalc(_tray, CenterDowncomer2, .DcmCenter)
            If _trayType > ConstantTable.GetInteger(2) Then dcmCalculator.DcmCalc(_tray, Downcomer, .DcmOffCenter)
            If _trayType > ConstantTable.GetInteger(4) Then dcmCalculator.DcmCalc(_tray, LeftDowncomer, .DcmOffSide)
        End With
    End Sub
End Class
End Namespace
