' Validates tray design inputs and drives the geometry calculation for one tray. TrayGeomCalc
' resets the zones and then takes one of two paths. For the PALLRING valve type it designs each
' present load zone, or hands off to RunDesignCalculations. For every other type it clears stale
' downcomer and panel errors, checks the tower and downcomer dimensions and the panel flow-ratio
' flags, then calls ComputeDowncomerDesign, CalculatePanelAreas and ApplyTrayChange in that order,
' stopping at the first failure. Failures set _errorMessage and _calculationValid, while
' ValidateDesignInputs reports through _escAreaOkFlag and strDesignMsg instead.
Option Strict Off
Option Explicit On

Imports System.Math
Imports CyriVikObjects
Imports AlleRio
Imports CyriVikCalcUF
Imports Bootstrap

Namespace KGTrayCalcDesign
Partial Public Class TrDTray
    ''' <summary>
    ''' True when intValveTypeNum equals either the airless or the erlo valve constant; it is
    ''' derived on each read and has no backing field.
    ''' </summary>
    Public ReadOnly Property isLowDPStyle() As Boolean
        'Indicates low dP style trays... airless trays or erlo type trays
        Get
            isLowDPStyle = intValveTypeNum = VALVE3_TYPE_AIRLESS Or intValveTypeNum = VALVE3_TYPE_ERLO
        End Get
    End Property
    Public WriteOnly Property isLowDPStyleSet() As Boolean
        Set(ByVal value As Boolean)
            _isCgSet = value
        End Set
    End Property
    ''' <summary>
    ''' Reads _isChSet, which isUF2TypeSet below writes; the two form a get/set pair split across
    ''' separate properties.
    ''' </summary>
    Public ReadOnly Property isUF2Type() As Boolean
        Get
            Return _isChSet
        End Get
    End Property
    Public WriteOnly Property isUF2TypeSet() As Boolean
        Set(ByVal Value As Boolean)
            _isChSet = Value
        End Set
    End Property
    ''' <summary>
    ''' Leaves its verdict in _escAreaOkFlag and the matching message in strDesignMsg rather than
    ''' returning a value. isFullCheck gates the per-zone checks on the override path and the
    ''' weir-height checks on the other path. With isFullCheck False and the override set, the only
    ''' effect is resetting the flag to True.
    ''' </summary>
    Private Sub ValidateDesignInputs(ByVal isFullCheck As Boolean)
        ' Starts each validation as passing, so a failure left by an earlier call does not carry
        ' over; only the checks below can clear it.
        _escAreaOkFlag = True
        ' With the activator angle override, validation is delegated zone by zone to
        ' CheckZoneInput, and none of the downcomer clearance or weir checks run.
        If _activatorAngleOverride Then
            If isFullCheck Then
                ' The first zone needs no flag test because the flag was just set True; every
                ' later zone re-tests it, so once a zone check clears the flag the remaining zones
                ' are skipped.
                If FirstZone.isLoadOK Then CheckZoneInput(FirstZone, ResourceLoader.LookupString(8233))
                If _escAreaOkFlag And Load2Zone.isLoadOK Then CheckZoneInput(Load2Zone, ResourceLoader.LookupString(8247))
                If _escAreaOkFlag And Load3Zone.isLoadOK Then CheckZoneInput(Load3Zone, ResourceLoader.LookupString(8253))
                If _escAreaOkFlag And FourthZone.isLoadOK Then CheckZoneInput(FourthZone, ResourceLoader.LookupString(8251))
                If _escAreaOkFlag And FifthZone.isLoadOK Then CheckZoneInput(FifthZone, ResourceLoader.LookupString(8641))
            End If
        Else
            ' For Nye trays in detail design, a downcomer fails only when both its clearance and
            ' its escape velocity are zero, so giving either one is enough to pass.
            If isNyeTrays And isDetailDesign Then
                If _escAreaOkFlag Then
                    ' The checks in this block are not guarded against each other, so if several
                    ' downcomers fail, strDesignMsg keeps the message of the last one checked.
                    If CenterDowncomer.ClearanceIn = 0 And CenterDowncomer.DcmEscVelocFpS = 0 Then
                        _escAreaOkFlag = False
                        strDesignMsg = ResourceLoader.LookupString(8655)
                    End If
                    If isCenterDcm() Then
                        If CenterDowncomer2.ClearanceIn = 0 And CenterDowncomer2.DcmEscVelocFpS = 0 Then
                            _escAreaOkFlag = False
                            strDesignMsg = ResourceLoader.LookupString(8692)
                        End If
                    End If
                    ' Tray types above 2 add the Downcomer check and types above 4 add the
                    ' LeftDowncomer check, matching how the other sections scale with _trayType.
                    If _trayType > 2 Then
                        If Downcomer.ClearanceIn = 0 And Downcomer.DcmEscVelocFpS = 0 Then
                            _escAreaOkFlag = False
                            strDesignMsg = ResourceLoader.LookupString(8595)
                        End If
                    End If
                    If _trayType > 4 Then
                        If LeftDowncomer.ClearanceIn = 0 And LeftDowncomer.DcmEscVelocFpS = 0 Then
                            _escAreaOkFlag = False
                            strDesignMsg = ResourceLoader.LookupString(8595)
                        End If
                    End If
                End If

            Else
                ' Clearance checks are skipped entirely when isSFTraysWithMFOr3T is set; otherwise
                ' each clearance under 19 fails, and each later check is guarded by the flag so
                ' the first failing message is the one kept.
                If isSFTraysWithMFOr3T = False Then
                    If CenterDowncomer.ClearanceIn < 19 Then
                        strDesignMsg = ResourceLoader.LookupString(8639)
                        _escAreaOkFlag = False
                    End If

                    If _escAreaOkFlag Then
                        If isCenterDcm() Then
                            If CenterDowncomer2.ClearanceIn < 19 Then
                                strDesignMsg = ResourceLoader.LookupString(8536)
                                _escAreaOkFlag = False
                            End If
                        End If
                    End If

                    If _escAreaOkFlag Then
                        If _trayType > 2 Then
                            ' Fails only when both the secondary and main downcomer clearances are
                            ' under 19, so one of them at 19 or more passes; for example 18 and 20
                            ' passes, while 18 and 18 fails.
                            If SecondaryDowncomer.ClearanceIn < 19 And Downcomer.ClearanceIn < 19 Then
                                strDesignMsg = ResourceLoader.LookupString(8571)
                                _escAreaOkFlag = False
                            End If
                        End If
                    End If

                    If _escAreaOkFlag Then
                        If _trayType > 4 Then
                            ' Same both-must-be-low rule as the pair above, applied to the fourth
                            ' and left downcomers on trays of type 5 and up.
                            If FourthDowncomer.ClearanceIn < 19 And LeftDowncomer.ClearanceIn < 19 Then
                                strDesignMsg = ResourceLoader.LookupString(8482)
                                _escAreaOkFlag = False
                            End If
                        End If
                    End If

                End If
            End If

            ' When every check has passed, strDesignMsg still receives a message, chosen by
            ' whether the center downcomer weir height is zero, so a caller cannot treat a
            ' non-empty message as a failure.
            If _escAreaOkFlag Then
                If CenterDowncomer.WeirHtIn = 0 Then
                    strDesignMsg = ResourceLoader.LookupString(8911)
                Else
                    strDesignMsg = ResourceLoader.LookupString(8930)
                End If
            End If

            ' Weir-height limits run only on a full check and only if the clearance checks passed,
            ' so the success message set just above can be replaced here.
            If isFullCheck Then
                If _escAreaOkFlag Then
                    'Weir height must stay below the smaller of the tray spacings
                    Dim MinSpacingBelowOrRatedWeeirHt As Double

                    ' Takes the smaller of the spacing below and the spacing above; for example,
                    ' 24 below and 18 above gives 18, and a weir height of 18 then fails because
                    ' the test is greater-or-equal.
                    MinSpacingBelowOrRatedWeeirHt = SpacingBelowIn
                    If MinSpacingBelowOrRatedWeeirHt > SpacingAboveIn Then MinSpacingBelowOrRatedWeeirHt = SpacingAboveIn

                    ' These four weir checks are not guarded by the flag between them, so when
                    ' several fail, the last failing downcomer's message is the one left in
                    ' strDesignMsg.
                    If CenterDowncomer.WeirHtIn >= MinSpacingBelowOrRatedWeeirHt Then
                        _escAreaOkFlag = False
                        strDesignMsg = ResourceLoader.LookupString(8950)
                    End If

                    If isCenterDcm() And CenterDowncomer2.WeirHtIn >= MinSpacingBelowOrRatedWeeirHt Then
                        _escAreaOkFlag = False
                        strDesignMsg = ResourceLoader.LookupString(8848)
                    End If

                    If _trayType > 2 And Downcomer.WeirHtIn >= MinSpacingBelowOrRatedWeeirHt Then
                        _escAreaOkFlag = False
                        strDesignMsg = ResourceLoader.LookupString(8892)
                    End If

                    If _trayType > 4 And LeftDowncomer.WeirHtIn >= MinSpacingBelowOrRatedWeeirHt Then
                        _escAreaOkFlag = False
                        strDesignMsg = ResourceLoader.LookupString(8804)
                    End If
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' intCalcCode 1 makes each validation failure raise DesignUpdate, and on the PALLRING path
    ''' without override, code 2 designs only EighthZone. isEstimation reaches DesignTray and the
    ''' final ApplyTrayChange, while isPicketing reaches only the final ApplyTrayChange. Results
    ''' land in _calculationValid, _errorMessage and the panel and downcomer objects.
    ''' </summary>
    Public Sub TrayGeomCalc(ByVal intCalcCode As Short, Optional ByVal isEstimation As Boolean = False, Optional ByVal isPicketing As Boolean = False)
        ' Serves as the zone loop index on the PALLRING path and as a counter of flagged panels in
        ' the flow-ratio checks.
        Dim Indx As Short
        ' Holds the caller's _calculationNeeded value while it is forced False during the
        ' downcomer and panel-area steps.
        Dim savedCalculationNeeded As Boolean

        'Calculate the geometry for each tray

        Call ResetZones()

        ' The PALLRING path needs both isGeomNeed and isCalculationNeed, and it does not clear any
        ' panel or downcomer error data.
        If intValveTypeNum = VALVE3_TYPE_PALLRING Then
            If isGeomNeed = False Or isCalculationNeed = False Then
                Exit Sub
            End If
            _calculationValid = True
            If _activatorAngleOverride Then
                ' Walks the five load slots 0 to 4 and designs each one whose load is present,
                ' passing the same constant-table entry for both trailing arguments; DesignUpdate
                ' is raised once afterwards, whatever intCalcCode is.
                For Indx = 0 To 4
                    If Me.LoadByNumber(Indx).isLoadPresent Then
                        DesignTray(LoadByNumber(Indx), intCalcCode, isEstimation, ConstantTable.GetDouble(23), ConstantTable.GetDouble(23))
                    End If
                Next

                RaiseEvent DesignUpdate()
            Else
                If intCalcCode = 2 Then
                    DesignTray(EighthZone, intCalcCode, isEstimation, ConstantTable.GetDouble(23), ConstantTable.GetDouble(23))
                Else
                    RunDesignCalculations(intCalcCode)
                End If
            End If
        Else
            ' Screen trays drop their per-panel units information before anything else runs,
            ' including when geometry turns out not to be needed.
            If intValveTypeNum = VALVE3_TYPE_SCREENS Then
                Call DeleteUnitsInfoOnAllPanels()
            End If

            ' Error clearing is cumulative by tray type. Type 1 clears the center downcomer and
            ' first panel, type 2 adds the second panel and second center downcomer, type 3 adds
            ' the third panel plus Downcomer and SecondaryDowncomer, type 4 adds the fourth panel,
            ' and type 5 and up add the fifth and sixth panels plus the left and fourth
            ' downcomers.
            Call ClearDcmDesignErrorData(CenterDowncomer)
            Call ClearPnlDesignErrorData(FirstPanel)

            If _trayType > 1 Then
                Call ClearPnlDesignErrorData(SecondPanel)
                Call ClearDcmDesignErrorData(CenterDowncomer2)
            End If
            If _trayType > 2 Then
                Call ClearPnlDesignErrorData(ThirdPanel)
                Call ClearDcmDesignErrorData(Downcomer)
                Call ClearDcmDesignErrorData(SecondaryDowncomer)
            End If
            If _trayType > 3 Then
                Call ClearPnlDesignErrorData(FourthPanel)
            End If
            If _trayType > 4 Then
                Call ClearPnlDesignErrorData(FifthPanel)
                Call ClearPnlDesignErrorData(SixthPanel)
                Call ClearDcmDesignErrorData(LeftDowncomer)
                Call ClearDcmDesignErrorData(FourthDowncomer)
            End If

            ' Errors are cleared before this early exit, so stale error data is removed even when
            ' no geometry is calculated.
            If isGeomNeed = False Then
                Exit Sub
            End If

            ' Assumes success with an empty message; each failing check below replaces both
            ' values.
            _calculationValid = True
            _errorMessage = ""

            'Do the data input checks
            Call TwrRingWdtInputStructure(RingWdtM)
            Call EnvelopeWdtInputStructure(EnvelopeWdtM)
            Call ManholeDiaInputStructure(ManholeDiaM)

            ' A zero tower diameter stops all further work, since every later area and length
            ' depends on it.
            If TowerDiameterM = 0 Then
                _errorMessage = ResourceLoader.LookupString(8706)
                _calculationValid = False
                If intCalcCode = 1 Then RaiseEvent DesignUpdate()
            Else
                ' A dualflow tray is treated as a single panel covering the whole tower. Gross and
                ' free areas both equal the tower area, the flow path equals the diameter, and the
                ' tray type is forced to 1. It then goes straight to ApplyTrayChange with
                ' estimation and picketing off, skipping all downcomer checks.
                If isDualflowTray Then
                    FirstPanel.SetGrossActiveAreaM2 = TwrAreaM2
                    FirstPanel.SetFreeAreaM2 = TwrAreaM2
                    FirstPanel.rtActiveArea = 23
                    FirstPanel.FlowPathLgtM = TowerDiameterM

                    _trayType = 1
                    ApplyTrayChange(0, intCalcCode, False, False)
                Else

                    ' For baffle trays, whichever dimension is flagged fills in the other. On type
                    ' 1, top width and kickback sum to the tower diameter; for example, a 120 in
                    ' tower with a 30 in top width gives a kickback of 90 in.
                    If isBaffleTray Then
                        If _trayType = 1 Then
                            'Compute any undefined dimension
                            If CenterDowncomer.isTopWdtF Then CenterDowncomer.KickBackIn = TwrDiaIn - CenterDowncomer.TopWdtIn
                            If CenterDowncomer.isKickBackF Then CenterDowncomer.TopWdtIn = TwrDiaIn - CenterDowncomer.KickBackIn
                        ElseIf _trayType = 2 Then
                            'Compute any undefined dimension
                            If CenterDowncomer2.isTopWdtF Then CenterDowncomer.KickBackIn = (TwrDiaIn - CenterDowncomer2.TopWdtIn) / 3
                            ' On type 2 the two center downcomers are linked through a factor of
                            ' 3. For example, in a 120 in tower, a second-downcomer top width of
                            ' 30 gives a first-downcomer kickback of (120 - 30) / 3 = 30.
                            If CenterDowncomer2.isKickBackF Then CenterDowncomer.TopWdtIn = (TwrDiaIn - CenterDowncomer2.KickBackIn) / 3
                            ' These two lines read values the previous two lines may have just
                            ' assigned, so their order matters; a first-downcomer top width of 20
                            ' in a 120 in tower gives a second-downcomer kickback of 120 - 60 =
                            ' 60.
                            If CenterDowncomer.isTopWdtF Then CenterDowncomer2.KickBackIn = TwrDiaIn - CenterDowncomer.TopWdtIn * 3
                            If CenterDowncomer.isKickBackF Then CenterDowncomer2.TopWdtIn = TwrDiaIn - CenterDowncomer.KickBackIn * 3
                        End If
                    End If

                    ' From here the checks are nested: zero top width, then top width not
                    ' exceeding the envelope width, then non-positive bottom width (ignored for
                    ' baffle trays), then zero weir length. Each failure sets the message,
                    ' invalidates the calculation and raises DesignUpdate only for intCalcCode 1.
                    If CenterDowncomer.TopWdt = 0 Then
                        'Do not do calcs if dcm top width is not input
                        _errorMessage = ResourceLoader.LookupString(8736)
                        _calculationValid = False
                        If intCalcCode = 1 Then RaiseEvent DesignUpdate()
                    Else
                        ' The top width must exceed the envelope width because the gap arc below
                        ' is computed from their difference, which would otherwise be zero or
                        ' negative.
                        If CenterDowncomer.TopWdtM <= EnvelopeWdtM Then
                            _errorMessage = ResourceLoader.LookupString(9157)
                            _calculationValid = False
                            If intCalcCode = 1 Then RaiseEvent DesignUpdate()
                        Else
                            If CenterDowncomer.BtmWdtM <= 0 And isBaffleTray = False Then
                                _errorMessage = ResourceLoader.LookupString(9178)
                                _calculationValid = False
                                If intCalcCode = 1 Then RaiseEvent DesignUpdate()
                            Else
                                If CenterDowncomer.TopWeirLgt = 0 Then
                                    _errorMessage = ResourceLoader.LookupString(9214)
                                    _calculationValid = False
                                    If intCalcCode = 1 Then RaiseEvent DesignUpdate()
                                Else
                                    ' Checks from here use Exit Sub instead of nesting, but keep
                                    ' the same message, invalid-flag and DesignUpdate pattern.
                                    If isCenterDcm() Then
                                        If CenterDowncomer2.TopWdt = 0 Then
                                            _errorMessage = ResourceLoader.LookupString(9107)
                                            _calculationValid = False
                                            If intCalcCode = 1 Then RaiseEvent DesignUpdate()
                                            Exit Sub
                                        End If
                                        If CenterDowncomer2.BtmWdtM <= 0 And isBaffleTray = False Then
                                            _errorMessage = ResourceLoader.LookupString(9138)
                                            _calculationValid = False
                                            If intCalcCode = 1 Then RaiseEvent DesignUpdate()
                                            Exit Sub
                                        End If
                                        If CenterDowncomer2.TopWeirLgt = 0 Then
                                            _errorMessage = ResourceLoader.LookupString(9040)
                                            _calculationValid = False
                                            If intCalcCode = 1 Then RaiseEvent DesignUpdate()
                                            Exit Sub
                                        End If
                                    End If

                                    If _trayType > 2 Then
                                        If Downcomer.TopWdt = 0 Then
                                            _errorMessage = ResourceLoader.LookupString(9079)
                                            _calculationValid = False
                                            If intCalcCode = 1 Then RaiseEvent DesignUpdate()
                                            Exit Sub
                                        End If
                                        If Downcomer.BtmWdtM <= 0 And isBaffleTray = False Then
                                            _errorMessage = ResourceLoader.LookupString(8978)
                                            _calculationValid = False
                                            If intCalcCode = 1 Then RaiseEvent DesignUpdate()
                                            Exit Sub
                                        End If

                                        ' Normalises which panels carry flagged liquid and vapour
                                        ' flow ratios. When every panel in a group is flagged, one
                                        ' ratio is zeroed so it is left to be derived, and too few
                                        ' flags is an error. Only types 3, 4 and 6 are handled;
                                        ' type 5 passes through without these checks.
                                        Select Case _trayType
                                            Case 3
                                                ' Nothing is checked unless at least one of these
                                                ' six flags is set, so a tray with no flagged ratios
                                                ' skips the whole case.
                                                If PanelA.isrtLiqFlowF Or PanelB.isrtLiqFlowF Or PanelC.isrtLiqFlowF Or PanelA.isrtVapFlowF Or PanelB.isrtVapFlowF Or PanelC.isrtVapFlowF Then
                                                    Indx = 0
                                                    If PanelA.isrtLiqFlowF Then Indx = Indx + 1
                                                    If PanelB.isrtLiqFlowF Then Indx = Indx + 1
                                                    If PanelC.isrtLiqFlowF Then Indx = Indx + 1
                                                    If Indx > 2 Then PanelC.rtLiqFlow = 0
                                                    ' With a vapour tunnel, a type 3 tray needs at least
                                                    ' one flagged liquid ratio and at least two flagged
                                                    ' vapour ratios; with all three vapour flags set,
                                                    ' PanelC's vapour ratio is zeroed.
                                                    If isVapTunnel Then
                                                        If PanelA.isrtLiqFlowF = False And PanelB.isrtLiqFlowF = False And PanelC.isrtLiqFlowF = False Then
                                                            _errorMessage = ResourceLoader.LookupString(9020)
                                                            _calculationValid = False
                                                            If intCalcCode = 1 Then RaiseEvent DesignUpdate()
                                                            Exit Sub
                                                        End If
                                                        Indx = 0
                                                        If PanelA.isrtVapFlowF Then Indx = Indx + 1
                                                        If PanelB.isrtVapFlowF Then Indx = Indx + 1
                                                        If PanelC.isrtVapFlowF Then Indx = Indx + 1
                                                        If Indx < 2 Then
                                                            _errorMessage = ResourceLoader.LookupString(9439)
                                                            _calculationValid = False
                                                            If intCalcCode = 1 Then RaiseEvent DesignUpdate()
                                                            Exit Sub
                                                        End If
                                                        If Indx > 2 Then PanelC.rtVapFlow = 0
                                                    Else
                                                        Indx = 0
                                                        If PanelA.isrtVapFlowF Then Indx = Indx + 1
                                                        If PanelB.isrtVapFlowF Then Indx = Indx + 1
                                                        If PanelC.isrtVapFlowF Then Indx = Indx + 1
                                                        If Indx > 2 Then PanelC.rtVapFlow = 0
                                                    End If
                                                End If
                                            ' Type 4 treats A and B as one pair for liquid and for
                                            ' vapour, and C and D as a second vapour pair; when
                                            ' both members of a pair are flagged, the second
                                            ' member's ratio is zeroed.
                                            Case 4
                                                ' The liquid flags of PanelC and PanelD are not part
                                                ' of this trigger, so flags on those two panels
                                                ' alone do not start the checks.
                                                If PanelA.isrtLiqFlowF Or PanelB.isrtLiqFlowF Or PanelA.isrtVapFlowF Or PanelB.isrtVapFlowF Or PanelC.isrtVapFlowF Or PanelD.isrtVapFlowF Then
                                                    Indx = 0
                                                    If PanelA.isrtLiqFlowF Then Indx = Indx + 1
                                                    If PanelB.isrtLiqFlowF Then Indx = Indx + 1
                                                    If Indx = 2 Then PanelB.rtLiqFlow = 0
                                                    ' With a vapour tunnel, each pair needs at least one
                                                    ' flag: one liquid flag in A/B, one vapour flag in
                                                    ' A/B and one vapour flag in C/D.
                                                    If isVapTunnel Then
                                                        If PanelA.isrtLiqFlowF = False And PanelB.isrtLiqFlowF = False Then
                                                            _errorMessage = ResourceLoader.LookupString(9020)
                                                            _calculationValid = False
                                                            If intCalcCode = 1 Then RaiseEvent DesignUpdate()
                                                            Exit Sub
                                                        End If
                                                        Indx = 0
                                                        If PanelA.isrtVapFlowF Then Indx = Indx + 1
                                                        If PanelB.isrtVapFlowF Then Indx = Indx + 1
                                                        If Indx = 0 Then
                                                            _errorMessage = ResourceLoader.LookupString(9439)
                                                            _calculationValid = False
                                                            If intCalcCode = 1 Then RaiseEvent DesignUpdate()
                                                            Exit Sub
                                                        End If
                                                        If Indx = 2 Then PanelB.rtVapFlow = 0
                                                        Indx = 0
                                                        If PanelC.isrtVapFlowF Then Indx = Indx + 1
                                                        If PanelD.isrtVapFlowF Then Indx = Indx + 1
                                                        If Indx = 0 Then
                                                            _errorMessage = ResourceLoader.LookupString(9439)
                                                            _calculationValid = False
                                                            If intCalcCode = 1 Then RaiseEvent DesignUpdate()
                                                            Exit Sub
                                                        End If
                                                        If Indx = 2 Then PanelD.rtVapFlow = 0
                                                    Else
                                                        ' Without a tunnel, A and B must carry at least one
                                                        ' liquid or vapour flag; a tray flagged only on C or
                                                        ' D reaches this point and fails.
                                                        If PanelA.isrtLiqFlowF = False And PanelB.isrtLiqFlowF = False Then
                                                            If PanelA.isrtVapFlowF = False And PanelB.isrtVapFlowF = False Then
                                                                _errorMessage = ResourceLoader.LookupString(9465)
                                                                _calculationValid = False
                                                                If intCalcCode = 1 Then RaiseEvent DesignUpdate()
                                                                Exit Sub
                                                            End If
                                                        End If
                                                        Indx = 0
                                                        If PanelA.isrtVapFlowF Then Indx = Indx + 1
                                                        If PanelB.isrtVapFlowF Then Indx = Indx + 1
                                                        If Indx = 2 Then PanelB.rtVapFlow = 0
                                                    End If
                                                End If
                                            ' Type 6 groups panels A to C and D to F in threes; in
                                            ' each group at least two flags are required, and a
                                            ' group with all three flagged has its last member's
                                            ' ratio zeroed where the code does so.
                                            Case 6
                                                If PanelA.isrtLiqFlowF Or PanelB.isrtLiqFlowF Or PanelC.isrtLiqFlowF Or PanelA.isrtVapFlowF Or PanelB.isrtVapFlowF Or PanelC.isrtVapFlowF Or PanelD.isrtVapFlowF Or PanelE.isrtVapFlowF Or PanelF.isrtVapFlowF Then
                                                    If isVapTunnel Then
                                                        Indx = 0
                                                        If PanelA.isrtLiqFlowF Then Indx = Indx + 1
                                                        If PanelB.isrtLiqFlowF Then Indx = Indx + 1
                                                        If PanelC.isrtLiqFlowF Then Indx = Indx + 1
                                                        If Indx < 2 Then
                                                            _errorMessage = ResourceLoader.LookupString(9020)
                                                            _calculationValid = False
                                                            If intCalcCode = 1 Then RaiseEvent DesignUpdate()
                                                            Exit Sub
                                                        End If
                                                        If Indx = 3 Then PanelC.rtLiqFlow = 0
                                                        Indx = 0
                                                        If PanelA.isrtVapFlowF Then Indx = Indx + 1
                                                        If PanelB.isrtVapFlowF Then Indx = Indx + 1
                                                        If PanelC.isrtVapFlowF Then Indx = Indx + 1
                                                        If Indx < 2 Then
                                                            _errorMessage = ResourceLoader.LookupString(9439)
                                                            _calculationValid = False
                                                            If intCalcCode = 1 Then RaiseEvent DesignUpdate()
                                                            Exit Sub
                                                        End If
                                                        Indx = 0
                                                        If PanelD.isrtVapFlowF Then Indx = Indx + 1
                                                        If PanelE.isrtVapFlowF Then Indx = Indx + 1
                                                        If PanelF.isrtVapFlowF Then Indx = Indx + 1
                                                        If Indx < 2 Then
                                                            _errorMessage = ResourceLoader.LookupString(9439)
                                                            _calculationValid = False
                                                            If intCalcCode = 1 Then RaiseEvent DesignUpdate()
                                                            Exit Sub
                                                        End If
                                                        If Indx = 3 Then PanelF.rtVapFlow = 0
                                                    Else
                                                        ' Without a tunnel, three liquid flags zero PanelC's
                                                        ' liquid ratio and two pass as they stand. With no
                                                        ' liquid flags, at least two of the A to C vapour
                                                        ' flags are required instead. A single liquid flag
                                                        ' always fails; for example, only PanelA flagged
                                                        ' gives a count of 1, which is below 2.
                                                        Indx = 0
                                                        If PanelA.isrtLiqFlowF Then Indx = Indx + 1
                                                        If PanelB.isrtLiqFlowF Then Indx = Indx + 1
                                                        If PanelC.isrtLiqFlowF Then Indx = Indx + 1
                                                        If Indx = 3 Then PanelC.rtLiqFlow = 0
                                                        If Indx = 0 Then
                                                            If PanelA.isrtVapFlowF Then Indx = Indx + 1
                                                            If PanelB.isrtVapFlowF Then Indx = Indx + 1
                                                            If PanelC.isrtVapFlowF Then Indx = Indx + 1
                                                            If Indx < 2 Then
                                                                _errorMessage = ResourceLoader.LookupString(9369)
                                                                _calculationValid = False
                                                                If intCalcCode = 1 Then RaiseEvent DesignUpdate()
                                                                Exit Sub
                                                            End If
                                                            If Indx = 3 Then PanelC.rtVapFlow = 0
                                                        Else
                                                            If Indx < 2 Then
                                                                _errorMessage = ResourceLoader.LookupString(9369)
                                                                _calculationValid = False
                                                                If intCalcCode = 1 Then RaiseEvent DesignUpdate()
                                                                Exit Sub
                                                            End If
                                                        End If
                                                    End If
                                                End If
                                        End Select
                                    End If

                                    ' Left downcomer checks apply only to type 5 and above, and
                                    ' follow the same zero-width and bottom-width rules as the
                                    ' center downcomers.
                                    If _trayType > 4 Then
                                        If LeftDowncomer.TopWdt = 0 Then
                                            _errorMessage = ResourceLoader.LookupString(9287)
                                            _calculationValid = False
                                            If intCalcCode = 1 Then RaiseEvent DesignUpdate()
                                            Exit Sub
                                        End If
                                        If LeftDowncomer.BtmWdtM <= 0 And isBaffleTray = False Then
                                            _errorMessage = ResourceLoader.LookupString(9312)
                                            _calculationValid = False
                                            If intCalcCode = 1 Then RaiseEvent DesignUpdate()
                                            Exit Sub
                                        End If
                                    End If

                                    ' _calculationNeeded is forced False while the downcomer and
                                    ' panel-area steps run, and it is restored only once both
                                    ' succeed, so after any failure it stays False.
                                    savedCalculationNeeded = _calculationNeeded
                                    _calculationNeeded = False

                                    ' The gap arc uses the bottom width for SF trays with MF and
                                    ' the top width otherwise; in both cases the envelope width is
                                    ' subtracted before the arc length is taken.
                                    If CenterDowncomer.isSFTraysWithMF Then
                                        CenterDowncomer.SetGapLgtM = _trayFunc.ArcLgtCalc(ChordLengthM, CenterDowncomer.BtmWdtM - EnvelopeWdtM, WallDistanceActM)
                                    Else
                                        CenterDowncomer.SetGapLgtM = _trayFunc.ArcLgtCalc(ChordLengthM, CenterDowncomer.TopWdtM - EnvelopeWdtM, WallDistanceActM)
                                    End If

                                    ' Picks a bubble promoter type only when the type is not
                                    ' already flagged. On a design-set tray, Flexipro with
                                    ' _isHzSet gives 2, _isHySet gives 0, and anything else gives
                                    ' 1. The DcmSide 3T or MF override below then forces 0 in
                                    ' every case, even without isDesignSet.
                                    If isSFrType3or4Trays Or DcmSide.isSFTrays3T Or DcmSide.isSFTraysWithMF Then
                                        If _bubblePromotersTypeF = False Then
                                            If isDesignSet Then
                                                If _isHzSet And isFlexiproTray Then
                                                    intBubblePromotersTypeSet = 2
                                                Else
                                                    If _isHySet Then
                                                        intBubblePromotersTypeSet = 0
                                                    Else
                                                        intBubblePromotersTypeSet = 1
                                                    End If
                                                End If
                                            End If
                                            If DcmSide.isSFTrays3T Or DcmSide.isSFTraysWithMF Then
                                                intBubblePromotersTypeSet = 0
                                            End If
                                        End If
                                    End If

                                    'Calculate the major dimensions for the tray
                                    Call ComputeDowncomerDesign()
                                    ' Each step runs only if the one before it left
                                    ' _calculationValid True: downcomer design, then panel areas,
                                    ' then the panel-wide ApplyTrayChange.
                                    If _calculationValid = False Then
                                        If intCalcCode = 1 Then
                                            RaiseEvent DesignUpdate()
                                        End If
                                    Else
                                        Call CalculatePanelAreas()
                                        If _calculationValid = False Then
                                            If intCalcCode = 1 Then
                                                RaiseEvent DesignUpdate()
                                            End If
                                        Else
                                            ' Restored before ApplyTrayChange so that it sees the
                                            ' caller's original need flag rather than the False
                                            ' used during the preceding steps.
                                            _calculationNeeded = savedCalculationNeeded
                                            'Calculate the major dimensions for all panels
                                            Call ApplyTrayChange(0, intCalcCode, isEstimation, isPicketing)
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        End If
    End Sub


End Class
End Namespace
