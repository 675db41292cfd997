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
        Dim Dinh, Cinl, PrNew, FldLow, FucC, tmp, AmpleF As Double
        Dim bRev As Boolean
        '
        If bReCalc Then
            PrNew = wRtPnl.VapLoadPnlOnlyCFS / wPnl.GrossActiveAreaSqFt
        Else
            PrNew = wRtPnl.VapLoadCFS / wPnl.CorrectedActiveAreaSqFt
        End If
        '
        With wTr
            ' For small towers PrNew is recomputed from VapLoadCFS even when bReCalc asked for the
            ' panel-only load.
            If (.TwrDiaFt < ConstantTable.ap(385)) Then
                Dinh = wPnl.CorrectedActiveAreaSqFt - ConstantTable.ap(386) * wPnl.FlowPathLgtFullFt
                PrNew = wRtPnl.VapLoadCFS / Dinh
            End If
            '
            'Liquid rate in GPM per projected weir length
            Cinl = wRtPnl.LiqRateWithoutMSDGPM / wPnl.WeirPrjLgtFt
            ' A zero liquid rate makes PrNew / Cinl infinite and picks the vapor-only branch,
            ' unless PrNew is also zero, which gives NaN and the other branch.
            bRev = PrNew / Cinl > ConstantTable.ap(387)
            '
            If bRev Then
                wRtPnl.pctFldKRendabex960 = PrNew * ConstantTable.ap(20) / (ConstantTable.ap(388) * .SpacingFactor(wPnl.SpacingAboveIn, .VapDensLbFt3))
            Else
                wRtPnl.pctFldKRendabex960 = ConstantTable.ap(389) * (PrNew + ConstantTable.ap(390) * Cinl) / .SpacingFactor(wPnl.SpacingAboveIn, .VapDensLbFt3)
            End If
            '
            AmpleF = .VapDensFact ^ ConstantTable.ap(6) / ConstantTable.ap(7)
            ' AmpleF is clamped between ap(224) and ap(2) before it divides PrNew.
            If (AmpleF > ConstantTable.ap(2)) Then AmpleF = ConstantTable.ap(2)
            If (AmpleF < ConstantTable.ap(224)) Then AmpleF = ConstantTable.ap(224)
            tmp = PrNew / AmpleF
            ' Below ap(391), the result is interpolated linearly in Cinl from FldLow at zero to
            ' FucC at ap(391), e.g. halfway at ap(391) / 2.
            If If(Cinl <= ConstantTable.ap(391), 0, 1) = ConstantTable.ak(1) Then
                FldLow = tmp * ConstantTable.ap(20) / (ConstantTable.ap(388) * .SpacingFactor(wPnl.SpacingAboveIn, .VapDensLbFt3))
                FucC = ConstantTable.ap(392) * (tmp + ConstantTable.ap(393)) / .SpacingFactor(wPnl.SpacingAboveIn, .VapDensLbFt3)
                wRtPnl.pctFldBELLAVIA = FldLow + Cinl * (FucC - FldLow) / ConstantTable.ap(391)
            Else
                wRtPnl.pctFldBELLAVIA = ConstantTable.ap(392) * (tmp + ConstantTable.ap(390) * Cinl) / .SpacingFactor(wPnl.SpacingAboveIn, .VapDensLbFt3)
            End If
            '
            'corrections which apply to final results only
            wRtPnl.pctFldBELLAVIA = wRtPnl.pctFldBELLAVIA / .SystemFactor
            wRtPnl.pctFldKRendabex960 = wRtPnl.pctFldKRendabex960 / .SystemFactor
        End With
    End Sub
End Class
