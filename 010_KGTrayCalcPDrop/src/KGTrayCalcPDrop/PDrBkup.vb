' Computes per-panel tray hydraulics. BasicCalcNew scales the tray's liquid and vapour rates by
' the panel's flow ratios and stores into the panel result: loads, C-factor, weir loading, inlet
' orifice head loss, escape velocity, and a weir-crest or orifice-plate hold-up. BackupCalcNew
' then combines those stored values with the upstream panel's results to produce several
' alternative inlet backup figures (BELLAVIA, TR101, Sellavik, BU4900). It reads LiqRateGPM,
' VapRateCFS, HeadLossInStd, HtOverWeirIn, ClearLiqHtInStd and LoadInWeirWithoutBypass, which
' BasicCalcNew writes, so the basic pass has to have run on the same result object first. Both
' passes also write into the Panel object they are given, and they share the TrayFunc and UConv
' instances held in fields.
Imports AlleRio
Imports VelteRio
Imports KGTrayObjects
Imports App.Dynamic

Namespace KGTrayCalcPDrop
Partial Public Class PDrBkup
    ''' <summary>
    ''' Helper instances used by both passes for tower area, notched-weir crest height and the
    ''' orifice-plate iteration; UConv supplies the metre-to-foot factor.
    ''' </summary>
    Dim TrayFunc As New AlleRio.TrayFunc
    Dim UConv As New VelteRio.UConv

    Sub New()
    End Sub

    ''' <summary>
    ''' Computes inlet backup for Pnl from this panel's basic results and the upstream panel's
    ''' results in PnlUpRes. PnlRes is updated in place with BackupInBELLAVIA, BackupInTR101,
    ''' BackupInSellavik and BackupBU4900In, and on baffle or Nye trays ClearLiqHtInStd and the Nye
    ''' fields can be rewritten. When the rate check fails, only isFinalBackupStdOK is set.
    ''' </summary>
    Sub BackupCalcNew(ByVal Tray As KGTrayObjects.wTray, _
                      ByVal Pnl As KGTrayObjects.Panel, _
                      ByVal PnlUp As KGTrayObjects.Panel, _
                      ByRef PnlRes As KGTrayObjects.wPnlRes, _
                      ByVal PnlUpRes As KGTrayObjects.wPnlRes)

        ' for sf wet apps, last panel calcs to be performed , if there is one
        Dim SQtest As Boolean
        If Pnl.intSFType = ConstantTable.ce(12) Then
            SQtest = ConstantTable.ce(9) <> 0
        Else
            SQtest = ConstantTable.ce(1) <> 0
        End If

        'Preset standard global no flooding flag
        PnlRes.isFinalBackupStdOK = ConstantTable.ce(9) <> 0

        '*************************************************************************************************
        '**   Lets first determine if we should even continue panel d/s calculations.
        '*************************************************************************************************
        If (If(Not (PnlRes.LiqRateGPM <= ConstantTable.ci(9)), 1, 0) = ConstantTable.ce(1)) Or _
           (If(Not (PnlRes.VapRateCFS <= ConstantTable.ci(9)), 1, 0) = ConstantTable.ce(1)) Then
            'Liquid or vapor rate out of range
            PnlRes.isFinalBackupStdOK = ConstantTable.ce(1) <> 0
            ' Jumping to Skip leaves every backup field holding whatever value it had before the
            ' call. Because the test is written as Not(rate <= limit), a NaN rate also takes this
            ' path.
            GoTo Skip
        End If

        Dim TwrAreaSqFtIn As Double
        ' Tower area comes from the tower diameter and the wall distance, converted from metres by
        ' dividing by UConv.MtoFtCFac; here it feeds only MeshMistEliminatorCalc.
        TwrAreaSqFtIn = TrayFunc.TowerAreaCalc(Tray.TwrDiaFt, _
                                               Pnl.WallDistanceM / UConv.MtoFtCFac)

        'VALVE Calc for IN
        Dim TopVaporFlowCFM As Double, BtmVaporFlowCFM As Double
        ' Both flows use the same rtDcmVapFlow, so their ratio in MeshMistEliminatorCalc is just
        ' the ratio of the two net areas: 2 sq ft over 4 sq ft gives 0.5 whatever the vapour ratio
        ' is.
        TopVaporFlowCFM = Pnl.DcmOutTopNetAreaSqFt * _
                          PnlRes.rtDcmVapFlow
        BtmVaporFlowCFM = Pnl.DcmOutBtmNetAreaSqFt * _
                          PnlRes.rtDcmVapFlow

        Dim VLvDPIn As Double, DPInintrncstd As Double
        Dim PDStdout As Double
        Dim TrialTempTopDecimal As Double
        With Tray
            ' Valve types in this list take their inlet dry and wet drops from the upstream
            ' DryDPSFNewIn and WetDPSFNewIn fields; every other type uses PDropDryInStd and
            ' PDropWetInStd.
            If .intValveTypeNum = ConstantTable.ce(8) Or _
               .intValveTypeNum = ConstantTable.ce(7) Or _
               .intValveTypeNum = ConstantTable.ce(0) Or _
               .intValveTypeNum = ConstantTable.ce(4) Or _
               .intValveTypeNum = ConstantTable.ce(2) Or _
               .intValveTypeNum = ConstantTable.ce(3) Then
                DPInintrncstd = PnlUpRes.DryDPSFNewIn
                VLvDPIn = PnlUpRes.WetDPSFNewIn
            Else
                DPInintrncstd = PnlUpRes.PDropDryInStd
                VLvDPIn = PnlUpRes.PDropWetInStd
            End If
            ' BELLAVIA backup adds the wet drop as is, while the dry drop plus this panel's head
            ' loss is scaled by LiqDensFact. For example, wet 2, dry 1, head loss 0.5 and factor
            ' 1.2 give 2 + 1.5 * 1.2 = 3.8 before the plate terms.
            PDStdout = VLvDPIn + (DPInintrncstd + PnlRes.HeadLossInStd) * _
                       .LiqDensFact
            ' ********************************************************************
            ' compensate pressure drop for plates weir gradient loss
            If If(.isPlates, 1, 0) = ConstantTable.ce(1) And _
               Pnl.WeirLgtInletFt > ConstantTable.ci(9) Then
                ' For plates with an inlet weir length, the term added is the larger of this
                ' panel's wet drop and the inlet-weir liquid height (crest from the no-MSD rate
                ' per inlet weir length, plus the inlet weir height). When InlWeirHtIn is not
                ' above ci(9), the wet drop is added alone.
                TrialTempTopDecimal = PnlRes.PDropWetInStd
                If Pnl.InlWeirHtIn > ConstantTable.ci(9) Then
                    Dim Hwd As Double
                    Hwd = ConstantTable.ci(82) * (PnlRes.LiqRateWithoutMSDGPM / Pnl.WeirLgtInletFt / ConstantTable.ci(80)) ^ ConstantTable.ci(83)
                    Hwd += Pnl.InlWeirHtIn
                    If TrialTempTopDecimal < Hwd Then
                        TrialTempTopDecimal = Hwd
                    End If
                End If
                PDStdout += TrialTempTopDecimal
            End If
            ' ********************************************************************
            '
            If .isPlates Then
                ' plate backup as a function of weir backup:
                ' weir height + height over weir - plate height
                ' ********************************************************************
                Dim KeHwo As Double
                KeHwo = Pnl.WeirHtIn + PnlRes.HtOverWeirIn - Pnl.PlateHtIn
                If KeHwo > ConstantTable.ci(9) Then
                    PDStdout += KeHwo
                End If
            End If
        End With
        ' BackupInBELLAVIA is final at this point; nothing later in the method changes it.
        PnlRes.BackupInBELLAVIA = PDStdout

        'ATLAS Calcs for IN
        Dim AtlasPhM As Double, AtlasCF75 As Double, AtlasVapLoad As Double, AtlasAux As Double
        ' AtlasCalc runs twice with different leading flags. AtlasPhM, AtlasCF75 and AtlasVapLoad
        ' from this first call feed LiqLdFactorCalc, HoleDPCalc and the TR101 division before the
        ' second call overwrites them.
        AtlasCalc(ConstantTable.ce(9) <> 0, TopVaporFlowCFM, BtmVaporFlowCFM, Pnl.ClearanceIn, PnlRes.LiqRateWithoutMSDGPM, _
                  Tray.LiqDensLbFt3, Tray.VapDensLbFt3, Tray.SurfTen, Tray.LiqVisc, _
                  AtlasPhM, AtlasCF75, AtlasVapLoad, AtlasAux)

        Dim HoleVIn As Double, CF75In As Double, PWetIncrement As Double
        Dim BetaIn As Double
        Dim StageDPincrement As Double
        Dim WeirLgtRatio As Double, FracSubArea As Double
        Dim BackupOrig As Double

        ' WeirLgtRatio is outlet weir length per unit gross active area, scaled by ci(80).
        WeirLgtRatio = Pnl.WeirLgtOutletFt / Pnl.GrossActiveAreaSqFt * ConstantTable.ci(80)
        FracSubArea = (ConstantTable.ci(84) * Pnl.WeirHtIn + ConstantTable.ci(17)) / (Pnl.WeirHtIn + ConstantTable.ci(17))
        ' HoleVIn is the no-MSD liquid rate per gross active area. Divided by the vapour velocity
        ' and scaled by the square root of the liquid-to-vapour density ratio, it gives BetaIn.
        HoleVIn = PnlRes.LiqRateWithoutMSDGPM / ConstantTable.ci(85) / ConstantTable.ci(86) / Pnl.GrossActiveAreaSqFt
        ' VLvDPIn is reused here for the vapor velocity over the active area. Its earlier value is
        ' already folded into BackupInBELLAVIA.
        VLvDPIn = Tray.VapRateCFS * PnlRes.rtVapFlow / Pnl.GrossActiveAreaSqFt
        BetaIn = HoleVIn / VLvDPIn * Math.Sqrt(Tray.LiqDensLbFt3 / Tray.VapDensLbFt3)

        Dim PitchInForPDrop As Double
        ' Only valve type ce(6) uses the panel's actual pitch in the PWetIncrement correlation;
        ' every other type uses ci(3).
        If Tray.intValveTypeNum = ConstantTable.ce(6) Then
            PitchInForPDrop = Pnl.PitchIn
        Else
            PitchInForPDrop = ConstantTable.ci(3)
        End If
        ' When WeirLgtRatio is not above ci(9), the correlation, which divides by that ratio, is
        ' replaced by the fixed value ci(89).
        If WeirLgtRatio > ConstantTable.ci(9) Then
            PWetIncrement = ConstantTable.ci(87) * Math.Sqrt(FracSubArea) * (PitchInForPDrop / WeirLgtRatio * BetaIn) ^ ConstantTable.ci(88)
        Else
            PWetIncrement = ConstantTable.ci(89)
        End If
        StageDPincrement = MeshMistEliminatorCalc(TopVaporFlowCFM, BtmVaporFlowCFM, TwrAreaSqFtIn, _
                                                  Pnl.SpacingAboveIn)
        CF75In = LiqLdFactorCalc(VLvDPIn, HoleVIn, Tray.LiqDensLbFt3, Tray.VapDensLbFt3, Tray.SurfTen, Tray.LiqVisc, _
                                 AtlasVapLoad, PWetIncrement, Pnl.SpacingAboveIn, Pnl.WeirHtIn)
        ' DPInintrncstd is reused here. Its earlier upstream dry-drop value is already inside
        ' BackupInBELLAVIA, and it now holds HoleDPCalc's result for the TR101 sum.
        DPInintrncstd = HoleDPCalc(PnlRes.LiqRateWithoutMSDGPM, PnlRes.AreaUDSqFt, _
                                   Tray.LiqDensLbFt3, Tray.VapDensLbFt3, AtlasVapLoad, AtlasCF75, Pnl.RadiusIn, Tray.isNyeTrays)

        ' TR101 backup is PWetIncrement plus a group scaled by LiqDensFact: the upstream standard
        ' drop, the mesh term weighted by CF75In, and the hole drop.
        BackupOrig = PWetIncrement + _
                         (PnlUpRes.PDropInStd + _
                         StageDPincrement * CF75In + _
                         DPInintrncstd) * _
                         Tray.LiqDensFact

        ' Double division does not throw, so an AtlasPhM of zero yields infinity or NaN here
        ' rather than an exception.
        PnlRes.BackupInTR101 = BackupOrig / AtlasPhM

        AtlasCalc(ConstantTable.ce(1) <> 0, TopVaporFlowCFM, BtmVaporFlowCFM, Pnl.ClearanceIn, PnlRes.LiqRateWithoutMSDGPM, _
                  Tray.LiqDensLbFt3, Tray.VapDensLbFt3, Tray.SurfTen, Tray.LiqVisc, _
                  AtlasPhM, AtlasCF75, AtlasVapLoad, AtlasAux)

        'FLEX CRP-5 Calcs for IN
        Dim LoadInWeirWOb As Double, CF75InStd As Double
        ' LoadInWeirWOb turns the standard weir loading from BasicCalcNew into a crest-like
        ' height. It is used only on baffle trays, for CF75InStd, which the Nye branch later
        ' subtracts from BackupInSellavik.
        LoadInWeirWOb = ConstantTable.ci(35) * PnlRes.LoadInWeirWithoutBypass ^ ConstantTable.ci(83)
        ' use standard weir loading to compute recirculation liquid hold up ht
        If If(Tray.isBaffleTray, 1, 0) = ConstantTable.ce(1) Then
            ' For SF types ce(9) and ce(12), the hold-up and CF75InStd are both reset to ci(9), so
            ' only the inlet-side height below can raise ClearLiqHtInStd.
            If Pnl.intSFType = ConstantTable.ce(9) Or Pnl.intSFType = ConstantTable.ce(12) Then
                PnlRes.ClearLiqHtInStd = ConstantTable.ci(9)
                CF75InStd = ConstantTable.ci(9)
            Else
                CF75InStd = LoadInWeirWOb + Pnl.WeirHtIn
            End If
            ' This writes into the Panel object itself, so the default inlet weir length ci(90)
            ' stays in place for any later use of the same panel.
            If Pnl.WeirLgtInletFt = ConstantTable.ci(9) Then
                Pnl.WeirLgtInletFt = ConstantTable.ci(90)
            End If
            ' ClearLiqHtInStd is only ever raised here, never lowered. It becomes the inlet-side
            ' liquid height: crest over the inlet downcomer bottom chord plus either the Nye
            ' insert height or the inlet weir height.
            If Pnl.InlWeirHtIn > ConstantTable.ci(9) Or Tray.isNyeTrays Then
                Dim Hwd As Double
                Hwd = ConstantTable.ci(82) * (PnlRes.LiqRateWithoutMSDGPM / Pnl.DcmInBtmEfChordLgtFt / ConstantTable.ci(80)) ^ ConstantTable.ci(83)
                If Tray.isNyeTrays Then
                    Hwd += PnlRes.NyeInsertHtIn
                Else
                    Hwd += Pnl.InlWeirHtIn
                End If
                If PnlRes.ClearLiqHtInStd < Hwd Then
                    PnlRes.ClearLiqHtInStd = Hwd
                End If
            End If
        End If
        ' Sellavik backup starts from InletClearLiqHtIn for valve type ce(13) and from
        ' ClearLiqHtInStd for every other type. In each case it adds the upstream drop plus head
        ' loss, scaled by LiqDensFact.
        If Tray.intValveTypeNum = ConstantTable.ce(13) Then
            BackupOrig = PnlRes.InletClearLiqHtIn + _
                             (PnlUpRes.PDropInStd + PnlRes.HeadLossInStd) * Tray.LiqDensFact
        Else
            BackupOrig = PnlRes.ClearLiqHtInStd + _
                             (PnlUpRes.PDropInStd + PnlRes.HeadLossInStd) * Tray.LiqDensFact
        End If
        PnlRes.BackupInSellavik = BackupOrig
        'BU4900 Calcs for Backup
        PnlRes.BackupBU4900In = DCBackupBU4900In(Tray, Pnl, PnlUp, PnlRes, PnlUpRes)
        ' ********************************************************************
        If Tray.isNyeTrays Then
            ' backup of nye trays in pool
            PnlRes.BackupInSellavik = BackupOrig - CF75InStd + PnlRes.NyeWeirInsBackPresIn
            ' NyeSealDiffIn is this panel's inlet head loss minus the Nye insert gap over crest;
            ' it is written only for Nye trays.
            PnlRes.NyeSealDiffIn = PnlRes.HeadLossInStd - PnlRes.NyeInsGapOverCrestIn
        End If
Skip:
    End Sub


    ''' <summary>
    ''' Fills the basic results for one panel: its share of tray liquid and vapour, vapour load and
    ''' C-factor, weir loading, inlet orifice head loss and downcomer escape velocity. It also sets
    ''' either a notched-weir crest hold-up or, on baffle trays with open area under the plate, an
    ''' orifice-plate hold-up with weep percentage. Both orifice-plate paths end with Exit Sub and
    ''' skip the notched-weir block.
    ''' </summary>
    Sub BasicCalcNew(ByVal Tray As KGTrayObjects.wTray, _
                     ByVal Pnl As KGTrayObjects.Panel, _
                     ByRef PnlRes As KGTrayObjects.wPnlRes)

        ' for sf wet apps, last panel calcs to be performed
        Dim SQtest As Boolean
        ' SQtest goes to OrificeDPCalc as its issanfoil flag, and it depends only on whether the
        ' SF type equals ce(12). When it ends up true, that call returns ci(3) instead of a
        ' velocity-based head loss.
        If Pnl.intSFType = ConstantTable.ce(12) Then
            SQtest = ConstantTable.ce(9) <> 0
        Else
            SQtest = ConstantTable.ce(1) <> 0
        End If

        With PnlRes

            'section required due to change in gpm - cfs in to get atlas calcs right
            Dim LiqRate As Double
            ' Worked example: an rtLiqFlow of 0.25 with a tray rate of 400 gpm gives 100 gpm for
            ' this panel. The local LiqRate copy is used again for the baffle orifice height and
            ' the notch split.
            LiqRate = PnlRes.rtLiqFlow * Tray.LiqRateGPM
            .LiqRateGPM = LiqRate
            Dim VapRate As Double
            VapRate = .rtVapFlow * Tray.VapRateCFS
            .VapRateCFS = VapRate

            ' VapLoadCFS is the panel vapour rate times the square root of VapDensFact. CFactorFtS
            ' below divides VapLoadPnlOnlyCFS, not this value.
            .VapLoadCFS = .VapRateCFS * Math.Sqrt(Tray.VapDensFact)

            Dim BypassLiquidTrays As Boolean
            BypassLiquidTrays = Tray.isBaffleTray

            ' Baffle trays base the C-factor on the panel free area, other trays on the gross
            ' active area.
            If BypassLiquidTrays = True Then
                .CFactorFtS = .VapLoadPnlOnlyCFS / Pnl.FreeAreaSqFt
            Else
                .CFactorFtS = .VapLoadPnlOnlyCFS / Pnl.GrossActiveAreaSqFt
            End If
            ' Weir loading is no-MSD liquid per inch of outlet weir, so 100 gpm over 50 in gives
            ' 2. Without a weir length above ci(9), the loading is set to ci(91).
            If Pnl.WeirLgtOutletIn > ConstantTable.ci(9) Then
                .LoadInWeirWithoutBypass = .LiqRateWithoutMSDGPM / _
                                        Pnl.WeirLgtOutletIn
            Else
                .LoadInWeirWithoutBypass = ConstantTable.ci(91)
            End If
            'End of making gpm cfs changes.


            ' d/s pressure drop calcs

            '       calculate tower area using tower diameter and distance from col. inside wall
            Dim TwrAreaSqFtIn As Double
            TwrAreaSqFtIn = TrayFunc.TowerAreaCalc(Tray.TwrDiaFt, _
                                                   Pnl.WallDistanceM / UConv.MtoFtCFac)

            ' hole d/s pressure drop calcs
            .HeadLossInStd = OrificeDPCalc(.LiqRateWithoutMSDGPM, .AreaUDSqFt, Pnl.RadiusIn, Tray.isNyeTrays, SQtest)

            ' On SF-with-MF or 3T trays, the escape velocity and escape area are two ways of
            ' stating the same quantity. With no escape area, a given escape velocity back-solves
            ' the under-downcomer area, which is copied to the panel orifice area, and the head
            ' loss is recomputed with it. Otherwise the velocity is derived from the given area
            ' and stored back into Pnl.
            If Tray.isSFrWithMFTraysOr3T Then
                If Pnl.DcmInEscapeAreaSqFt = ConstantTable.ci(9) Then
                    If Pnl.DcmEscVelocFtS > ConstantTable.ci(9) Then
                        ' Example: 2 cfs of tray liquid, a ratio of 0.5 and 4 ft/s give an area of
                        ' 0.25 sq ft.
                        PnlRes.AreaUDSqFt = Tray.LiqRateCFS * PnlRes.rtLiqFlow / Pnl.DcmEscVelocFtS
                        Pnl.OrificeAreaFt2 = PnlRes.AreaUDSqFt
                        .HeadLossInStd = OrificeDPCalc(.LiqRateWithoutMSDGPM, .AreaUDSqFt, Pnl.RadiusIn, Tray.isNyeTrays, SQtest)
                    End If
                Else
                    Pnl.DcmEscVelocFtS = Tray.LiqRateCFS * PnlRes.rtLiqFlow / Pnl.DcmInEscapeAreaSqFt
                End If
                PnlRes.DcmEscVelocFtSStd = Pnl.DcmEscVelocFtS
            Else
                ' On other trays, the standard escape velocity is computed only when the
                ' under-downcomer area exceeds ci(9); otherwise DcmEscVelocFtSStd keeps its
                ' previous value.
                If PnlRes.AreaUDSqFt > ConstantTable.ci(9) Then
                    PnlRes.DcmEscVelocFtSStd = .LiqRateWithoutMSDGPM / ConstantTable.ci(92) / PnlRes.AreaUDSqFt
                End If
            End If

            If Tray.isBaffleTray Then
                If Pnl.OpenAreaUnderPlateFt2 > ConstantTable.ci(9) Then
                    Dim OrificeHtIn As Double
                    ' Orifice height is ci(93) times liquid rate per open area, raised to ci(17).
                    OrificeHtIn = (ConstantTable.ci(93) * LiqRate / Pnl.OpenAreaUnderPlateFt2) ^ ConstantTable.ci(17)
                    ' Because the test is written as Not(height <= weir), a NaN height also takes
                    ' this branch. Here all liquid is treated as passing the orifice: weep is set
                    ' to ci(4), weir crest and loading are cleared, and the method exits.
                    If If(Not (OrificeHtIn <= Pnl.WeirHtIn), 1, 0) = ConstantTable.ce(1) Then
                        .pctWeepFinal = ConstantTable.ci(4)

                        .ClearLiqHtInStd = OrificeHtIn
                        .HtOverWeirIn = ConstantTable.ci(9)
                        .HtOverWeirInWithoutBypass = ConstantTable.ci(9)
                        .LoadInWeirWithoutBypass = ConstantTable.ci(9)
                        Exit Sub
                    Else
                        Dim WgradientIn As Double, Recircs As Boolean
                        Dim LoadMinIn As Double, LiqRateGPM As Double
                        Dim LiqRateGPMnoweep As Double
                        Dim OrificeHtInSpecial As Double
                        Dim WgradientInSpecial As Double, HtOverNotchesIn As Double
                        Dim LiqRateBWGPM As Double, LiqRateGPMOverWeir As Double
                        Dim LiqRateFWGPM As Double, Loopc As Int16, IterationNum As Int16

                        '**** special procedure for orifice plate
                        ' provide minimum hold up value
                        IterationNum = CShort(ConstantTable.ce(9))
                        LoadMinIn = ConstantTable.ci(35)
                        WgradientIn = ConstantTable.ci(16)
                        LiqRateFWGPM = .LiqRateGPM * ConstantTable.ci(94)
                        OrificeHtInSpecial = ConstantTable.ci(8)
                        LiqRateGPM = .LiqRateGPM
                        Loopc = CShort(ConstantTable.ce(9))
                        Do
                            ' Each pass recomputes the orifice height from LiqRateFWGPM as it
                            ' stands at that pass, then splits the remaining flow over the
                            ' notches.
                            OrificeHtIn = (ConstantTable.ci(93) * LiqRateFWGPM / Pnl.OpenAreaUnderPlateFt2) ^ ConstantTable.ci(17)
                            ' calculate weep recirc flows
                            LiqRateGPMnoweep = .LiqRateGPM - LiqRateFWGPM
                            HtOverNotchesIn = TrayFunc.HtOverNotchedWeirIn( _
                                                                   LiqRateGPMnoweep, _
                                                                   Pnl.NumberOfNotches, _
                                                                   Tray.NotchWeirAngleDeg, _
                                                                   Tray.NotchWeirHeightIn _
                                                                   )
                            HtOverNotchesIn += ConstantTable.ci(82) * ((.LiqRateGPM - LiqRateFWGPM - LiqRateGPMnoweep) / Pnl.WeirLgtOutletIn) ^ ConstantTable.ci(83)
                            ' WgradientInSpecial is orifice hold-up minus the weir level (weir
                            ' height plus notch crest); it is the difference passed to
                            ' TrayFunc.Iterate.
                            WgradientInSpecial = OrificeHtIn - Pnl.WeirHtIn - HtOverNotchesIn
                            ' solve for height over weir and liquid rate as an iterative procedure
                            Recircs = TrayFunc.Iterate(LiqRateFWGPM _
                                                       , WgradientInSpecial, LoadMinIn _
                                                       , WgradientIn, OrificeHtInSpecial _
                                                       , LiqRateGPM, IterationNum _
                                                       , LiqRateBWGPM, LiqRateGPMOverWeir _
                                                       ) > ConstantTable.ce(1)
                            If Recircs Then
                                Exit Do
                            End If
                            Loopc = CShort(Loopc + ConstantTable.ce(9))
                            ' loopc is control var with a max set
                        Loop While Loopc <= ConstantTable.ce(10)
                        ' Weep percentage example: 30 gpm through the orifice out of 120 gpm gives
                        ' ci(4) * 0.25. The remaining 90 gpm then sets the weir loading.
                        .pctWeepFinal = ConstantTable.ci(4) * LiqRateFWGPM / .LiqRateGPM
                        .ClearLiqHtInStd = OrificeHtIn
                        .HtOverWeirIn = HtOverNotchesIn
                        .HtOverWeirInWithoutBypass = .HtOverWeirIn
                        .LoadInWeirWithoutBypass = (.LiqRateGPM - LiqRateFWGPM) / Pnl.WeirLgtOutletIn
                        Exit Sub
                    End If
                Else
                    ' With no open area under the plate, weep is set to ci(9) and control falls
                    ' through to the notched-weir crest below.
                    .pctWeepFinal = ConstantTable.ci(9)
                End If

            End If

            ' For every valve type except ce(14), ci(94) of the panel liquid passes through the
            ' notches and the rest goes over the straight crest. Their sum is HtOverWeirIn, and
            ' weir height plus that sum is the hold-up. Under ce(14) these fields keep their
            ' earlier values.
            If Tray.intValveTypeNum <> ConstantTable.ce(14) Then
                Dim LiqRateNotchGPM As Double, HtOverNotchIn As Double
                LiqRateNotchGPM = LiqRate * ConstantTable.ci(94)
                HtOverNotchIn = _
                        TrayFunc.HtOverNotchedWeirIn( _
                                                    LiqRateNotchGPM, _
                                                    Pnl.NumberOfNotches, _
                                                    Tray.NotchWeirAngleDeg, _
                                                    Tray.NotchWeirHeightIn)
                .HtOverWeirIn = HtOverNotchIn + ConstantTable.ci(82) * ((LiqRate - LiqRateNotchGPM) / Pnl.WeirLgtOutletIn) ^ ConstantTable.ci(83)
                .ClearLiqHtInStd = Pnl.WeirHtIn + .HtOverWeirIn
                .HtOverWeirInWithoutBypass = .HtOverWeirIn
            End If
        End With
    End Sub

    ''' <summary>
    ''' Returns a velocity-squared head loss, CV * V * V, so doubling the liquid rate quadruples the
    ''' result. issanfoil short-circuits to ci(3) before any other check.
    ''' </summary>
    Private Function OrificeDPCalc(ByVal LiqRateGPM As Double, _
                                   ByVal AreaSqFt As Double, _
                                   ByVal RadiusIn As Double, _
                                   ByVal isNyeTrays As Boolean, _
                                   Optional ByVal issanfoil As Boolean = False _
                                   ) As Double

        Dim CV As Double, VelocFtS As Double
        If issanfoil = True Then
            Return ConstantTable.ci(3)
        End If
        ' Radii below ci(95) use coefficient ci(96) and larger ones ci(97). Nye trays then
        ' override both the coefficient and the velocity divisor.
        If RadiusIn < ConstantTable.ci(95) Then
            CV = ConstantTable.ci(96)
        Else
            CV = ConstantTable.ci(97)
        End If
        If AreaSqFt = ConstantTable.ci(9) Then AreaSqFt = ConstantTable.ci(8)

        VelocFtS = LiqRateGPM / (AreaSqFt * ConstantTable.ci(98))
        If isNyeTrays Then
            CV = ConstantTable.ci(99)
            VelocFtS = LiqRateGPM / (AreaSqFt * ConstantTable.ci(92))
        End If

        Return CV * VelocFtS * VelocFtS
    End Function

    ''' <summary>
    ''' Returns a stage pressure-drop term: an exponential in top vapour flow per tower area,
    ''' weighted by a flow-ratio factor, capped at ci(115), then multiplied by a tray-spacing
    ''' factor.
    ''' </summary>
    Private Function MeshMistEliminatorCalc(ByVal TopVaporFlowCFM As Double, _
                                            ByVal BtmVaporFlowCFM As Double, _
                                            ByVal TwrAreaSqFt As Double, _
                                            ByVal SpacingAboveIn As Double) As Double
        Dim FlowFactor As Double, StageDP As Double, SpacingFactor As Double

        ' The ratio correction applies only when bottom flow exceeds ci(9) and the top-to-bottom
        ' ratio is below ci(17); every other case uses the fixed factor ci(113).
        If BtmVaporFlowCFM > ConstantTable.ci(9) Then
            If TopVaporFlowCFM / BtmVaporFlowCFM < ConstantTable.ci(17) Then
                FlowFactor = ConstantTable.ci(111) / (TopVaporFlowCFM / BtmVaporFlowCFM) ^ ConstantTable.ci(112)
            Else
                FlowFactor = ConstantTable.ci(113)
            End If
        Else
            FlowFactor = ConstantTable.ci(113)
        End If

        StageDP = FlowFactor * Math.Exp(ConstantTable.ci(114) * (TopVaporFlowCFM / TwrAreaSqFt) ^ ConstantTable.ci(43))
        If StageDP > ConstantTable.ci(115) Then StageDP = ConstantTable.ci(115)

        ' Spacings above ci(116) get ci(47) over the spacing in ci(80) units raised to ci(17),
        ' while smaller spacings use ci(3). A NaN spacing also takes the first branch.
        If If(Not (SpacingAboveIn <= ConstantTable.ci(116)), 1, 0) = ConstantTable.ce(1) Then
            SpacingFactor = ConstantTable.ci(47) / (SpacingAboveIn / ConstantTable.ci(80)) ^ ConstantTable.ci(17)
        Else
            SpacingFactor = ConstantTable.ci(3)
        End If

        Return SpacingFactor * StageDP
    End Function

    ''' <summary>
    ''' Chooses a dry-drop correlation by the literal valve type number. Cases 0 to 3, 5, 13 and 15
    ''' to 18 blend a dry and a wet coefficient through Transition: above ci(4) the pure dry term
    ''' DryCoef * VapLoadFactor is returned, otherwise a liquid hold-up term plus the wet
    ''' coefficient times the load. Cases 7, 8 and 9 use arctangent forms, and unlisted types return
    ''' ci(9).
    ''' </summary>
    Private Function DryDPCalc(ByVal Tray As KGTrayObjects.wTray, _
                               ByVal Pnl As KGTrayObjects.Panel, _
                               ByRef PnlRes As KGTrayObjects.wPnlRes, _
                               ByVal LiqLoad As Double, _
                               ByVal HoleSizeIn As Double, _
                               ByVal VapLoadFactor As Double) As Double
        Dim DryDP As Double
        Dim MatFactor As Double = ConstantTable.ci(3)
        ' The material flag affects only the hold-up term, through MatFactor.
        If Tray.isTitanMat Then MatFactor = ConstantTable.ci(129)
        Dim WetCoef As Double, DryCoef As Double, HoldFactor As Double, Transition As Double

        Select Case Tray.intValveTypeNum
            Case 0, 1, 3, 13, 16
                WetCoef = ConstantTable.ci(14)
                HoldFactor = ConstantTable.ci(130) * LiqLoad * MatFactor / Tray.LiqDensLbFt3
                DryCoef = ConstantTable.ci(131) / Tray.TrayThkIn + ConstantTable.ci(132) / HoleSizeIn ^ ConstantTable.ci(17) + ConstantTable.ci(133)
                Transition = ConstantTable.ci(4) * Math.Sqrt((DryCoef - WetCoef) * VapLoadFactor / HoldFactor)
                If Transition > ConstantTable.ci(4) Then
                    DryDP = DryCoef * VapLoadFactor
                Else
                    DryDP = HoldFactor + WetCoef * VapLoadFactor
                End If
            Case 2, 18
                WetCoef = ConstantTable.ci(5)
                HoldFactor = ConstantTable.ci(130) * LiqLoad * MatFactor / Tray.LiqDensLbFt3
                DryCoef = ConstantTable.ci(134) + ConstantTable.ci(132) / HoleSizeIn ^ ConstantTable.ci(17) + ConstantTable.ci(133)
                Transition = ConstantTable.ci(4) * Math.Sqrt((DryCoef - WetCoef) * VapLoadFactor / HoldFactor)
                If Transition > ConstantTable.ci(4) Then
                    DryDP = DryCoef * VapLoadFactor
                Else
                    DryDP = HoldFactor + WetCoef * VapLoadFactor
                End If
            Case 15, 17
                ' Cases 15 and 17 share the ci(135) hold-up factor but take their coefficients
                ' from the case 0 or case 2 formulas. The split compares against ce(15), not the
                ' literal label.
                If Tray.intValveTypeNum = ConstantTable.ce(15) Then
                    WetCoef = ConstantTable.ci(14)
                    DryCoef = ConstantTable.ci(131) / Tray.TrayThkIn + ConstantTable.ci(132) / HoleSizeIn ^ ConstantTable.ci(17) + ConstantTable.ci(133)
                Else
                    WetCoef = ConstantTable.ci(5)
                    DryCoef = ConstantTable.ci(134) + ConstantTable.ci(132) / HoleSizeIn ^ ConstantTable.ci(17) + ConstantTable.ci(133)
                End If
                HoldFactor = ConstantTable.ci(135) * LiqLoad * MatFactor / Tray.LiqDensLbFt3
                Transition = ConstantTable.ci(4) * Math.Sqrt((DryCoef - WetCoef) * VapLoadFactor / HoldFactor)
                If Transition > ConstantTable.ci(4) Then
                    DryDP = DryCoef * VapLoadFactor
                Else
                    DryDP = HoldFactor + WetCoef * VapLoadFactor
                End If
            Case 10
                DryCoef = ConstantTable.ci(136) / Tray.TrayThkIn + ConstantTable.ci(137) / Tray.NetRiseIn ^ ConstantTable.ci(17)
                DryDP = DryCoef * VapLoadFactor
            Case 7, 8
                DryCoef = ConstantTable.ci(138) * Tray.NetRiseIn ^ ConstantTable.ci(139) + _
                          ConstantTable.ci(140) * Tray.TrayThkIn ^ ConstantTable.ci(141) + _
                          ConstantTable.ci(142) * Pnl.PitchIn ^ ConstantTable.ci(143)
                Dim ArcDP As Double = (ConstantTable.ci(144) - ConstantTable.ci(145) * Tray.TrayThkIn + _
                                       ConstantTable.ci(146) * Tray.TrayThkIn * Tray.TrayThkIn + _
                                       ConstantTable.ci(147) * Tray.NetRiseIn ^ ConstantTable.ci(148)) * _
                                      Math.Atan(VapLoadFactor * (ConstantTable.ci(149) - ConstantTable.ci(150) * Pnl.PitchIn - ConstantTable.ci(151) * Tray.NetRiseIn))
                ' The arctangent form is used unless it falls below ci(8), in which case the
                ' linear term DryCoef * VapLoadFactor replaces it.
                If ArcDP < ConstantTable.ci(8) Then
                    DryDP = DryCoef * VapLoadFactor
                Else
                    DryDP = ArcDP
                End If
            Case 9
                DryDP = (ConstantTable.ci(152) - ConstantTable.ci(153) * Tray.NetRiseIn - ConstantTable.ci(154) * Tray.TrayThkIn + _
                         ConstantTable.ci(155) * Tray.NetRiseIn * Tray.TrayThkIn + _
                         ConstantTable.ci(156) * Tray.NetRiseIn * Tray.NetRiseIn) * _
                        Math.Atan(VapLoadFactor * (ConstantTable.ci(3) - Tray.NetRiseIn ^ ConstantTable.ci(157)))
            Case 5
                WetCoef = ConstantTable.ci(14)
                HoldFactor = ConstantTable.ci(158) * LiqLoad * MatFactor / Tray.LiqDensLbFt3
                Dim UnitsDens As Double = Pnl.UnitsDenspSqFt
                ' Unit density is clamped between ci(160) and ci(159) before the fraction and
                ' squared ratio are built from it.
                If UnitsDens > ConstantTable.ci(159) Then UnitsDens = ConstantTable.ci(159)
                If UnitsDens < ConstantTable.ci(160) Then UnitsDens = ConstantTable.ci(160)
                Dim UnitsFrac As Double = ConstantTable.ci(161) * UnitsDens
                Dim UnitsRatio As Double = UnitsDens * UnitsFrac / (ConstantTable.ci(3) - UnitsFrac)
                UnitsRatio *= UnitsRatio
                ' A hold-up factor or hole size equal to ci(9) returns ci(9) without evaluating
                ' the coefficient formula.
                If HoldFactor = ConstantTable.ci(9) Or HoleSizeIn = ConstantTable.ci(9) Then
                    DryDP = ConstantTable.ci(9)
                    Exit Select
                End If
                DryCoef = ConstantTable.ci(162) / Tray.TrayThkIn + ConstantTable.ci(163) / Tray.NetRiseIn ^ ConstantTable.ci(17) + _
                          ConstantTable.ci(164) * UnitsRatio + ConstantTable.ci(165) - ConstantTable.ci(166) * UnitsFrac
                ' When DryCoef is below WetCoef, Exit Select leaves DryDP at the Double default of
                ' zero.
                If DryCoef < WetCoef Then
                    Exit Select
                End If
                Transition = ConstantTable.ci(4) * Math.Sqrt((DryCoef - WetCoef) * VapLoadFactor / HoldFactor)
                If Transition > ConstantTable.ci(4) Then
                    DryDP = DryCoef * VapLoadFactor
                Else
                    DryDP = HoldFactor + WetCoef * VapLoadFactor
                End If
            Case Else
                DryDP = ConstantTable.ci(9)
        End Select

        Return DryDP
    End Function

End Class
End Namespace
