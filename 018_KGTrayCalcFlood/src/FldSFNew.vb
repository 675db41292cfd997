' Rates jet flood and entrainment for the RD method and holds reference-sigma curve fits by tray
' type. JetFloodRD gets the 10 percent entrainment capacity from FindQar and scales it for
' spacing. It then derives the 50 and 95 percent capacities from a fourth-power curve and states
' the operating C-factor against them. FindSigmaRef maps a found capacity and a liquid load to
' four ByRef outputs.
Option Strict Off
Option Explicit On

Imports System.Math
Imports AlleRio
Public Class FldSFNew

    Private tf As New TrayFunc

#Region "RD(REASON DILLIGENCE)"
    ''' <summary>
    ''' Jet flood by the RD method. The capacity at 10 percent entrainment, CbAt10, comes from FindQar
    ''' with the weir load as K, scaled by the root of the spacing over 24 in (SpacingMM in mm). The
    ''' entrainment follows Psi = 100 / (1 + 9 * (CbAt10 / Cb) ^ 4), which gives 10 percent at CbAt10,
    ''' 50 percent at CbAt50 and 95 percent at CbAt95. Returns the percent of CbAt10; pctFld95Ent is
    ''' the percent of CbAt95, pctEnt the entrainment percent, CbAt10FtS CbAt10 and CbAt50FtS CbAt50
    ''' (ft/s).
    ''' </summary>
    Public Function JetFloodRD(ByVal TrayTypeNum As Short, ByVal blnBubbleProm As Boolean, ByVal CbFtS As Double, _
                               ByVal WeirLoadGpmFt As Double, ByVal Sigma As Double, ByVal RhoL As Double, ByVal RhoG As Double, _
                               ByVal NetRiseMM As Double, ByVal SpacingMM As Double, _
                               ByRef pctFld95Ent As Double, ByRef pctEnt As Double, ByRef CbAt10FtS As Double, ByRef CbAt50FtS As Double) As Double
        ' Steep sets the curve power. CbAt50 and CbAt95 take 9 and 171 under its root, so the 10,
        ' 50 and 95 percent points stay exact for any Steep.
        Const QLRef As Double = 0.5, ARef As Double = 0.01, CRef As Double = 0.5, Steep As Double = 4.0#
        Dim CbAt10 As Double, CbAt95 As Double

        ' FLV is fixed at 1 and QLBase at 0. The caller passes inches times SC, so SC cancels
        ' here: an 18 in spacing gives Sqrt(0.75), about 0.866.
        CbAt10 = FindQar(1, RhoL, RhoG, NetRiseMM, Sigma, WeirLoadGpmFt, QLRef, ARef, CRef, 0) * Sqrt(SpacingMM / (24 * SC))
        ' 171 = 9*19 makes 9*(CbAt10/CbAt95)^4 equal 1/19, so Psi = 100*19/20 = 95. Its fourth
        ' root is about 3.616.
        CbAt95 = CbAt10 * (9 * 19) ^ (1 / Steep)

        CbAt10FtS = CbAt10
        CbAt50FtS = CbAt10 * 9 ^ (1 / Steep)
        ' Example: CbFtS = 1.2*CbAt10 gives 9/1.2^4, about 4.34, so pctEnt is about 18.7, the
        ' return is 120 and pctFld95Ent is about 33.2. A zero CbFtS gives pctEnt 0.
        pctEnt = 100 / (1 + 9 * (CbAt10 / CbFtS) ^ Steep)
        pctFld95Ent = 100 * CbFtS / CbAt95
        JetFloodRD = 100 * CbFtS / CbAt10
    End Function

    ''' <summary>
    ''' QL/(1 + A*K + C/K) peaks at K = Sqrt(C/A). With A 0.01 and C 0.5 that is K of about 7.07, a
    ''' divisor of about 1.141 and a term of about 0.438. K = 0 makes C/K infinite, so the term is 0
    ''' and only QLBase remains.
    ''' </summary>
    Private Function FindQar(ByVal FLV As Double, ByVal RhoL As Double, ByVal RhoG As Double, ByVal Hw As Double, ByVal Sigma As Double, ByVal K As Double, ByVal QL As Double, ByVal A As Double, ByVal C As Double, ByVal QLBase As Double) As Double
        Return (QLBase + QL / (1 + A * K + C / K)) * (Sigma / B3) ^ 0.25 * (FLV * (RhoL - RhoG) / RhoL ^ B1 * B0 / StdDensDiff) ^ B2
    End Function


    ''' <summary>
    ''' Cfc is always set, and Log and the negative powers need a positive CbFoundFtS. NSCP and
    ''' VGCCP/Sfm use one fit per bubble-promoter case, while the CP and FV groups blend a low and a
    ''' high fit by QLcb. Any other type leaves the sigma outputs as the caller passed them.
    ''' </summary>
    Private Sub FindSigmaRef(ByVal TrayTypeNum As Short, ByVal blnBubbleProm As Boolean, ByVal CbFoundFtS As Double, ByVal QLcb As Double, ByRef SigmaCbStd As Double, ByRef SigmaEnt95Std As Double, ByRef SigmaEntStd As Double, ByRef Cfc As Double)
        Dim SigmaCbLo As Double, SigmaCbHi As Double, SigmaEnt95Lo As Double, SigmaEnt95Hi As Double, SigmaEntLo As Double, SigmaEntHi As Double

        Cfc = 7.67 * Log(CbFoundFtS) - 3.017
        Select Case TrayTypeNum
            Case lngTypeNSCP
                If blnBubbleProm = True Then
                    SigmaCbStd = 2.47 * Log(CbFoundFtS) - 1.245
                    SigmaEnt95Std = 1.609 * CbFoundFtS ^ -0.102
                    SigmaEntStd = 7.947 * CbFoundFtS ^ -1.932
                Else
                    SigmaCbStd = 1.901 * Log(CbFoundFtS) - 0.6251
                    SigmaEnt95Std = 10.97 * CbFoundFtS ^ -1.92
                    SigmaEntStd = 59.2 * CbFoundFtS ^ -0.6165
                End If

            Case lngTypeCP, lngTypeCF, lngTypeCF2
                If blnBubbleProm = True Then
                    SigmaCbLo = 5.734 * Log(CbFoundFtS) + 4.86
                    SigmaEnt95Lo = 70.26 * CbFoundFtS ^ -1.304
                    SigmaEntLo = 122.2 * CbFoundFtS ^ -1.36
                    SigmaCbHi = 8.77 * Log(CbFoundFtS) + 13.59
                    SigmaEnt95Hi = 5.189 * CbFoundFtS ^ -0.2756
                    SigmaEntHi = 69.3 * CbFoundFtS ^ -0.892
                Else
                    SigmaCbLo = 5.734 * Log(CbFoundFtS) + 4.86
                    SigmaEnt95Lo = 79.93 * CbFoundFtS ^ -0.919
                    SigmaEntLo = 5.31 * CbFoundFtS ^ -0.2965
                    SigmaCbHi = 8.77 * Log(CbFoundFtS) + 13.59
                    SigmaEnt95Hi = 269.7 * CbFoundFtS ^ -0.9002
                    SigmaEntHi = 283.3 * CbFoundFtS ^ -0.9124
                End If
                ' QLcb 5 gives the low fit, 10 the high fit and 7.5 their midpoint. Values outside
                ' 5 to 10 extrapolate the line.
                SigmaCbStd = SigmaCbLo + (QLcb - 5) * (SigmaCbHi - SigmaCbLo) / 5
                SigmaEnt95Std = SigmaEnt95Lo + (QLcb - 5) * (SigmaEnt95Hi - SigmaEnt95Lo) / 5
                SigmaEntStd = SigmaEntLo + (QLcb - 5) * (SigmaEntHi - SigmaEntLo) / 5

            Case lngTypeFV
                If blnBubbleProm = True Then
                    SigmaCbLo = 2.47 * Log(CbFoundFtS) - 1.245
                    SigmaEnt95Lo = 17.65 * CbFoundFtS ^ -0.1058
                    SigmaEntLo = 5.424 * CbFoundFtS ^ -0.4206
                    SigmaCbHi = 1.901 * Log(CbFoundFtS) - 0.6251
                    SigmaEnt95Hi = 267.4 * CbFoundFtS ^ -2.695
                    SigmaEntHi = 6.735 * CbFoundFtS ^ -1.294
                Else
                    SigmaCbLo = 2.47 * Log(CbFoundFtS) - 1.245
                    SigmaEnt95Lo = 5.498 * CbFoundFtS ^ -0.3537
                    SigmaEntLo = 13.62 * CbFoundFtS ^ -0.563
                    SigmaCbHi = 1.901 * Log(CbFoundFtS) - 0.6251
                    SigmaEnt95Hi = 267.4 * CbFoundFtS ^ -2.695
                    SigmaEntHi = 6.735 * CbFoundFtS ^ -1.294
                End If
                ' Here the flag changes only SigmaEnt95Lo and SigmaEntLo. The Cb fits and all the
                ' high fits are the same in both cases.
                SigmaCbStd = SigmaCbLo + (QLcb - 5) * (SigmaCbHi - SigmaCbLo) / 5
                SigmaEnt95Std = SigmaEnt95Lo + (QLcb - 5) * (SigmaEnt95Hi - SigmaEnt95Lo) / 5
                SigmaEntStd = SigmaEntLo + (QLcb - 5) * (SigmaEntHi - SigmaEntLo) / 5

            Case lngTypeVGCCP, lngTypeSfm
                If blnBubbleProm = True Then
                    SigmaCbStd = 4.267 * Log(CbFoundFtS) + 3.817
                    SigmaEnt95Std = 66.87 * CbFoundFtS ^ -0.639
                    SigmaEntStd = 3.841 * CbFoundFtS ^ -0.1762
                Else
                    SigmaCbStd = -4.136 * Log(CbFoundFtS) + 10.83
                    SigmaEnt95Std = 25.49 * CbFoundFtS ^ -1.015
                    SigmaEntStd = 34.12 * CbFoundFtS ^ -1.039
                End If
        End Select
    End Sub
#End Region
End Class
