Imports MethodBodyCodec
Imports KGTrayObjects
Imports AlleRio

Public Class FldBELLAVIA
    '
    Private TrayFunc As New TrayFunc
    '
    Friend Sub ComputeBellaviaFlood(ByVal wTr As wTray, ByVal wPnl As Panel, ByRef wRtPnl As wPnlRes,
                    Optional ByVal bReCalc As Boolean = False)
        '
        Dim NetArea, LiqRate, VapFlux, FldLow, FldHigh, VapFluxCorr, DensFactor As Double
        Dim bRev As Boolean
        '
        If bReCalc Then
            VapFlux = wRtPnl.VapLoadPnlOnlyCFS / wPnl.GrossActiveAreaSqFt
        Else
            VapFlux = wRtPnl.VapLoadCFS / wPnl.CorrectedActiveAreaSqFt
        End If
        '
        With wTr
            ' For small towers VapFlux is recomputed from VapLoadCFS even when bReCalc asked for the
            ' panel-only load.
            If (.TwrDiaFt < ConstantTable.ap(385)) Then
                NetArea = wPnl.CorrectedActiveAreaSqFt - ConstantTable.ap(386) * wPnl.FlowPathLgtFullFt
                VapFlux = wRtPnl.VapLoadCFS / NetArea
            End If
            '
            'Liquid rate in GPM per projected weir length
            LiqRate = wRtPnl.LiqRateWithoutMSDGPM / wPnl.WeirPrjLgtFt
            ' A zero liquid rate makes VapFlux / LiqRate infinite and picks the vapor-only branch,
            ' unless VapFlux is also zero, which gives NaN and the other branch.
            bRev = VapFlux / LiqRate > ConstantTable.ap(387)
            '
            If bRev Then
                wRtPnl.pctFldKRendabex960 = VapFlux * ConstantTable.ap(20) / (ConstantTable.ap(388) * .SpacingFactor(wPnl.SpacingAboveIn, .VapDensLbFt3))
            Else
                wRtPnl.pctFldKRendabex960 = ConstantTable.ap(389) * (VapFlux + ConstantTable.ap(390) * LiqRate) / .SpacingFactor(wPnl.SpacingAboveIn, .VapDensLbFt3)
            End If
            '
            DensFactor = .VapDensFact ^ ConstantTable.ap(6) / ConstantTable.ap(7)
            ' DensFactor is clamped between ap(224) and ap(2) before it divides VapFlux.
            If (DensFactor > ConstantTable.ap(2)) Then DensFactor = ConstantTable.ap(2)
            If (DensFactor < ConstantTable.ap(224)) Then DensFactor = ConstantTable.ap(224)
            VapFluxCorr = VapFlux / DensFactor
            ' Below ap(391), the result is interpolated linearly in LiqRate from FldLow at zero to
            ' FldHigh at ap(391), e.g. halfway at ap(391) / 2.
            If If(LiqRate <= ConstantTable.ap(391), 0, 1) = ConstantTable.ak(1) Then
                FldLow = VapFluxCorr * ConstantTable.ap(20) / (ConstantTable.ap(388) * .SpacingFactor(wPnl.SpacingAboveIn, .VapDensLbFt3))
                FldHigh = ConstantTable.ap(392) * (VapFluxCorr + ConstantTable.ap(393)) / .SpacingFactor(wPnl.SpacingAboveIn, .VapDensLbFt3)
                wRtPnl.pctFldBELLAVIA = FldLow + LiqRate * (FldHigh - FldLow) / ConstantTable.ap(391)
            Else
                wRtPnl.pctFldBELLAVIA = ConstantTable.ap(392) * (VapFluxCorr + ConstantTable.ap(390) * LiqRate) / .SpacingFactor(wPnl.SpacingAboveIn, .VapDensLbFt3)
            End If
            '
            'corrections which apply to final results only
            wRtPnl.pctFldBELLAVIA = wRtPnl.pctFldBELLAVIA / .SystemFactor
            wRtPnl.pctFldKRendabex960 = wRtPnl.pctFldKRendabex960 / .SystemFactor
        End With
    End Sub
End Class
