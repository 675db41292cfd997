Option Strict Off
Option Explicit On

''' <summary>
''' Jet flood of a ProValve (or plain valve) panel by the valve tray form: vapour load plus the
''' liquid's flow-path term over the active area times the capacity factor,
''' pct = 100 * (Vload + GPM * FPL(in) / 13000) / (AA * CAF), with CAF from Fair's capacity at the
''' lowest flow parameter (0.01).
''' </summary>
Public Class ProValveFloodModel

    ''' <summary>
    ''' isDesignFlow True takes the panel-only vapour, False the vapour with the Nye insert.
    ''' </summary>
    Public Function NormalProValveFloodCalc(ByVal Tray As wTray, ByVal Pnl As Panel, ByRef PnlRes As wPnlRes, ByVal isDesignFlow As Boolean) As Double
        Dim CAF As Double, LoadCFS As Double

        CAF = FairCsbFtS(Pnl.SpacingAboveIn, 0.01, Tray.SurfTen)
        LoadCFS = PanelVapLoadCFS(PnlRes, isDesignFlow) + PnlRes.LiqRateWithoutMSDGPM * Pnl.FlowPathLgtFt * FtIn / 13000
        NormalProValveFloodCalc = 100 * LoadCFS / (Pnl.CorrectedActiveAreaSqFt * CAF) / Tray.SystemFactor
    End Function

End Class
