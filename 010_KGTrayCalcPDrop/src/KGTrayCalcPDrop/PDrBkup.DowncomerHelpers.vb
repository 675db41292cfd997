Imports System.Math
Imports KGTrayObjects

Namespace KGTrayCalcPDrop
Partial Public Class PDrBkup

#Region " Downcomer helpers "

    ''' <summary>
    ''' Froth in the downcomer from the bubble rise velocity ub (Harmathy, 1.53 (g sigma (rhoL -
    ''' rhoV) / rhoL^2)^0.25) against the downcomer liquid velocity uL: relative froth density
    ''' dblPhM = ub / (uL + ub). isTop takes uL at the top net area dblTopArea, otherwise at the
    ''' bottom net area dblBtmArea (ft2). dblVapLoad returns ub and dblCF75 the liquid velocity limit
    ''' 0.75 ub, ft/s; dblAux returns uL. lb/ft3, dyn/cm, gpm.
    ''' </summary>
    Private Sub AtlasCalc(ByVal isTop As Boolean, ByVal dblTopArea As Double, ByVal dblBtmArea As Double, ByVal dblClearanceIn As Double,
                          ByVal dblLiqRateGPM As Double, ByVal dblLiqDens As Double, ByVal dblVapDens As Double, ByVal dblSurfTen As Double,
                          ByVal dblLiqVisc As Double, ByRef dblPhM As Double, ByRef dblCF75 As Double, ByRef dblVapLoad As Double,
                          ByRef dblAux As Double)
        Dim dblArea, dblLiqDensSI As Double
        dblLiqDensSI = dblLiqDens * UConv.KgM3toLbFt3CFac
        dblVapLoad = 1.53 * (TrayFunc.GSI * dblSurfTen * 0.001 * (dblLiqDens - dblVapDens) * UConv.KgM3toLbFt3CFac / (dblLiqDensSI * dblLiqDensSI)) ^ 0.25 / UConv.MtoFtCFac
        dblCF75 = 0.75 * dblVapLoad
        If isTop Then dblArea = dblTopArea Else dblArea = dblBtmArea
        dblAux = 0
        If dblArea > 0 Then dblAux = dblLiqRateGPM / 448.83 / dblArea
        dblPhM = dblVapLoad / (dblAux + dblVapLoad)
    End Sub

    ''' <summary>
    ''' Head loss of the liquid leaving under the downcomer, inches of liquid: the velocity head
    ''' form of OrificeDPCalc. The froth values do not enter it.
    ''' </summary>
    Private Function HoleDPCalc(ByVal dblLiqRateGPM As Double, ByVal dblAreaUDSqFt As Double, ByVal dblLiqDens As Double, ByVal dblVapDens As Double,
                                ByVal dblVapLoad As Double, ByVal dblCF75 As Double, ByVal dblRadiusIn As Double, ByVal isNyeTrays As Boolean) As Double
        Return OrificeDPCalc(dblLiqRateGPM, dblAreaUDSqFt, dblRadiusIn, isNyeTrays)
    End Function

    ''' <summary>
    ''' Clear liquid height on the deck, inches: Bennett's effective froth density, Exp(-12.55
    ''' Ks^0.91) with Ks the vapour C-factor over the active area in m/s, times the weir height,
    ''' plus the wet increment dblPWetIncrement.
    ''' </summary>
    Private Function LiqLdFactorCalc(ByVal dblVapVelFtS As Double, ByVal dblLiqVelFtS As Double, ByVal dblLiqDens As Double, ByVal dblVapDens As Double,
                                     ByVal dblSurfTen As Double, ByVal dblLiqVisc As Double, ByVal dblVapLoad As Double, ByVal dblPWetIncrement As Double,
                                     ByVal dblSpacingIn As Double, ByVal dblWeirHtIn As Double) As Double
        Dim dblKs As Double
        dblKs = dblVapVelFtS * UConv.MtoFtCFac * Sqrt(dblVapDens / (dblLiqDens - dblVapDens))
        Return Exp(-12.55 * dblKs ^ 0.91) * dblWeirHtIn + dblPWetIncrement
    End Function

    ''' <summary>
    ''' Downcomer backup, inches of liquid: clear liquid height plus the upper panel's drop (in
    ''' liquid of the tray) plus the head loss under the downcomer, 0.03 (gpm / (100 Aud))^2.
    ''' </summary>
    Private Function DCBackupBU4900In(ByVal Tray As wTray, ByVal Pnl As Panel, ByVal PnlUp As Panel, ByRef PnlRes As wPnlRes, ByVal PnlUpRes As wPnlRes) As Double
        Dim dblHeadLossIn As Double
        If PnlRes.AreaUDSqFt > 0 Then dblHeadLossIn = 0.03 * (PnlRes.LiqRateWithoutMSDGPM / (100 * PnlRes.AreaUDSqFt)) ^ 2
        Return PnlRes.ClearLiqHtInStd + PnlUpRes.PDropInStd * Tray.LiqDensFact + dblHeadLossIn
    End Function

#End Region

End Class

''' <summary>The name TrDTray (017) uses for the downcomer backup class.</summary>
Public Class BackupCalculator
    Inherits PDrBkup
End Class
End Namespace
