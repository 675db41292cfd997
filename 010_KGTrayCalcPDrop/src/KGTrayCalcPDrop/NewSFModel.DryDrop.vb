Namespace KGTrayCalcPDrop
    Partial Public Class NewSFModel

        Public Sub New()
            TrayFunc = New AlleRio.TrayFunc
            UC = New VelteRio.UConv
        End Sub

        ''' <summary>
        ''' Dry drop of the valve deck, in inches of liquid, at dblLoadFactor times the panel's
        ''' C-factor: 1 / 0.6^2 velocity heads through the valve curtains (units times valve
        ''' diameter times dblNetRiseIn; the open area where that is zero), dP = 12 / 0.36 *
        ''' (Cb * Aa / Ao)^2 / (2 g) * (rhoL - rhoV) / rhoL.
        ''' </summary>
        Private Function DPDrySFNewIn(ByVal Tray As KGTrayObjects.wTray, ByVal Pnl As KGTrayObjects.Panel, ByRef PnlRes As KGTrayObjects.wPnlRes,
                                      ByVal dblNetRiseIn As Double, ByVal dblLoadFactor As Double) As Double
            Dim dblOpenFt2, dblVel As Double
            dblOpenFt2 = Pnl.Units * UC.Pi * Pnl.ValveEqDiaIn * dblNetRiseIn / 144
            If dblOpenFt2 <= 0 Then dblOpenFt2 = Pnl.OpenAreaSqFt
            If dblOpenFt2 <= 0 Then Return 0
            dblVel = PnlRes.CFactorFtS * dblLoadFactor * Pnl.CorrectedActiveAreaSqFt / dblOpenFt2
            Return 12 / 0.36 * dblVel * dblVel / (2 * TrayFunc.Gc) * (1 - Tray.VapDensLbFt3 / Tray.LiqDensLbFt3)
        End Function

    End Class
End Namespace
