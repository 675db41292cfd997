' Computes one panel's BrandX flood percentage and stores it in wPanelResults.pctFldBrandX. A
' capacity factor is taken from the ratio of surface tension to vapour density, and its ceiling
' falls as VapDensFact rises. A spacing correction, yCONN, is interpolated piecewise on
' SpacingAboveIn. These two are multiplied by the corrected active area to give capacity.
' Constant-liquid trays subtract the liquid rate from that capacity, while other trays add a
' liquid load to the vapour load instead.
Imports MethodBodyCodec

Public Class BrandXCalculator
    Friend Sub CalculateBrandX(ByVal wT As KGTrayObjects.wTray, ByVal wP As KGTrayObjects.Panel, _
                               ByRef wPanelResults As KGTrayObjects.wPnlRes)

        Dim capFactor, tenRatio, Fr, logRatio, sqrtStep, X1, X2, X3, X4, X5, _
            vapCap, flowCap, yCONN, liqLoad, vapLoad, liqRate As Double

        With wT
            liqRate = wPanelResults.LiqRateGPM / ConstantTable.GetDouble(276)
            vapLoad = wPanelResults.VapRateCFS * .VapDensLbFt3 * ConstantTable.GetDouble(21)
            tenRatio = .SurfTen / .VapDensLbFt3
            Fr = Math.Sqrt(.VapDensFact)
            ' capFactor is a power of tenRatio, capped at GetDouble(9)/Fr so that a larger
            ' VapDensFact lowers the ceiling.
            capFactor = ConstantTable.GetDouble(277) * tenRatio ^ ConstantTable.GetDouble(278)
            If capFactor > ConstantTable.GetDouble(9) / Fr Then
                capFactor = ConstantTable.GetDouble(9) / Fr
            End If
            ' logRatio makes each anchor X1, X2, X4 and X5 linear in the log of tenRatio; X3 is
            ' fixed.
            logRatio = Math.Log(tenRatio)

            sqrtStep = Math.Sqrt(ConstantTable.GetDouble(33))
            X1 = ConstantTable.GetDouble(279) * logRatio + ConstantTable.GetDouble(280)
            X2 = ConstantTable.GetDouble(281) * logRatio + ConstantTable.GetDouble(282)
            X3 = ConstantTable.GetDouble(2)
            X4 = ConstantTable.GetDouble(283) * logRatio + ConstantTable.GetDouble(284)
            X5 = ConstantTable.GetDouble(285) * logRatio + ConstantTable.GetDouble(286)

            ' Each spacing band grows with the square root of the spacing past the previous
            ' breakpoint, starting from the previous anchor. At the first breakpoint the first two
            ' branches both give X1.
            If wP.SpacingAboveIn <= ConstantTable.GetDouble(213) Then
                yCONN = Math.Sqrt(wP.SpacingAboveIn / ConstantTable.GetDouble(213)) * X1
            ElseIf wP.SpacingAboveIn <= ConstantTable.GetDouble(287) Then
                yCONN = X1 + (X2 - X1) * Math.Sqrt(wP.SpacingAboveIn - ConstantTable.GetDouble(213)) / sqrtStep
            ElseIf wP.SpacingAboveIn <= ConstantTable.GetDouble(288) Then
                yCONN = X2 + (X3 - X2) * Math.Sqrt(wP.SpacingAboveIn - ConstantTable.GetDouble(287)) / sqrtStep
            Else
                ' Past the third breakpoint yCONN stays at the fixed X3 value unless tenRatio
                ' reaches GetDouble(289). In that case it continues through X4 and X5 and is held
                ' at a fixed multiple of X5 beyond the last breakpoint.
                yCONN = ConstantTable.GetDouble(2)
                If tenRatio >= ConstantTable.GetDouble(289) Then
                    If wP.SpacingAboveIn <= ConstantTable.GetDouble(240) Then
                        yCONN = X3 + (X4 - X3) * Math.Sqrt(wP.SpacingAboveIn - ConstantTable.GetDouble(288)) / sqrtStep
                    ElseIf wP.SpacingAboveIn <= ConstantTable.GetDouble(253) Then
                        yCONN = X4 + (X5 - X4) * Math.Sqrt(wP.SpacingAboveIn - ConstantTable.GetDouble(240)) / sqrtStep
                    ElseIf wP.SpacingAboveIn <= ConstantTable.GetDouble(290) Then
                        yCONN = X5 * Math.Sqrt(wP.SpacingAboveIn / ConstantTable.GetDouble(253))
                    Else
                        yCONN = X5 * Math.Sqrt(ConstantTable.GetDouble(291))
                    End If
                End If
            End If

            flowCap = ConstantTable.GetDouble(21) * .VapDensLbFt3
            ' vapCap takes liqRate out of the area-based capacity and is used only by the
            ' constant-liquid branch.
            vapCap = (wP.CorrectedActiveAreaSqFt * capFactor * yCONN - liqRate) * flowCap

            If .isConstLiq Then
                wPanelResults.pctFldBrandX = ConstantTable.GetDouble(20) * vapLoad / vapCap / .SystemFactor
            Else
                ' liqLoad must be taken before the next line overwrites flowCap with the full
                ' area-based capacity.
                liqLoad = flowCap * liqRate
                flowCap = flowCap * wP.CorrectedActiveAreaSqFt * capFactor * yCONN
                wPanelResults.pctFldBrandX = ConstantTable.GetDouble(20) * (vapLoad + liqLoad) / flowCap / .SystemFactor
            End If
        End With

    End Sub

End Class
