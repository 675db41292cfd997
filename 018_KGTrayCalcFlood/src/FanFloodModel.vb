Option Strict Off
Option Explicit On

''' <summary>
''' Fan and GFC jet flood: the Kister and Haas spray-regime flood for a given orifice diameter and
''' liquid rate, so that one method serves both with their own diameters.
''' </summary>
Public Class FanFloodModel

    ''' <summary>
    ''' Returns the percent of flood for LiqGPM over the panel's outlet weir and an orifice of DhIn
    ''' inches; isFloodValid tells whether the percent came out finite and positive.
    ''' </summary>
    Public Function CalcField117(ByVal Tray As wTray, ByVal Pnl As Panel, ByRef PnlRes As wPnlRes, _
                                 ByVal LiqGPM As Double, ByVal DhIn As Double, ByRef isFloodValid As Boolean) As Double
        Dim CsbFtS As Double, pctFld As Double

        CsbFtS = KisterHaasCsbFtS(Tray, Pnl.SpacingAboveIn, DhIn, Pnl.pctOpenArea, LiqGPM / Pnl.WeirLgtOutletFt)
        pctFld = 100 * PnlRes.VapLoadCFS / Pnl.CorrectedActiveAreaSqFt / CsbFtS / Tray.SystemFactor

        isFloodValid = FloodCorrelations.isFloodValid(pctFld)
        CalcField117 = pctFld
    End Function

End Class
