' Rates a sieve panel's flood and entrainment and writes both percents into the panel results.
' SieveFldCalc builds a capacity factor Cs as ten to a sum of log terms from densities, hole
' diameter, spacing, weir height, open area and a trial liquid load. It passes that load and a
' residual to tf.Iterate over at most two passes. If that succeeds, it rates the vapor load
' against Cs and runs a second two-pass solve for the entrainment capacity.
Option Strict Off
Option Explicit On
Imports System.Math
Imports KGTrayObjects
Imports AlleRio
Public Class FldSiev

    Private tf As New TrayFunc

#Region " Sieve Tray Flood Criteria "

    ''' <summary>
    ''' Returns True exactly when .isConstLiq is False. With that flag set, the first pass exits
    ''' before any result is written; otherwise every loop exit sets True.
    ''' </summary>
    Public Function SieveFldCalc(ByVal Tray As wTray, ByVal Pnl As Panel, ByRef PnlRes As wPnlRes) As Boolean

        'based on method found in the paper "NOMENCLATURE AND METHOD OF COMPUTING THE PERFORMANCE CHARACTERISCS OF SIEVE TRAYS"

        Const D1 As Double = 0.173, D2 As Double = 0.00425, D3 As Double = 0.122, D4 As Double = 0.16638, D5 As Double = 1247.0#, D6 As Double = 5.2, D7 As Double = 289.33
        Const D8 As Double = 10.0#, D13 As Double = 1.4, D14 As Double = 3610.0#, D15 As Double = 0.836, D17 As Double = 0.35

        Const MaxIter As Double = 10

        Const ExpLo As Double = -25.0#
        Const ExpHi As Double = 10.0#
        Const ExpMedLo As Double = -5.0#
        Const ExpMedHi As Double = 10.0#

        Dim VapLd As Double, r1 As Double, Rho As Double
        Dim F4 As Double, Rho2 As Double, FaLIn As Double, F10 As Double, QLwt As Double
        Dim Wier As Double, FracOpnAr As Double, Exp1 As Double, Exp3 As Double, Exp3E As Double
        Dim Fs As Double, Div As Double, DsRho As Double, Cs As Double
        Dim DsRhoI As Double, Uen As Double, BFactor As Double, DensDiffVapDensRatio As Double
        Dim QcbBubFluxCFS As Double
        Dim XIter As Double, FRes As Double, XOld As Double, XTol As Double, XMin As Double, XMax As Double
        Dim IterCnt As Short, j As Short
        Dim FOld As Double, XLast As Double

        VapLd = PnlRes.VapLoadCFS / Pnl.CorrectedActiveAreaSqFt

        With Tray

            SieveFldCalc = False

            r1 = Pnl.SpacingAboveIn
            Wier = Pnl.WeirHtIn - (Pnl.SpacingAboveIn / 15.67)
            F4 = 1.1191 / (1.0110 ^ (.688 + .781 * 1.5))
            FaLIn = 0.6089 / (.0070 + .0244 * 1.5)
            F10 = 0.3897 / (2.4559 - .1791 * 4.75)


            Rho = D17 * Log10(.DensDiffLbFt3 / .VapDensLbFt3)
            ' r1, the spacing, loses the adjusted weir height only when that height exceeds IC,
            ' before Rho2 takes log10(r1/FtIn).
            If Wier > IC Then
                r1 = r1 - Wier
            End If
            Rho2 = D7 * Log10(r1 / FtIn)

            QLwt = PnlRes.LiqRateWithoutMSDGPM / Pnl.WeirPrjLgtFt / FtIn
            DsRho = D3 / .HoleDiaIn
            ' (Not x <= y) = True reads as x > y. Below D14 open area the divisor is negative: 10
            ' percent gives 1.4/(1 - 361), about -0.0039.
            If (Not Pnl.pctOpenArea <= D14) = True Then
                FracOpnAr = 100
            Else
                FracOpnAr = D13 / (1 - (D14 / Pnl.pctOpenArea))
            End If
            ' Below D15 open area, DsRhoI keeps its Dim value of 0.
            If Pnl.pctOpenArea > D15 Then
                DsRhoI = D13 / (1 - Sqrt(D6 / Pnl.pctOpenArea))
            End If

            XMin = ExpMedLo
            XMax = ExpMedHi
            XTol = MaxIter
            XIter = QLwt
            IterCnt = 0
            XOld = 0

            For j = 1 To 2 Step 1

                If (Not XIter <= D13) = True Then
                    Exp1 = D4 * (XIter / D13 - 1) ^ D1
                    BFactor = D2 / Pnl.pctOpenArea
                Else
                    ' And binds tighter than Or, so this is (open area > D15) Or (XIter < DsRhoI
                    ' And XIter < FracOpnAr).
                    If (Not Pnl.pctOpenArea <= D15) = True Or XIter < DsRhoI And XIter < FracOpnAr Then
                        Exp1 = F4 * Pnl.pctOpenArea * (1 - D13 / XIter) ^ D1
                        BFactor = D2 / Pnl.pctOpenArea
                    Else
                        ' Reads as (XIter < D8 And XIter < FracOpnAr) Or (XIter < DsRhoI And XIter
                        ' < FracOpnAr).
                        If (Not XIter >= D8) = True And (Not XIter >= FracOpnAr) = True Or (Not XIter >= DsRhoI) = True And XIter < FracOpnAr Then
                            Exp1 = FaLIn * (1 - D13 / XIter) ^ D1
                            BFactor = D5
                        Else
                            Exp1 = F10 * (1 - D13 / XIter)
                            BFactor = Exp1
                        End If
                    End If
                End If

                Cs = 10 ^ (ExpLo + Rho + DsRho + BFactor + Rho2 + Exp1)
                QcbBubFluxCFS = PnlRes.VapLoadCFS / (PnlRes.LiqRateWithoutMSDGPM / ICWt)
                If j = 1 Then If .isConstLiq = True Then Exit For

                ' Uen is the flux that Cs allows at the trial load. The residual is zero when Uen
                ' equals the actual vapor-to-liquid ratio.
                Uen = ICWt * Cs * Pnl.CorrectedActiveAreaSqFt / (XIter * Pnl.WeirPrjLgtFt * FtIn)
                FRes = Uen / QcbBubFluxCFS - 1

                If tf.Iterate(XIter, FRes, XOld, XTol, XMin, XMax, IterCnt, FOld, XLast) > 1 Then
                    SieveFldCalc = True
                    Exit For
                End If
                If j = 2 Then
                    SieveFldCalc = True
                    Exit For
                End If
            Next

            If SieveFldCalc = True Then
                ' Example: VapLd 0.30, Cs 0.40 and SystemFactor 0.9 give 75/0.9, about 83.3
                ' percent.
                PnlRes.pctFldSieve = 100 * VapLd / Cs / .SystemFactor
                Div = Cs * Pnl.CorrectedActiveAreaSqFt
                DensDiffVapDensRatio = .DensDiffLbFt3 / .VapDensLbFt3
                Exp3 = DensDiffVapDensRatio ^ ExpHi * .HoleDiaIn ^ (D1 + 0.061) / (Log(10) * (21.477 + 6.259 * ((.HoleDiaIn + QLwt) ^ (0.25))))
                Exp3E = 1 / (KuzTen * .VapDensLbFt3 * Sqrt(DensDiffVapDensRatio))

                ' Solves X = Cs + Exp3*Log(Exp3E/X), starting from C4*Cs and bounded by C3*Cs and
                ' D1*Cs.
                XMin = C3 * Cs
                XMax = Cs * D1
                XTol = MaxIter
                XIter = C4 * Cs
                IterCnt = 0
                XOld = 0

                For j = 1 To 2 Step 1
                    FRes = XIter / (Cs + Exp3 * Log(Exp3E / XIter)) - 1
                    If tf.Iterate(XIter, FRes, XOld, XTol, XMin, XMax, IterCnt, FOld, XLast) > 1 Then
                        Exit For
                    End If
                    If j = 2 Then
                        SieveFldCalc = True
                        Exit For
                    End If
                Next

                Fs = XIter * Pnl.CorrectedActiveAreaSqFt
                ' Capping Fs at Cs times the area keeps the entrainment percent at or above
                ' 100*VapLoadCFS/Div.
                If (Not Div <= Fs) = True Then Fs = Div

                PnlRes.pctEntrainmentSieve = PnlRes.VapLoadCFS * 100 / Fs
            End If


        End With



    End Function
#End Region

End Class
