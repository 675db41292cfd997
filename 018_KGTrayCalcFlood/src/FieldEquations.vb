''' <summary>
''' Eq XIII: the Souders and Brown jet flood with Fair's flooding capacity.
''' </summary>
Public Class FieldEquations

    ''' <summary>
    ''' Writes pctFldEq13: the panel's vapour load over pctVapArea percent of its corrected active
    ''' area, as a percent of Fair's capacity at the panel's spacing and the tray's flow parameter.
    ''' </summary>
    Public Sub CalcEqXIII(ByVal Tray As wTray, ByVal Pnl As Panel, ByRef PnlRes As wPnlRes, ByVal pctVapArea As Double)
        Dim VapArea As Double
        VapArea = Pnl.CorrectedActiveAreaSqFt * pctVapArea / 100
        PnlRes.pctFldEq13 = 100 * PnlRes.VapLoadCFS / VapArea _
            / FairCsbFtS(Pnl.SpacingAboveIn, FlowParameter(Tray), Tray.SurfTen) / Tray.SystemFactor
    End Sub

End Class
