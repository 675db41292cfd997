' Computes the pressure-drop, liquid-height and hole-velocity results for one tray panel and
' writes them into the caller's panel result record. The constructor creates the dry and wet
' calculators and the tray-function helper, which every call reuses. PDropCalc runs in a fixed
' order: the sieve weir factor, early exits on bad input, the wet calculation, then either the Nye
' panel drop or the dry drop with a possible pro-valve override, then bubble caps, and last the
' liquid height and velocities. The pro-valve and bubble-cap calculators are created inside a call
' and released when their step ends.
Namespace KGTrayCalcPDrop
Public Class PDrMain
    Private dryCalc As DryPressureDrop
    Private wetCalc As PressureDropWetCalc
    Private norProCalc As PressureDropNorPro
    Private bubCapCalc As PDrBubCap
    Private tr123Calc As TrayDesignCalculator
    Private trayFunc As AlleRio.TrayFunc

    Public Sub New()
        dryCalc = New DryPressureDrop
        wetCalc = New PressureDropWetCalc
        trayFunc = New AlleRio.TrayFunc
    End Sub

    ''' <summary>
    ''' PnlRes is passed ByRef, so each step writes its results back to the caller; isFinalCalc is
    ''' used only by the wet calculation.
    ''' </summary>
    Public Sub PDropCalc(ByVal isFinalCalc As Boolean, ByVal Tray As KGTrayObjects.wTray, ByVal Pnl As KGTrayObjects.Panel, ByRef PnlRes As KGTrayObjects.wPnlRes)
        Dim ActVapRatePnlOnlyM3S As Double
        Dim ParS4 As Double
        Dim liqHtDivR As Double
        Dim wPnlRes As KGTrayObjects.wPnlRes
        Dim isSieveTray As Boolean
        Dim blProValve As Boolean
        Dim isOsakaPro As Boolean
        Dim isNyeTray As Boolean
        Dim isBubbleCapTray As Boolean

        ' The panel's share of tray vapor, rtVapFlow times VapRateCFS, is passed only to the dry
        ' calculation.
        ActVapRatePnlOnlyM3S = PnlRes.rtVapFlow * Tray.VapRateCFS

        'Reset results
        wPnlRes = PnlRes
        wPnlRes.PDropWetInStd = 0.0
        wPnlRes.PDropDryInStd = 0.0
        wPnlRes.ParK2 = 0.0
        wPnlRes.UnitRefLights = 0.0
        wPnlRes.UnitRefHeavys = 0.0
        wPnlRes.isUnitRefLightsOK = False
        wPnlRes.isClearLiqHtOK = False
        wPnlRes.isBalancedDryDropLH = False
        wPnlRes.ParS6 = 0.0
        wPnlRes.VH2DVL = 0.0
        wPnlRes = Nothing

        isSieveTray = (Tray.intValveTypeNum = KGTrayObjects.TrayHelper.ValveType.Sieve)

        '*********************************
        '********* Dry Calcs *************
        '*********************************
        If isSieveTray Then
            ' This is set before the early exits, so sieve panels keep the weir height factor even
            ' when the rest of the calculation is skipped.
            PnlRes.ParS6 = dryCalc.WeirHtFactor(Pnl.pctOpenArea, Tray.HoleDiaIn)
        End If

        'Test Show stopper Areas 
        If Tray.LiqRateGPM = 0.0 Then
            Exit Sub
        End If
        ' A zero outlet weir length stops the calculation unless the valve type is ProValve2001.
        If Pnl.WeirLgtOutletFt = 0 And (Tray.intValveTypeNum <> KGTrayObjects.TrayHelper.ValveType.ProValve2001) Then
            Exit Sub
        End If

        ' A zero gross active area would make the panel vapor velocity in the liquid-height call
        ' divide by zero.
        If Pnl.GrossActiveArea = 0.0 Then
            Exit Sub
        End If

        '*********************************
        '********* Wet Calcs *************
        '*********************************
        wetCalc.PDropWetCalc(isFinalCalc, Tray, Pnl, PnlRes)

        '*********************************
        '********* Nye Filtered Sieve Tray ONLY*************
        '*********************************
        isNyeTray = Tray.isNyeTrays
        If isNyeTray Then
            ' Nye trays take their drop from this call and skip both the dry and the pro-valve
            ' steps.
            dryCalc.CalculateNyePanelDrop(Tray, Pnl, PnlRes)
        Else

            PnlRes.rtVapFlowNyeIns = 0.0

            PnlRes.NyeInsVapRateCFS = 0.0

            dryCalc.CalculateDryPressureDrop(Tray, Pnl, PnlRes, ActVapRatePnlOnlyM3S)

            '***********************************************
            '********* Normal Pro Valve Start here Oct 2008*************
            '***********************************************
            blProValve = Tray.isProValve

            If blProValve Then
                norProCalc = New PressureDropNorPro
                norProCalc.PDropNorProCalc(Tray, Pnl, PnlRes)
                norProCalc = Nothing
                isOsakaPro = Tray.isNewSFForProValves
                If Not isOsakaPro Then
                    ' Unless the tray uses the newer pro-valve factors, the pro-valve drops
                    ' replace the standard dry and wet drops set earlier.
                    PnlRes.PDropDryInStd = PnlRes.PDropDryInPV
                    PnlRes.PDropWetInStd = PnlRes.PDropWetInPV
                End If
            End If
        End If

        '*********************************
        '********* Bubble Cap Start here *************
        '*********************************
        isBubbleCapTray = Tray.isBubbleCapTrays
        If isBubbleCapTray Then

            'Bubble Cap ONLY

            bubCapCalc = New PDrBubCap
            bubCapCalc.PDropBubCapCalc(Tray, Pnl, PnlRes)
            bubCapCalc = Nothing

        End If

        '*********************************
        '********* Liq Ht Start here*************
        '*********************************
        ParS4 = Me.trayFunc.CalcLiqHtColwellM(Tray.VapDensFact, Pnl.pctOpenArea * App.Dynamic.ConstantTable.ci(90), Pnl.WeirHtM, PnlRes.VapRatePnlOnlyM3S / Pnl.GrossActiveAreaM2, Tray.LiqRateM3S * PnlRes.rtLiqFlow / Pnl.WeirLgtOutletM, liqHtDivR, 3)

        ' The velocity grows with the density difference, the liquid height ParS4 and the scaled
        ' open-area fraction, and shrinks with ChForVibration and the square root of the vapor
        ' density.
        PnlRes.CriticalHoleVelocityFtS = 1735.49 * Tray.DensDiffLbFt3 * ParS4 / 32.0# * Pnl.pctOpenArea * App.Dynamic.ConstantTable.ci(90) / (PnlRes.ChForVibration * System.Math.Sqrt(Tray.VapDensLbFt3))

        ' For example, VapRateCFS 100, rtVapFlow 0.5 and OpenAreaSqFt 5 give 100 × 0.5 / 5 = 10
        ' ft/s.
        PnlRes.HoleVelocityFtS = Tray.VapRateCFS * PnlRes.rtVapFlow / Pnl.OpenAreaSqFt

        '*********************************
        '********* Normal Pro Valve END here Oct 2008*************
        '*********************************

    End Sub

End Class
End Namespace
