' Works out what fraction of the tray's liquid and vapour flow goes to each pass panel (resA to
' resF) of a multi-pass tray. Ratios pinned on PanelA to PanelF are expanded into a full split
' that follows each pass layout's sum rule. When nothing is pinned and the call is not final, a
' damped Newton search with a finite-difference Jacobian adjusts the free ratios until the panels'
' backups (or froth heights) and pressure drops agree. Each trial is evaluated by
' CalculatePanelResults, the inverse comes from InvertMatrixInPlace, and line-search step lengths
' come from the _stepSizes table. A last CalculatePanelResults call with its results flag set
' always runs at the end.
Namespace KGTrayCalcDesign
    Partial Public Class TrDTray

#Region "Redefine Down comers related parameters and operation condition based on parallel do."

        ''' <summary>
        ''' Results go back through the ByRef arguments. Here only rtLiqFlow and rtVapFlow of resA
        ''' to resF are written; the ...InFinal fields are read back after each
        ''' CalculatePanelResults call. isSolved starts True and is cleared only when the search
        ''' runs. message stays empty unless the search ends without meeting its tight tolerance.
        ''' isFinal turns off the search and is passed on to the last CalculatePanelResults call.
        ''' </summary>
        Friend Sub CalculateFlowDistribution(tray As KGTrayObjects.wTray, ByRef resA As KGTrayObjects.wPnlRes, ByRef resB As KGTrayObjects.wPnlRes, ByRef resC As KGTrayObjects.wPnlRes, ByRef resD As KGTrayObjects.wPnlRes,
                         ByRef resE As KGTrayObjects.wPnlRes, ByRef resF As KGTrayObjects.wPnlRes, ByRef isSolved As Boolean, ByRef message As String, Optional isFinal As Boolean = False)

            isSolved = True
            message = ""
            With tray

                ' Cleared up front so an error flag from an earlier call does not carry over; only
                ' the search's failure branch sets it again.
                .isDistributionError = False

                ' When this ends True, the ratios are taken as given and the iterative search is
                ' skipped. One- and two-pass trays always count as fixed.
                Dim hasFixedRatios As Boolean = False
                Select Case .intPasses
                    Case 1, 2 : hasFixedRatios = True
                    Case 3
                        ' Three-pass: the ratios of A, B and C sum to 1. Any liquid or vapour
                        ' ratio pinned on A, B or C sends the tray down the fixed path. Without a
                        ' vapour tunnel, A and C are kept equal.
                        If PanelA.isrtLiqFlowF Or PanelB.isrtLiqFlowF Or PanelC.isrtLiqFlowF _
                        Or PanelA.isrtVapFlowF Or PanelB.isrtVapFlowF Or PanelC.isrtVapFlowF Then
                            hasFixedRatios = True
                            ' Records whether any liquid ratio was pinned; if none was, the
                            ' non-tunnel branch below copies the liquid split from the vapour
                            ' split.
                            Dim hasLiqRatios As Boolean = True
                            If PanelA.isrtLiqFlowF Then
                                resA.rtLiqFlow = PanelA.rtLiqFlow
                                If PanelB.isrtLiqFlowF Then
                                    resB.rtLiqFlow = PanelB.rtLiqFlow
                                Else
                                    ' B takes what the two equal outer panels leave: A = 0.3 gives
                                    ' B = 1 - 0.6 = 0.4, and C then works out to 0.3.
                                    resB.rtLiqFlow = 1 - resA.rtLiqFlow * 2
                                End If
                            Else
                                If PanelB.isrtLiqFlowF Then
                                    resB.rtLiqFlow = PanelB.rtLiqFlow
                                    ' A and C share what B leaves, so B = 0.4 gives A = 0.3.
                                    resA.rtLiqFlow = (1 - resB.rtLiqFlow) / 2
                                Else
                                    If PanelC.isrtLiqFlowF Then
                                        ' The value pinned on C is placed on A; C then comes out
                                        ' equal to it from the sum rule below.
                                        resA.rtLiqFlow = PanelC.rtLiqFlow
                                        resB.rtLiqFlow = 1 - resA.rtLiqFlow * 2
                                    Else
                                        hasLiqRatios = False
                                    End If
                                End If
                            End If

                            ' C closes the sum to 1. With the branches above, this makes C equal
                            ' to A unless both A and B were pinned.
                            resC.rtLiqFlow = 1 - resA.rtLiqFlow - resB.rtLiqFlow

                            ' With a vapour tunnel the three vapour ratios are independent, so two
                            ' of the three must be pinned. Otherwise hasFixedRatios falls back to
                            ' False and the search solves the split.
                            If .isVapTunnelinOC Then
                                If PanelA.isrtVapFlowF Then
                                    resA.rtVapFlow = PanelA.rtVapFlow
                                    If PanelB.isrtVapFlowF Then
                                        resB.rtVapFlow = PanelB.rtVapFlow
                                        resC.rtVapFlow = 1 - PanelA.rtVapFlow - PanelB.rtVapFlow
                                    Else
                                        If PanelC.isrtVapFlowF Then
                                            resC.rtVapFlow = PanelC.rtVapFlow
                                            resB.rtVapFlow = 1 - PanelA.rtVapFlow - PanelC.rtVapFlow
                                        Else
                                            ' A pinned on its own leaves the tunnel split
                                            ' underdetermined, so the search takes over.
                                            hasFixedRatios = False
                                        End If
                                    End If
                                Else
                                    ' Without A, both B and C are needed and A takes the
                                    ' remainder: B = 0.3 and C = 0.3 give A = 0.4.
                                    If PanelB.isrtVapFlowF And PanelC.isrtVapFlowF Then
                                        resC.rtVapFlow = PanelC.rtVapFlow
                                        resB.rtVapFlow = PanelB.rtVapFlow
                                        resA.rtVapFlow = 1 - PanelB.rtVapFlow - PanelC.rtVapFlow
                                    Else
                                        hasFixedRatios = False
                                    End If
                                End If

                            Else
                                ' No tunnel: vapour also keeps A and C equal and gives B the
                                ' remainder, matching the liquid rule.
                                If PanelA.isrtVapFlowF Then
                                    resA.rtVapFlow = PanelA.rtVapFlow
                                    resB.rtVapFlow = 1 - resA.rtVapFlow * 2
                                    resC.rtVapFlow = resA.rtVapFlow
                                Else
                                    If PanelB.isrtVapFlowF Then
                                        resB.rtVapFlow = PanelB.rtVapFlow
                                        resA.rtVapFlow = (1 - resB.rtVapFlow) / 2
                                        resC.rtVapFlow = resA.rtVapFlow
                                    Else
                                        If PanelC.isrtVapFlowF Then
                                            resC.rtVapFlow = PanelC.rtVapFlow
                                            resA.rtVapFlow = PanelC.rtVapFlow
                                            resB.rtVapFlow = 1 - resA.rtVapFlow * 2
                                        Else
                                            ' No vapour ratio pinned: vapour follows A's liquid
                                            ' ratio.
                                            resA.rtVapFlow = resA.rtLiqFlow
                                            resB.rtVapFlow = 1 - resA.rtVapFlow * 2
                                            resC.rtVapFlow = resA.rtVapFlow
                                        End If
                                    End If
                                End If
                                ' When no liquid ratio was pinned, the liquid split copies the
                                ' vapour split just computed.
                                If hasLiqRatios = 0 Then
                                    resA.rtLiqFlow = resA.rtVapFlow
                                    resB.rtLiqFlow = 1 - resA.rtLiqFlow * 2
                                    resC.rtLiqFlow = resA.rtLiqFlow
                                End If
                            End If
                        End If
                    ' Four-pass: A + B = 0.5 and C + D = 0.5, with C mirroring A and D mirroring B
                    ' for liquid. Only the A and B flags decide whether the fixed path is taken.
                    Case 4
                        Dim hasLiqRatios As Boolean = False
                        If PanelA.isrtLiqFlowF Or PanelB.isrtLiqFlowF _
                        Or PanelA.isrtVapFlowF Or PanelB.isrtVapFlowF Then
                            hasFixedRatios = True
                            If PanelA.isrtLiqFlowF Or PanelB.isrtLiqFlowF Then
                                hasLiqRatios = True
                                If PanelA.isrtLiqFlowF Then
                                    resA.rtLiqFlow = PanelA.rtLiqFlow
                                Else
                                    ' With only B pinned, A takes the rest of the half: B = 0.3
                                    ' gives A = 0.2, and then B stays 0.3.
                                    resA.rtLiqFlow = 0.5 - PanelB.rtLiqFlow
                                End If

                                If PanelB.isrtLiqFlowF Then
                                    resB.rtLiqFlow = PanelB.rtLiqFlow
                                Else
                                    resB.rtLiqFlow = 0.5 - resA.rtLiqFlow
                                End If
                            End If

                            ' The second half mirrors the first: A = 0.2 and B = 0.3 give C = 0.2
                            ' and D = 0.3.
                            resC.rtLiqFlow = resA.rtLiqFlow
                            resD.rtLiqFlow = resB.rtLiqFlow

                            If PanelA.isrtVapFlowF Or PanelB.isrtVapFlowF Then
                                If PanelA.isrtVapFlowF Then
                                    resA.rtVapFlow = PanelA.rtVapFlow
                                    resB.rtVapFlow = 0.5 - PanelA.rtVapFlow
                                End If
                                ' This check runs after A's, so when both are pinned B's value
                                ' wins and A is overwritten with 0.5 - B.
                                If PanelB.isrtVapFlowF Then
                                    resB.rtVapFlow = PanelB.rtVapFlow
                                    resA.rtVapFlow = 0.5 - PanelB.rtVapFlow
                                End If
                            Else
                                ' No vapour ratio pinned: vapour follows A's liquid ratio and B
                                ' fills the half.
                                resA.rtVapFlow = resA.rtLiqFlow
                                resB.rtVapFlow = 0.5 - resA.rtVapFlow
                            End If

                            ' With a tunnel, B, C and D each take their pinned value. Failing
                            ' that, each takes the complement within its half of its partner's
                            ' rtVapFlow on the panel: B pairs with A, and C pairs with D.
                            If .isVapTunnelinOC Then
                                If PanelB.isrtVapFlowF Then
                                    resB.rtVapFlow = PanelB.rtVapFlow
                                Else
                                    resB.rtVapFlow = 0.5 - PanelA.rtVapFlow
                                End If
                                If PanelC.isrtVapFlowF Then
                                    resC.rtVapFlow = PanelC.rtVapFlow
                                Else
                                    resC.rtVapFlow = 0.5 - PanelD.rtVapFlow
                                End If
                                If PanelD.isrtVapFlowF Then
                                    resD.rtVapFlow = PanelD.rtVapFlow
                                Else
                                    resD.rtVapFlow = 0.5 - PanelC.rtVapFlow
                                End If

                            Else
                                ' No tunnel: C and D copy A and B for vapour, and unpinned liquid
                                ' copies the vapour split.
                                resC.rtVapFlow = resA.rtVapFlow
                                resD.rtVapFlow = resB.rtVapFlow

                                If hasLiqRatios = 0 Then
                                    resA.rtLiqFlow = resA.rtVapFlow
                                    resB.rtLiqFlow = 0.5 - resA.rtLiqFlow
                                    resC.rtLiqFlow = resA.rtLiqFlow
                                    resD.rtLiqFlow = resB.rtLiqFlow
                                End If
                            End If
                        End If

                    ' Six-pass: A + B + C = 0.5, and D, E and F mirror them for liquid. For
                    ' vapour, D + E + F = 0.5 as well. The fixed path is entered only on an A or B
                    ' flag. A ratio is set from pins only when two of the three in a half are
                    ' pinned.
                    Case 6
                        If PanelA.isrtLiqFlowF Or PanelB.isrtLiqFlowF _
                        Or PanelA.isrtVapFlowF Or PanelB.isrtVapFlowF Then
                            hasFixedRatios = True

                            Dim hasLiqRatios As Boolean = False

                            ' Liquid ratios are set only for a pinned pair; a single liquid pin
                            ' leaves the incoming liquid values as they are.
                            If PanelA.isrtLiqFlowF Or PanelB.isrtLiqFlowF Or PanelC.isrtLiqFlowF Then
                                hasLiqRatios = True
                                hasFixedRatios = True
                                If PanelA.isrtLiqFlowF And PanelB.isrtLiqFlowF Then
                                    resA.rtLiqFlow = PanelA.rtLiqFlow
                                    resB.rtLiqFlow = PanelB.rtLiqFlow
                                    ' The third panel takes the rest of the half: A = 0.2 and B =
                                    ' 0.15 give C = 0.15.
                                    resC.rtLiqFlow = 0.5 - PanelA.rtLiqFlow - PanelB.rtLiqFlow
                                Else
                                    If PanelA.isrtLiqFlowF And PanelC.isrtLiqFlowF Then
                                        resA.rtLiqFlow = PanelA.rtLiqFlow
                                        resC.rtLiqFlow = PanelC.rtLiqFlow
                                        resB.rtLiqFlow = 0.5 - PanelA.rtLiqFlow - PanelC.rtLiqFlow
                                    Else
                                        If PanelB.isrtLiqFlowF And PanelC.isrtLiqFlowF Then
                                            resB.rtLiqFlow = PanelB.rtLiqFlow
                                            resC.rtLiqFlow = PanelC.rtLiqFlow
                                            resA.rtLiqFlow = 0.5 - PanelB.rtLiqFlow - PanelC.rtLiqFlow
                                        End If
                                    End If
                                End If
                            End If


                            ' The same two-of-three rule applies to vapour on A, B and C.
                            If PanelA.isrtVapFlowF And PanelB.isrtVapFlowF Then
                                resA.rtVapFlow = PanelA.rtVapFlow
                                resB.rtVapFlow = PanelB.rtVapFlow
                                resC.rtVapFlow = 0.5 - PanelA.rtVapFlow - PanelB.rtVapFlow
                            Else
                                If PanelA.isrtVapFlowF And PanelC.isrtVapFlowF Then
                                    resA.rtVapFlow = PanelA.rtVapFlow
                                    resC.rtVapFlow = PanelC.rtVapFlow
                                    resB.rtVapFlow = 0.5 - PanelA.rtVapFlow - PanelC.rtVapFlow
                                Else
                                    If PanelB.isrtVapFlowF And PanelC.isrtVapFlowF Then
                                        resB.rtVapFlow = PanelB.rtVapFlow
                                        resC.rtVapFlow = PanelC.rtVapFlow
                                        resA.rtVapFlow = 0.5 - PanelB.rtVapFlow - PanelC.rtVapFlow
                                    Else
                                        ' Fewer than two vapour pins: vapour copies the liquid
                                        ' ratios.
                                        resA.rtVapFlow = resA.rtLiqFlow
                                        resB.rtVapFlow = resB.rtLiqFlow
                                        resC.rtVapFlow = resC.rtLiqFlow
                                    End If
                                End If
                            End If

                            ' With a tunnel, D, E and F each use their pinned value. Failing that,
                            ' each uses 0.5 minus the rtVapFlow values held on the other two
                            ' panels of that half.
                            If .isVapTunnelinOC Then
                                If PanelD.isrtVapFlowF Then
                                    resD.rtVapFlow = PanelD.rtVapFlow
                                Else
                                    resD.rtVapFlow = 0.5 - PanelE.rtVapFlow - PanelF.rtVapFlow
                                End If

                                If PanelE.isrtVapFlowF Then
                                    resE.rtVapFlow = PanelE.rtVapFlow
                                Else
                                    resE.rtVapFlow = 0.5 - PanelD.rtVapFlow - PanelF.rtVapFlow
                                End If

                                If PanelF.isrtVapFlowF Then
                                    resF.rtVapFlow = PanelF.rtVapFlow
                                Else
                                    resF.rtVapFlow = 0.5 - PanelD.rtVapFlow - PanelE.rtVapFlow
                                End If
                            Else
                                ' No tunnel: vapour on D, E and F mirrors A, B and C, and unpinned
                                ' liquid takes the vapour values.
                                resD.rtVapFlow = resA.rtVapFlow
                                resE.rtVapFlow = resB.rtVapFlow
                                resF.rtVapFlow = resC.rtVapFlow

                                If hasLiqRatios = 0 Then
                                    resA.rtLiqFlow = resA.rtVapFlow
                                    resB.rtLiqFlow = resB.rtVapFlow
                                    resC.rtLiqFlow = resC.rtVapFlow
                                End If
                            End If

                            ' In six-pass, liquid on D, E and F always mirrors A, B and C.
                            resD.rtLiqFlow = resA.rtLiqFlow
                            resE.rtLiqFlow = resB.rtLiqFlow
                            resF.rtLiqFlow = resC.rtLiqFlow

                        End If
                End Select

                ' An active _activatorAngleOverride skips the search, whatever the panels pin.
                If _activatorAngleOverride Then hasFixedRatios = True

                Dim matrixObj As Object
                ' The search runs only on non-final calls with free ratios, on non-baffle trays,
                ' and when intValveTypeNum is not 35. isSolved becomes True again only on
                ' convergence or on an acceptable best residual.
                If isFinal = False And hasFixedRatios = False And .isBaffleTray = False And .intValveTypeNum <> 35 Then
                    isSolved = False

                    ' Ratios are moved into the search's working units by multiplying by 112.5; a
                    ' ratio of 0.04 becomes 4.5. The free variables are A liquid and vapour, plus
                    ' C vapour with a tunnel (3 or 4 passes). For 6 passes they are A and B liquid
                    ' and vapour, plus D and E vapour with a tunnel.
                    Dim baseLiqA As Double = resA.rtLiqFlow * 112.5, baseVapA As Double = resA.rtVapFlow * 112.5, baseLiqB As Double = resB.rtLiqFlow * 112.5,
                    baseVapB As Double = resB.rtVapFlow * 112.5, baseVapC As Double = resC.rtVapFlow * 112.5
                    Dim baseVapD As Double = resD.rtVapFlow * 112.5, baseVapE As Double = resE.rtVapFlow * 112.5
                    ' Starting values are clamped. All seven have a lower bound of 1. A and B have
                    ' an upper bound of 5, and C has 13 for three passes and 5 otherwise. D and E
                    ' have no upper clamp. A ratio of 0.3 gives 33.75, which is clamped to 5.
                    If baseLiqA < 1 Then baseLiqA = 1
                    If baseVapA < 1 Then baseVapA = 1
                    If baseLiqB < 1 Then baseLiqB = 1
                    If baseVapB < 1 Then baseVapB = 1
                    If baseVapC < 1 Then baseVapC = 1
                    If baseVapD < 1 Then baseVapD = 1
                    If baseVapE < 1 Then baseVapE = 1

                    If baseLiqA > 5 Then baseLiqA = 5
                    If baseVapA > 5 Then baseVapA = 5
                    If baseLiqB > 5 Then baseLiqB = 5
                    If baseVapB > 5 Then baseVapB = 5
                    If .intPasses = 3 Then
                        If baseVapC > 13 Then baseVapC = 13
                    Else
                        If baseVapC > 5 Then baseVapC = 5
                    End If

                    ' Each trial value outside minPct to maxPct adds 1e9 to the squared residual,
                    ' pushing the search back inside. The range is 63 to 452, or 63 to 262 for six
                    ' passes once the loop sets that.
                    Dim minPct As Double = 0.5 * 126, maxPct As Double = 452

                    ' trial* hold the point being evaluated; base* hold the accepted point that
                    ' steps are measured from.
                    Dim trialLiqA As Double = baseLiqA, trialVapA As Double = baseVapA, trialLiqB As Double = baseLiqB, trialVapB As Double = baseVapB, trialVapC As Double = baseVapC, trialVapD As Double = baseVapD, trialVapE As Double = baseVapE
                    Dim res1 As Double, res2 As Double, res3 As Double, res4 As Double, res5 As Double, res6 As Double
                    ' corr* are the Newton corrections, the inverse Jacobian times the residual
                    ' vector. A trial is base - corr × stepSize × scaleFactor.
                    Dim corr1 As Double, corr2 As Double, corr3 As Double, corr4 As Double, corr5 As Double, corr6 As Double
                    Dim sse As Double, currentSse As Double, bestSse As Double
                    Dim stepSize As Double, scaleFactor As Double, stepBase As Double, delta As Double
                    Dim hasShrunk As Boolean, hasImproved As Boolean
                    ' searchMode drives the line search. Mode 3 grows or shrinks scaleFactor, mode
                    ' 2 starts a stepSize bracket at _stepSizes(9), and mode 1 narrows that
                    ' bracket down toward index 0.
                    Dim searchMode As Short, stepIndex As Short, probeSlot As Short, matrixSize As Short
                    ' probeSse(1) and probeSse(2) keep the two latest bracket results; probeSlot
                    ' says which one the next result replaces.
                    Dim probeSse(3) As Double

                    ' Switches the loop between Jacobian passes (False) and line-search probes
                    ' (True).
                    Dim isLineSearch As Boolean = False

                    ' Makes the next pass commit its trial point to base before evaluating it.
                    Dim applyStep As Boolean = False

                    ' Row-major matrix with a row stride of matrixSize; its 51 slots cover the
                    ' largest 6×6 case, which uses 36.
                    Dim jacobian(50) As Double
                    ' At most 45 evaluations; each pass either builds a Jacobian or tests one
                    ' line-search point.
                    For iteration As Short = 0 To 44

                        Select Case .intPasses
                            Case 3
                                ' Trials move from base along -corr: A's liquid and vapour always
                                ' move, and C's vapour moves only with a tunnel.
                                If isLineSearch Or applyStep Then
                                    trialLiqA = baseLiqA - corr1 * stepSize * scaleFactor
                                    trialVapA = baseVapA - corr2 * stepSize * scaleFactor
                                    If .isVapTunnelinOC Then trialVapC = baseVapC - corr3 * stepSize * scaleFactor
                                    ' Committing here leaves base equal to trial, which the
                                    ' Jacobian pass relies on when it restores perturbed values
                                    ' from trial*.
                                    If applyStep = True Then
                                        applyStep = False
                                        baseLiqA = trialLiqA
                                        baseVapA = trialVapA
                                        baseVapC = trialVapC
                                    End If
                                End If

                                ' Three-pass mapping: C mirrors A for liquid (and for vapour
                                ' without a tunnel), and B takes the rest of 1. trialLiqA = 33.75
                                ' gives A = C = 0.3 and B = 0.4.
                                resA.rtLiqFlow = trialLiqA / 112.5
                                resA.rtVapFlow = trialVapA / 112.5
                                resC.rtLiqFlow = resA.rtLiqFlow
                                If .isVapTunnelinOC Then
                                    resC.rtVapFlow = trialVapC / 112.5
                                Else
                                    resC.rtVapFlow = resA.rtVapFlow
                                End If
                                resB.rtLiqFlow = 1 - resA.rtLiqFlow - resC.rtLiqFlow
                                resB.rtVapFlow = 1 - resA.rtVapFlow - resC.rtVapFlow
                            Case 4
                                If isLineSearch Or applyStep Then

                                    trialLiqA = baseLiqA - corr1 * stepSize * scaleFactor
                                    trialVapA = baseVapA - corr2 * stepSize * scaleFactor

                                    If .isVapTunnelinOC Then trialVapC = baseVapC - corr3 * stepSize * scaleFactor

                                    If applyStep = True Then
                                        applyStep = False
                                        baseLiqA = trialLiqA
                                        baseVapA = trialVapA
                                        baseVapC = trialVapC
                                    End If
                                End If

                                ' Four-pass mapping: C mirrors A's liquid, and B and D fill their
                                ' halves. trialLiqA = 22.5 gives A = C = 0.2 and B = D = 0.3.
                                resA.rtLiqFlow = trialLiqA / 112.5
                                resA.rtVapFlow = trialVapA / 112.5

                                resC.rtLiqFlow = resA.rtLiqFlow
                                If .isVapTunnelinOC Then
                                    resC.rtVapFlow = trialVapC / 112.5
                                Else
                                    resC.rtVapFlow = resA.rtVapFlow
                                End If
                                resB.rtLiqFlow = 0.5 - resA.rtLiqFlow
                                resB.rtVapFlow = 0.5 - resA.rtVapFlow

                                resD.rtLiqFlow = 0.5 - resC.rtLiqFlow
                                resD.rtVapFlow = 0.5 - resC.rtVapFlow
                            Case 6
                                If isLineSearch Or applyStep Then
                                    ' Six-pass: A and B liquid and vapour are searched, plus D and
                                    ' E vapour with a tunnel.
                                    trialLiqA = baseLiqA - corr1 * stepSize * scaleFactor
                                    trialVapA = baseVapA - corr2 * stepSize * scaleFactor
                                    trialLiqB = baseLiqB - corr3 * stepSize * scaleFactor
                                    trialVapB = baseVapB - corr4 * stepSize * scaleFactor

                                    If .isVapTunnelinOC Then
                                        trialVapD = baseVapD - corr5 * stepSize * scaleFactor
                                        trialVapE = baseVapE - corr6 * stepSize * scaleFactor
                                    End If

                                    If applyStep = True Then
                                        applyStep = False
                                        baseLiqA = trialLiqA
                                        baseVapA = trialVapA
                                        baseLiqB = trialLiqB
                                        baseVapB = trialVapB
                                        baseVapD = trialVapD
                                        baseVapE = trialVapE
                                    End If
                                End If

                                ' C fills A + B + C = 0.5 and F fills D + E + F = 0.5. trialLiqA =
                                ' 22.5 and trialLiqB = 16.875 give A = 0.2, B = 0.15 and C = 0.15.
                                resA.rtLiqFlow = trialLiqA / 112.5
                                resA.rtVapFlow = trialVapA / 112.5

                                resB.rtLiqFlow = trialLiqB / 112.5
                                resB.rtVapFlow = trialVapB / 112.5
                                resC.rtLiqFlow = 0.5 - resA.rtLiqFlow - resB.rtLiqFlow
                                resC.rtVapFlow = 0.5 - resA.rtVapFlow - resB.rtVapFlow
                                resD.rtLiqFlow = resA.rtLiqFlow
                                resE.rtLiqFlow = resB.rtLiqFlow
                                resF.rtLiqFlow = resC.rtLiqFlow
                                If .isVapTunnelinOC Then
                                    resD.rtVapFlow = trialVapD / 112.5
                                    resE.rtVapFlow = trialVapE / 112.5
                                Else
                                    resD.rtVapFlow = resA.rtVapFlow
                                    resE.rtVapFlow = resB.rtVapFlow
                                End If
                                resF.rtVapFlow = 0.5 - resD.rtVapFlow - resE.rtVapFlow
                                ' Replaces the default upper limit of 452 with 262 before any
                                ' six-pass range check runs.
                                maxPct = 4 * 65.5

                        End Select

                        ' Evaluates the panels at the trial split without the final flags; the
                        ' residuals below read the resulting ...InFinal fields.
                        CalculatePanelResults(tray, resA, resB, resC, resD, resE, resF, False, False)

                        ' res1 balances A against B. It uses total froth height for the newer
                        ' sieve model with intValveTypeNum 11, or for the listed SFr cases under
                        ' the new balance method, and backup otherwise. The same condition picks
                        ' the Jacobian rows, so residuals and derivatives stay matched.
                        If (.isNewSieveModel And .intValveTypeNum = 11) Or
                            ((.isSFrType3or4Trays Or (.isSFrWithMFTraysOr3T And .isProValve = 0)) And .isNewBalMethod) Then
                            res1 = resA.TotalFrothHtInFinal - resB.TotalFrothHtInFinal
                        Else
                            res1 = resA.BackupInFinal - resB.BackupInFinal
                        End If

                        Select Case .intPasses
                            Case 3
                                ' With a tunnel, each pressure-drop gap is its own residual;
                                ' without one, a single combined residual sets the outer panels
                                ' against the inner ones.
                                If .isVapTunnelinOC Then
                                    res2 = resA.PDropInFinal - resB.PDropInFinal
                                    res3 = resA.PDropInFinal - resC.PDropInFinal
                                    sse = res1 * res1 + res2 * res2 + res3 * res3
                                    If trialVapC < minPct Or trialVapC > maxPct Then sse += 1000000000
                                Else
                                    ' Zero when A and C average to B's drop: drops of 10, 12 and
                                    ' 11 give 10 + 12 - 22 = 0.
                                    res2 = resA.PDropInFinal + resC.PDropInFinal - 2 * resB.PDropInFinal
                                    sse = res1 * res1 + res2 * res2
                                End If
                            Case 4
                                If .isVapTunnelinOC Then
                                    res2 = resA.PDropInFinal - resB.PDropInFinal
                                    res3 = resC.PDropInFinal - resD.PDropInFinal

                                    sse = res1 * res1 + res2 * res2 + res3 * res3
                                    If trialVapC < minPct Or trialVapC > maxPct Then sse += 1000000000
                                Else
                                    res2 = resA.PDropInFinal + resC.PDropInFinal - (resB.PDropInFinal + resD.PDropInFinal)
                                    sse = res1 * res1 + res2 * res2
                                End If
                            Case 6
                                If (.isNewSieveModel And .intValveTypeNum = 11) Or
                                    ((.isSFrType3or4Trays Or (.isSFrWithMFTraysOr3T And .isProValve = 0)) And .isNewBalMethod) Then
                                    ' A second backup or froth balance for the other half, E
                                    ' against F.
                                    res2 = resE.TotalFrothHtInFinal - resF.TotalFrothHtInFinal
                                Else
                                    res2 = resE.BackupInFinal - resF.BackupInFinal
                                End If

                                If .isVapTunnelinOC Then
                                    res3 = resA.PDropInFinal - resB.PDropInFinal
                                    res4 = resA.PDropInFinal - resC.PDropInFinal
                                    res5 = resD.PDropInFinal - resE.PDropInFinal
                                    res6 = resD.PDropInFinal - resF.PDropInFinal

                                    sse = res1 * res1 + res2 * res2 + res3 * res3 + res4 * res4 + res5 * res5 + res6 * res6
                                    If trialVapD < minPct Or trialVapD > maxPct Then sse += 1000000000
                                    If trialVapE < minPct Or trialVapE > maxPct Then sse += 1000000000
                                Else
                                    res3 = resA.PDropInFinal + resD.PDropInFinal - (resB.PDropInFinal + resE.PDropInFinal)
                                    res4 = resC.PDropInFinal + resF.PDropInFinal - (resB.PDropInFinal + resE.PDropInFinal)

                                    sse = res1 * res1 + res2 * res2 + res3 * res3 + res4 * res4
                                End If

                                ' Range penalties also apply to B's two variables here and, below,
                                ' to A's for every pass count.
                                If trialLiqB < minPct Or trialLiqB > maxPct Then sse += 1000000000
                                If trialVapB < minPct Or trialVapB > maxPct Then sse += 1000000000


                        End Select

                        If trialLiqA < minPct Or trialLiqA > maxPct Then sse += 1000000000
                        If trialVapA < minPct Or trialVapA > maxPct Then sse += 1000000000

                        ' Converged: a total squared residual under 20 ends the loop with isSolved
                        ' True.
                        If sse < 20 Then
                            isSolved = True
                            .isDistributionError = False
                            Exit For
                        End If

                        ' Line-search branch: currentSse is the value at the trial just evaluated.
                        If isLineSearch Then
                            currentSse = sse
                            Select Case searchMode
                                Case 1
                                    ' The result goes into probeSse(1) when probeSlot is 2 and
                                    ' into probeSse(2) when it is 1; slot 1 also moves stepIndex
                                    ' down one.
                                    probeSse(3 - probeSlot) = currentSse
                                    stepIndex = CShort(stepIndex + probeSlot - 2)
                                    If stepIndex > 0 Then
                                        ' If slot 1 holds the lower value, it is kept in slot 2
                                        ' and the next probe tries the next smaller index from the
                                        ' same stepBase. Otherwise stepBase advances by the
                                        ' current entry, the lower value moves to slot 1, and the
                                        ' next probe fills slot 2.
                                        If probeSse(2) > probeSse(1) Then
                                            probeSse(2) = probeSse(1)
                                            probeSlot = 2
                                            stepIndex = CShort(stepIndex - 1)
                                        Else
                                            stepBase += _stepSizes(stepIndex)
                                            probeSse(1) = probeSse(2)
                                            probeSlot = 1
                                        End If
                                        stepSize = stepBase + _stepSizes(stepIndex)

                                    Else
                                        ' At index 0 the bracket is done. The lower of the two
                                        ' probes is kept, and stepBase gains 0.1 when slot 2 wins.
                                        ' The next pass commits at stepSize = stepBase, and the
                                        ' pass after that rebuilds the Jacobian.
                                        If probeSse(2) < probeSse(1) Then
                                            stepBase += 0.1
                                            currentSse = probeSse(2)
                                        Else
                                            currentSse = probeSse(1)
                                        End If
                                        stepSize = stepBase
                                        isLineSearch = False
                                        applyStep = True
                                    End If
                                Case 2
                                    ' First bracket probe: the result at _stepSizes(9) becomes the
                                    ' reference in slot 2, and the next probe is at stepBase +
                                    ' _stepSizes(8).
                                    searchMode = 1
                                    probeSse(2) = currentSse
                                    stepIndex = CShort(stepIndex - 1)
                                    probeSlot = 2
                                    stepSize = stepBase + _stepSizes(stepIndex)
                                Case 3
                                    ' Mode 3 scales the whole step. A worse point after an
                                    ' improvement, or a better point after a shrink, hands over to
                                    ' the bracket search; otherwise the step keeps halving or
                                    ' doubling.
                                    If currentSse >= bestSse Then
                                        If hasImproved Then
                                            stepBase = 0
                                            searchMode = 2
                                            stepIndex = 9
                                            stepSize = _stepSizes(stepIndex)
                                        Else
                                            ' The step is halved, and multiplied by a further 63
                                            ' when the point is more than 112.5 times worse than
                                            ' the best. Starting from 441, three plain halvings
                                            ' give 55.125.
                                            scaleFactor *= 0.5
                                            If currentSse > bestSse * 112.5 Then scaleFactor *= 63
                                            ' scaleFactor below 60 is set to 0, so the next pass
                                            ' evaluates base again and then ends the whole loop,
                                            ' leaving bestSse for the checks after it.
                                            If scaleFactor = 0 Then Exit For
                                            If scaleFactor < 60 Then scaleFactor = 0
                                            hasShrunk = True
                                        End If
                                    Else
                                        ' Better than the best: double the step and record the new
                                        ' best, unless a shrink has already happened.
                                        scaleFactor *= 2
                                        If hasShrunk Then
                                            stepBase = 0
                                            searchMode = 2
                                            stepIndex = 9
                                            stepSize = _stepSizes(stepIndex)
                                        Else
                                            bestSse = currentSse
                                            hasImproved = True
                                        End If
                                    End If
                            End Select
                        Else
                            ' Jacobian branch: the current point's residuals are the reference for
                            ' forward differences with a step of delta = 1 in working units.
                            bestSse = sse
                            delta = 1
                            Select Case .intPasses
                                Case 3, 4
                                    If .isVapTunnelinOC Then
                                        matrixSize = 3
                                    Else
                                        matrixSize = 2
                                    End If
                                    ' Each column perturbs one variable by delta, after first
                                    ' restoring the previous column's variable from its trial
                                    ' value; the last perturbed variable is restored after the
                                    ' loop.
                                    For column As Short = 0 To matrixSize - 1
                                        Select Case column
                                            Case 0
                                                baseLiqA += delta
                                            Case 1
                                                baseLiqA = trialLiqA
                                                baseVapA += delta
                                            Case 2
                                                baseVapA = trialVapA
                                                baseVapC += delta
                                        End Select
                                        ' Uses the same split rules as the trial section, so the
                                        ' derivatives match the mapping the search evaluates.
                                        resA.rtLiqFlow = baseLiqA / 112.5
                                        resA.rtVapFlow = baseVapA / 112.5
                                        resC.rtLiqFlow = resA.rtLiqFlow
                                        If .isVapTunnelinOC Then
                                            resC.rtVapFlow = baseVapC / 112.5
                                        Else
                                            resC.rtVapFlow = resA.rtVapFlow
                                        End If


                                        If .intPasses = 3 Then
                                            resB.rtLiqFlow = 1 - resA.rtLiqFlow - resC.rtLiqFlow
                                            resB.rtVapFlow = 1 - resA.rtVapFlow - resC.rtVapFlow
                                        Else
                                            resB.rtLiqFlow = 0.5 - resA.rtLiqFlow
                                            resB.rtVapFlow = 0.5 - resA.rtVapFlow
                                            resD.rtLiqFlow = 0.5 - resC.rtLiqFlow
                                            resD.rtVapFlow = 0.5 - resC.rtVapFlow
                                        End If

                                        CalculatePanelResults(tray, resA, resB, resC, resD, resE, resF, False, False)

                                        If (.isNewSieveModel And .intValveTypeNum = 11) Or
                                            ((.isSFrType3or4Trays Or (.isSFrWithMFTraysOr3T And .isProValve = 0)) And .isNewBalMethod) Then
                                            ' Entry = (perturbed residual - reference residual) /
                                            ' delta; row 0 is the A/B balance.
                                            jacobian(column) = (resA.TotalFrothHtInFinal - resB.TotalFrothHtInFinal - res1) / delta
                                        Else
                                            jacobian(column) = (resA.BackupInFinal - resB.BackupInFinal - res1) / delta
                                        End If


                                        If .isVapTunnelinOC Then

                                            ' Tunnel 3×3 layout: rows at offsets 0, 3 and 6 hold
                                            ' the balance and the two pressure-drop gaps.
                                            jacobian(column + 3) = (resA.PDropInFinal - resB.PDropInFinal - res2) / delta
                                            If .intPasses = 3 Then
                                                jacobian(column + 6) = (resA.PDropInFinal - resC.PDropInFinal - res3) / delta
                                            Else
                                                jacobian(column + 6) = (resC.PDropInFinal - resD.PDropInFinal - res3) / delta
                                            End If
                                        Else
                                            If .intPasses = 3 Then
                                                ' Non-tunnel 2×2 layout: row 1, at offset 2, holds
                                                ' the combined pressure-drop residual.
                                                jacobian(column + 2) = (resA.PDropInFinal + resC.PDropInFinal - 2 * resB.PDropInFinal - res2) / delta
                                            Else
                                                jacobian(column + 2) = (resA.PDropInFinal + resC.PDropInFinal - (resB.PDropInFinal + resD.PDropInFinal) - res2) / delta
                                            End If
                                        End If
                                    Next

                                    ' Restores the variables perturbed in the last columns so that
                                    ' base is back at the unperturbed point.
                                    baseVapA = trialVapA
                                    baseVapC = trialVapC
                                    matrixObj = jacobian
                                    ' Inverts the first matrixSize × matrixSize entries; the array
                                    ' is passed through an Object variable and read back with
                                    ' DirectCast, and 281 (70.25 × 4) is passed as the third
                                    ' argument.
                                    InvertMatrixInPlace(matrixObj, matrixSize, 70.25 * 4)
                                    jacobian = DirectCast(matrixObj, Double())
                                    If .isVapTunnelinOC Then
                                        ' corr = J⁻¹ · r, using one row of the inverse per
                                        ' variable; the trial section subtracts these scaled
                                        ' values from base.
                                        corr1 = jacobian(0) * res1 + jacobian(1) * res2 + jacobian(2) * res3
                                        corr2 = jacobian(3) * res1 + jacobian(4) * res2 + jacobian(5) * res3
                                        corr3 = jacobian(6) * res1 + jacobian(7) * res2 + jacobian(8) * res3
                                    Else
                                        corr1 = jacobian(0) * res1 + jacobian(1) * res2
                                        corr2 = jacobian(2) * res1 + jacobian(3) * res2
                                    End If
                                ' Six-pass Jacobian: 4×4 without a tunnel (A and B liquid and
                                ' vapour), or 6×6 with D and E vapour added.
                                Case 6
                                    If .isVapTunnelinOC Then
                                        matrixSize = 6
                                    Else
                                        matrixSize = 4
                                    End If

                                    For column As Short = 0 To matrixSize - 1
                                        Select Case column
                                            Case 0
                                                baseLiqA += delta
                                            Case 1
                                                baseLiqA = trialLiqA
                                                baseVapA += delta
                                            Case 2
                                                baseVapA = trialVapA
                                                baseLiqB += delta
                                            Case 3
                                                baseLiqB = trialLiqB
                                                baseVapB += delta
                                            Case 4
                                                baseVapB = trialVapB
                                                baseVapD += delta
                                            Case 5
                                                baseVapD = trialVapD
                                                baseVapE += delta
                                        End Select

                                        resA.rtLiqFlow = baseLiqA / 112.5
                                        resA.rtVapFlow = baseVapA / 112.5

                                        resB.rtLiqFlow = baseLiqB / 112.5
                                        resB.rtVapFlow = baseVapB / 112.5
                                        resC.rtLiqFlow = 0.5 - resA.rtLiqFlow - resB.rtLiqFlow
                                        resC.rtVapFlow = 0.5 - resA.rtVapFlow - resB.rtVapFlow
                                        If .isVapTunnelinOC Then
                                            resD.rtVapFlow = baseVapD / 112.5
                                            resE.rtVapFlow = baseVapE / 112.5
                                        Else
                                            resD.rtVapFlow = resA.rtVapFlow
                                            resE.rtVapFlow = resB.rtVapFlow
                                        End If
                                        resD.rtLiqFlow = resA.rtLiqFlow
                                        resE.rtLiqFlow = resB.rtLiqFlow
                                        resF.rtLiqFlow = resC.rtLiqFlow
                                        resF.rtVapFlow = 0.5 - resD.rtVapFlow - resE.rtVapFlow

                                        CalculatePanelResults(tray, resA, resB, resC, resD, resE, resF, False, False)

                                        If (.isNewSieveModel And .intValveTypeNum = 11) Or
                                            ((.isSFrType3or4Trays Or (.isSFrWithMFTraysOr3T And .isProValve = 0)) And .isNewBalMethod) Then
                                            jacobian(column) = (resA.TotalFrothHtInFinal - resB.TotalFrothHtInFinal - res1) / delta
                                        Else
                                            jacobian(column) = (resA.BackupInFinal - resB.BackupInFinal - res1) / delta
                                        End If

                                        If (.isNewSieveModel And .intValveTypeNum = 11) Or
                                            ((.isSFrType3or4Trays Or (.isSFrWithMFTraysOr3T And .isProValve = 0)) And .isNewBalMethod) Then
                                            ' Row 1, at offset matrixSize, is the E/F balance.
                                            jacobian(column + matrixSize) = (resE.TotalFrothHtInFinal - resF.TotalFrothHtInFinal - res2) / delta
                                        Else
                                            jacobian(column + matrixSize) = (resE.BackupInFinal - resF.BackupInFinal - res2) / delta
                                        End If

                                        If .isVapTunnelinOC Then
                                            ' With a tunnel, rows 2 to 5 at offsets 12, 18, 24 and
                                            ' 30 are the four pressure-drop gaps; without one,
                                            ' rows 2 and 3 sit at offsets 8 and 12.
                                            jacobian(column + 12) = (resA.PDropInFinal - resB.PDropInFinal - res3) / delta
                                            jacobian(column + 18) = (resA.PDropInFinal - resC.PDropInFinal - res4) / delta

                                            jacobian(column + 24) = (resD.PDropInFinal - resE.PDropInFinal - res5) / delta
                                            jacobian(column + 30) = (resD.PDropInFinal - resF.PDropInFinal - res6) / delta

                                        Else
                                            jacobian(column + 8) = (resA.PDropInFinal + resD.PDropInFinal - (resB.PDropInFinal + resE.PDropInFinal) - res3) / delta
                                            jacobian(column + 12) = (resC.PDropInFinal + resF.PDropInFinal - (resB.PDropInFinal + resE.PDropInFinal) - res4) / delta

                                        End If

                                    Next

                                    ' Puts the last two perturbed variables back to their trial
                                    ' values before the inversion.
                                    baseVapB = trialVapB
                                    baseVapE = trialVapE
                                    matrixObj = jacobian
                                    InvertMatrixInPlace(matrixObj, matrixSize, 70.25 * 4)
                                    jacobian = DirectCast(matrixObj, Double())
                                    If .isVapTunnelinOC Then
                                        corr1 = jacobian(0) * res1 + jacobian(1) * res2 + jacobian(2) * res3 + jacobian(3) * res4 + jacobian(4) * res5 + jacobian(5) * res6
                                        corr2 = jacobian(6) * res1 + jacobian(7) * res2 + jacobian(8) * res3 + jacobian(9) * res4 + jacobian(10) * res5 + jacobian(11) * res6
                                        corr3 = jacobian(12) * res1 + jacobian(13) * res2 + jacobian(14) * res3 + jacobian(15) * res4 + jacobian(16) * res5 + jacobian(17) * res6
                                        corr4 = jacobian(18) * res1 + jacobian(19) * res2 + jacobian(20) * res3 + jacobian(21) * res4 + jacobian(22) * res5 + jacobian(23) * res6
                                        corr5 = jacobian(24) * res1 + jacobian(25) * res2 + jacobian(26) * res3 + jacobian(27) * res4 + jacobian(28) * res5 + jacobian(29) * res6
                                        corr6 = jacobian(30) * res1 + jacobian(31) * res2 + jacobian(32) * res3 + jacobian(33) * res4 + jacobian(34) * res5 + jacobian(35) * res6
                                    Else
                                        corr1 = jacobian(0) * res1 + jacobian(1) * res2 + jacobian(2) * res3 + jacobian(3) * res4
                                        corr2 = jacobian(4) * res1 + jacobian(5) * res2 + jacobian(6) * res3 + jacobian(7) * res4
                                        corr3 = jacobian(8) * res1 + jacobian(9) * res2 + jacobian(10) * res3 + jacobian(11) * res4
                                        corr4 = jacobian(12) * res1 + jacobian(13) * res2 + jacobian(14) * res3 + jacobian(15) * res4
                                    End If

                            End Select
                            ' Resets the line search to mode 3 with scaleFactor 441 (63 × 7) and
                            ' stepSize 1, so the first probe is base - 441 × corr.
                            hasImproved = False
                            hasShrunk = False
                            stepIndex = -1
                            scaleFactor = 63 * 7
                            bestSse = sse
                            searchMode = 3
                            probeSlot = 0
                            stepBase = 0
                            stepSize = 1
                            isLineSearch = True
                        End If
                    Next

                    ' Reached after all 45 passes, or after an early exit, without convergence;
                    ' bestSse then grades the result. Under 63 counts as solved. Under 275 keeps
                    ' isSolved False with an advisory message. Anything higher also sets
                    ' isDistributionError.
                    If isSolved = False Then
                        If bestSse < 63 Then
                            isSolved = True
                        Else
                            If bestSse < 275 Then
                                .isDistributionError = False
                                message = "Solution Found! Best solution to distribute liquid flow..."
                                isSolved = False
                            Else
                                message = "Unable to distribute liquid flow equally to all valves...."
                                isSolved = False
                                If bestSse > 1 Then .isDistributionError = True
                            End If
                        End If
                    End If
                End If

                ' Always runs, with the results flag True and isFinal passed through. It uses
                ' whatever ratios the result objects hold at this point: the pinned split, the
                ' converged trial, or the values the search wrote last.
                CalculatePanelResults(tray, resA, resB, resC, resD, resE, resF, True, isFinal)

            End With

        End Sub

#End Region

    End Class
End Namespace
