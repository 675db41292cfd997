Option Strict Off
Option Explicit On

''' <summary>
''' Textbook tray capacity correlations shared by the flood models of this part: Fair's flooding
''' capacity (curve fit of Lygeros and Magoulas), Kister and Haas' spray-regime flood and a plain
''' entrainment estimate. Capacities are C-factors in ft/s at the tray's own surface tension.
''' </summary>
Friend Module FloodCorrelations

    ''' <summary>
    ''' Flow parameter FLV = (L / V) * Sqrt(RhoV / RhoL) from the tray's mass rates.
    ''' </summary>
    Friend Function FlowParameter(ByVal Tray As wTray) As Double
        With Tray
            Return .LiqRateLbHr / .VapRateLbHr * Math.Sqrt(.VapDensLbFt3 / .LiqDensLbFt3)
        End With
    End Function

    ''' <summary>
    ''' Fair's flooding capacity: Csb (m/s) = 0.0105 + 8.127E-4 * TS(mm) ^ 0.755 * Exp(-1.463 * FLV ^ 0.842),
    ''' corrected by (sigma / 20) ^ 0.2 and returned in ft/s.
    ''' </summary>
    Friend Function FairCsbFtS(ByVal SpacingIn As Double, ByVal FLV As Double, ByVal SurfTen As Double) As Double
        Dim CsbMS As Double
        CsbMS = 0.0105 + 0.0008127 * (SpacingIn * 25.4) ^ 0.755 * Math.Exp(-1.463 * FLV ^ 0.842)
        Return CsbMS / 0.3048 * (SurfTen / 20.0#) ^ 0.2
    End Function

    ''' <summary>
    ''' Fair's hole area factor: 1 at 10 percent open area and above, 5 * Ah/Aa + 0.5 from 6 to 10
    ''' percent, 0.8 below.
    ''' </summary>
    Friend Function FairHoleAreaFactor(ByVal pctOpenArea As Double) As Double
        If pctOpenArea >= 10 Then Return 1.0#
        If pctOpenArea >= 6 Then Return 5 * pctOpenArea / 100 + 0.5
        Return 0.8
    End Function

    ''' <summary>
    ''' Kister and Haas: Csb (m/s) = 0.0277 * (dH^2 * sigma / RhoL) ^ 0.125 * (RhoG / RhoL) ^ 0.1 * (TS / hct) ^ 0.5,
    ''' with the clear liquid height at the froth-to-spray transition
    ''' hct = 0.497 * Af ^ (-0.791) * dH ^ 0.833 / (1 + 0.013 * QL ^ (-0.59) * Af ^ (-1.79)) * (996 / RhoL) ^ (0.5 * (1 - n)),
    ''' n = 0.00091 * dH / Af (dH and TS in mm, QL in m3/h per m of weir). Returned in ft/s.
    ''' </summary>
    Friend Function KisterHaasCsbFtS(ByVal Tray As wTray, ByVal SpacingIn As Double, ByVal HoleDiaIn As Double, _
                                     ByVal pctOpenArea As Double, ByVal WeirLoadGpmFt As Double) As Double
        Dim dH As Double, Af As Double, QL As Double, n As Double, hct As Double
        Dim RhoL As Double, RhoG As Double
        dH = HoleDiaIn * 25.4
        Af = pctOpenArea / 100
        QL = WeirLoadGpmFt * 0.227125 / 0.3048
        RhoL = Tray.LiqDensLbFt3 * 16.0185
        RhoG = Tray.VapDensLbFt3 * 16.0185
        n = 0.00091 * dH / Af
        hct = 0.497 * Af ^ (-0.791) * dH ^ 0.833 / (1 + 0.013 * QL ^ (-0.59) * Af ^ (-1.79))
        hct = hct * (996 / RhoL) ^ (0.5 * (1 - n))
        Return 0.0277 * (dH * dH * Tray.SurfTen / RhoL) ^ 0.125 * (RhoG / RhoL) ^ 0.1 * (SpacingIn * 25.4 / hct) ^ 0.5 / 0.3048
    End Function

    ''' <summary>
    ''' Percent entrainment (of the liquid) from percent of flood: 10 percent of the liquid at flood
    ''' for FLV = 0.01, rising with the sixth power of the flood fraction and falling with the root
    ''' of FLV; never above 100.
    ''' </summary>
    Friend Function PctEntrainment(ByVal pctFld As Double, ByVal FLV As Double) As Double
        Dim Psi As Double
        If FLV < 0.01 Then FLV = 0.01
        Psi = 0.1 * (pctFld / 100) ^ 6 * Math.Sqrt(0.01 / FLV)
        If Psi > 1 Then Psi = 1
        Return 100 * Psi
    End Function

    ''' <summary>
    ''' The panel's vapour load: panel only (design flow) or with the Nye insert vapour (arrival flow).
    ''' </summary>
    Friend Function PanelVapLoadCFS(ByVal PnlRes As wPnlRes, ByVal isDesignFlow As Boolean) As Double
        If isDesignFlow Then Return PnlRes.VapLoadPnlOnlyCFS
        Return PnlRes.VapLoadCFS
    End Function

    ''' <summary>
    ''' True when a flood percent came out as a finite positive number.
    ''' </summary>
    Friend Function isFloodValid(ByVal pctFld As Double) As Boolean
        Return pctFld > 0 And Not Double.IsInfinity(pctFld)
    End Function

End Module
