' Computes pressure-drop, downcomer froth, flood and weep results for one tray panel and writes
' them into the ByRef PnlRes. NewSFModelCalc is the entry point. It first gets the dry drop from
' DPDrySFNewIn and the wet drop and froth figures from CalcLiq at the base load, and returns there
' unless isFinal is set. With isFinal it runs a chain of TrayFunc.Iterate searches on the load
' multiplier FloodSFNew, calling CalcLiq on every pass, then derives flood loads and a weep
' percentage from the last multiplier. CalcLiq solves the head HP against a weir formula and, with
' its own isFinal flag, also solves two downcomer heights against the froth flow.
Option Strict On
Option Explicit On

Imports App.Dynamic

Namespace KGTrayCalcPDrop
    Partial Public Class NewSFModel
        ''' <summary>
        ''' Every convergence loop in this class hands its residual to TrayFunc.Iterate and leaves
        ''' the loop once that call returns a positive value.
        ''' </summary>
        Dim TrayFunc As AlleRio.TrayFunc
        Dim UC As VelteRio.UConv

        ''' <summary>
        ''' Locals such as dpDry, WetDP and FrothGravity are overwritten by each CalcLiq call, so
        ''' any value read after a loop belongs to that loop's last pass.
        ''' </summary>
        Public Sub NewSFModelCalc(ByVal Tray As KGTrayObjects.wTray, ByVal Pnl As KGTrayObjects.Panel, ByRef PnlRes As KGTrayObjects.wPnlRes, ByVal isFinal As Boolean)
            Dim CbSFNew As Double
            Dim LiqSFNew As Double
            Dim pctDcmFrothSFNew As Double
            Dim FrothGravity As Double
            Dim WetDP As Double
            Dim FloodSFNew As Double
            Dim LoadAtFloodSFNew As Double
            Dim DcmFlood As Double
            Dim indX0 As Short
            Dim indX As Short
            Dim rad10 As Double
            Dim HFD10 As Double
            Dim DPFD10 As Double
            Dim DPFD11 As Double
            Dim TrayFlood As Double
            Dim dpDry As Double
            Dim dpDryLast As Double
            Dim isConverged As Boolean
            Dim CbWeep As Double
            Dim HWeep As Double
            Dim ValveOP As Double
            Dim valveK As Double
            Dim valveK1 As Double
            Dim ValveFlow As Double
            Dim Vel As Double

            ' Valve types outside ce(0) and ce(2) through ce(8) return at once and leave PnlRes as
            ' it came in.
            If Tray.intValveTypeNum <> ConstantTable.ce(0) And Tray.intValveTypeNum <> ConstantTable.ce(2) And _
                Tray.intValveTypeNum <> ConstantTable.ce(3) And _
                Tray.intValveTypeNum <> ConstantTable.ce(4) And Tray.intValveTypeNum <> ConstantTable.ce(5) And _
                Tray.intValveTypeNum <> ConstantTable.ce(6) And Tray.intValveTypeNum <> ConstantTable.ce(7) And _
                Tray.intValveTypeNum <> ConstantTable.ce(8) Then Exit Sub

            With Tray

                LiqSFNew = PnlRes.LiqRateWithoutMSDGPM * UC.M3HrtoGPMCFac / ConstantTable.ci(0)
                '***********************************************************
                '        Dry DP
                CbSFNew = .NetRiseIn * ConstantTable.ci(1)
                ' For valve types ce(0), ce(2) and ce(3), CbSFNew is capped at ci(2); other types
                ' keep the scaled NetRiseIn.
                If .intValveTypeNum = ConstantTable.ce(0) Or .intValveTypeNum = ConstantTable.ce(2) Or _
                    .intValveTypeNum = ConstantTable.ce(3) Then
                    If CbSFNew > ConstantTable.ci(2) Then CbSFNew = ConstantTable.ci(2)
                End If
                ' DryDPSFNewNoWeepIn keeps this base-load dry drop even when the weep branch later
                ' overwrites DryDPSFNewIn.
                PnlRes.DryDPSFNewIn = DPDrySFNewIn(Tray, Pnl, PnlRes, CbSFNew / ConstantTable.ci(1), ConstantTable.ci(3))
                PnlRes.DryDPSFNewNoWeepIn = PnlRes.DryDPSFNewIn

                ' This non-final pass at the operating C-factor fills WetDP, FrothGravity and the
                ' froth percent; CalcLiq writes DPDry only when isFinal is True.
                CalcLiq(Tray, Pnl, PnlRes, PnlRes.CFactorFtS, CbSFNew, LiqSFNew, dpDry, pctDcmFrothSFNew, WetDP, FrothGravity, False)
                PnlRes.WetDPSFNewIn = WetDP

                ' Percentages are reported divided by the system factor, e.g. 40 with SystemFactor
                ' 0.8 gives 50.
                PnlRes.PctDcmFrothSFNew = pctDcmFrothSFNew / .SystemFactor
                PnlRes.PctTSDCChokeSFNew = ConstantTable.ci(4) * dpDry / Pnl.SpacingAboveIn / .SystemFactor
                PnlRes.FrothGravity = FrothGravity
                ' Without isFinal only the base-load results above are produced, and the flood and
                ' weep searches below are skipped.
                If isFinal = False Then Exit Sub

                '***********************************************************
                '      Flood
                '1
                indX0 = 1
                ' Search 1 scales both the C-factor and the liquid load by FloodSFNew and makes a
                ' final CalcLiq pass, so dpDry is recomputed every pass; the residual is dpDry
                ' over tray spacing minus ci(3).
                rad10 = ConstantTable.ci(5)
                HFD10 = ConstantTable.ci(6)
                FloodSFNew = ConstantTable.ci(3)
                LoadAtFloodSFNew = ConstantTable.ci(5)
                DcmFlood = ConstantTable.ci(7)
                ' Runs at most ce(10)+1 passes; if Iterate never returns a positive value, the
                ' last FloodSFNew is used as it stands.
                For indX = 0 To CShort(ConstantTable.ce(10))
                    CalcLiq(Tray, Pnl, PnlRes, _
                       PnlRes.CFactorFtS * FloodSFNew, CbSFNew, LiqSFNew * FloodSFNew, dpDry, pctDcmFrothSFNew, WetDP, FrothGravity, True)
                    TrayFlood = dpDry / Pnl.SpacingAboveIn - ConstantTable.ci(3)
                    If TrayFunc.Iterate(FloodSFNew, TrayFlood, rad10, HFD10, LoadAtFloodSFNew, DcmFlood, indX0, DPFD10, DPFD11) > 0 Then Exit For
                Next indX
                ' The choke percent and the loads at downcomer flood come from the multiplier left
                ' by search 1, before searches 2 to 5 reuse FloodSFNew.
                PnlRes.PctDCChokeFloodSFNew = ConstantTable.ci(4) / FloodSFNew / .SystemFactor

                PnlRes.CbAtDCFloodFtS = PnlRes.CFactorFtS * FloodSFNew * .SystemFactor
                ' Liquid load per unit of downcomer top area; a zero area or ratio in the divisor
                ' gives infinity or NaN rather than an error, since these are Doubles.
                PnlRes.LLoadAtDCFloodGPMFt2 = PnlRes.LiqRateWithoutMSDGPM * FloodSFNew / (Pnl.DcmOutTopNetAreaSqFt * PnlRes.rtDcmVapFlow) * .SystemFactor

                '***********
                '2
                indX0 = 1
                ' Search 2 restarts from ci(5) and scales only the C-factor while the liquid stays
                ' at LiqSFNew; the residual is dpDryLast over the non-final WetDP minus ci(3).
                rad10 = ConstantTable.ci(5)
                HFD10 = ConstantTable.ci(8)
                FloodSFNew = ConstantTable.ci(5)
                LoadAtFloodSFNew = ConstantTable.ci(6)
                DcmFlood = ConstantTable.ci(7)
                ' isConverged records whether search 2 or 3 ended through Iterate; if neither did,
                ' the next search is tried from the same start values.
                isConverged = False
                For indX = 0 To CShort(ConstantTable.ce(10))
                    dpDryLast = DPDrySFNewIn(Tray, Pnl, PnlRes, CbSFNew / ConstantTable.ci(1), FloodSFNew)
                    CalcLiq(Tray, Pnl, PnlRes, _
                       PnlRes.CFactorFtS * FloodSFNew, CbSFNew, LiqSFNew, dpDry, pctDcmFrothSFNew, WetDP, FrothGravity, False)
                    TrayFlood = dpDryLast / WetDP - ConstantTable.ci(3)
                    If TrayFunc.Iterate(FloodSFNew, TrayFlood, rad10, HFD10, LoadAtFloodSFNew, DcmFlood, indX0, DPFD10, DPFD11) > 0 Then
                        isConverged = True
                        Exit For
                    End If
                Next indX
                '*******************************
                '3
                If isConverged = False Then
                    ' Search 3 uses the inverted ratio WetDP/dpDryLast as its residual, with the
                    ' same starting values as search 2.
                    indX0 = 1
                    rad10 = ConstantTable.ci(5)
                    HFD10 = ConstantTable.ci(8)
                    FloodSFNew = ConstantTable.ci(5)
                    LoadAtFloodSFNew = ConstantTable.ci(6)
                    DcmFlood = ConstantTable.ci(7)
                    For indX = 0 To CShort(ConstantTable.ce(10))
                        dpDryLast = DPDrySFNewIn(Tray, Pnl, PnlRes, CbSFNew / ConstantTable.ci(1), FloodSFNew)
                        CalcLiq(Tray, Pnl, PnlRes, _
                           PnlRes.CFactorFtS * FloodSFNew, CbSFNew, LiqSFNew, dpDry, pctDcmFrothSFNew, WetDP, FrothGravity, False)
                        TrayFlood = WetDP / dpDryLast - ConstantTable.ci(3)
                        If TrayFunc.Iterate(FloodSFNew, TrayFlood, rad10, HFD10, LoadAtFloodSFNew, DcmFlood, indX0, DPFD10, DPFD11) > 0 Then
                            isConverged = True
                            Exit For
                        End If
                    Next indX
                End If
                '4
                If isConverged = False Then
                    ' Search 4 uses the plain difference WetDP minus dpDryLast; it runs only when
                    ' searches 2 and 3 both ran out of passes, and its outcome is not recorded.
                    indX0 = 1
                    rad10 = ConstantTable.ci(5)
                    HFD10 = ConstantTable.ci(8)
                    FloodSFNew = ConstantTable.ci(5)
                    LoadAtFloodSFNew = ConstantTable.ci(6)
                    DcmFlood = ConstantTable.ci(7)
                    For indX = 0 To CShort(ConstantTable.ce(10))
                        dpDryLast = DPDrySFNewIn(Tray, Pnl, PnlRes, CbSFNew / ConstantTable.ci(1), FloodSFNew)
                        CalcLiq(Tray, Pnl, PnlRes, _
                           PnlRes.CFactorFtS * FloodSFNew, CbSFNew, LiqSFNew, dpDry, pctDcmFrothSFNew, WetDP, FrothGravity, False)
                        TrayFlood = WetDP - dpDryLast
                        If TrayFunc.Iterate(FloodSFNew, TrayFlood, rad10, HFD10, LoadAtFloodSFNew, DcmFlood, indX0, DPFD10, DPFD11) > 0 Then Exit For
                    Next indX
                End If
                '5
                For indX = 0 To CShort(ConstantTable.ce(10))
                    ' Search 5 always runs. It repeats the search 2 residual from whatever
                    ' FloodSFNew the earlier searches left, without resetting indX0, rad10 or the
                    ' other values handed to Iterate, so dpDryLast afterwards matches the final
                    ' multiplier.
                    dpDryLast = DPDrySFNewIn(Tray, Pnl, PnlRes, CbSFNew / ConstantTable.ci(1), FloodSFNew)
                    CalcLiq(Tray, Pnl, PnlRes, _
                       PnlRes.CFactorFtS * FloodSFNew, CbSFNew, LiqSFNew, dpDry, pctDcmFrothSFNew, WetDP, FrothGravity, False)
                    TrayFlood = dpDryLast / WetDP - ConstantTable.ci(3)
                    If TrayFunc.Iterate(FloodSFNew, TrayFlood, rad10, HFD10, LoadAtFloodSFNew, DcmFlood, indX0, DPFD10, DPFD11) > 0 Then Exit For
                Next indX

                'Weep Load
                '*********************************************************
                PnlRes.CbAtWeepPointFtS = PnlRes.CFactorFtS * FloodSFNew
                PnlRes.PctLoadAtWeepPointSFNew = FloodSFNew * ConstantTable.ci(4)
                ' This final pass at the unscaled C-factor refreshes dpDry, the froth percent and
                ' FrothGravity, and overwrites the base-load values written before the isFinal
                ' check.
                CalcLiq(Tray, Pnl, PnlRes, _
                   PnlRes.CFactorFtS, CbSFNew, LiqSFNew, dpDry, pctDcmFrothSFNew, WetDP, FrothGravity, True)
                PnlRes.PctDcmFrothSFNew = pctDcmFrothSFNew / .SystemFactor
                PnlRes.PctTSDCChokeSFNew = ConstantTable.ci(4) * dpDry / Pnl.SpacingAboveIn / .SystemFactor
                PnlRes.FrothGravity = FrothGravity
                '***************
                PnlRes.pctWeepSFNewX = ConstantTable.ci(9)
                If FloodSFNew > ConstantTable.ci(3) Then
                    ' In that case both the dry and the wet drop results take the dry drop at the
                    ' final multiplier.
                    PnlRes.DryDPSFNewIn = dpDryLast
                    PnlRes.WetDPSFNewIn = dpDryLast
                    ValveOP = ConstantTable.ci(3) / FloodSFNew
                    ' valveK is the valve equivalent diameter, or the hole diameter for type
                    ' ce(0)+4, and valveK1 is chosen per type and low-DP style; a type matching no
                    ' case leaves both at their initial zero.
                    Select Case .intValveTypeNum
                        Case ConstantTable.ce(0), CShort(ConstantTable.ce(0) + 1), ConstantTable.ce(3)
                            valveK = Pnl.ValveEqDiaIn
                            valveK1 = ConstantTable.ci(10)
                        Case CShort(ConstantTable.ce(0) + 2)
                            valveK = Pnl.ValveEqDiaIn
                            valveK1 = ConstantTable.ci(11)
                        Case ConstantTable.ce(8), ConstantTable.ce(7)
                            valveK = Pnl.ValveEqDiaIn
                            If .isLowDPStyle Then
                                valveK1 = ConstantTable.ci(12)
                            Else
                                valveK1 = ConstantTable.ci(13)
                            End If
                        Case CShort(ConstantTable.ce(0) + 4)
                            valveK = .HoleDiaIn
                            valveK1 = ConstantTable.ci(14)
                    End Select
                    indX0 = 1
                    rad10 = ConstantTable.ci(15)
                    HFD10 = ConstantTable.ci(16)
                    ' The square root in ValveFlow needs (HWeep - FrothGravity)/HWeep not to be
                    ' negative, so a start below FrothGravity is replaced by FrothGravity times
                    ' ci(18).
                    HWeep = (ConstantTable.ci(3) - PnlRes.FrothGravity) / ConstantTable.ci(17)
                    If HWeep < PnlRes.FrothGravity Then HWeep = PnlRes.FrothGravity * ConstantTable.ci(18)
                    CbWeep = ConstantTable.ci(6)
                    DcmFlood = ConstantTable.ci(3)
                    ' Runs at most ce(11)+1 passes. Pass 0 only seeds HWeep from the first Vel;
                    ' later passes send the gap between the froth-gravity head at the current Vel
                    ' and HWeep to Iterate, with CbWeep and DcmFlood as its extra values.
                    For indX = 0 To CShort(ConstantTable.ce(11))
                        ' Valve flow scales with sqrt(dpDry), using dpDry from the weep-load
                        ' CalcLiq pass above.
                        ValveFlow = (ConstantTable.ci(3) - ValveOP) * Pnl.Units * Math.Sqrt((HWeep - PnlRes.FrothGravity) / HWeep) * ConstantTable.ci(19) * valveK ^ ConstantTable.ci(17) * Math.Sqrt(dpDry) / ConstantTable.ci(0) * ConstantTable.ci(20) / ConstantTable.ci(7)
                        ' Dividing by LiqSFNew means a zero liquid load gives infinity or NaN; for
                        ' example, ValveFlow 2, HWeep 3 and LiqSFNew 12 give Vel 0.5.
                        Vel = ValveFlow * HWeep / LiqSFNew

                        If indX = 0 Then
                            HWeep = PnlRes.FrothGravity * (ConstantTable.ci(3) + valveK1 * Vel)
                        Else
                            TrayFlood = PnlRes.FrothGravity * (ConstantTable.ci(3) + valveK1 * Vel) - HWeep
                            If TrayFunc.Iterate(HWeep, TrayFlood, rad10, HFD10, CbWeep, DcmFlood, indX0, DPFD10, DPFD11) > 0 Then
                                Exit For
                            End If
                        End If
                    Next indX
                    ' The weep percent uses Vel from the last pass, whether or not Iterate
                    ' signalled an exit.
                    PnlRes.pctWeepSFNewX = Vel * ConstantTable.ci(4)
                End If
            End With
        End Sub

        ''' <summary>
        ''' Searches for the head HP at which the weir-flow formula gives back HP, then turns it
        ''' into a wet drop and a froth fraction of tray spacing. With isFinal it also solves two
        ''' downcomer heights against the froth flow and keeps the larger as DPDry. FrothGravity and
        ''' HOW from the last pass of the first loop are carried into everything after it.
        ''' </summary>
        Private Sub CalcLiq(ByVal Tray As KGTrayObjects.wTray, ByVal Pnl As KGTrayObjects.Panel, ByRef PnlRes As KGTrayObjects.wPnlRes _
        , ByVal CbTemp As Double, ByVal Cb As Double, ByVal Liquid As Double, ByRef DPDry As Double, _
            ByRef pctDcmFroth As Double, ByRef WetDP_2 As Double, ByRef FrothGravity As Double, ByVal isFinal As Boolean)
            Dim DPFD10 As Double
            Dim DPFD11 As Double
            Dim valveK As Double
            Dim CbRef As Double
            Dim HP As Double
            Dim HPCalc As Double
            Dim rad10 As Double
            Dim HFD10 As Double
            Dim rad11 As Double
            Dim HDiff As Double
            Dim HFD11 As Double
            Dim indX0 As Short
            Dim indX As Short
            Dim vd As Double
            Dim dr As Double
            Dim HFroth2 As Double
            Dim FrothFrac As Double
            Dim FrothFlow As Double
            Dim HOW As Double
            Dim DDC As Double
            Dim Cd As Double
            Dim pctOpenArea As Double
            Dim HH As Double
            Dim CbEff As Double
            Dim LiqFlow As Double
            Dim isStdValve As Boolean = False

            ' Open-area fraction, e.g. 1.2 ft2 open over 10 ft2 corrected active area gives 0.12.
            pctOpenArea = Pnl.OpenAreaSqFt / Pnl.CorrectedActiveAreaSqFt
            LiqFlow = Liquid * ConstantTable.ci(0) / ConstantTable.ci(21)
            CbEff = CbTemp
            ' CbEff is floored at ci(22) times the open fraction, so every C-factor below that
            ' floor gives the same froth result.
            If CbEff < ConstantTable.ci(22) * pctOpenArea Then CbEff = ConstantTable.ci(22) * pctOpenArea
            indX0 = 1
            rad10 = ConstantTable.ci(5)
            HFD10 = ConstantTable.ci(16)
            HP = ConstantTable.ci(23)
            rad11 = ConstantTable.ci(9)
            HFD11 = ConstantTable.ci(7)
            ' valveK and CbRef are set per valve type, and isStdValve selects the ci(37) exponent
            ' for dr; types matching no case leave both at their initial zero, and type ce(5)+6
            ' sets only valveK.
            Select Case Tray.intValveTypeNum
                Case CShort(ConstantTable.ce(5) + 2), CShort(ConstantTable.ce(5) + 3), ConstantTable.ce(3)
                    valveK = ConstantTable.ci(24)
                    CbRef = ConstantTable.ci(25)
                    isStdValve = True
                Case ConstantTable.ce(5)
                    valveK = ConstantTable.ci(26)
                    CbRef = ConstantTable.ci(25)
                Case CShort(ConstantTable.ce(5) + 4)
                    valveK = ConstantTable.ci(27)
                    CbRef = ConstantTable.ci(28)
                Case ConstantTable.ce(8), ConstantTable.ce(7)
                    If Tray.isLowDPStyle Then
                        valveK = ConstantTable.ci(29)
                    Else
                        valveK = ConstantTable.ci(30)
                        isStdValve = True
                    End If
                    CbRef = ConstantTable.ci(31)
                Case CShort(ConstantTable.ce(5) + 6)
                    valveK = ConstantTable.ci(3)
            End Select

            ' Each pass derives vd from CbEff and HP, then dr, FrothGravity and HOW, and then
            ' HPCalc from the weir formula; the difference HPCalc - HP goes to Iterate.
            For indX = 0 To CShort(ConstantTable.ce(10))
                vd = (CbEff * ConstantTable.ci(32)) ^ ConstantTable.ci(17) / ConstantTable.ci(33) / (HP / ConstantTable.ci(7))
                ' Type ce(6) uses exponent ci(35) without a Cb term, standard valves use ci(37),
                ' and the rest add (Cb/CbRef)^ci(38) using the raw Cb rather than CbEff.
                If Tray.intValveTypeNum = ConstantTable.ce(6) Then
                    dr = ConstantTable.ci(34) / valveK * vd ^ ConstantTable.ci(35) * pctOpenArea ^ ConstantTable.ci(36)
                ElseIf isStdValve Then
                    dr = ConstantTable.ci(34) / valveK * vd ^ ConstantTable.ci(37) * pctOpenArea ^ ConstantTable.ci(36)
                Else
                    dr = ConstantTable.ci(34) / valveK * vd ^ ConstantTable.ci(35) * pctOpenArea ^ ConstantTable.ci(36) * (Cb / CbRef) ^ ConstantTable.ci(38)
                End If
                FrothGravity = ConstantTable.ci(3) / (ConstantTable.ci(3) + dr)
                ' Example: HP 60, FrothGravity 0.5 and WeirHtMM 50 give HOW 70, and the ratio 1.4
                ' is what the ci(39) test compares to pick the Cd formula.
                HOW = HP / FrothGravity - Pnl.WeirHtMM
                If HOW / Pnl.WeirHtMM <= ConstantTable.ci(39) Then
                    Cd = ConstantTable.ci(40) + ConstantTable.ci(41) * (HOW / Pnl.WeirHtMM)
                Else
                    Cd = ConstantTable.ci(42) * (ConstantTable.ci(3) + Pnl.WeirHtMM / HOW) ^ ConstantTable.ci(43)
                End If
                HPCalc = FrothGravity * Pnl.WeirHtMM + ConstantTable.ci(44) * (Math.Sqrt(FrothGravity) / Cd * Liquid * ConstantTable.ci(7) / Pnl.WeirLgtOutletM) ^ ConstantTable.ci(45)
                HDiff = HPCalc - HP
                If TrayFunc.Iterate(HP, HDiff, rad10, HFD10, rad11, HFD11, indX0, DPFD10, DPFD11) > 0 Then
                    Exit For
                End If
            Next indX
            ' Wet drop is HPCalc from the last pass divided by ci(1), the same factor
            ' NewSFModelCalc applies to NetRiseIn and removes before calling DPDrySFNewIn.
            WetDP_2 = HPCalc / ConstantTable.ci(1)
            FrothFrac = (HOW / ConstantTable.ci(7) + Pnl.WeirHtM) / (Pnl.SpacingAboveIn * ConstantTable.ci(46))
            pctDcmFroth = ConstantTable.ci(4) * FrothFrac
            ' Froth flow is the liquid flow divided by FrothGravity, and both downcomer loops
            ' below balance their HH against it.
            FrothFlow = LiqFlow / FrothGravity
            ' DDC depends only on the downcomer top area and rtDcmVapFlow, so it is computed once,
            ' outside the loops.
            DDC = (Pnl.DcmOutTopNetAreaM2 * PnlRes.rtDcmVapFlow * ConstantTable.ci(47) / ConstantTable.ci(48)) ^ ConstantTable.ci(49) * ConstantTable.ci(7) / ConstantTable.ci(1)
            ' Non-final calls end here, with DPDry untouched and pctDcmFroth taken from FrothFrac.
            If isFinal Then
                indX0 = 1
                rad10 = ConstantTable.ci(5)
                HFD10 = ConstantTable.ci(8)
                HP = ConstantTable.ci(50)
                rad11 = ConstantTable.ci(9)
                HFD11 = ConstantTable.ci(7)
                ' The first downcomer loop searches from ci(50) for the HP at which HH equals
                ' FrothFlow; standard valves use coefficient ci(51) and the others ci(57).
                For indX = 0 To CShort(ConstantTable.ce(10))
                    If isStdValve Then
                        HH = ConstantTable.ci(51) * DDC * (ConstantTable.ci(3) - Tray.VapDensLbFt3 / Tray.LiqDensLbFt3) * (ConstantTable.ci(52) + ConstantTable.ci(53) * DDC) * (ConstantTable.ci(54) - ConstantTable.ci(55) * Pnl.WeirHtIn) * HP ^ ConstantTable.ci(56)
                    Else
                        HH = (ConstantTable.ci(3) - Tray.VapDensLbFt3 / Tray.LiqDensLbFt3) * ConstantTable.ci(57) * (ConstantTable.ci(52) + ConstantTable.ci(53) * DDC) * (ConstantTable.ci(54) - ConstantTable.ci(55) * Pnl.WeirHtIn) * DDC * HP ^ ConstantTable.ci(56)
                    End If
                    HDiff = HH - FrothFlow
                    If TrayFunc.Iterate(HP, HDiff, rad10, HFD10, rad11, HFD11, indX0, DPFD10, DPFD11) > 0 Then
                        Exit For
                    End If
                Next indX
                ' DPDry takes the first solution before HP is reused for the second loop.
                DPDry = HP
                indX0 = 1
                rad10 = ConstantTable.ci(5)
                HFD10 = ConstantTable.ci(8)
                HP = ConstantTable.ci(58)
                rad11 = ConstantTable.ci(9)
                HFD11 = ConstantTable.ci(7)
                For indX = 0 To CShort(ConstantTable.ce(10))
                    ' The second form of HH uses surface tension and the liquid-vapour density
                    ' difference and grows with sqrt(HP), searching from ci(58).
                    HH = (Tray.SurfTen / ConstantTable.ci(7) / ConstantTable.ci(59) * ConstantTable.ci(60) * (Tray.LiqDensKgM3 - Tray.VapDensKgM3) / Tray.LiqDensKgM3 ^ ConstantTable.ci(17)) ^ ConstantTable.ci(49) * (ConstantTable.ci(54) - ConstantTable.ci(55) * Pnl.WeirHtIn) * ConstantTable.ci(61) * DDC * DDC * Math.Sqrt(HP)
                    HDiff = HH - FrothFlow
                    If TrayFunc.Iterate(HP, HDiff, rad10, HFD10, rad11, HFD11, indX0, DPFD10, DPFD11) > 0 Then
                        Exit For
                    End If
                Next indX
                HFroth2 = HP
                ' The larger of the two downcomer heights is kept, e.g. 8 and 10 give 10, and it
                ' sets the final froth percent of tray spacing.
                If DPDry < HFroth2 Then DPDry = HFroth2
                pctDcmFroth = ConstantTable.ci(4) * DPDry / Pnl.SpacingAboveIn
                ' Wet drop is replaced by DPDry times FrothGravity only when DPDry's fraction of
                ' spacing exceeds the weir-based FrothFrac.
                If DPDry / Pnl.SpacingAboveIn > FrothFrac Then
                    WetDP_2 = DPDry * FrothGravity
                End If
            End If
        End Sub
    End Class
End Namespace
