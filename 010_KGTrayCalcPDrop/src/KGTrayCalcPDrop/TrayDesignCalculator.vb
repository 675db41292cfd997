' Computes tray and downcomer hydraulics for a wTray and its panels through three routines that
' share the TF and oConv helpers and return every result through ByRef arguments.
' CalcTrayHydraulics secant-iterates a velocity term Vms until it meets the correlation value CdF.
' It uses their ratio to decide whether a second secant loop on PDrPerfKPa is needed, then ends
' with a final head and friction evaluation. CalcPDrTR1B works out downcomer velocities and a
' first head, tabulates cumulative head over a stepped froth-density profile, and searches that
' table by linear interpolation while TF.Iterate refines a density estimate. CalcPDrTR1C runs the
' panel iteration in its uncorrected form and then the same profile search; coefficients come from
' ConstantTable.ci, loop limits and flags from ConstantTable.ce.
Imports App.Dynamic

Namespace KGTrayCalcPDrop
Partial Public Class TrayDesignCalculator
    ''' <summary>
    ''' Helper instance used by all three routines: CalcLiqHtColwellM and GSI in the panel
    ''' iteration, and GSI and Iterate in the downcomer profile search.
    ''' </summary>
    Private TF As New AlleRio.TrayFunc
    ''' <summary>
    ''' Supplies the unit factors (MtoFtCFac, M2toFt2CFac, MtoInCFac) that CalcPDrTR1C applies to
    ''' panel dimensions stored in feet and inches.
    ''' </summary>
    Private oConv As New VelteRio.UConv
    Private PW As New PressureDropWetCalc

    '**************************************************************************
    '* Description: Calculates Dry Tray Pressure Drop and Liquid Head Loss
    '**************************************************************************
    Friend Sub CalcTrayHydraulics(wT As KGTrayObjects.wTray, Panel As KGTrayObjects.Panel, _
                           LiqRateM3S As Double, VapRateKgS As Double, WetAreaM2 As Double, UnitOpAreaM2 As Double, _
                           ByRef PDrTotalKPa As Double, ByRef PDrPerfKPa As Double, _
                           ByRef PDrFricKPa As Double, ByRef KLiqM As Double, _
                           ByRef KadjustM As Double, ByRef isValid As Boolean, _
                           Optional ApplyCorFactor As Boolean = False)

        ' All working values are locals, so the routine keeps nothing between calls except through
        ' the class fields; results leave only through the ByRef arguments.
        Dim CsfF, ratVLdens, nHolePerAreaM2, openFrac, Vms, VmsF, VmsOld, VhsF, dVms, dVmsOld As Double
        Dim hlF, ratio, CdF, hup_w, VmaxF, CnaF, VvetlF, adaF, VtolF, VhsZ3F, VhsZ2F, ZF As Double
        Dim zetaF, Gsi, ZhF, ZvF, VnlncF, VnldF, dVhsdHF, dVMSdlC, ahOverAp, ahF, VcaF As Double
        Dim Iter, VhsI1, VhsI2 As Short
        Dim Retry As Boolean

        With wT
            ' Vapour-to-liquid density ratio, for example 3 / 750 = 0.004; it later feeds the
            ' froth density calls and the ZvF term.
            ratVLdens = .VapDensKgM3 / .LiqDensKgM3
            ' Open-area fraction of the panel, scaled from its percentage by ci(90); it is a
            ' divisor in VmsF, so a panel with no open area makes the iteration start from an
            ' infinite value.
            openFrac = Panel.pctOpenArea * ConstantTable.ci(90)

            ' With the correction factor the numerator comes from this class's default member,
            ' indexed by valve type, unit open area and valve diameter; otherwise it is the hole
            ' diameter. Either way the result is divided by tray thickness, for example 0.5 in /
            ' 0.1 in = 5.
            If ApplyCorFactor Then
                nHolePerAreaM2 = Me(.intValveTypeNum, Panel.UnitOpAreaFt2, .ValveDiaIn) / .TrayThkIn
            Else
                nHolePerAreaM2 = .HoleDiaIn / .TrayThkIn
            End If
            ' ahOverAp is vapour rate per wetted area, for example 2 kg/s over 4 m2 = 0.5; at or
            ' below the ci(9) threshold the fixed value ci(89) is used instead.
            If WetAreaM2 > ConstantTable.ci(9) Then ' Avoid divide by 0
                ahOverAp = VapRateKgS / WetAreaM2
            Else
                ahOverAp = ConstantTable.ci(89)
            End If

            ' VmsF is the fixed starting value and stays unchanged, because it is also the
            ' numerator of the ratio taken after the loop. Example: 0.01 / 0.1 * Sqrt(4) = 0.2.
            VmsF = LiqRateM3S / openFrac * System.Math.Sqrt(.VapDensKgM3)
            Vms = VmsF
            VmsOld = Vms
            ' Seeding dVms gives the first dVmsOld a defined value; the first pass does not use it
            ' for a slope.
            dVms = ConstantTable.ci(9)
            ' The counter starts at ce(1), the value that selects the damped first step below;
            ' later passes use a secant step.
            Iter = CShort(ConstantTable.ce(1))
            Do ' Begin Iterations to solve for Vms
                ' VhsF undoes the scaling used for VmsF, so on the first pass it equals
                ' LiqRateM3S: 0.2 * 0.1 / Sqrt(4) = 0.01.
                VhsF = Vms * openFrac / System.Math.Sqrt(.VapDensKgM3)
                ' The two paths get the liquid head differently: TF.CalcLiqHtColwellM returns
                ' KLiqM, while KLiqColwellM is called with KLiqM and KadjustM as arguments. The
                ' values both variables hold afterwards feed hlF and the later stages.
                If ApplyCorFactor Then
                    KLiqM = TF.CalcLiqHtColwellM(.VapDensFact, openFrac, Panel.WeirHtM, VhsF, ahOverAp, KadjustM, ConstantTable.ci(3))
                Else
                    KLiqColwellM(ConstantTable.ci(3) / .VapDensFact, openFrac, Panel.WeirHtM, VhsF, ahOverAp, KadjustM, KLiqM)
                End If

                ' Liquid density times head; only this product enters the CdF power law.
                hlF = .LiqDensKgM3 * KLiqM
                If ApplyCorFactor Then
                    ' Both CdF branches share the exponents ci(362) to ci(365) and differ only in
                    ' the leading coefficient, ci(361) with the correction factor and ci(366)
                    ' without.
                    CdF = ConstantTable.ci(361) * .VapDensFact ^ ConstantTable.ci(362) * openFrac ^ ConstantTable.ci(363) _
                            * nHolePerAreaM2 ^ ConstantTable.ci(364) * hlF ^ ConstantTable.ci(365)
                Else
                    CdF = ConstantTable.ci(366) * .VapDensFact ^ ConstantTable.ci(362) * openFrac ^ ConstantTable.ci(363) _
                            * nHolePerAreaM2 ^ ConstantTable.ci(364) * hlF ^ ConstantTable.ci(365)
                End If

                ' The residual is CdF minus the current guess; the previous residual is kept so a
                ' secant slope can be formed on the next pass.
                dVmsOld = dVms
                dVms = CdF - Vms
                ' Converged when the residual is below ci(16) times CdF, a tolerance relative to
                ' the current CdF rather than an absolute one.
                If System.Math.Abs(dVms) < ConstantTable.ci(16) * CdF Then Exit Do
                If Iter = ConstantTable.ce(1) Then
                    ' First pass has no slope yet, so the next guess is CdF moved back by ci(187)
                    ' times the residual.
                    Vms = CdF - ConstantTable.ci(187) * dVms
                Else
                    ' The secant slope is taken from the last two residuals and guesses before
                    ' VmsOld is overwritten, so the order of these three lines matters.
                    dVMSdlC = (dVms - dVmsOld) / (Vms - VmsOld)
                    VmsOld = Vms
                    Vms -= dVms / dVMSdlC
                    ' A secant step that falls below ci(9) is discarded, and the guess restarts
                    ' from VmsOld plus ci(187) times the residual.
                    If Vms < ConstantTable.ci(9) Then Vms = VmsOld + ConstantTable.ci(187) * dVms
                End If
                ' If the loop runs out after ce(10) passes without converging, the last CdF is
                ' still used below.
                Iter = CShort(Iter + ConstantTable.ce(9))
            Loop While Iter <= ConstantTable.ce(10)

            ' Worked case: VmsF 0.2 against CdF 0.25 gives 0.8. The ratio is also handed back as
            ' PDrTotalKPa before any later adjustment of ratio.
            ratio = VmsF / CdF
            PDrTotalKPa = ratio
            ' These defaults stand when ratio is not below ci(3) or CnaF is not above ci(9), so
            ' the final evaluation then runs with the second stage skipped.
            PDrPerfKPa = ConstantTable.ci(9)
            CnaF = ConstantTable.ci(9)
            If ratio < ConstantTable.ci(3) Then
                If ApplyCorFactor Then
                    ' With the correction factor CnaF is a cubic in ratio with coefficients
                    ' ci(367) to ci(370).
                    CnaF = ConstantTable.ci(367) - ConstantTable.ci(368) * ratio + ConstantTable.ci(369) * ratio * ratio - ConstantTable.ci(370) * ratio * ratio * ratio
                Else
                    ' The inline If yields 1 when ratio is above ci(9) and 0 otherwise; when that
                    ' flag equals ce(1), ratio is replaced by ci(350) before the power is taken.
                    If If(Not (ratio <= ConstantTable.ci(9)), 1, 0) = ConstantTable.ce(1) Then ratio = ConstantTable.ci(350)
                    CnaF = ConstantTable.ci(3) - ratio ^ ConstantTable.ci(49)
                End If
                If CnaF > ConstantTable.ci(9) Then
                    If ApplyCorFactor Then
                        ' adaF is the open fraction reduced by the factor (ci(3) - CnaF) on the
                        ' corrected path and is the plain open fraction otherwise; only the
                        ' corrected head and froth calls read it.
                        adaF = (ConstantTable.ci(3) - CnaF) * openFrac
                    Else
                        adaF = openFrac
                    End If
                    ' Both the cap VvetlF and the convergence tolerance VtolF scale with the
                    ' vapour rate, so the tolerance grows with the flow.
                    VvetlF = ConstantTable.ci(186) * VapRateKgS
                    VtolF = ConstantTable.ci(371) * VapRateKgS
                    ' VhsI2 counts restarts of the whole PDrPerfKPa search; each restart follows a
                    ' loosening of VtolF by ci(379).
                    VhsI2 = CShort(ConstantTable.ce(9))
                    Do
                        ' Begin iterations to solve for PDrPerfKPa
                        dVms = ConstantTable.ci(9)
                        ' The starting guess for PDrPerfKPa is linear in ratio when ratio is below
                        ' ci(49), and a fixed multiple ci(5) of the vapour rate otherwise.
                        If ratio < ConstantTable.ci(49) Then
                            VcaF = ConstantTable.ci(372) * ratio + ConstantTable.ci(49)
                            PDrPerfKPa = VcaF * VapRateKgS
                        Else
                            PDrPerfKPa = ConstantTable.ci(5) * VapRateKgS
                        End If
                        ' VmaxF holds the previous guess of PDrPerfKPa and serves as the second
                        ' secant point and as the anchor the inner loop pulls back toward.
                        VmaxF = ConstantTable.ci(9)
                        Iter = CShort(ConstantTable.ce(1))
                        Do
                            ' The inner loop adjusts PDrPerfKPa until VhsZ3F is not negative,
                            ' because that value goes under a square root further on.
                            VhsI1 = CShort(ConstantTable.ce(1))
                            Do
                                ' Vapour left after subtracting the current guess, per wetted
                                ' area; for example (2 - 0.5) / 4 = 0.375. Unlike ahOverAp, this
                                ' division has no guard for a small area.
                                ahF = (VapRateKgS - PDrPerfKPa) / WetAreaM2
                                If ApplyCorFactor Then
                                    KLiqM = TF.CalcLiqHtColwellM(.VapDensFact, adaF, Panel.WeirHtM, LiqRateM3S, ahF, KadjustM, ConstantTable.ci(3))
                                    hup_w = FrothRelDensity(ratVLdens, nHolePerAreaM2, adaF, LiqRateM3S, KadjustM) ' froth relative density
                                    ' CsfF depends on the square root of CnaF and the log of
                                    ' openFrac over ci(374); on this path CnaF has already been
                                    ' checked to be above ci(9).
                                    CsfF = ConstantTable.ci(3) - ConstantTable.ci(373) * Math.Sqrt(CnaF) * KadjustM ^ ConstantTable.ci(111) * Math.Log(openFrac / ConstantTable.ci(374))
                                Else
                                    KLiqColwellM(ConstantTable.ci(3) / .VapDensFact, openFrac, Panel.WeirHtM, LiqRateM3S, ahF, KadjustM, KLiqM)
                                    hup_w = FrothRelativeDensity(ratVLdens, nHolePerAreaM2, openFrac, LiqRateM3S)
                                    CsfF = ConstantTable.ci(3)
                                End If
                                ' The friction term is the liquid head plus the froth term
                                ' weighted by CsfF; on the uncorrected path CsfF is ci(3).
                                PDrFricKPa = KLiqM + CsfF * hup_w
                                VhsZ2F = KLiqM / KadjustM
                                ' VhsZ3F is the head left after the friction term is taken from
                                ' KLiqM / KadjustM; a negative value means the guess must be
                                ' changed.
                                VhsZ3F = VhsZ2F - PDrFricKPa
                                If VhsZ3F < ConstantTable.ci(9) Then
                                    ' After more than ce(5) attempts the routine either gives up,
                                    ' when CnaF is above ci(14), or sets PDrPerfKPa to ci(9) and
                                    ' leaves the inner loop.
                                    If VhsI1 > ConstantTable.ce(5) Then
                                        If CnaF > ConstantTable.ci(14) Then
                                            isValid = ConstantTable.ce(1) <> 0
                                            Exit Sub
                                        End If
                                        PDrPerfKPa = ConstantTable.ci(9)
                                        Exit Do
                                    End If
                                    ' The guess is pulled back toward the previous value VmaxF, by
                                    ' ci(49) when CnaF is below ci(35) and by ci(43) otherwise,
                                    ' and is then capped at VvetlF.
                                    If CnaF < ConstantTable.ci(35) Then
                                        PDrPerfKPa = VmaxF + ConstantTable.ci(49) * (PDrPerfKPa - VmaxF)
                                    Else
                                        PDrPerfKPa = VmaxF + ConstantTable.ci(43) * (PDrPerfKPa - VmaxF)
                                    End If
                                    If PDrPerfKPa > VvetlF Then PDrPerfKPa = VvetlF
                                Else
                                    Exit Do
                                End If
                                VhsI1 = CShort(VhsI1 + ConstantTable.ce(9))
                            Loop While VhsI1 <= ConstantTable.ce(4)
                            ' Retry is reset from ce(1) on every pass and changed only where the
                            ' tolerance is loosened, so it tells the restart loop whether to exit.
                            Retry = ConstantTable.ce(1) <> 0
                            ' A guess under ci(350), including one zeroed just above, ends the
                            ' secant loop before VnldF is computed.
                            If PDrPerfKPa < ConstantTable.ci(350) Then
                                Exit Do
                            End If

                            ' Gsi is the square root of ci(17) times TF.GSI times VhsZ3F. When the
                            ' inner loop left through its Else branch, VhsZ3F is not negative
                            ' here.
                            Gsi = Math.Sqrt(ConstantTable.ci(17) * TF.GSI * VhsZ3F)
                            If ApplyCorFactor Then
                                ' Corrected path: zetaF is built as a product of three exponential
                                ' factors from ZhF (KadjustM and CnaF), ZvF (density ratio and
                                ' liquid rate) and ZF (ahF / KLiqM over a power of the hole
                                ' ratio); ZhF is reused for the third factor.
                                ZhF = KadjustM * CnaF ^ ConstantTable.ci(308)
                                zetaF = Math.Exp(-(ZhF - ConstantTable.ci(3)) * (ZhF - ConstantTable.ci(3)) / ConstantTable.ci(14))
                                ZvF = ConstantTable.ci(76) * Math.Sqrt(ratVLdens) * LiqRateM3S
                                zetaF = Math.Exp(ConstantTable.ci(375) * ZvF * ZvF) * zetaF
                                ZF = ahF / KLiqM
                                ZhF = ZF / nHolePerAreaM2 ^ ConstantTable.ci(104)
                                zetaF = Math.Exp(ConstantTable.ci(376) * ZhF * ZhF * ZhF) * zetaF
                            Else
                                ' Uncorrected path: ZF scales ahF / KLiqM by WetAreaM2 over the
                                ' flow width UnitOpAreaM2 / FlowPathLgtM, and zetaF is a single
                                ' exponential in the hole ratio times ZF.
                                ZF = ahF / KLiqM / (UnitOpAreaM2 / Panel.FlowPathLgtM) * WetAreaM2
                                zetaF = ConstantTable.ci(377) * KadjustM ^ ConstantTable.ci(17) * Math.Exp(ConstantTable.ci(378) * nHolePerAreaM2 * ZF)
                            End If

                            ' The computed value VnldF is zetaF times Gsi over the active open
                            ' area CnaF * openFrac * UnitOpAreaM2, capped at the same limit VvetlF
                            ' as the guesses.
                            VnlncF = zetaF * Gsi
                            VnldF = VnlncF * (CnaF * openFrac * UnitOpAreaM2)
                            If VnldF > VvetlF Then VnldF = VvetlF
                            dVmsOld = dVms
                            dVms = VnldF - PDrPerfKPa

                            ' The loop leaves when the flag for the residual exceeding VtolF
                            ' equals ce(1), or when the guess has stopped moving by more than
                            ' ci(350); the second test also keeps the secant denominator below
                            ' from reaching zero.
                            If If(Not (Math.Abs(dVms) <= VtolF), 1, 0) = ConstantTable.ce(1) Or Math.Abs(PDrPerfKPa - VmaxF) < ConstantTable.ci(350) Then
                                Exit Do
                            End If
                            ' First pass uses direct substitution: the old guess becomes the
                            ' secant partner and the computed value becomes the new guess.
                            If Iter = ConstantTable.ce(1) Then
                                VmaxF = PDrPerfKPa
                                PDrPerfKPa = VnldF
                            Else
                                ' The secant step uses the residual change over the guess change,
                                ' and the new guess is capped at VvetlF again.
                                dVhsdHF = (dVms - dVmsOld) / (PDrPerfKPa - VmaxF)
                                VmaxF = PDrPerfKPa
                                PDrPerfKPa = PDrPerfKPa - dVms / dVhsdHF
                                If PDrPerfKPa > VvetlF Then PDrPerfKPa = VvetlF
                                ' Past ce(38) passes the routine either fails, when the guess or
                                ' VnldF is below the cap or CnaF is below ci(118), or loosens
                                ' VtolF and sets Retry from ce(9) so the restart loop begins again
                                ' from a fresh guess.
                                If Iter > ConstantTable.ce(38) Then
                                    If If(Not (PDrPerfKPa >= VvetlF), 1, 0) = ConstantTable.ce(1) Or If(Not (VnldF >= VvetlF), 1, 0) = ConstantTable.ce(1) Or If(Not (CnaF >= ConstantTable.ci(118)), 1, 0) = ConstantTable.ce(1) Then
                                        isValid = ConstantTable.ce(1) <> 0
                                        Exit Sub
                                    End If
                                    VtolF = ConstantTable.ci(379) * VtolF
                                    Retry = ConstantTable.ce(9) <> 0
                                    Exit Do
                                End If
                            End If
                            Iter = CShort(Iter + ConstantTable.ce(9))
                        Loop While Iter <= ConstantTable.ce(10)
                        If If(Retry, 1, 0) = ConstantTable.ce(1) Then
                            Exit Do
                        End If
                        VhsI2 = CShort(VhsI2 + ConstantTable.ce(9))
                    Loop While VhsI2 <= ConstantTable.ce(378)
                    ' After the restarts, a VnldF whose below-cap flag equals ce(1) ends the
                    ' routine with isValid set from ce(1) and no further outputs.
                    If If(Not (VnldF >= VvetlF), 1, 0) = ConstantTable.ce(1) Then
                        isValid = ConstantTable.ce(1) <> 0
                        Exit Sub
                    End If
                    ' The reported value blends the last guess and the last computed VnldF with
                    ' weight ci(49).
                    PDrPerfKPa = ConstantTable.ci(49) * (PDrPerfKPa + VnldF)
                End If
            End If

            ' A PDrPerfKPa under ci(350), including the ci(9) default when the second stage was
            ' skipped, returns adaF to the plain open fraction for the final corrected head.
            If PDrPerfKPa < ConstantTable.ci(350) Then adaF = openFrac

            ' The final evaluation repeats the inner-loop formulas once with the settled
            ' PDrPerfKPa, so KLiqM, KadjustM and PDrFricKPa all match the reported value.
            ahF = (VapRateKgS - PDrPerfKPa) / WetAreaM2

            If ApplyCorFactor Then
                KLiqM = TF.CalcLiqHtColwellM(.VapDensFact, adaF, Panel.WeirHtM, LiqRateM3S, ahF, KadjustM, ConstantTable.ci(3))
                hup_w = FrothRelDensity(ratVLdens, nHolePerAreaM2, adaF, LiqRateM3S, KadjustM) ' froth relative density
                ' CsfF takes the square root of CnaF, so the correlation is used only when CnaF is
                ' above ci(9); otherwise CsfF is ci(3).
                If CnaF > ConstantTable.ci(9) Then
                    CsfF = ConstantTable.ci(3) - ConstantTable.ci(373) * Math.Sqrt(CnaF) * KadjustM ^ ConstantTable.ci(111) * Math.Log(openFrac / ConstantTable.ci(374))
                Else
                    CsfF = ConstantTable.ci(3)
                End If
            Else
                KLiqColwellM(ConstantTable.ci(3) / .VapDensFact, openFrac, Panel.WeirHtM, LiqRateM3S, ahF, KadjustM, KLiqM)
                hup_w = FrothRelativeDensity(ratVLdens, nHolePerAreaM2, openFrac, LiqRateM3S)
                CsfF = ConstantTable.ci(3)
            End If
            PDrFricKPa = KLiqM + CsfF * hup_w

            ' Normal completion sets isValid from ce(9); every early exit above sets it from
            ' ce(1).
            isValid = ConstantTable.ce(9) <> 0
        End With
    End Sub

    ''' <summary>
    ''' Works out downcomer velocities, a first head and the froth density, then locates the
    ''' computed head in a tabulated froth profile while refining the density with TF.Iterate. For
    ''' ItemNum below ce(12), the run returns early when ItemNum equals ce(1) (after hDcmRes) or
    ''' when ApplyCorFactor is set and isValid holds.
    ''' </summary>
    Private Sub CalcPDrTR1B(wT As KGTrayObjects.wTray, ItemNum As Short, FrothDens As Double, _
                          LiqRateM3S As Double, DcmAreaM2 As Double, VapLoadF As Double, TopAreaM2 As Double, _
                          ClearHtM As Double, BtmAreaM2 As Double, HeadM As Double, ClrncM As Double, _
                          HydDiaM As Double, RadiusM As Double, ExitAreaM2 As Double, FlowFact As Double, _
                          ByRef isValid As Boolean, ByRef LiqHDrtHRCM As Double, _
                          ByRef Htb As Double, ByRef PDrTray As Double, ByRef PDrPerf As Double, _
                          ByRef HDrilq As Double, ByRef hDcmRes As Double, ByRef isHDcmResOK As Boolean, _
                          Optional ApplyCorFactor As Boolean = False, Optional IsRez As Boolean = False)

        Dim VelDcm, VelAdd1, VelTop, VelAdd2, VelBtm, VelBtm2, ExpFact, AerFact, ReDcm, AvgAreaM2 As Double
        Dim ShapeK, FrothHt, StepHt, CumHead, ExtraHead, DensPrev, DensOut, DensCur, Frac, StepPos As Double
        Dim Iter, IterCnt, Idx As Short
        Dim DensEst, IterStep, IterTol, IterMin, IterErr, IterMax, IterPrev1, IterPrev2 As Double
        ' Both tables are indexed by step number; CumHeads holds the running head up to each step
        ' and Dens the profile density at that step, and the later search reads them in pairs.
        Dim CumHeads(ConstantTable.ce(379) - 1) As Double
        Dim Dens(ConstantTable.ce(379) - 1) As Double
        ' isHDcmResOK is preset from ce(9) and switched, from ce(1), only if a profile step yields
        ' a negative head increment.
        isHDcmResOK = ConstantTable.ce(9) <> 0
        Dim Pos As Short
        Dim Interp, MixDens, HeadBase, HeadLoss, HeadAcc, HeadCheck, VelExit, ViscL As Double

        With wT
            ' isValid is preset from ce(1) and set from ce(9) only by the downcomer velocity check
            ' below.
            isValid = ConstantTable.ce(1) <> 0
            ViscL = .LiqVisc
            ' Liquid velocity in the downcomer, for example 0.02 m3/s over 0.1 m2 = 0.2 m/s;
            ' DcmAreaM2 has no zero guard.
            VelDcm = LiqRateM3S / DcmAreaM2
            AvgAreaM2 = ConstantTable.ci(49) * (TopAreaM2 + BtmAreaM2)
            If ApplyCorFactor Then
                ' Viscosity is capped, at ci(346) on the corrected path and ci(3) otherwise,
                ' before it enters the ReDcm expressions.
                If ViscL > ConstantTable.ci(346) Then ViscL = ConstantTable.ci(346)
                ' Both added terms are power laws in VapLoadF and VapDensFact, with different
                ' exponent sets on each path; VelAdd1 raises the top velocity and VelAdd2 the
                ' bottom one.
                VelAdd1 = ConstantTable.ci(43) * VapLoadF ^ ConstantTable.ci(70) * .VapDensFact ^ ConstantTable.ci(380)
                VelAdd2 = ConstantTable.ci(99) * VapLoadF ^ ConstantTable.ci(119) * .VapDensFact ^ ConstantTable.ci(88)
                ' The corrected top velocity scales the sum by AvgAreaM2 / TopAreaM2, for example
                ' 0.12 / 0.15 = 0.8.
                VelTop = (VelDcm + VelAdd1) * AvgAreaM2 / TopAreaM2
            Else
                If ViscL > ConstantTable.ci(3) Then ViscL = ConstantTable.ci(3)
                VelAdd1 = ConstantTable.ci(381) * VapLoadF ^ ConstantTable.ci(382) * .VapDensFact ^ ConstantTable.ci(383)
                VelAdd2 = ConstantTable.ci(94) * VapLoadF ^ ConstantTable.ci(384) * .VapDensFact ^ ConstantTable.ci(385)
                ' IsRez picks the reference area for the top velocity, the average of top and
                ' bottom or the downcomer area, and the added term is scaled by that area ratio
                ' raised to ci(35).
                If IsRez Then
                    VelTop = VelDcm * AvgAreaM2 / TopAreaM2 + VelAdd1 * (AvgAreaM2 / TopAreaM2) ^ ConstantTable.ci(35)
                Else
                    VelTop = VelDcm * DcmAreaM2 / TopAreaM2 + VelAdd1 * (DcmAreaM2 / TopAreaM2) ^ ConstantTable.ci(35)
                End If
            End If
            VelBtm = VelDcm + VelAdd2
            VelBtm2 = VelBtm * VelBtm
            ' AerFact grows with the bottom velocity; ExpFact is floored at ci(350) because it
            ' becomes a divisor under a power in FrothHt.
            AerFact = FlowFact * VelBtm ^ ConstantTable.ci(386)
            ExpFact = ConstantTable.ci(3) / .VapDensFact * (ConstantTable.ci(3) - AerFact)
            If ExpFact < ConstantTable.ci(350) Then ExpFact = ConstantTable.ci(350)
            ' For items below ce(12), if either velocity flag against ClearHtM equals ce(1), or
            ' AerFact exceeds ci(168), the downcomer is treated as flagged: isValid is set and
            ' LiqHDrtHRCM and Htb take FrothDens; otherwise LiqHDrtHRCM is ci(3).
            If ItemNum < ConstantTable.ce(12) And (If(Not (VelTop >= ClearHtM), 1, 0) = ConstantTable.ce(1) Or If(Not (VelBtm >= ClearHtM), 1, 0) = ConstantTable.ce(1) Or AerFact > ConstantTable.ci(168)) Then
                isValid = ConstantTable.ce(9) <> 0
                LiqHDrtHRCM = FrothDens
                Htb = FrothDens
            Else
                LiqHDrtHRCM = ConstantTable.ci(3)
            End If
            ' The bottom area is used when the correction factor is on or it is smaller than the
            ' exit area, else the exit area; for example 0.02 / 0.05 / 0.5 = 0.8. An area at or
            ' below ci(9) gives ci(91).
            If ApplyCorFactor Or BtmAreaM2 < ExitAreaM2 Then
                If BtmAreaM2 > ConstantTable.ci(9) Then
                    PDrTray = LiqRateM3S / BtmAreaM2 / LiqHDrtHRCM
                Else
                    PDrTray = ConstantTable.ci(91)
                End If
            Else
                If ExitAreaM2 > ConstantTable.ci(9) Then
                    PDrTray = LiqRateM3S / ExitAreaM2 / LiqHDrtHRCM
                Else
                    PDrTray = ConstantTable.ci(91)
                End If
            End If
            If ItemNum < ConstantTable.ce(12) Then
                ' The first head is HeadM plus the square of PDrTray over ci(17) times TF.GSI.
                PDrPerf = HeadM + PDrTray * PDrTray / (ConstantTable.ci(17) * TF.GSI)
                If isValid Or ItemNum = ConstantTable.ce(1) Then
                    ' Htb comes out equal to FrothDens here: with PDrPerf 0.1 and FrothDens 0.5,
                    ' HDrilq is 0.2 and Htb is 0.1 / 0.2 = 0.5.
                    HDrilq = PDrPerf / FrothDens
                    Htb = PDrPerf / HDrilq
                    If ItemNum = ConstantTable.ce(1) Then
                        ' The clearance result is the larger of VelTop and VelBtm minus ClearHtM;
                        ' this path returns before any profile is built.
                        hDcmRes = VelTop
                        If hDcmRes < VelBtm Then hDcmRes = VelBtm
                        hDcmRes = hDcmRes - ClearHtM
                        Exit Sub
                    End If
                    If ApplyCorFactor Then Exit Sub
                End If
            End If
            If ApplyCorFactor Then
                ' ReDcm divides by ci(6) times the capped viscosity; ShapeK and FrothHt then set
                ' the shape and height of the density profile tabulated below.
                ReDcm = VelBtm * .LiqDensKgM3 * HydDiaM / (ConstantTable.ci(6) * ViscL)
                ShapeK = ConstantTable.ci(387) - Math.Tanh((ConstantTable.ci(3) / .VapDensFact - ConstantTable.ci(388)) / ConstantTable.ci(389))
                FrothHt = ConstantTable.ci(104) * ReDcm ^ ConstantTable.ci(390) * VelBtm2 * (ConstantTable.ci(3) + ConstantTable.ci(3) / ExpFact ^ ConstantTable.ci(390))
            Else
                ' Uncorrected path: HeadBase keeps HeadM for the iteration below, and PDrPerf is
                ' assembled from HeadLoss plus the base, exit and acceleration heads weighted by
                ' LiqDensFact.
                VelExit = PDrTray
                MixDens = LiqHDrtHRCM * .LiqDensKgM3 + (ConstantTable.ci(3) - LiqHDrtHRCM) * .VapDensKgM3
                HeadBase = HeadM
                HeadLoss = (ConstantTable.ci(391) - Math.Exp(ConstantTable.ci(392) / FrothDens ^ ConstantTable.ci(47))) * (BtmAreaM2 / TopAreaM2) ^ ConstantTable.ci(49) * ClrncM
                hDcmRes = Math.Exp(ConstantTable.ci(393) * RadiusM) / ConstantTable.ci(17) / TF.GSI * (VelExit / ConstantTable.ci(118)) ^ ConstantTable.ci(17) * MixDens / .LiqDensKgM3
                HeadAcc = ConstantTable.ci(5) / TF.GSI * VelDcm ^ ConstantTable.ci(17) * (HeadBase + HeadLoss + hDcmRes) / HydDiaM
                PDrPerf = HeadLoss + (HeadBase + hDcmRes + HeadAcc) * .LiqDensFact
                VelBtm2 = VelBtm * VelBtm
                ReDcm = VelBtm * .LiqDensKgM3 * HydDiaM / (ConstantTable.ci(6) * ViscL)
                ShapeK = ConstantTable.ci(394) * Math.Exp(ConstantTable.ci(395) * ViscL) - Math.Tanh((ConstantTable.ci(3) / .VapDensFact - ConstantTable.ci(396)) / ConstantTable.ci(323))
                FrothHt = ConstantTable.ci(397) * ReDcm ^ ConstantTable.ci(14) * VelBtm2 * (ConstantTable.ci(3) + ConstantTable.ci(3) / ExpFact ^ ConstantTable.ci(68))
            End If
            ' Each table step is ci(90) of FrothHt, so the relative position used in the profile
            ' is ci(3) minus the step index times ci(90).
            StepHt = ConstantTable.ci(90) * FrothHt
            CumHead = ConstantTable.ci(9)
            ExtraHead = ConstantTable.ci(9)
            ' The profile integration starts from FrothDens as the density of the previous step.
            DensPrev = FrothDens
            DensOut = ConstantTable.ci(9)
            Idx = CShort(ConstantTable.ce(9))
            Do
                StepPos = Idx
                Frac = ConstantTable.ci(3) - StepPos * StepHt / FrothHt
                ' The profile runs from FrothDens toward ci(3) along a cubic in Frac whose shape
                ' is set by ShapeK.
                DensCur = FrothDens + (ConstantTable.ci(3) - FrothDens) * (ConstantTable.ci(3) - (ConstantTable.ci(3) + ShapeK) * Frac * Frac + ShapeK * Frac * Frac * Frac)
                ' Each increment has trapezoid form: step height times the two end densities,
                ' divided by ci(17).
                HeadCheck = StepHt * (DensPrev + DensCur) / ConstantTable.ci(17)
                If HeadCheck < ConstantTable.ci(9) Then isHDcmResOK = ConstantTable.ce(1) <> 0
                CumHead += StepHt * (DensPrev + DensCur) / ConstantTable.ci(17)
                ' The search below assumes CumHeads grows with the index, which holds while every
                ' increment is positive.
                CumHeads(Idx) = CumHead
                DensPrev = DensCur
                Dens(Idx) = DensCur
                Idx = CShort(Idx + ConstantTable.ce(9))
            Loop While Idx <= ConstantTable.ce(11)
            IterCnt = CShort(ConstantTable.ce(9))
            IterStep = ConstantTable.ci(90)
            IterTol = ConstantTable.ci(6)
            ' The density estimate starts from LiqHDrtHRCM capped at ci(186); IterMin and IterMax
            ' are the bounds handed to TF.Iterate.
            DensEst = LiqHDrtHRCM
            If DensEst > ConstantTable.ci(186) Then DensEst = ConstantTable.ci(186)
            IterMin = ConstantTable.ci(8)
            IterMax = ConstantTable.ci(3)
            Pos = CShort(ConstantTable.ce(10))
            Iter = CShort(ConstantTable.ce(1))
            Do
                ' Each pass recomputes both velocities with the current density estimate, and
                ' VelExit is raised to at least PDrTray.
                If BtmAreaM2 > ConstantTable.ci(9) Then
                    PDrTray = LiqRateM3S / BtmAreaM2 / DensEst
                Else
                    PDrTray = ConstantTable.ci(91)
                End If
                If ExitAreaM2 > ConstantTable.ci(9) Then
                    VelExit = LiqRateM3S / (ExitAreaM2 * DensEst)
                Else
                    VelExit = ConstantTable.ci(91)
                End If
                If VelExit < PDrTray Then VelExit = PDrTray
                If ApplyCorFactor Then
                    ' On the corrected path, items of ce(12) or more use a head with ClrncM
                    ' subtracted and a velocity head from PDrTray over ci(99).
                    If ItemNum < ConstantTable.ce(12) Then
                        PDrPerf = HeadM + PDrTray * PDrTray / (ConstantTable.ci(17) * TF.GSI)
                    Else
                        hDcmRes = (PDrTray / ConstantTable.ci(99)) ^ ConstantTable.ci(17) / (ConstantTable.ci(17) * TF.GSI)
                        PDrPerf = HeadM - ClrncM + hDcmRes
                    End If
                Else
                    ' Uncorrected path: the same formulas as the first head, with DensEst in place
                    ' of LiqHDrtHRCM and HeadBase taken from before the loop.
                    PDrTray = VelExit
                    MixDens = DensEst * .LiqDensKgM3 + (ConstantTable.ci(3) - DensEst) * .VapDensKgM3
                    HeadLoss = (ConstantTable.ci(391) - Math.Exp(ConstantTable.ci(392) / FrothDens ^ ConstantTable.ci(47))) * (BtmAreaM2 / TopAreaM2) ^ ConstantTable.ci(49) * ClrncM
                    hDcmRes = Math.Exp(ConstantTable.ci(393) * RadiusM) / ConstantTable.ci(17) / TF.GSI * (VelExit / ConstantTable.ci(118)) ^ ConstantTable.ci(17) * MixDens / .LiqDensKgM3
                    HeadAcc = ConstantTable.ci(5) / TF.GSI * VelDcm ^ ConstantTable.ci(17) * (HeadBase + HeadLoss + hDcmRes) / HydDiaM
                    PDrPerf = HeadLoss + (HeadBase + hDcmRes + HeadAcc) * .LiqDensFact
                End If
                ' When the head at Pos is below PDrPerf, the scan moves up from Pos and stops at
                ' the first entry whose below-PDrPerf flag equals ce(1), leaving Pos one step
                ' before it.
                If CumHeads(Pos) < PDrPerf Then
                    For Idx = Pos To ConstantTable.ce(11) Step ConstantTable.ce(9)
                        If If(Not (CumHeads(Idx) >= PDrPerf), 1, 0) = ConstantTable.ce(1) Then
                            StepPos = Idx - ConstantTable.ce(9)
                            Pos = CShort(Idx - ConstantTable.ce(9))
                            Exit For
                        End If
                    Next
                    ' When the scan runs past the table, the excess head is added on top of
                    ' FrothHt, DensOut becomes ci(3), and Pos is parked at ce(90).
                    If Idx > ConstantTable.ce(90) Then
                        ExtraHead = PDrPerf - CumHeads(ConstantTable.ce(11))
                        HDrilq = FrothHt + ExtraHead
                        DensOut = ConstantTable.ci(3)
                        Pos = CShort(ConstantTable.ce(90))
                    End If
                Else
                    ' Otherwise the scan moves down from Pos to the first entry whose head is
                    ' below PDrPerf.
                    For Idx = Pos To ConstantTable.ce(9) Step -1
                        If CumHeads(Idx) < PDrPerf Then
                            StepPos = Idx
                            Pos = Idx
                            Exit For
                        End If
                    Next
                End If
                ' Linear interpolation within the bracket, for example heads 0.10 and 0.14 with
                ' PDrPerf 0.11 give Interp 0.25, so HDrilq is (Pos + 0.25) * StepHt and DensOut
                ' lies a quarter of the way to the next density.
                If Pos < ConstantTable.ce(90) Then
                    Interp = (PDrPerf - CumHeads(Pos)) / (CumHeads(Pos + ConstantTable.ce(9)) - CumHeads(Pos))
                    StepPos += Interp
                    HDrilq = StepPos * StepHt
                    DensOut = Dens(Pos) + Interp * (Dens(Pos + ConstantTable.ce(9)) - Dens(Pos))
                End If
                ' The first pass adopts DensOut directly; later passes give TF.Iterate the error
                ' DensEst - DensOut and stop when it returns more than ce(1), or after ce(10)
                ' passes.
                If Iter = ConstantTable.ce(1) Then
                    DensEst = DensOut
                Else
                    IterErr = DensEst - DensOut
                    If TF.Iterate(DensEst, IterErr, IterStep, IterTol, IterMin, IterMax, IterCnt, IterPrev1, IterPrev2) > ConstantTable.ce(1) Then
                        Exit Do
                    End If
                End If
                Iter = CShort(Iter + ConstantTable.ce(9))
            Loop While Iter <= ConstantTable.ce(10)
            LiqHDrtHRCM = DensOut
            ' Htb is head per unit height, for example 0.12 / 0.3 = 0.4; a non-positive HDrilq
            ' gives ci(9).
            If HDrilq > ConstantTable.ci(9) Then
                Htb = PDrPerf / HDrilq
            Else
                Htb = ConstantTable.ci(9)
            End If
        End With
    End Sub

    ''' <summary>
    ''' Runs the uncorrected panel iteration with VapLoadF and a liquid-minus-vapour density ratio,
    ''' then computes downcomer velocities and the froth-profile head search. Outputs are HDcmM,
    ''' HDrilq, Htb, FrothFrac and hDcmRes; ChkOnly stops at the clearance result, IsMSD switches to
    ''' multiple-downcomer geometry, and ItemNum -1 derives HDrilq from the incoming HDcmM.
    ''' </summary>
    Private Sub CalcPDrTR1C(ByRef wT As KGTrayObjects.wTray, ByRef Panel As KGTrayObjects.Panel, ByRef PanelB As KGTrayObjects.Panel, _
                         ByRef PnlRes As KGTrayObjects.wPnlRes, ByRef PnlResB As KGTrayObjects.wPnlRes, ByRef isValid As Boolean, _
                         ByRef KadjustM As Double, ByRef KLiqM As Double, ByRef PDrFricKPa As Double, ByRef DryRatio As Double, _
                         ByRef PDrPerfKPa As Double, ByRef HDcmM As Double, ByRef Htb As Double, ByRef HDrilq As Double, _
                         ByRef FrothFrac As Double, ItemNum As Short, ByRef isDcmFull As Boolean, UnitOpAreaM2 As Double, _
                         ByRef DcmLiqRate As Double, FlowFact As Double, DcmPerimM As Double, ClearHtM As Double, VapLoadF As Double, _
                         ByRef hDcmRes As Double, Optional ChkOnly As Boolean = False, Optional IsMSD As Boolean = False)

        Dim VelExit, VmaxF, IterPrev1, IterPrev2 As Double
        Dim Gsi, ZF, VelTop, VelBtm, zetaF, VnldF, ahF, VmsF, VhsF, Vms, VmsOld, VmsTol, dVMSdlC, dVms, dVmsOld As Double
        Dim adaF, VvetlF, VtolF, hup_w, VhsZ2F, VhsZ3F, dVhsdHF, VcaF, VnlncF, VelDcm, VelAdd1, VelAdd2, ahRatio As Double
        Dim Iter, VhsI1 As Short
        Dim Retry As Boolean
        Dim MixDens, HeadBase, HeadLoss, HeadAcc, VelBtm2, ReDcm, ExpFact, ShapeK, FrothHt, CumHead, ExtraHead As Double
        Dim IterStep, DensPrev, DensCur, Frac, DensOut, CdF As Double
        Dim IterB, IterCnt, Idx As Short
        Dim DensEst, StepHt, StepPos, IterTol, IterMin, IterErr, IterMax As Double
        Dim CumHeads(ConstantTable.ce(379) - 1) As Double
        Dim Dens(ConstantTable.ce(379) - 1) As Double
        ' Start values: isDcmFull from ce(1) and isValid from ce(9); each failure exit later sets
        ' isValid from ce(1).
        isDcmFull = ConstantTable.ce(1) <> 0
        isValid = ConstantTable.ce(9) <> 0
        Dim Pos As Short
        Dim Interp As Double
        Dim WeirLgtM As Double = Panel.WeirLgtOutletM
        Dim AreaUDM2 As Double = PnlResB.AreaUDM2
        ' Flow width is active area over flow-path length in feet, converted by MtoFtCFac; for
        ' example 40 ft2 / 5 ft = 8 ft before conversion.
        Dim FlowWidthM As Double = Panel.GrossActiveAreaSqFt / Panel.FlowPathLgtFt * oConv.MtoFtCFac
        Dim DensRatio, ratVLdens, nHolePerAreaM2 As Double
        Dim openFrac As Double = Panel.pctOpenArea * ConstantTable.ci(90)
        Dim AvgAreaM2, HydDiaM, BtmAreaM2, TopAreaM2, LiqRate, DcmRate, MSDPerimM, ViscL As Double
        Dim isPerfSet, isConverged As Boolean

        With wT
            ViscL = .LiqVisc
            If ViscL > ConstantTable.ci(3) Then ViscL = ConstantTable.ci(3)
            If IsMSD Then 'Multiple Downcomers
                ' Multiple downcomers: the exit area plays the role of the bottom area, the
                ' average uses MSDBtmAreaM2, and the hydraulic size is ci(47) times that average
                ' over a perimeter of ci(17) lengths plus both widths.
                TopAreaM2 = Panel.MSDTopAreaM2
                BtmAreaM2 = Panel.MSDExitAreaM2
                AvgAreaM2 = ConstantTable.ci(49) * (TopAreaM2 + Panel.MSDBtmAreaM2)
                MSDPerimM = ConstantTable.ci(17) * Panel.MSDLgtM + Panel.MSDTopWdtM + Panel.MSDBtmWdtM
                HydDiaM = ConstantTable.ci(47) * AvgAreaM2 / MSDPerimM
            Else
                ' Single downcomer: both areas are converted from square feet and scaled by the
                ' panel's downcomer flow share rtDcmLiqFlow.
                TopAreaM2 = oConv.M2toFt2CFac * Panel.DcmOutTopNetAreaSqFt * PnlRes.rtDcmLiqFlow
                BtmAreaM2 = oConv.M2toFt2CFac * Panel.DcmOutBtmNetAreaSqFt * PnlRes.rtDcmLiqFlow
                ' When the flag for top area above bottom area equals ce(1) the average is the top
                ' area; otherwise it is (Top * Btm) ^ ci(49), for example from 0.2 * 0.08 = 0.016.
                If If(Not (TopAreaM2 <= BtmAreaM2), 1, 0) = ConstantTable.ce(1) Then
                    AvgAreaM2 = TopAreaM2
                Else
                    AvgAreaM2 = (TopAreaM2 * BtmAreaM2) ^ ConstantTable.ci(49)
                End If
                HydDiaM = AvgAreaM2 / DcmPerimM
            End If
            ' DensRatio is (liquid - vapour) / vapour, for example (800 - 4) / 4 = 199; it takes
            ' the place of ci(3) / VapDensFact used in CalcTrayHydraulics.
            DensRatio = (.LiqDensKgM3 - .VapDensKgM3) / .VapDensKgM3
            ratVLdens = .VapDensKgM3 / .LiqDensKgM3
            nHolePerAreaM2 = .HoleDiaIn / .TrayThkIn
            ' Multiple downcomers take the tray liquid rate times the panel share, for example
            ' 0.05 * 0.4 = 0.02; otherwise the caller's DcmLiqRate is used.
            If IsMSD Then
                LiqRate = .LiqRateM3S * PnlRes.rtLiqFlow
            Else
                LiqRate = DcmLiqRate
            End If
            ' Liquid per weir length, for example 0.02 / 2 = 0.01; this seeds ahF for the first
            ' head calls.
            ahF = LiqRate / WeirLgtM
            VmsF = VapLoadF / openFrac * .VapDensKgM3 ^ ConstantTable.ci(49)
            Vms = VmsF
            VmsOld = Vms
            dVms = ConstantTable.ci(9)
            Iter = CShort(ConstantTable.ce(1))
            Do ' Begin Iterations to solve for Vms
                ' With Vms equal to VmsF the two ci(49) powers cancel and VhsF equals VapLoadF on
                ' the first pass.
                VhsF = Vms * openFrac / .VapDensKgM3 ^ ConstantTable.ci(49)
                KLiqColwellM(DensRatio, openFrac, Panel.WeirHtM, VhsF, ahF, KadjustM, KLiqM)
                ' CdF has the same form as the uncorrected CalcTrayHydraulics correlation, except
                ' that DensRatio is raised to ci(398).
                CdF = ConstantTable.ci(366) * DensRatio ^ ConstantTable.ci(398) * openFrac ^ ConstantTable.ci(363) _
                        * nHolePerAreaM2 ^ ConstantTable.ci(364) * (wT.LiqDensKgM3 * KLiqM) ^ ConstantTable.ci(365)
                dVmsOld = dVms
                dVms = CdF - Vms
                ' The tolerance is ci(90) times CdF, and the loop leaves when the flag for the
                ' residual exceeding it equals ce(1).
                VmsTol = ConstantTable.ci(90) * CdF
                If If(Not (Math.Abs(dVms) <= VmsTol), 1, 0) = ConstantTable.ce(1) Then
                    Exit Do
                End If
                ' Same update as in CalcTrayHydraulics with the branches swapped: a secant step
                ' after the first pass, a ci(187)-damped step on it.
                If Iter > ConstantTable.ce(1) Then
                    dVMSdlC = (dVms - dVmsOld) / (Vms - VmsOld)
                    VmsOld = Vms
                    Vms -= dVms / dVMSdlC
                    If Vms < ConstantTable.ci(9) Then Vms = VmsOld + ConstantTable.ci(187) * dVms
                Else
                    Vms = CdF - ConstantTable.ci(187) * dVms
                End If
                Iter = CShort(Iter + ConstantTable.ce(9))
            Loop While Iter <= ConstantTable.ce(10)
        End With

        ' DryRatio at or above ci(3) skips the froth stage entirely and leaves PDrPerfKPa at
        ' ci(9).
        DryRatio = VmsF / CdF
        If DryRatio < ConstantTable.ci(3) Then
            If If(Not (DryRatio <= ConstantTable.ci(9)), 1, 0) = ConstantTable.ce(1) Then DryRatio = ConstantTable.ci(350)
            FrothFrac = ConstantTable.ci(3) - DryRatio ^ ConstantTable.ci(49)
            ' A negative FrothFrac is clamped to ci(9) and the PDrPerfKPa search is skipped.
            If FrothFrac < ConstantTable.ci(9) Then
                FrothFrac = ConstantTable.ci(9)
                adaF = openFrac
                PDrPerfKPa = ConstantTable.ci(9)
            Else
                adaF = openFrac
                ' Here the cap and tolerance scale with the liquid rate, where CalcTrayHydraulics
                ' used the vapour rate.
                VvetlF = ConstantTable.ci(168) * LiqRate
                VtolF = ConstantTable.ci(371) * LiqRate
                Retry = ConstantTable.ce(1) <> 0
                ' This loop has no condition: it ends only through isPerfSet, isConverged or a
                ' failure exit, and repeats with a loosened VtolF when the middle loop gave up
                ' without either flag.
                Do
                    ' Begin iterations to solve for PDrPerfKPa
                    Iter = CShort(ConstantTable.ce(1))
                    dVms = ConstantTable.ci(9)
                    If DryRatio < ConstantTable.ci(49) Then
                        VcaF = ConstantTable.ci(372) * DryRatio + ConstantTable.ci(49)
                        PDrPerfKPa = VcaF * LiqRate
                    Else
                        PDrPerfKPa = ConstantTable.ci(5) * LiqRate
                    End If
                    ' Continue Do inside this loop restarts it, not the inner one, so the inner
                    ' correction runs again before each new residual.
                    Do
                        VhsI1 = CShort(ConstantTable.ce(1))
                        ' The inner loop has no count in its Loop line; it ends when VhsZ3F is not
                        ' negative or through the counter test below.
                        Do
                            ahF = (LiqRate - PDrPerfKPa) / WeirLgtM
                            KLiqColwellM(DensRatio, openFrac, Panel.WeirHtM, VapLoadF, ahF, KadjustM, KLiqM)
                            hup_w = FrothRelativeDensity(ratVLdens, nHolePerAreaM2, openFrac, VapLoadF)
                            ' Unlike CalcTrayHydraulics, the froth term is added without a CsfF
                            ' weight.
                            PDrFricKPa = KLiqM + hup_w
                            VhsZ2F = KLiqM / KadjustM
                            VhsZ3F = VhsZ2F - PDrFricKPa
                            If Not (VhsZ3F < ConstantTable.ci(9)) Then
                                Exit Do
                            End If
                            ' The counter is raised before its test, and when the flag for VhsI1
                            ' below ce(22) equals ce(1) the routine either fails, when FrothFrac
                            ' is above ci(14), or zeroes the guess and marks isPerfSet.
                            VhsI1 = CShort(VhsI1 + ConstantTable.ce(9))
                            If If(VhsI1 < ConstantTable.ce(22), 1, 0) = ConstantTable.ce(1) Then
                                If FrothFrac > ConstantTable.ci(14) Then
                                    isValid = ConstantTable.ce(1) <> 0
                                    Exit Sub
                                End If
                                PDrPerfKPa = ConstantTable.ci(9)
                                isPerfSet = True
                                Exit Do
                            End If
                            ' On the first pass VmaxF still holds 0, the default of an unassigned
                            ' Double local, so the damping then scales the guess itself.
                            If FrothFrac < ConstantTable.ci(35) Then
                                PDrPerfKPa = VmaxF + ConstantTable.ci(49) * (PDrPerfKPa - VmaxF)
                            Else
                                PDrPerfKPa = VmaxF + ConstantTable.ci(43) * (PDrPerfKPa - VmaxF)
                            End If
                            If If(Not (PDrPerfKPa >= VvetlF), 1, 0) = ConstantTable.ce(1) Then PDrPerfKPa = VvetlF
                        Loop
                        If isPerfSet Then
                            Exit Do
                        End If
                        Gsi = Math.Sqrt(ConstantTable.ci(17) * TF.GSI * VhsZ3F)
                        ' ZF uses FlowWidthM and WeirLgtM where CalcTrayHydraulics used
                        ' UnitOpAreaM2 / FlowPathLgtM and WetAreaM2, and FrothFrac takes the place
                        ' of CnaF in the open-area factor.
                        ZF = ahF / KLiqM / FlowWidthM * WeirLgtM
                        zetaF = ConstantTable.ci(377) * KadjustM ^ ConstantTable.ci(17) * Math.Exp(ConstantTable.ci(378) * nHolePerAreaM2 * ZF)
                        VnlncF = zetaF * Gsi
                        VnldF = VnlncF * (FrothFrac * openFrac * UnitOpAreaM2)
                        If If(Not (VnldF >= VvetlF), 1, 0) = ConstantTable.ce(1) Then VnldF = VvetlF
                        dVmsOld = dVms
                        dVms = VnldF - PDrPerfKPa
                        If If(Not (Math.Abs(dVms) <= VtolF), 1, 0) = ConstantTable.ce(1) Then
                            isConverged = True
                            Exit Do
                        End If
                        ' The counter is raised before the test; on the pass where it equals ce(9)
                        ' a substitution step is taken instead of a secant step.
                        Iter = CShort(Iter + ConstantTable.ce(9))
                        If Iter = ConstantTable.ce(9) Then
                            VmaxF = PDrPerfKPa
                            PDrPerfKPa = VnldF
                            Continue Do
                        End If
                        ' Equal consecutive guesses would make the secant denominator zero, so
                        ' that case is treated as failure.
                        If PDrPerfKPa = VmaxF Then
                            isValid = ConstantTable.ce(1) <> 0
                            Exit Sub
                        End If
                        dVhsdHF = (dVms - dVmsOld) / (PDrPerfKPa - VmaxF)
                        VmaxF = PDrPerfKPa
                        PDrPerfKPa = PDrPerfKPa - dVms / dVhsdHF
                        If PDrPerfKPa > VvetlF Then PDrPerfKPa = VvetlF
                        ' Before ce(39) passes the middle loop continues; after that it either
                        ' fails on the cap and FrothFrac checks or loosens VtolF by ci(379) and
                        ' returns to the outer loop.
                        If Iter < ConstantTable.ce(39) Then
                            Continue Do
                        End If
                        If If(Not (PDrPerfKPa >= VvetlF), 1, 0) = ConstantTable.ce(1) Or If(Not (VnldF >= VvetlF), 1, 0) = ConstantTable.ce(1) Or If(Not (FrothFrac >= ConstantTable.ci(118)), 1, 0) = ConstantTable.ce(1) Then
                            isValid = ConstantTable.ce(1) <> 0
                            Exit Sub
                        End If
                        VtolF = ConstantTable.ci(379) * VtolF
                        Exit Do
                    Loop
                    If isPerfSet Or isConverged Then
                        Exit Do
                    End If
                Loop
                ' When the search converged, the result blends guess and VnldF by ci(49) only if
                ' VnldF is below the cap; otherwise the routine fails.
                If Not isPerfSet Then
                    If VnldF < VvetlF Then
                        PDrPerfKPa = ConstantTable.ci(49) * (PDrPerfKPa + VnldF)
                    Else
                        isValid = ConstantTable.ce(1) <> 0
                        Exit Sub
                    End If
                End If
            End If
        Else
            FrothFrac = ConstantTable.ci(9)
            adaF = openFrac
            PDrPerfKPa = ConstantTable.ci(9)
        End If

        ' The final head uses the liquid still over the weir after PDrPerfKPa is taken off.
        ahF = (LiqRate - PDrPerfKPa) / WeirLgtM
        KLiqColwellM(DensRatio, openFrac, Panel.WeirHtM, VapLoadF, ahF, KadjustM, KLiqM)
        ' A KadjustM above ci(399) sets isValid from ce(1) and skips every downcomer output,
        ' leaving HDcmM, HDrilq and Htb as the caller passed them.
        If KadjustM > ConstantTable.ci(399) Then
            isValid = ConstantTable.ce(1) <> 0
        Else
            hup_w = FrothRelativeDensity(ratVLdens, nHolePerAreaM2, openFrac, VapLoadF)
            PDrFricKPa = KLiqM + hup_w
            ' For ItemNum -1, HDcmM is an input: HDrilq = HDcmM / KadjustM, so Htb returns
            ' KadjustM; for example 0.2 / 0.5 = 0.4 and then 0.2 / 0.4 = 0.5.
            If ItemNum = -1 Then
                HDrilq = HDcmM / KadjustM
                Htb = HDcmM / HDrilq
            Else
                ' Away from multiple downcomers, the liquid that went through the panel openings
                ' is removed from the downcomer flow, for example 0.03 - 0.005 = 0.025.
                If IsMSD Then
                    DcmRate = DcmLiqRate
                Else
                    DcmRate = DcmLiqRate - PDrPerfKPa
                End If
                ahF = DcmRate / WeirLgtM
                ' VelDcm is taken before AvgAreaM2 is redefined for multiple downcomers, so the
                ' velocity uses the average with MSDBtmAreaM2 while the top scaling uses the one
                ' with MSDExitAreaM2.
                VelDcm = DcmRate / AvgAreaM2
                ' Both added velocities divide by powers of DensRatio, where CalcPDrTR1B
                ' multiplies by powers of VapDensFact.
                VelAdd1 = ConstantTable.ci(381) * VapLoadF ^ ConstantTable.ci(382) / DensRatio ^ ConstantTable.ci(383)
                If IsMSD Then AvgAreaM2 = ConstantTable.ci(49) * (Panel.MSDTopAreaM2 + Panel.MSDExitAreaM2)
                VelTop = VelDcm * AvgAreaM2 / TopAreaM2 + VelAdd1 * (AvgAreaM2 / TopAreaM2) ^ ConstantTable.ci(35)
                VelAdd2 = ConstantTable.ci(94) * VapLoadF ^ ConstantTable.ci(384) / DensRatio ^ ConstantTable.ci(385)
                VelBtm = VelDcm + VelAdd2
                ' If either velocity flag against ClearHtM equals ce(1), isDcmFull is set and
                ' FrothFrac and Htb take KadjustM; otherwise FrothFrac is ci(3) and becomes the
                ' first density estimate.
                If If(Not (VelTop >= ClearHtM), 1, 0) = ConstantTable.ce(1) Or If(Not (VelBtm >= ClearHtM), 1, 0) = ConstantTable.ce(1) Then
                    isDcmFull = ConstantTable.ce(9) <> 0
                    FrothFrac = KadjustM
                    Htb = KadjustM
                Else
                    FrothFrac = ConstantTable.ci(3)
                End If
                ' ChkOnly returns only the clearance margin, for example max(0.3, 0.35) - 0.05 =
                ' 0.30.
                If ChkOnly Then
                    hDcmRes = VelTop
                    If hDcmRes < VelBtm Then hDcmRes = VelBtm
                    hDcmRes = hDcmRes - ClearHtM
                Else
                    VhsZ2F = KLiqM / KadjustM
                    ahRatio = ahF / KLiqM
                    MixDens = FrothFrac * wT.LiqDensKgM3 + (ConstantTable.ci(3) - FrothFrac) * wT.VapDensKgM3
                    ' HeadBase keeps the friction head for the iteration, and the first HDcmM uses
                    ' FrothFrac as the density.
                    HeadBase = PDrFricKPa
                    If AreaUDM2 > ConstantTable.ci(9) Then
                        VelExit = DcmRate / (AreaUDM2 * FrothFrac)
                    Else
                        VelExit = ConstantTable.ci(91)
                    End If
                    HeadLoss = (ConstantTable.ci(391) - Math.Exp(ConstantTable.ci(392) / KadjustM ^ ConstantTable.ci(47))) * (BtmAreaM2 / TopAreaM2) ^ ConstantTable.ci(49) * KLiqM
                    hDcmRes = Math.Exp(ConstantTable.ci(393) * (Panel.RadiusIn * oConv.MtoInCFac)) / ConstantTable.ci(17) / TF.GSI * (VelExit / ConstantTable.ci(118)) ^ ConstantTable.ci(17) * MixDens / wT.LiqDensKgM3
                    HeadAcc = ConstantTable.ci(5) / TF.GSI * VelDcm ^ ConstantTable.ci(17) * (HeadBase + HeadLoss + hDcmRes) / HydDiaM
                    HDcmM = HeadLoss + (HeadBase + hDcmRes + HeadAcc) * wT.LiqDensFact
                    VelBtm2 = VelBtm * VelBtm
                    ReDcm = VelBtm * wT.LiqDensKgM3 * HydDiaM / (ConstantTable.ci(6) * ViscL)
                    ' ExpFact is capped at ci(400) before being turned into DensRatio times (ci(3)
                    ' - ExpFact), where CalcPDrTR1B floors the converted value instead.
                    ExpFact = FlowFact * VelBtm ^ ConstantTable.ci(386)
                    If ExpFact > ConstantTable.ci(400) Then ExpFact = ConstantTable.ci(400)
                    ExpFact = DensRatio * (ConstantTable.ci(3) - ExpFact)
                    ShapeK = ConstantTable.ci(394) * Math.Exp(ConstantTable.ci(395) * ViscL) - Math.Tanh((DensRatio - ConstantTable.ci(396)) / ConstantTable.ci(323))
                    FrothHt = ConstantTable.ci(397) * ReDcm ^ ConstantTable.ci(14) * VelBtm2 * (ConstantTable.ci(3) + ConstantTable.ci(3) / ExpFact ^ ConstantTable.ci(68))
                    StepHt = ConstantTable.ci(90) * FrothHt
                    CumHead = ConstantTable.ci(9)
                    ExtraHead = ConstantTable.ci(9)
                    ' The profile is the same cubic as in CalcPDrTR1B with KadjustM as the base
                    ' density, and no negative-step check is made here.
                    DensPrev = KadjustM
                    DensOut = ConstantTable.ci(9)
                    Idx = CShort(ConstantTable.ce(9))
                    Do
                        StepPos = Idx
                        Frac = ConstantTable.ci(3) - StepPos * StepHt / FrothHt
                        DensCur = KadjustM + (ConstantTable.ci(3) - KadjustM) * (ConstantTable.ci(3) - (ConstantTable.ci(3) + ShapeK) * Frac * Frac + ShapeK * Frac * Frac * Frac)
                        CumHead += StepHt * (DensPrev + DensCur) / ConstantTable.ci(17)
                        CumHeads(Idx) = CumHead
                        DensPrev = DensCur
                        Dens(Idx) = DensCur
                        Idx = CShort(Idx + ConstantTable.ce(9))
                    Loop While Idx <= ConstantTable.ce(11)
                    IterCnt = CShort(ConstantTable.ce(9))
                    IterStep = ConstantTable.ci(90)
                    IterTol = ConstantTable.ci(6)
                    ' The density estimate starts from FrothFrac capped at ci(186).
                    DensEst = FrothFrac
                    If DensEst > ConstantTable.ci(186) Then DensEst = ConstantTable.ci(186)
                    IterMin = ConstantTable.ci(8)
                    IterMax = ConstantTable.ci(3)
                    Pos = CShort(ConstantTable.ce(10))
                    IterB = CShort(ConstantTable.ce(1))
                    Do
                        ' Without an AreaUDM2 above ci(9) the loop stops at once, so FrothFrac
                        ' becomes ci(9) and HDrilq keeps its incoming value.
                        If AreaUDM2 > ConstantTable.ci(9) Then
                            VelExit = DcmRate / (AreaUDM2 * DensEst)
                        Else
                            Exit Do
                        End If
                        ' Same head assembly as the first HDcmM, with DensEst as the density.
                        MixDens = DensEst * wT.LiqDensKgM3 + (ConstantTable.ci(3) - DensEst) * wT.VapDensKgM3
                        HeadLoss = (ConstantTable.ci(391) - Math.Exp(ConstantTable.ci(392) / KadjustM ^ ConstantTable.ci(47))) * (BtmAreaM2 / TopAreaM2) ^ ConstantTable.ci(49) * KLiqM
                        hDcmRes = Math.Exp(ConstantTable.ci(393) * (Panel.RadiusIn * oConv.MtoInCFac)) / ConstantTable.ci(17) / TF.GSI * (VelExit / ConstantTable.ci(118)) ^ ConstantTable.ci(17) * MixDens / wT.LiqDensKgM3
                        HeadAcc = ConstantTable.ci(5) / TF.GSI * VelDcm ^ ConstantTable.ci(17) * (HeadBase + HeadLoss + hDcmRes) / HydDiaM
                        HDcmM = HeadLoss + (HeadBase + hDcmRes + HeadAcc) * wT.LiqDensFact
                        ' Same upward and downward table search as in CalcPDrTR1B, bracketing
                        ' HDcmM instead of PDrPerf.
                        If CumHeads(Pos) < HDcmM Then
                            For Idx = Pos To ConstantTable.ce(11) Step ConstantTable.ce(9)
                                If If(Not (CumHeads(Idx) >= HDcmM), 1, 0) = ConstantTable.ce(1) Then
                                    StepPos = Idx - ConstantTable.ce(9)
                                    Pos = CShort(Idx - ConstantTable.ce(9))
                                    Exit For
                                End If
                            Next
                            If Idx > ConstantTable.ce(90) Then
                                ExtraHead = HDcmM - CumHeads(ConstantTable.ce(11))
                                HDrilq = FrothHt + ExtraHead
                                DensOut = ConstantTable.ci(3)
                                Pos = CShort(ConstantTable.ce(90))
                            End If
                        Else
                            For Idx = Pos To ConstantTable.ce(9) Step -1
                                If CumHeads(Idx) < HDcmM Then
                                    StepPos = Idx
                                    Pos = Idx
                                    Exit For
                                End If
                            Next
                        End If
                        ' Linear interpolation inside the bracket gives the froth height HDrilq
                        ' and the density DensOut.
                        If Pos < ConstantTable.ce(90) Then
                            Interp = (HDcmM - CumHeads(Pos)) / (CumHeads(Pos + ConstantTable.ce(9)) - CumHeads(Pos))
                            StepPos += Interp
                            HDrilq = StepPos * StepHt
                            DensOut = Dens(Pos) + Interp * (Dens(Pos + ConstantTable.ce(9)) - Dens(Pos))
                        End If
                        ' First pass adopts DensOut; later passes pass the error to TF.Iterate and
                        ' stop when it returns more than ce(1).
                        If IterB = ConstantTable.ce(1) Then
                            DensEst = DensOut
                        Else
                            IterErr = DensEst - DensOut
                            If TF.Iterate(DensEst, IterErr, IterStep, IterTol, IterMin, IterMax, IterCnt, IterPrev1, IterPrev2) > ConstantTable.ce(1) Then
                                Exit Do
                            End If
                        End If
                        IterB = CShort(IterB + ConstantTable.ce(9))
                    Loop While IterB <= ConstantTable.ce(10)
                    ' FrothFrac returns the interpolated density, and Htb is head over height,
                    ' ci(9) when the height is not positive.
                    FrothFrac = DensOut
                    If HDrilq > ConstantTable.ci(9) Then
                        Htb = HDcmM / HDrilq
                    Else
                        Htb = ConstantTable.ci(9)
                    End If
                End If
            End If
        End If
    End Sub

End Class
End Namespace
