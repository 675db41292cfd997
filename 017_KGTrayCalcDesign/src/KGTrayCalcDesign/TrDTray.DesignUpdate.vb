' Reacts to tray design changes. ProcessDesignUpdate runs a chain of checks: whether geometry is
' needed, whether the calculation is valid, the units, the escape-area flag and, for bubble caps,
' the bubble cap design. It then computes the area of each downcomer the tray type has, copying
' settings from the first downcomer of each pair to its partner, and ends in hydraulic or design
' calculations. UpdateSFTypes spreads a new type across the present downcomers, and SetWeirHeights
' pushes one weir height to all downcomers and then to the panels. The shared state is
' _escAreaOkFlag, _calculationValid, _trayType, _detailDesignFlag and isDesignSet.
Option Strict Off
Option Explicit On

Imports KGTrayObjects

Namespace KGTrayCalcDesign
Partial Public Class TrDTray

    '===== Tray Design Event

    '===== Tray Design State

    ' ===== Design Update flags.

    Private Sub ProcessDesignUpdate(ByVal intUpdateType As Short, Optional ByVal blnHydraulicFlag As Boolean = False)
        ' Returns without resetting zones or raising any event when geometry is not needed.
        If isGeomNeed = False Then Exit Sub
        ' On each failure path, only update type 1 raises DesignUpdate; other types return quietly
        ' after ResetZones.
        If _calculationValid = False Then
            ResetZones()
            If intUpdateType = 1 Then RaiseEvent DesignUpdate()
        Else
            If _isUnitsOK = False Then
                ResetZones()
                If intUpdateType = 1 Then RaiseEvent DesignUpdate()
            Else
                ' Dual-flow and baffle trays skip all downcomer area work and go straight to the
                ' hydraulic or design calculation below.
                If isDualflowTray = False And isBaffleTray = False Then
                    ' Inputs are validated twice, with False before the area calculations and with
                    ' True after them; _escAreaOkFlag is read again after each call because later
                    ' steps are gated on it.
                    ValidateDesignInputs(False)
                    If _escAreaOkFlag = False Then
                        ResetZones()
                        If intUpdateType = 1 Then RaiseEvent DesignUpdate()
                        Exit Sub
                    End If
                    If isBubbleCapTray Then
                        ' A failed bubble cap check clears _calculationValid but does not reset
                        ' zones, unlike the other failure exits.
                        If CheckBubbleCapDesign(_errorMessage) = False Then
                            _calculationValid = False
                            If intUpdateType = 1 Then RaiseEvent DesignUpdate()
                            Exit Sub
                        End If
                    End If
                    If isCalculationNeed Then ResetZones()
                    ' The center downcomer is always computed here; the second center downcomer
                    ' only when isCenterDcm holds and the flag is still set.
                    CalculateDowncomerArea(CenterDowncomer, intUpdateType)
                    If isCenterDcm() And _escAreaOkFlag Then
                        CalculateDowncomerArea(CenterDowncomer2, intUpdateType)
                    End If
                    ' Tray types above 2 also have the Downcomer/SecondaryDowncomer pair; settings
                    ' are copied from Downcomer to its partner before either area is computed.
                    If _trayType > 2 And _escAreaOkFlag Then
                        ' The secondary-to-primary copy runs before the reverse copy, so when both
                        ' clearance flags are set, the order decides which value both end with.
                        If SecondaryDowncomer.isClearanceF Then Downcomer.SetClearance = SecondaryDowncomer.ClearanceM
                        If Downcomer.isClearanceF Then SecondaryDowncomer.SetClearance = Downcomer.ClearanceM
                        ' A zero depth is assigned directly to SmpDepthM, while a nonzero depth
                        ' goes through the SetSmpDepthM setter; the inlet weir height below
                        ' follows the same pattern.
                        If Downcomer.SmpDepthM = 0 Then
                            SecondaryDowncomer.SmpDepthM = 0
                        Else
                            SecondaryDowncomer.SetSmpDepthM = Downcomer.SmpDepthM
                        End If
                        If Downcomer.InlWeirHtM = 0 Then
                            SecondaryDowncomer.InlWeirHtM = 0
                        Else
                            SecondaryDowncomer.SetInlWeirHtM = Downcomer.InlWeirHtM
                        End If
                        ' When Downcomer has no flagged hole count, the partner's count is set to
                        ' 0 rather than left as it was.
                        If Downcomer.isNoOfCLHolesF Then
                            SecondaryDowncomer.NoOfCLHolesSet = Downcomer.NoOfCLHoles
                        Else
                            SecondaryDowncomer.NoOfCLHolesSet = 0
                        End If
                        If Downcomer.isCenterHoleDiaF Then SecondaryDowncomer.CenterHoleDiaM = Downcomer.CenterHoleDiaM
                        CalculateDowncomerArea(Downcomer, intUpdateType)
                        ' With MF or 3T trays only the first downcomer of the pair is computed.
                        If isSFTraysWithMFOr3T = False Then
                            CalculateDowncomerArea(SecondaryDowncomer, intUpdateType)
                        End If
                    End If
                    ' Tray types above 4 add the LeftDowncomer/FourthDowncomer pair, handled like
                    ' the pair above plus the FW clearance copy; here an unflagged hole count
                    ' leaves the partner's count unchanged.
                    If _trayType > 4 And _escAreaOkFlag Then
                        If LeftDowncomer.isClearanceF Then FourthDowncomer.SetClearance = LeftDowncomer.ClearanceM
                        If FourthDowncomer.isClearanceF Then LeftDowncomer.SetClearance = FourthDowncomer.ClearanceM
                        If LeftDowncomer.SmpDepthM = 0 Then
                            FourthDowncomer.SmpDepthM = 0
                        Else
                            FourthDowncomer.SetSmpDepthM = LeftDowncomer.SmpDepthM
                        End If
                        If LeftDowncomer.InlWeirHtM = 0 Then
                            FourthDowncomer.InlWeirHtM = 0
                        Else
                            FourthDowncomer.SetInlWeirHtM = LeftDowncomer.InlWeirHtM
                        End If
                        If LeftDowncomer.isFWClearanceF Then FourthDowncomer.FWClearanceM = LeftDowncomer.FWClearanceM
                        If LeftDowncomer.isNoOfCLHolesF Then FourthDowncomer.NoOfCLHolesSet = LeftDowncomer.NoOfCLHoles
                        If LeftDowncomer.isCenterHoleDiaF Then FourthDowncomer.CenterHoleDiaM = LeftDowncomer.CenterHoleDiaM
                        CalculateDowncomerArea(LeftDowncomer, intUpdateType)
                        If isSFTraysWithMFOr3T = False Then
                            CalculateDowncomerArea(FourthDowncomer, intUpdateType)
                        End If
                    End If
                    If _escAreaOkFlag Then ValidateDesignInputs(True)
                    ' This check also catches a failure from the final validation, so an
                    ' escape-area problem always ends in ResetZones.
                    If _escAreaOkFlag = False Then
                        ResetZones()
                        If intUpdateType = 1 Then RaiseEvent DesignUpdate()
                        Exit Sub
                    End If
                End If
                ' Only update type 2 uses blnHydraulicFlag, passing it to HydrCalcMax; every other
                ' type goes to RunDesignCalculations with the type itself.
                If intUpdateType = 2 Then
                    HydrCalcMax(1, 1, blnHydraulicFlag)
                Else
                    RunDesignCalculations(intUpdateType)
                End If
            End If
        End If
    End Sub

    Public Sub UpdateSFTypes(ByVal intDCType As Short, ByVal intNewType As Short)
        ' Remove types and ShpValve are written to every downcomer present for the tray type; the
        ' setter is called only where the stored type differs.
        Dim isRemoveType As Boolean = (intNewType = ShpSFTypeRemoveMF Or intNewType = ShpSFTypeRemove3T Or intNewType = ShpValve)
        If isRemoveType Then
            If (CenterDowncomer.intSFType <> intNewType) Then CenterDowncomer.SetintSFType = intNewType
            ' Choosing the valve type also resets intValveTypeNum to 22.
            If intNewType = ShpValve Then intValveTypeNum = 22
            If isCenterDcm() Then
                If CenterDowncomer2.intSFType <> intNewType Then CenterDowncomer2.SetintSFType = intNewType
            End If
            If _trayType > 2 Then
                If Downcomer.intSFType <> intNewType Then Downcomer.SetintSFType = intNewType
                If SecondaryDowncomer.intSFType <> intNewType Then SecondaryDowncomer.SetintSFType = intNewType
            End If
            If _trayType > 4 Then
                If LeftDowncomer.intSFType <> intNewType Then LeftDowncomer.SetintSFType = intNewType
                If FourthDowncomer.intSFType <> intNewType Then FourthDowncomer.SetintSFType = intNewType
            End If
        Else
            ' Only downcomers that already carry MF or 3T devices take the new type, and each pair
            ' follows its first member. The downcomers checked are those of the remove branch.
            If CenterDowncomer.isSFTraysWithMF Or CenterDowncomer.isSFTrays3T Then
                CenterDowncomer.SetintSFType = intNewType
            End If
            If isCenterDcm() Then
                If CenterDowncomer2.isSFTraysWithMF Or CenterDowncomer2.isSFTrays3T Then
                    CenterDowncomer2.SetintSFType = intNewType
                End If
            End If
            If _trayType > 2 Then
                If Downcomer.isSFTraysWithMF Or Downcomer.isSFTrays3T Then
                    Downcomer.SetintSFType = intNewType
                    SecondaryDowncomer.SetintSFType = intNewType
                End If
            End If
            If _trayType > 4 Then
                If LeftDowncomer.isSFTraysWithMF Or LeftDowncomer.isSFTrays3T Then
                    LeftDowncomer.SetintSFType = intNewType
                    FourthDowncomer.SetintSFType = intNewType
                End If
            End If
        End If
        ' Detail design is switched off only if it was on and, after the type change, none of the
        ' three SF tray conditions holds; isDesignSet is cleared in every case.
        Dim isResetDetail As Boolean = _detailDesignFlag And isSFrType3or4Trays = False And isSFTraysWithMFOr3T = False And isSFrType1Trays = False
        Select Case isResetDetail
            Case True
                _detailDesignFlag = False
        End Select
        isDesignSet = False
    End Sub

    ''' <summary>
    ''' The six weir height wrappers all forward the same value to SetWeirHeights, so each one
    ''' updates every downcomer and panel alike.
    ''' </summary>
    Private Sub SetWeirHeightOne(ByVal dblWeirHt As Double)
        SetWeirHeights(dblWeirHt)
    End Sub

    Private Sub SetWeirHeightTwo(ByVal dblWeirHt As Double)
        SetWeirHeights(dblWeirHt)
    End Sub

    Private Sub SetWeirHeightThree(ByVal dblWeirHt As Double)
        SetWeirHeights(dblWeirHt)
    End Sub

    Private Sub SetWeirHeightFour(ByVal dblWeirHt As Double)
        SetWeirHeights(dblWeirHt)
    End Sub

    Private Sub SetWeirHeightFive(ByVal dblWeirHt As Double)
        SetWeirHeights(dblWeirHt)
    End Sub

    Private Sub SetWeirHeightSix(ByVal dblWeirHt As Double)
        SetWeirHeights(dblWeirHt)
    End Sub

    Private Sub SetWeirHeights(ByVal dblWeirHt As Double)
        ' A zero or negative height leaves the downcomers unchanged, but the panels are still
        ' resynced from the downcomers' current heights.
        If dblWeirHt > 0 Then
            CenterDowncomer.SetWeirHtM = dblWeirHt
            CenterDowncomer2.SetWeirHtM = dblWeirHt
            Downcomer.SetWeirHtM = dblWeirHt
            SecondaryDowncomer.SetWeirHtM = dblWeirHt
            LeftDowncomer.SetWeirHtM = dblWeirHt
            FourthDowncomer.SetWeirHtM = dblWeirHt
        End If
        FirstPanel.WeirHtM = CenterDowncomer.WeirHtM
        ' Maps downcomers to panels by tray type. For example, type 4 gives the second panel
        ' CenterDowncomer2's height, the third SecondaryDowncomer's and the fourth Downcomer's.
        ' Types without a case here update only FirstPanel.
        Select Case _trayType
            Case 2
                SecondPanel.WeirHtM = CenterDowncomer2.WeirHtM
            Case 3
                SecondPanel.WeirHtM = Downcomer.WeirHtM
                ThirdPanel.WeirHtM = SecondaryDowncomer.WeirHtM
            Case 4
                SecondPanel.WeirHtM = CenterDowncomer2.WeirHtM
                ThirdPanel.WeirHtM = SecondaryDowncomer.WeirHtM
                FourthPanel.WeirHtM = Downcomer.WeirHtM
            Case 6
                SecondPanel.WeirHtM = SecondaryDowncomer.WeirHtM
                ThirdPanel.WeirHtM = Downcomer.WeirHtM
                FourthPanel.WeirHtM = FourthDowncomer.WeirHtM
                FifthPanel.WeirHtM = LeftDowncomer.WeirHtM
                SixthPanel.WeirHtM = CenterDowncomer2.WeirHtM
        End Select
    End Sub

    ' Begin TPD-141
    Private Sub ApplyCenterHoleArea(ByVal dblValue As Double)
        ' Center and side hole areas share ApplyHoleArea, weir and deck lengths share ApplyLength,
        ' and panel length and width share ApplyPanelDimension, so each pair applies its value the
        ' same way.
        ApplyHoleArea(dblValue)
    End Sub

    Private Sub ApplySideHoleArea(ByVal dblValue As Double)
        ApplyHoleArea(dblValue)
    End Sub

    Private Sub ApplyWeirLength(ByVal dblValue As Double)
        ApplyLength(dblValue)
    End Sub

    Private Sub ApplyDeckLength(ByVal dblValue As Double)
        ApplyLength(dblValue)
    End Sub

    Private Sub ApplyPanelLength(ByVal dblValue As Double)
        ApplyPanelDimension(dblValue)
    End Sub

    Private Sub ApplyPanelWidth(ByVal dblValue As Double)
        ApplyPanelDimension(dblValue)
    End Sub
    ' End TPD-141

End Class
End Namespace
