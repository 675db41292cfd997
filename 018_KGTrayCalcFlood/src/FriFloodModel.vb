Option Strict Off
Option Explicit On

''' <summary>
''' FRI jet flood and entrainment for one panel: 112 (Fair's sieve tray flood), 138 (Kister and
''' Haas, new sieve model) and KE (Kister and Haas through the valve orifices). The Boolean argument
''' picks the vapour: True takes the panel-only (design) load, False the load with the Nye insert
''' vapour (arrival flow). Each returns True when its percent came out finite and positive.
''' </summary>
Public Class FriFloodModel

#Region " FRI 112 "
    Public Function CalcField112(ByVal Tray As wTray, ByVal Pnl As Panel, ByRef PnlRes As wPnlRes, ByVal isDesignFlow As Boolean) As Boolean
        Dim FLV As Double, CsbFtS As Double, pctFld As Double

        FLV = FlowParameter(Tray)
        CsbFtS = FairCsbFtS(Pnl.SpacingAboveIn, FLV, Tray.SurfTen) * FairHoleAreaFactor(Pnl.pctOpenArea)
        pctFld = 100 * PanelVapLoadCFS(PnlRes, isDesignFlow) / Pnl.CorrectedActiveAreaSqFt / CsbFtS / Tray.SystemFactor

        PnlRes.pctFldFRI112 = pctFld
        PnlRes.pctEntrainmentFRI112 = PctEntrainment(pctFld, FLV)
        CalcField112 = isFloodValid(pctFld)
    End Function
#End Region

#Region " FRI 138 and KE "
    Public Function CalcField138(ByVal Tray As wTray, ByVal Pnl As Panel, ByRef PnlRes As wPnlRes, ByVal isDesignFlow As Boolean) As Boolean
        CalcField138 = KisterHaasFlood(Tray, Pnl, PnlRes, isDesignFlow, Tray.HoleDiaIn)
    End Function

    ''' <summary>
    ''' As 138, with the valve diameter as the orifice (the hole diameter where no valve is given).
    ''' </summary>
    Public Function CalcFieldKE(ByVal Tray As wTray, ByVal Pnl As Panel, ByRef PnlRes As wPnlRes, ByVal isDesignFlow As Boolean) As Boolean
        Dim OrificeIn As Double = Tray.ValveDiaIn
        If OrificeIn <= 0 Then OrificeIn = Tray.HoleDiaIn
        CalcFieldKE = KisterHaasFlood(Tray, Pnl, PnlRes, isDesignFlow, OrificeIn)
    End Function

    Private Function KisterHaasFlood(ByVal Tray As wTray, ByVal Pnl As Panel, ByRef PnlRes As wPnlRes, _
                                     ByVal isDesignFlow As Boolean, ByVal OrificeIn As Double) As Boolean
        Dim CsbFtS As Double, pctFld As Double

        CsbFtS = KisterHaasCsbFtS(Tray, Pnl.SpacingAboveIn, OrificeIn, Pnl.pctOpenArea, _
                                  PnlRes.LiqRateWithoutMSDGPM / Pnl.WeirPrjLgtFt)
        pctFld = 100 * PanelVapLoadCFS(PnlRes, isDesignFlow) / Pnl.CorrectedActiveAreaSqFt / CsbFtS / Tray.SystemFactor

        PnlRes.pctFldFRI138 = pctFld
        PnlRes.pctEntrainmentFRI138 = PctEntrainment(pctFld, FlowParameter(Tray))
        KisterHaasFlood = isFloodValid(pctFld)
    End Function
#End Region

End Class
