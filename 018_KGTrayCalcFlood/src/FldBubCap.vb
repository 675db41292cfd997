' Rates a bubble-cap panel with two routines that share one TrayFunc, whose Iterate updates a
' guessed factor from a residual. CalculateBubbleCapEntrainment solves for a flow factor so that
' the smaller of two capacity correlations matches CFactorFtS, and returns a flood percentage. It
' then inverts both correlations at the same CFactorFtS to fill in the entrainment results.
' CalculateEntrainment solves a capacity factor built from a product of correction terms against
' VapLoadCFS, returns a flood percentage, and sets CritLq when passes run out. In both routines
' the first pass sets the guess directly, and later passes refine it.
Imports MethodBodyCodec

Public Class FldBubCap
    ''' <summary>
    ''' One TrayFunc instance per FldBubCap object serves both methods.
    ''' </summary>
    Private _tf As New AlleRio.TrayFunc

    Friend Function CalculateBubbleCapEntrainment(ByVal wT As KGTrayObjects.wTray, ByVal wP As KGTrayObjects.Panel, _
                               ByRef wPanelResults As KGTrayObjects.wPnlRes) As Double

        Dim iterB, flowFactor, iterA, iterC, iterE, liqLoad, iterD, residual, _
            result, weirHt, spacingRatio, crest, weirLoad, _
            correlationA, correlationB, capacity As Double
        Dim iterIndex, pass As Short
        Dim unconverged As Boolean = False

        ' Weir heights below GetDouble(9) are rated at that floor in the power terms, but the raw
        ' WeirHtIn still drives the spacing test below.
        weirHt = wP.WeirHtIn
        If weirHt < ConstantTable.GetDouble(9) Then
            weirHt = ConstantTable.GetDouble(9)
        End If
        ' When the weir is taller than spacing/GetDouble(33), the excess is subtracted from the
        ' spacing, which shrinks spacingRatio.
        spacingRatio = wP.SpacingAboveIn / ConstantTable.GetDouble(213)
        If wP.WeirHtIn > wP.SpacingAboveIn / ConstantTable.GetDouble(33) Then
            spacingRatio = (wP.SpacingAboveIn - (wP.WeirHtIn - wP.SpacingAboveIn / ConstantTable.GetDouble(33))) / _
                           ConstantTable.GetDouble(213)
        End If
        weirLoad = wPanelResults.LoadInWeirWithoutBypass
        ' An outlet weir longer than its chord is rated on the chord length, with the liquid rate
        ' spread over it.
        If wP.WeirLgtOutletFt > wP.ChordLgtOutletFt Then
            weirLoad = wPanelResults.LiqRateGPM / (wP.ChordLgtOutletFt * ConstantTable.GetDouble(213))
        End If

        ' These are seed values for Iterate. liqLoad serves here only as iteration state and is
        ' reused later as the liquid mass rate.
        iterB = ConstantTable.GetDouble(47)
        flowFactor = ConstantTable.GetDouble(2)
        iterIndex = CShort(ConstantTable.GetInteger(0))
        iterA = ConstantTable.GetDouble(0)
        iterC = ConstantTable.GetDouble(48)
        liqLoad = ConstantTable.GetDouble(20)

        ' After the first pass, each pass hands Iterate the gap between flowFactor and
        ' capacity/CFactorFtS. A return above GetInteger(1) counts as converged, and reaching the
        ' last pass without it marks the result unconverged.
        For pass = CShort(ConstantTable.GetInteger(1)) To CShort(ConstantTable.GetInteger(2))
            ' crest scales with the current flowFactor, so capacity depends on its own answer;
            ' this is why the method loops.
            crest = flowFactor * weirLoad

            correlationA = (ConstantTable.GetDouble(292) + _
                            ConstantTable.GetDouble(293) * crest ^ ConstantTable.GetDouble(273) + _
                            ConstantTable.GetDouble(294) * weirHt ^ ConstantTable.GetDouble(295) * _
                            wT.VapDensFact ^ ConstantTable.GetDouble(296)) * _
                           spacingRatio ^ ConstantTable.GetDouble(28)
            correlationB = ConstantTable.GetDouble(297) + _
                           ConstantTable.GetDouble(298) * wT.DensDiffLbFt3 ^ ConstantTable.GetDouble(299) * _
                           crest ^ ConstantTable.GetDouble(300) + _
                           ConstantTable.GetDouble(273) * spacingRatio ^ ConstantTable.GetDouble(301) + _
                           ConstantTable.GetDouble(302) * wT.VapDensFact ^ ConstantTable.GetDouble(303) * _
                           weirHt ^ ConstantTable.GetDouble(304)
            ' capacity takes the smaller correlation; for example, A = 0.30 and B = 0.25 gives
            ' 0.25.
            capacity = correlationA
            If capacity > correlationB Then
                capacity = correlationB
            End If

            If pass = ConstantTable.GetInteger(1) Then
                flowFactor = capacity / wPanelResults.CFactorFtS
            Else
                residual = flowFactor - capacity / wPanelResults.CFactorFtS
                If _tf.Iterate(flowFactor, residual, iterA, iterB, iterC, liqLoad, iterIndex, iterD, iterE) > _
                        ConstantTable.GetInteger(1) Then
                    Exit For
                End If
                If pass = ConstantTable.GetInteger(2) Then
                    result = ConstantTable.GetDouble(19)
                    unconverged = True
                    Exit For
                End If
            End If
        Next

        ' An unconverged solve keeps GetDouble(19) as the result instead of dividing by a
        ' flowFactor that never settled.
        If Not unconverged Then
            result = ConstantTable.GetDouble(20) / flowFactor / wT.SystemFactor
        End If

        ' Each correlation is solved for its exponent using the current CFactorFtS and the crest
        ' left by the final pass. Math.Exp then turns that exponent into an entrainment rate per
        ' unit area.
        flowFactor = (wPanelResults.CFactorFtS / spacingRatio ^ ConstantTable.GetDouble(28) - _
                      ConstantTable.GetDouble(292) - _
                      ConstantTable.GetDouble(294) * weirHt ^ ConstantTable.GetDouble(295) * _
                      wT.VapDensFact ^ ConstantTable.GetDouble(296)) / _
                     (ConstantTable.GetDouble(305) * crest ^ ConstantTable.GetDouble(273))
        correlationA = Math.Exp(flowFactor)
        flowFactor = (wPanelResults.CFactorFtS + ConstantTable.GetDouble(306) - _
                      ConstantTable.GetDouble(273) * spacingRatio ^ ConstantTable.GetDouble(301) - _
                      ConstantTable.GetDouble(302) * wT.VapDensFact ^ ConstantTable.GetDouble(303) * _
                      weirHt ^ ConstantTable.GetDouble(304)) / _
                     (ConstantTable.GetDouble(307) * wT.DensDiffLbFt3 ^ ConstantTable.GetDouble(299) * _
                      crest ^ ConstantTable.GetDouble(300))
        correlationB = Math.Exp(flowFactor)
        ' The smaller of the two rates is taken and scaled by the gross active area to give a
        ' total rate.
        flowFactor = correlationA
        If flowFactor > correlationB Then
            flowFactor = correlationB
        End If
        flowFactor *= wP.GrossActiveAreaSqFt

        ' Entrainment is capped at the panel's liquid mass flow, LiqRateLbHr times rtLiqFlow,
        ' before the percentage and the per-area rate are written.
        liqLoad = wT.LiqRateLbHr * wPanelResults.rtLiqFlow
        If flowFactor > liqLoad Then
            flowFactor = liqLoad
        End If

        wPanelResults.pctEntrainmentBCap = ConstantTable.GetDouble(20) * flowFactor / liqLoad
        wPanelResults.EntrainmentBCapLbHrFt2 = flowFactor / wP.GrossActiveAreaSqFt

        Return result
    End Function

    Friend Function CalculateEntrainment(ByVal wT As KGTrayObjects.wTray, ByVal wP As KGTrayObjects.Panel, _
                               ByRef wPanelResults As KGTrayObjects.wPnlRes, _
                               ByRef CritLq As Boolean) As Double

        Dim result, blockageFactor, densityFactor, spacingFactor, areaFactor, _
            riserFactor, openingFactor, heightFactor, capFactor, _
            iterA, iterB, iterC, residual, iterD, iterE, iterF, _
            product, capacity, weirCrest, lastProduct, _
            vapLoad, vapVelocity, blockedFraction As Double
        Dim iterIndex, pass As Short

        vapLoad = wPanelResults.VapLoadCFS
        vapVelocity = vapLoad / wP.CorrectedActiveAreaSqFt
        ' blockedFraction is fixed from the table and reduces both the blockage term and the open
        ' area through (GetDouble(2) - blockedFraction).
        blockedFraction = ConstantTable.GetDouble(19)
        iterIndex = CShort(ConstantTable.GetInteger(0))
        iterA = ConstantTable.GetDouble(0)
        iterB = ConstantTable.GetDouble(1)
        capFactor = ConstantTable.GetDouble(2)
        iterC = ConstantTable.GetDouble(3)
        iterD = ConstantTable.GetDouble(4)
        ' CritLq is reset here and raised only when the solve below runs out of passes.
        CritLq = ConstantTable.GetInteger(0) <> 0

        With wT
            ' These terms do not depend on capFactor, so they are computed once before the loop.
            blockageFactor = ConstantTable.GetDouble(26) * (ConstantTable.GetDouble(2) - blockedFraction)
            densityFactor = .VapDensFact ^ ConstantTable.GetDouble(6)
            spacingFactor = Math.Exp(ConstantTable.GetDouble(27) / wP.SpacingAboveIn)
            areaFactor = Math.Sqrt((wP.FreeAreaSqFt + ConstantTable.GetDouble(9) * wP.ShiftedAreaSqFt) / _
                                   wP.CorrectedActiveAreaSqFt)

            ' Each pass rebuilds the crest-dependent terms from the current capFactor. The first
            ' pass sets capFactor to capacity/vapLoad, and constant-liquid trays stop there
            ' without iterating.
            For pass = CShort(ConstantTable.GetInteger(1)) To CShort(ConstantTable.GetInteger(2))
                weirCrest = capFactor * wPanelResults.LoadInWeirWithoutBypass

                riserFactor = Math.Exp(ConstantTable.GetDouble(308) / _
                                       (.RiserIDIn + ConstantTable.GetDouble(9) + _
                                        ConstantTable.GetDouble(309) * weirCrest ^ ConstantTable.GetDouble(31)))
                openingFactor = ConstantTable.GetDouble(2) - ConstantTable.GetDouble(2) / _
                    Math.Exp((wP.pctOpenArea * (ConstantTable.GetDouble(2) - blockedFraction) / _
                              ConstantTable.GetDouble(20)) ^ ConstantTable.GetDouble(310) * _
                             (weirCrest + ConstantTable.GetDouble(13)) ^ ConstantTable.GetDouble(12))
                heightFactor = ConstantTable.GetDouble(2)
                ' heightFactor departs from GetDouble(2) only when the crest exceeds
                ' spacing/GetDouble(33), and it grows with the fraction of the crest above that
                ' level.
                If weirCrest > wP.SpacingAboveIn / ConstantTable.GetDouble(33) Then
                    heightFactor = Math.Exp(ConstantTable.GetDouble(34) * _
                        (ConstantTable.GetDouble(2) - wP.SpacingAboveIn / ConstantTable.GetDouble(33) / weirCrest) ^ _
                        ConstantTable.GetDouble(35))
                End If

                ' product is the capacity per unit corrected active area, and capacity is that
                ' product times the area.
                product = blockageFactor * densityFactor * spacingFactor * areaFactor * _
                          riserFactor * openingFactor * heightFactor
                capacity = product * wP.CorrectedActiveAreaSqFt

                If pass = ConstantTable.GetInteger(1) Then
                    capFactor = capacity / vapLoad
                    lastProduct = product
                    If .isConstLiq Then
                        Exit For
                    End If
                Else
                    residual = capFactor - capacity / vapLoad
                    If _tf.Iterate(capFactor, residual, iterA, iterB, iterC, iterD, iterIndex, iterE, iterF) > _
                            ConstantTable.GetInteger(1) Then
                        Exit For
                    End If
                    ' When passes run out, pctFldBCapTR150 is set and CritLq is raised, but the
                    ' return value below still uses the last capFactor.
                    If pass = ConstantTable.GetInteger(2) Then
                        wPanelResults.pctFldBCapTR150 = ConstantTable.GetDouble(19)
                        CritLq = ConstantTable.GetInteger(1) <> 0
                        Exit For
                    End If
                End If
            Next

            ' The result is computed from capFactor on every exit path: first-pass, converged or
            ' exhausted.
            result = ConstantTable.GetDouble(20) / capFactor / .SystemFactor
        End With

        Return result
    End Function

End Class
