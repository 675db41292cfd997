' Computes per-panel pressure-drop, backup and flood results for a tray with up to six panels (A
' to F), filling the wPnlRes structures passed by reference. CalculatePanelResults first sets how
' downcomer vapour and liquid flow is split between paired panels. It then runs, in a fixed order,
' the basic backup, the TR123 interdeck step for baffle trays, dry pressure drop, the new SF
' model, and the paired backup calculations. FinalizePanelResult then copies the chosen model's
' values into each panel's Final fields. Which panels take part is set by comparing intPasses with
' the rt*Pass constants: B above rt1Pass, C above rt2Pass, D above rt4Pass, E and F above
' rt7OutOf10Pass.
Option Strict Off
Option Explicit On

Imports System.Math
Imports KGTrayObjects
Imports KGTrayObjects.KGTrayData
Imports KGTrayCalcPDrop.TrayPDropCalcData
Imports KGTrayCalcFlood.TrayFloodCalcData
Imports KGTrayCalcWeepage.TrayWeepageCalcData
Imports KGTrayCalcDcm

Namespace KGTrayCalcDesign
Partial Public Class TrDTray

    '============================================================================================================
    '   PDROP CALCULATIONS
    '============================================================================================================

    Friend Sub CalculatePanelResults _
            (ByVal trayRef As wTray, ByRef pnlAP As wPnlRes, ByRef pnlBP As wPnlRes,
             ByRef pnlCP As wPnlRes, ByRef pnlDP As wPnlRes, ByRef pnlEP As wPnlRes,
             ByRef pnlFP As wPnlRes, Optional ByVal boolDesI As Boolean = False,
             Optional ByVal isTray245Only As Boolean = False)

        ' Absolute vapour and liquid flows of panels B to E, used only to split downcomer flow
        ' between paired panels; panel A needs none because it is never split.
        Dim dblVapFB, dblVapFC, dblVapFD, dblVapFE As Double
        Dim dblLiqFB, dblLiqFC, dblLiqFD, dblLiqFE As Double
        ' Scratch value used only to swap panel A and B results on Kittel trays.
        Dim tmpSng As Double

        Dim intPnl As Short
        Dim boolFp As Boolean

        ' Holds each panel's choke-flood percentage from the Flexipro SF pass, at indices 1 to 6
        ' for panels A to F; index 0 and indices above 6 are never used.
        Dim singlefp_tmp_ar(20) As Double

        ' All later tray reads go through this variable, while the writes to valve type and net
        ' rise further down go to trayRef.
        Dim tmpPdwc As wTray

        tmpPdwc = trayRef

        ' Each panel's fractional share (rtVapFlow, rtLiqFlow) times the tray rate gives its flow
        ' in lb/hr, e.g. a share of 0.25 on 40000 lb/hr gives 10000.
        dblVapFB = pnlBP.rtVapFlow * tmpPdwc.VapRateLbHr
        dblLiqFB = pnlBP.rtLiqFlow * tmpPdwc.LiqRateLbHr
        dblVapFC = pnlCP.rtVapFlow * tmpPdwc.VapRateLbHr
        dblLiqFC = pnlCP.rtLiqFlow * tmpPdwc.LiqRateLbHr
        dblVapFD = pnlDP.rtVapFlow * tmpPdwc.VapRateLbHr
        dblLiqFD = pnlDP.rtLiqFlow * tmpPdwc.LiqRateLbHr
        dblVapFE = pnlEP.rtVapFlow * tmpPdwc.VapRateLbHr
        dblLiqFE = pnlEP.rtLiqFlow * tmpPdwc.LiqRateLbHr

        ' Defaults before the pass-specific split: A always takes r55_100Pc and B takes r0_00Pc.
        ' On a two-pass tray no case below matches, so B keeps this default or the Kittel /
        ' disc-and-donut value.
        pnlAP.rtDcmVapFlow = r55_100Pc
        pnlAP.rtDcmLiqFlow = r55_100Pc
        pnlBP.rtDcmVapFlow = r0_00Pc
        pnlBP.rtDcmLiqFlow = r0_00Pc

        ' Kittel and disc-and-donut trays give B the same downcomer share as A. The 4-pass and
        ' 10-pass cases below still overwrite it.
        If tmpPdwc.isKittelTray = True Or tmpPdwc.isDiscAndDonutTray = True Then
            pnlBP.rtDcmVapFlow = r55_100Pc
            pnlBP.rtDcmLiqFlow = r55_100Pc
        End If

        ' Each split gives the second panel its flow fraction of the pair and the first panel the
        ' rest of r55_100Pc. If both flows of a pair are zero, the Double division gives NaN
        ' rather than raising an error.
        Select Case tmpPdwc.intPasses
            Case rt4Pass
                ' Example: with dblVapFB = 30000 and dblVapFC = 10000, C gets 10000 / 40000 = 0.25
                ' and B gets r55_100Pc minus 0.25.
                pnlCP.rtDcmVapFlow = dblVapFC / (dblVapFB + dblVapFC)
                pnlBP.rtDcmVapFlow = r55_100Pc - pnlCP.rtDcmVapFlow
                pnlCP.rtDcmLiqFlow = dblLiqFC / (dblLiqFB + dblLiqFC)
                pnlBP.rtDcmLiqFlow = r55_100Pc - pnlCP.rtDcmLiqFlow

            ' On this layout the split pair is C and D, not B and C.
            Case rt7OutOf10Pass
                pnlCP.rtDcmVapFlow = dblVapFC / (dblVapFD + dblVapFC)
                pnlDP.rtDcmVapFlow = r55_100Pc - pnlCP.rtDcmVapFlow
                pnlCP.rtDcmLiqFlow = dblLiqFC / (dblLiqFD + dblLiqFC)
                pnlDP.rtDcmLiqFlow = r55_100Pc - pnlCP.rtDcmLiqFlow

            ' Ten-pass trays split two pairs, B with C and D with E, and give F no downcomer
            ' share.
            Case rt10Pass
                pnlFP.rtDcmVapFlow = r0_00Pc
                pnlFP.rtDcmLiqFlow = r0_00Pc
                pnlCP.rtDcmVapFlow = dblVapFC / (dblVapFB + dblVapFC)
                pnlBP.rtDcmVapFlow = r55_100Pc - pnlCP.rtDcmVapFlow
                pnlCP.rtDcmLiqFlow = dblLiqFC / (dblLiqFB + dblLiqFC)
                pnlBP.rtDcmLiqFlow = r55_100Pc - pnlCP.rtDcmLiqFlow

                ' Second pair of the ten-pass layout, worked the same way as B and C.
                pnlEP.rtDcmVapFlow = dblVapFE / (dblVapFD + dblVapFE)
                pnlDP.rtDcmVapFlow = r55_100Pc - pnlEP.rtDcmVapFlow
                pnlEP.rtDcmLiqFlow = dblLiqFE / (dblLiqFD + dblLiqFE)
                pnlDP.rtDcmLiqFlow = r55_100Pc - pnlEP.rtDcmLiqFlow
        End Select

        ' On Nye trays the DCM and API data are filled in before the backup calculations that
        ' follow. Only panels A to D are covered here, each gated by the pass count.
        If tmpPdwc.isNyeTrays = True Then
            CalculateDcmAndApiData(trayRef, PanelA, pnlAP)
            ' Panels are added cumulatively: a tray with more passes also runs every panel enabled
            ' for fewer passes.
            If tmpPdwc.intPasses > rt1Pass Then
                CalculateDcmAndApiData(trayRef, PanelB, pnlBP)
            End If
            If tmpPdwc.intPasses > rt2Pass Then
                CalculateDcmAndApiData(trayRef, PanelC, pnlCP)
            End If
            If tmpPdwc.intPasses > rt4Pass Then
                CalculateDcmAndApiData(trayRef, PanelD, pnlDP)
            End If
        End If

        '~~~~~~~~ Basic Pdrop calcs
        _backupCalculator.BasicCalcNew(trayRef, PanelA, pnlAP)

        ' The same pass-count gates are used for every per-panel step in this method.
        If tmpPdwc.intPasses > rt1Pass Then _backupCalculator.BasicCalcNew(trayRef, PanelB, pnlBP)
        If tmpPdwc.intPasses > rt2Pass Then _backupCalculator.BasicCalcNew(trayRef, PanelC, pnlCP)
        If tmpPdwc.intPasses > rt4Pass Then _backupCalculator.BasicCalcNew(trayRef, PanelD, pnlDP)
        If tmpPdwc.intPasses > rt7OutOf10Pass Then
            _backupCalculator.BasicCalcNew(trayRef, PanelE, pnlEP)
            _backupCalculator.BasicCalcNew(trayRef, PanelF, pnlFP)
        End If

        '~~~~~~~~~ Interdeck calculations
        If tmpPdwc.isBaffleTray = True And tmpPdwc.intValveTypeNum = vtpM Then
            '--- TR123 P-Drop version

            For intPnl = rt1Pass To rt2Pass
                ' When the spacing above equals the spacing below, the iteration at rt2Pass is
                ' skipped, so only the boolFp = True run happens.
                If tmpPdwc.SpacingAboveIn = tmpPdwc.SpacingBelowIn And intPnl = rt2Pass Then Exit For

                ' boolFp is True only on the rt1Pass iteration; PDropS123Combi receives it to tell
                ' the two iterations apart.
                If intPnl = rt1Pass Then boolFp = True Else boolFp = False
                ' Each panel is paired with the panel it exchanges liquid with, and the call is
                ' made in both directions so that both results get written. A single-pass tray
                ' pairs A with itself.
                Select Case tmpPdwc.intPasses

                    Case rt1Pass
                        _tr123PressureDrop.PDropS123Combi(trayRef, PanelA, PanelA, pnlAP, pnlAP, boolFp, isTray245Only)

                    Case rt2Pass

                        ' Two-pass trays pair A with B.
                        _tr123PressureDrop.PDropS123Combi(trayRef, PanelA, PanelB, pnlAP, pnlBP, boolFp, isTray245Only)
                        _tr123PressureDrop.PDropS123Combi(trayRef, PanelB, PanelA, pnlBP, pnlAP, boolFp, isTray245Only)

                    Case rt4Pass

                        ' On four-pass trays, A and C are partners and B is paired with itself.
                        _tr123PressureDrop.PDropS123Combi(trayRef, PanelA, PanelC, pnlAP, pnlCP, boolFp, isTray245Only)
                        _tr123PressureDrop.PDropS123Combi(trayRef, PanelB, PanelB, pnlBP, pnlBP, boolFp, isTray245Only)
                        _tr123PressureDrop.PDropS123Combi(trayRef, PanelC, PanelA, pnlCP, pnlAP, boolFp, isTray245Only)

                    Case rt7OutOf10Pass

                        _tr123PressureDrop.PDropS123Combi(trayRef, PanelA, PanelC, pnlAP, pnlCP, boolFp, isTray245Only)
                        _tr123PressureDrop.PDropS123Combi(trayRef, PanelB, PanelD, pnlBP, pnlDP, boolFp, isTray245Only)
                        _tr123PressureDrop.PDropS123Combi(trayRef, PanelC, PanelA, pnlCP, pnlAP, boolFp, isTray245Only)
                        _tr123PressureDrop.PDropS123Combi(trayRef, PanelD, PanelB, pnlDP, pnlBP, boolFp, isTray245Only)
                    Case rt10Pass

                        _tr123PressureDrop.PDropS123Combi(trayRef, PanelA, PanelD, pnlAP, pnlDP, boolFp, isTray245Only)
                        _tr123PressureDrop.PDropS123Combi(trayRef, PanelB, PanelE, pnlBP, pnlEP, boolFp, isTray245Only)
                        _tr123PressureDrop.PDropS123Combi(trayRef, PanelC, PanelF, pnlCP, pnlFP, boolFp, isTray245Only)
                        _tr123PressureDrop.PDropS123Combi(trayRef, PanelD, PanelA, pnlDP, pnlAP, boolFp, isTray245Only)
                        _tr123PressureDrop.PDropS123Combi(trayRef, PanelE, PanelB, pnlEP, pnlBP, boolFp, isTray245Only)
                        _tr123PressureDrop.PDropS123Combi(trayRef, PanelF, PanelC, pnlFP, pnlCP, boolFp, isTray245Only)

                End Select
            Next

            '--- Recalculate Side panels backup, for subsequent dP calculations if relevant. . .

            If trayRef.isSFrType3or4Trays Then
                ' After TR123 has run, only the panels whose intSFType is vt3SV get their basic
                ' backup recomputed, so that the dry pressure-drop step below sees the updated
                ' values.
                If PanelA.intSFType = vt3SV Then _backupCalculator.BasicCalcNew(trayRef, PanelA, pnlAP)
                If tmpPdwc.intPasses > rt1Pass Then
                    If PanelB.intSFType = vt3SV Then _backupCalculator.BasicCalcNew(trayRef, PanelB, pnlBP)
                End If
                If tmpPdwc.intPasses > rt2Pass Then
                    If PanelC.intSFType = vt3SV Then _backupCalculator.BasicCalcNew(trayRef, PanelC, pnlCP)
                End If
                If tmpPdwc.intPasses > rt4Pass Then
                    If PanelD.intSFType = vt3SV Then _backupCalculator.BasicCalcNew(trayRef, PanelD, pnlDP)
                End If
                If tmpPdwc.intPasses > rt7OutOf10Pass Then
                    ' Panel F is recomputed only when panel E is vt3SV; F's own type is not
                    ' checked.
                    If PanelE.intSFType = vt3SV Then
                        _backupCalculator.BasicCalcNew(trayRef, PanelE, pnlEP)
                        _backupCalculator.BasicCalcNew(trayRef, PanelF, pnlFP)
                    End If
                End If
            End If
        End If

        '~~~~~~ Dry Pressure drop calculations

        _pressureDropMain.PDropCalc(boolDesI, trayRef, PanelA, pnlAP)
        ' Dry pressure drop for each enabled panel; boolDesI is passed on unchanged.
        If tmpPdwc.intPasses > rt1Pass Then _pressureDropMain.PDropCalc(boolDesI, trayRef, PanelB, pnlBP)
        If tmpPdwc.intPasses > rt2Pass Then _pressureDropMain.PDropCalc(boolDesI, trayRef, PanelC, pnlCP)
        If tmpPdwc.intPasses > rt4Pass Then _pressureDropMain.PDropCalc(boolDesI, trayRef, PanelD, pnlDP)
        If tmpPdwc.intPasses > rt7OutOf10Pass Then
            _pressureDropMain.PDropCalc(boolDesI, trayRef, PanelE, pnlEP)
            _pressureDropMain.PDropCalc(boolDesI, trayRef, PanelF, pnlFP)
        End If

        '~~~~~~~~~~~~~~~~~~~~~~ New SF-Model
        If Me.isFlexiproTray = True Then

            ' Flexipro trays first run the SF model with the valve type forced to vt3SV_FP.
            ' Afterwards the valve type is set to newSF, not back to its earlier value.
            trayRef.intValveTypeNum = vt3SV_FP

            ' The net rise is fixed at 0.454 inch for the Flexipro pass, and it keeps that value
            ' for the general SF pass that follows.
            trayRef.NetRiseIn = 0.454

            ' From this first pass only the choke-flood percentage is kept; the general pass below
            ' overwrites every other SF-model result.
            _sfModel.NewSFModelCalc(trayRef, PanelA, pnlAP, boolDesI)
            ' Panels that are not enabled leave their slot at the Double default of zero. The
            ' restore step below then writes that zero into those panels.
            singlefp_tmp_ar(1) = pnlAP.PctDCChokeFloodSFNew

            If tmpPdwc.intPasses > rt1Pass Then
                _sfModel.NewSFModelCalc(trayRef, PanelB, pnlBP, boolDesI)
                singlefp_tmp_ar(2) = pnlBP.PctDCChokeFloodSFNew
            End If

            If tmpPdwc.intPasses > rt2Pass Then
                _sfModel.NewSFModelCalc(trayRef, PanelC, pnlCP, boolDesI)
                singlefp_tmp_ar(3) = pnlCP.PctDCChokeFloodSFNew
            End If
            If tmpPdwc.intPasses > rt4Pass Then
                _sfModel.NewSFModelCalc(trayRef, PanelD, pnlDP, boolDesI)
                singlefp_tmp_ar(4) = pnlDP.PctDCChokeFloodSFNew
            End If

            If tmpPdwc.intPasses > rt7OutOf10Pass Then
                _sfModel.NewSFModelCalc(trayRef, PanelE, pnlEP, boolDesI)
                _sfModel.NewSFModelCalc(trayRef, PanelF, pnlFP, boolDesI)
                singlefp_tmp_ar(5) = pnlEP.PctDCChokeFloodSFNew
                singlefp_tmp_ar(6) = pnlFP.PctDCChokeFloodSFNew
            End If
            trayRef.intValveTypeNum = newSF

        End If

        ' The general SF-model pass runs for every tray. Its results feed the Std override below
        ' and the newSF branches of FinalizePanelResult.
        _sfModel.NewSFModelCalc(trayRef, PanelA, pnlAP, boolDesI)

        ' With the activator-angle override on a sieve tray, the new SF dry and wet drops replace
        ' the Std values. FinalizePanelResult then reports them when intDPModelCode is 0.
        If _activatorAngleOverride And isSieveTray Then
            pnlAP.PDropDryInStd = pnlAP.DryDPSFNewIn
            pnlAP.PDropWetInStd = pnlAP.WetDPSFNewIn
        End If

        If tmpPdwc.intPasses > rt1Pass Then
            _sfModel.NewSFModelCalc(trayRef, PanelB, pnlBP, boolDesI)

            If _activatorAngleOverride And isSieveTray Then
                pnlBP.PDropDryInStd = pnlBP.DryDPSFNewIn
                pnlBP.PDropWetInStd = pnlBP.WetDPSFNewIn
            End If
        End If
        If tmpPdwc.intPasses > rt2Pass Then
            _sfModel.NewSFModelCalc(trayRef, PanelC, pnlCP, boolDesI)

            If _activatorAngleOverride And isSieveTray Then
                pnlCP.PDropDryInStd = pnlCP.DryDPSFNewIn
                pnlCP.PDropWetInStd = pnlCP.WetDPSFNewIn
            End If
        End If
        If tmpPdwc.intPasses > rt4Pass Then
            _sfModel.NewSFModelCalc(trayRef, PanelD, pnlDP, boolDesI)

            If _activatorAngleOverride And isSieveTray Then
                pnlDP.PDropDryInStd = pnlDP.DryDPSFNewIn
                pnlDP.PDropWetInStd = pnlDP.WetDPSFNewIn
            End If
        End If
        If tmpPdwc.intPasses > rt7OutOf10Pass Then
            _sfModel.NewSFModelCalc(trayRef, PanelE, pnlEP, boolDesI)
            _sfModel.NewSFModelCalc(trayRef, PanelF, pnlFP, boolDesI)
        End If

        ' Puts back the choke-flood values captured under vt3SV_FP, so Flexipro panels report that
        ' flood percentage while their other SF-model results come from the newSF pass.
        If Me.isFlexiproTray = True Then

            pnlAP.PctDCChokeFloodSFNew = singlefp_tmp_ar(1)
            pnlBP.PctDCChokeFloodSFNew = singlefp_tmp_ar(2)
            pnlCP.PctDCChokeFloodSFNew = singlefp_tmp_ar(3)
            pnlDP.PctDCChokeFloodSFNew = singlefp_tmp_ar(4)
            pnlEP.PctDCChokeFloodSFNew = singlefp_tmp_ar(5)
            pnlFP.PctDCChokeFloodSFNew = singlefp_tmp_ar(6)

        End If

        '~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~
        ' Backup calc on each pnl : start
        '~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~

        Select Case tmpPdwc.intPasses
            ' Backup calculations use the same panel pairing as the TR123 step, called in both
            ' directions. NorPro backups then refine the results for pro-valve trays.
            Case rt1Pass
                _backupCalculator.BackupCalcNew(trayRef, PanelA, PanelA, pnlAP, pnlAP)
                ' For one, four, seven and ten passes, NorPro runs only for a pro-valve tray that
                ' is also SF type 3 or 4.
                If (trayRef.isProValve = True And trayRef.isSFrType3or4Trays) Then
                    _norProPressureDrop.NorProBackupCalc(trayRef, PanelA, PanelA, pnlAP, pnlAP)
                End If
            Case rt2Pass
                _backupCalculator.BackupCalcNew(trayRef, PanelA, PanelB, pnlAP, pnlBP)

                _backupCalculator.BackupCalcNew(trayRef, PanelB, PanelA, pnlBP, pnlAP)
                ' Two-pass trays run NorPro for any pro-valve tray, without the SF type 3/4
                ' condition used by the other pass counts.
                If trayRef.isProValve Then ' NorPro backups for each combination
                    _norProPressureDrop.NorProBackupCalc(trayRef, PanelA, PanelB, pnlAP, pnlBP)
                    _norProPressureDrop.NorProBackupCalc(trayRef, PanelB, PanelA, pnlBP, pnlAP)
                End If

                ' On Kittel 2-pass trays the BELLAVIA backup and head loss of A and B are swapped.
                ' This must follow both the BackupCalcNew and the NorPro calls, which write these
                ' fields.
                If trayRef.isKittelTray Then
                    tmpSng = pnlAP.BackupInBELLAVIA
                    pnlAP.BackupInBELLAVIA = pnlBP.BackupInBELLAVIA
                    pnlBP.BackupInBELLAVIA = tmpSng

                    tmpSng = pnlAP.HeadLossInStd
                    pnlAP.HeadLossInStd = pnlBP.HeadLossInStd
                    pnlBP.HeadLossInStd = tmpSng
                End If
            ' B is paired with itself, as in the TR123 step.
            Case rt4Pass
                _backupCalculator.BackupCalcNew(trayRef, PanelA, PanelC, pnlAP, pnlCP)
                _backupCalculator.BackupCalcNew(trayRef, PanelB, PanelB, pnlBP, pnlBP)
                _backupCalculator.BackupCalcNew(trayRef, PanelC, PanelA, pnlCP, pnlAP)
                If (trayRef.isProValve = True And trayRef.isSFrType3or4Trays) Then
                    _norProPressureDrop.NorProBackupCalc(trayRef, PanelA, PanelC, pnlAP, pnlCP)
                    _norProPressureDrop.NorProBackupCalc(trayRef, PanelB, PanelB, pnlBP, pnlBP)
                    _norProPressureDrop.NorProBackupCalc(trayRef, PanelC, PanelA, pnlCP, pnlAP)
                End If

            ' Pairs are A with C and B with D, matching the TR123 interdeck pairing for this
            ' layout.
            Case rt7OutOf10Pass
                _backupCalculator.BackupCalcNew(trayRef, PanelA, PanelC, pnlAP, pnlCP)
                _backupCalculator.BackupCalcNew(trayRef, PanelB, PanelD, pnlBP, pnlDP)
                _backupCalculator.BackupCalcNew(trayRef, PanelC, PanelA, pnlCP, pnlAP)
                _backupCalculator.BackupCalcNew(trayRef, PanelD, PanelB, pnlDP, pnlBP)

                If trayRef.isProValve And trayRef.isSFrType3or4Trays Then
                    _norProPressureDrop.NorProBackupCalc(trayRef, PanelA, PanelC, pnlAP, pnlCP)
                    _norProPressureDrop.NorProBackupCalc(trayRef, PanelC, PanelA, pnlCP, pnlAP)
                    _norProPressureDrop.NorProBackupCalc(trayRef, PanelB, PanelD, pnlBP, pnlDP)
                    _norProPressureDrop.NorProBackupCalc(trayRef, PanelD, PanelB, pnlDP, pnlBP)
                End If
            ' Ten-pass pairs are A with D, B with E and C with F.
            Case rt10Pass
                _backupCalculator.BackupCalcNew(trayRef, PanelA, PanelD, pnlAP, pnlDP)
                _backupCalculator.BackupCalcNew(trayRef, PanelB, PanelE, pnlBP, pnlEP)
                _backupCalculator.BackupCalcNew(trayRef, PanelC, PanelF, pnlCP, pnlFP)
                _backupCalculator.BackupCalcNew(trayRef, PanelD, PanelA, pnlDP, pnlAP)
                _backupCalculator.BackupCalcNew(trayRef, PanelE, PanelB, pnlEP, pnlBP)
                _backupCalculator.BackupCalcNew(trayRef, PanelF, PanelC, pnlFP, pnlCP)
                If trayRef.isProValve And trayRef.isSFrType3or4Trays Then
                    _norProPressureDrop.NorProBackupCalc(trayRef, PanelA, PanelD, pnlAP, pnlDP)
                    _norProPressureDrop.NorProBackupCalc(trayRef, PanelB, PanelE, pnlBP, pnlEP)
                    _norProPressureDrop.NorProBackupCalc(trayRef, PanelC, PanelF, pnlCP, pnlFP)
                    _norProPressureDrop.NorProBackupCalc(trayRef, PanelD, PanelA, pnlDP, pnlAP)
                    _norProPressureDrop.NorProBackupCalc(trayRef, PanelE, PanelB, pnlEP, pnlBP)
                    _norProPressureDrop.NorProBackupCalc(trayRef, PanelF, PanelC, pnlFP, pnlCP)
                End If

        End Select

        '~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~
        ' Backup calc on each pnl : end
        '~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~

        FinalizePanelResult(boolDesI, trayRef, PanelA, pnlAP)
        ' Each panel is finalized only after every backup pair is complete, because a panel's
        ' backup depends on its partner.
        If tmpPdwc.intPasses > rt1Pass Then
            FinalizePanelResult(boolDesI, trayRef, PanelB, pnlBP)

            ' The Kittel swap of escape velocity must follow FinalizePanelResult for both A and B,
            ' since finalizing can write DcmEscVelocFtSFinal for either panel.
            If trayRef.isKittelTray Then
                tmpSng = pnlAP.DcmEscVelocFtSFinal
                pnlAP.DcmEscVelocFtSFinal = pnlBP.DcmEscVelocFtSFinal
                pnlBP.DcmEscVelocFtSFinal = tmpSng
            End If

        End If

        If tmpPdwc.intPasses > rt2Pass Then
            FinalizePanelResult(boolDesI, trayRef, PanelC, pnlCP)
        End If

        If tmpPdwc.intPasses > rt4Pass Then
            FinalizePanelResult(boolDesI, trayRef, PanelD, pnlDP)
        End If

        ' E and F are finalized together, matching how every other step treats them.
        If tmpPdwc.intPasses > rt7OutOf10Pass Then
            FinalizePanelResult(boolDesI, trayRef, PanelE, pnlEP)
            FinalizePanelResult(boolDesI, trayRef, PanelF, pnlFP)

        End If

    End Sub
    ''' <summary>
    ''' Copies the results of the selected models into PnlRes's Final and FinalRef fields and
    ''' computes the C-factor. It also writes MSD height and bottom slope angle back into the panel,
    ''' which is passed by reference.
    ''' </summary>
    Private Sub FinalizePanelResult(boolDesFPP As Boolean,
                                 trayRef As wTray, ByRef Pnl As Panel, ByRef PnlRes As wPnlRes)

        With PnlRes

            ' Baffle trays divide the panel-only vapour load by the free area, other trays by the
            ' gross active area. Example: 12 cfs over 6 sq ft gives 2 ft/s.
            If trayRef.isBaffleTray = True Then
                .CFactorFtS = .VapLoadPnlOnlyCFS / Pnl.FreeAreaSqFt
            Else
                .CFactorFtS = .VapLoadPnlOnlyCFS / Pnl.GrossActiveAreaSqFt
            End If

            ' intDPModelCode picks the model whose wet and dry drops are reported. If it matches
            ' no case, the Final fields keep whatever they held before.
            Select Case intDPModelCode

                Case tr123

                    .PDropWetInFinal = .PDropWetInTR123
                    .PDropDryInFinal = .PDropDryInTR123
                    ' Only newSF has a separate no-weep dry drop; every other model reuses the
                    ' final dry drop.
                    .PDropDryInFinalNoWeep = .PDropDryInFinal
                    .isPDropFinalOK = .isPDropTR123OK

                Case Is = trOld

                    .PDropWetInFinal = .PDropWetInSF
                    .PDropDryInFinal = .PDropDryInSF
                    .PDropDryInFinalNoWeep = .PDropDryInFinal
                    .isPDropFinalOK = .isPDropSFOK

                Case newSF
                    .PDropWetInFinal = .WetDPSFNewIn
                    .PDropDryInFinal = .DryDPSFNewIn
                    .PDropDryInFinalNoWeep = .DryDPSFNewNoWeepIn
                    ' newSF, pVDp and Std mark the result OK unconditionally, while tr123 and
                    ' trOld carry their model's own OK flag.
                    .isPDropFinalOK = True

                Case pVDp
                    .PDropWetInFinal = .PDropWetInPV
                    .PDropDryInFinal = .PDropDryInPV
                    .PDropDryInFinalNoWeep = .PDropDryInFinal
                    .isPDropFinalOK = True

                Case 0

                    .PDropWetInFinal = .PDropWetInStd
                    .PDropDryInFinal = .PDropDryInStd
                    .PDropDryInFinalNoWeep = .PDropDryInFinal
                    .isPDropFinalOK = True

            End Select

            ' The reference model is chosen independently of the reporting model, so one panel can
            ' report one model and keep another as reference.
            Select Case intDPRefModelCode

                Case tr123
                    .PDropWetInFinalRef = .PDropWetInTR123
                    .PDropDryInFinalRef = .PDropDryInTR123
                Case Is = trOld
                    .PDropWetInFinalRef = .PDropWetInSF
                    .PDropDryInFinalRef = .PDropDryInSF
                Case newSF
                    .PDropWetInFinalRef = .WetDPSFNewIn
                    ' For the newSF reference, the dry drop uses the no-weep value, unlike the
                    ' reported newSF dry drop.
                    .PDropDryInFinalRef = .DryDPSFNewNoWeepIn
                Case pVDp
                    .PDropWetInFinalRef = .PDropWetInPV
                    .PDropDryInFinalRef = .PDropDryInPV
                Case 0
                    .PDropWetInFinalRef = .PDropWetInStd
                    .PDropDryInFinalRef = .PDropDryInStd

            End Select

            ' The dry drop used for limit checks is the no-weep SF value under the R&D model and
            ' the reported final dry drop otherwise.
            If isRandDPressureDropModel Then
                .PDropDryForLimitIn = .DryDPSFNewNoWeepIn
            Else
                .PDropDryForLimitIn = .PDropDryInFinal
            End If


            '~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~
            'Final MSD, froth and backup results from the SF or TR123 model
            '~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~

            If trayRef.isSFMethod = True Then
                ' The SF method takes every MSD, froth-density and froth-height result from the SF
                ' model; otherwise the TR123 versions are used.
                .MSDpctBypassFinal = .MSDpctBypassSF
                .MSDHtInFinal = .MSDHtInSF
                ' Writes the MSD height back into the caller's panel for later use.
                Pnl.MSDHtInSet = .MSDHtInSF
                .MSDBackupMFinal = .MSDBackupMSF
                .MSDHeadLossMFinal = .MSDHeadLossMSF
                .MSDFrothDensFinal = .MSDFrothDensSF
                .isMSDHtOKFinal = .isMSDHtSFOK
                .MSDBtmDensFinal = .MSDBtmDensSF
                .AvgFrothDensFinal = .AvgFrothDensSF
                .BtmFrothDensFinal = .BtmFrothDensSF
                .TotalFrothHtInFinal = .TotalFrothHtInSF
                .isFinalResultSFTROK = .isSFResultOK

                ' Backup and head loss are finalized here only for SF type 3/4 or chimney trays;
                ' other trays keep their existing BackupInFinal and HeadLossInFinal.
                If trayRef.isSFrType3or4Trays Or trayRef.intSFType = vtChim Then
                    .BackupInFinal = .BackupInSF
                    .isFinalBackupOK = .isSFResultOK
                    .HeadLossInFinal = .HeadLossInStd

                    ' Chimney trays report the Std escape velocity in ft/s; other trays report the
                    ' SF model's m/s value.
                    If trayRef.intSFType = vtChim Then
                        .DcmEscVelocFtSFinal = .DcmEscVelocFtSStd
                    Else
                        .DcmEscVelocMSFinal = .DcmEscVelocMSSF
                    End If
                End If

            Else
                ' TR123 branch; it mirrors the SF branch field for field.
                .MSDpctBypassFinal = .MSDpctBypassTR123
                .MSDHtInFinal = .MSDHtInTR123
                Pnl.MSDHtInSet = .MSDHtInTR123
                .MSDBackupMFinal = .MSDBackupMTR123
                .MSDHeadLossMFinal = .MSDHeadLossMTR123
                .MSDFrothDensFinal = .MSDFrothDensTR123
                .isMSDHtOKFinal = .isMSDHtTR123OK
                .MSDBtmDensFinal = .MSDBtmDensTR123
                .AvgFrothDensFinal = .AvgFrothDensTR123
                .BtmFrothDensFinal = .BtmFrothDensTR123
                .TotalFrothHtInFinal = .TotalFrothHtInTR123
                .isFinalResultSFTROK = .isTR123ResultOK

                ' Unlike the SF branch, head loss here comes from TR123 rather than Std.
                If (trayRef.isSFrType3or4Trays Or (trayRef.intSFType = vtChim)) Then
                    .BackupInFinal = .BackupInTR123
                    .isFinalBackupOK = .isTR123ResultOK
                    .HeadLossInFinal = .HeadLossInTR123

                    If trayRef.intSFType = vtChim Then
                        .DcmEscVelocFtSFinal = .DcmEscVelocFtSStd
                    Else
                        .DcmEscVelocMSFinal = .DcmEscVelocMSTR123
                    End If

                End If

            End If

            ' The finalized bottom slope angle is copied back into the panel.
            Pnl.BtmSlopeAngle = .BtmSlopeAngleFinal

            ' A new sieve model with the vtBypassFPSVT2007 valve and the activator-angle override
            ' takes its head loss, backup, escape velocity and OK flags from TR123, replacing
            ' anything set above.
            If trayRef.isNewSieveModel And trayRef.intValveTypeNum = vtBypassFPSVT2007 And _activatorAngleOverride = True Then
                .HeadLossInFinal = .HeadLossInTR123
                .BackupInFinal = .BackupInTR123
                .isFinalResultSFTROK = .isTR123ResultOK
                .isFinalBackupOK = .isTR123ResultOK
                .DcmEscVelocMSFinal = .DcmEscVelocMSTR123
            Else
                ' Only trays that are both SF type 3/4 and chimney reach the backup selection
                ' below; head loss and escape velocity come from Std for them.
                If trayRef.isSFrType3or4Trays = True And trayRef.intSFType = vtChim Then
                    .HeadLossInFinal = .HeadLossInStd
                    .DcmEscVelocFtSFinal = .DcmEscVelocFtSStd
                    ' Pro-valve trays take the NorPro froth height and the BELLAVIA backup, and
                    ' both OK flags are forced True.
                    If trayRef.isProValve Then
                        If trayRef.intSFType = vtChim Then
                            .TotalFrothHtInFinal = .TotalFrothHtInNorPro
                            .isFinalResultSFTROK = True
                            .BackupInFinal = .BackupInBELLAVIA
                            .isFinalBackupOK = True
                        End If
                    Else
                        ' Nye trays take the Sellavik backup. The new balance method, or the design
                        ' flag, takes BELLAVIA.
                        If trayRef.isNyeTrays Then
                            .BackupInFinal = .BackupInSellavik
                            .isFinalBackupOK = True
                        ElseIf trayRef.isNewBalMethod Or boolDesFPP Then
                            .BackupInFinal = .BackupInBELLAVIA
                            .isFinalBackupOK = True
                        Else
                            .BackupInFinal = .BackupInSellavik
                            .BackupInFinal = .BackupInBELLAVIA
                            .isFinalBackupOK = True
                        End If
                    End If
                End If
            End If

        End With

    End Sub

End Class

End Namespace
