Imports KGTrayObjects

Namespace KGTrayCalcPDrop
''' <summary>
''' Pressure drop and downcomer backup of a Pro-Valve panel. PDrMain calls it after the standard
''' dry and wet drops and, unless the new SF option is set, puts its drops in their place.
''' </summary>
Public Class PressureDropNorPro
    Private objTray As New AlleRio.TrayFunc

    ''' <summary>
    ''' Dry drop, in inches of liquid: 1 / 0.6^2 velocity heads of the panel vapour through the
    ''' open area, 12 / 0.36 * rhoV / rhoL * V^2 / (2 g). Wet drop: the clear liquid height, weir
    ''' height plus the Francis crest (TrayFunc.HLKER).
    ''' </summary>
    Public Sub PDropNorProCalc(ByVal Tray As wTray, ByVal Pnl As Panel, ByRef PnlRes As wPnlRes)
        Dim dblVapCFS, dblVelFtS, dblFOpen, dblCrestIn As Double
        Dim isWeeping As Boolean

        dblVapCFS = Tray.VapRateCFS * PnlRes.rtVapFlow
        If Pnl.OpenAreaSqFt > 0 Then dblVelFtS = dblVapCFS / Pnl.OpenAreaSqFt
        PnlRes.PDropDryInPV = 12 / 0.36 * Tray.VapDensLbFt3 / Tray.LiqDensLbFt3 * dblVelFtS * dblVelFtS / (2 * objTray.Gc)
        PnlRes.PDropWetInPV = objTray.HLKER(Tray.intValveTypeNum, Tray.LiqDensLbFt3, Tray.VapDensLbFt3, dblVapCFS, PnlRes.LoadFtWeirWithoutBypass,
                                            Pnl.GrossActiveAreaSqFt, Pnl.pctOpenArea / 100, Pnl.WeirHtIn, dblFOpen, dblCrestIn, isWeeping, 0)
    End Sub

    ''' <summary>
    ''' Downcomer backup from the panel above with the Pro-Valve drops: clear liquid height plus
    ''' the upper panel's dry and wet drops and this panel's head loss, in liquid of the tray
    ''' (BackupInNorPro). The froth in the downcomer is taken at half the liquid density
    ''' (TotalFrothHtInNorPro), and its per cent of tray spacing plus weir is pctBackupNorPro.
    ''' </summary>
    Public Sub NorProBackupCalc(ByVal Tray As wTray, ByVal Pnl As Panel, ByVal PnlUp As Panel, ByRef PnlRes As wPnlRes, ByVal PnlUpRes As wPnlRes)
        Dim dblBackupIn As Double

        dblBackupIn = PnlRes.ClearLiqHtInStd + (PnlUpRes.PDropDryInPV + PnlUpRes.PDropWetInPV + PnlRes.HeadLossInStd) * Tray.LiqDensFact
        PnlRes.BackupInNorPro = dblBackupIn
        PnlRes.TotalFrothHtInNorPro = dblBackupIn / 0.5
        If Pnl.SpacingAboveIn + Pnl.WeirHtIn > 0 Then
            PnlRes.pctBackupNorPro = 100 * PnlRes.TotalFrothHtInNorPro / (Pnl.SpacingAboveIn + Pnl.WeirHtIn)
        End If
    End Sub

End Class

''' <summary>The name TrDTray (017) uses for the Pro-Valve pressure drop class.</summary>
Public Class NorProPressureDrop
    Inherits PressureDropNorPro
End Class
End Namespace
