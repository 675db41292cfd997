' Resets a tray's option flags and geometry to defaults, sizes downcomer bottom widths by
' iteration, stores design comment and note text, and maps a valve type and new tray type to an
' index. SetDefaultTrayDetails first clears the flags and then lets the valve-type branch turn
' single ones back on, so that order matters. CalculateDowncomerArea loops over trial widths: for
' each one it computes a downcomer area and a reference area, forms a ratio and hands it to
' _trayFunc.Iterate. After the loop it snaps the width to a grid, writes it into linked downcomer
' objects and calls itself on them to compare net area against escape area. Thresholds, defaults
' and result codes are mostly read from ConstantTable by index, alongside literal valve-type
' cases.
Option Strict Off
Option Explicit On

Imports KGTrayObjects
Imports KGTrayCalcDcm
Imports KGTrayCalcUF
Imports KGTrayCalcFlood
Imports GarvoNor
Imports Bootstrap


Namespace KGTrayCalcDesign
Partial Public Class TrDTray

    '\ Setting all tray dimensions to default values
    Public Sub SetDefaultTrayDetails(ByVal isValveTypeChange As Boolean)

        Dim intValveTyp As Short
        Dim blnResetCap, blnResetUnits As Boolean

        With Me

            ' The dimple, cap and unit-code options are reset only when the valve type is
            ' changing. Otherwise they keep their current values while the four flags below are
            ' always reset.
            If isValveTypeChange Then

                ._aUnitCodeF = ConstantTable.GetInt32(7) <> 0
                ._hasDimpleOption = ConstantTable.GetInt32(7) <> 0
                ._hasCapOption = ConstantTable.GetInt32(7) <> 0

            End If

            ' All four flags get the same table-derived default before the Select. Each branch
            ' below can then only switch individual flags to the entry-1 value; none of them
            ' restores a default.
            ._hasSideDowncomer = ConstantTable.GetInt32(7) <> 0
            ._hUnitFlag = ConstantTable.GetInt32(7) <> 0
            ._dimpleFlag = ConstantTable.GetInt32(7) <> 0
            ._hasAntiSpinOption = ConstantTable.GetInt32(7) <> 0

            ' The Select uses this local copy. The combined test further down reads
            ' .intValveTypeNum again.
            intValveTyp = .intValveTypeNum

            Select Case intValveTyp

                ' Each Case mixes literal codes with offsets from ConstantTable entry 11. Select
                ' Case takes the first matching branch, so a code that matches two branches gets
                ' the earlier one.
                Case 0, 3, ConstantTable.GetInt32(11) + 9
                    If .isAntiSpinValve Then ._hasAntiSpinOption = ConstantTable.GetInt32(1) <> 0
                    ' The boolean is turned into 0 or 1 and compared with entry 7. The branch for
                    ' entry 11 + 2 and entry 11 + 4 instead tests isDimpledValve directly.
                    If If(.isDimpledValve, 1, 0) = ConstantTable.GetInt32(7) Then ._dimpleFlag = ConstantTable.GetInt32(1) <> 0

                Case 1, 2, ConstantTable.GetInt32(11) + 3
                    If .isAntiSpinValve Then ._hasAntiSpinOption = ConstantTable.GetInt32(1) <> 0
                    If If(.isDimpledValve, 1, 0) = ConstantTable.GetInt32(7) Then ._dimpleFlag = ConstantTable.GetInt32(1) <> 0

                ' The side-downcomer flag depends only on whether _bayCount equals entry 26, again
                ' compared as a 0/1 value against entry 7.
                Case 5
                    If If(._bayCount = ConstantTable.GetInt32(26), 1, 0) = ConstantTable.GetInt32(7) Then ._hasSideDowncomer = ConstantTable.GetInt32(1) <> 0

                Case ConstantTable.GetInt32(11)
                    If .isAntiSpinValve Then ._hasAntiSpinOption = ConstantTable.GetInt32(1) <> 0
                    If If(.isDimpledValve, 1, 0) = ConstantTable.GetInt32(7) Then ._dimpleFlag = ConstantTable.GetInt32(1) <> 0

                Case ConstantTable.GetInt32(11) + 2, ConstantTable.GetInt32(11) + 4
                    If .isDimpledValve Then ._dimpleFlag = ConstantTable.GetInt32(1) <> 0

                Case ConstantTable.GetInt32(11) + 10
                    If If(._bayCount = ConstantTable.GetInt32(26), 1, 0) = ConstantTable.GetInt32(7) Then ._hasSideDowncomer = ConstantTable.GetInt32(1) <> 0

            End Select

            ' Uses And rather than AndAlso, so both valve-type comparisons are evaluated. The
            ' side-downcomer test here uses entry 27 rather than entry 26.
            If If(.intValveTypeNum = ConstantTable.GetInt32(5), 1, 0) = ConstantTable.GetInt32(7) And If(.intValveTypeNum = ConstantTable.GetInt32(25), 1, 0) = ConstantTable.GetInt32(7) Then
                If If(._bayCount = ConstantTable.GetInt32(27), 1, 0) = ConstantTable.GetInt32(7) Then ._hasSideDowncomer = ConstantTable.GetInt32(1) <> 0
            End If

            ' The H-unit flag is set from the bay-width index alone and does not depend on the
            ' valve type.
            If If(._bayWidthIndex = ConstantTable.GetInt32(23), 1, 0) = ConstantTable.GetInt32(7) Then ._hUnitFlag = ConstantTable.GetInt32(1) <> 0

            '\ Total bubbling and open area of bubble cap trays
            If .isBubbleCapTray Then

                ' For bubble-cap trays the open-area values are cleared on every call. The cap,
                ' riser and shroud geometry is cleared only for the valve code at entry 15.
                .SetpctOpenArea = ConstantTable.GetDouble(0)
                .OpenAreaM2 = ConstantTable.GetDouble(0)

                blnResetCap = (.intValveTypeNum = ConstantTable.GetInt32(15))

                If blnResetCap Then

                    .CapHtM = ConstantTable.GetDouble(0)
                    .CapIDM = ConstantTable.GetDouble(0)
                    .isCapIDF = ConstantTable.GetInt32(7) <> 0
                    .RiserHtM = ConstantTable.GetDouble(0)
                    .RiserODM = ConstantTable.GetDouble(0)
                    .isRiserIDF = ConstantTable.GetInt32(7) <> 0
                    .ShroudRingHtM = ConstantTable.GetDouble(0)
                    ' The nominal cap-size index is reset to entry 2, unlike the dimensions above,
                    ' which all take double entry 0.
                    .intNominalCapSizeIndexSet = CShort(ConstantTable.GetInt32(2))

                End If

            End If

            ' All resets above apply to every tray. The open-area and units resets below are
            ' reached only when isKittelTray is true.
            If Not .isKittelTray Then
                Exit Sub
            End If

            .OpenAreaM2 = ConstantTable.GetDouble(0)

            ' Uses Or, so both comparisons run. Units are reset for either of the two valve codes
            ' at entries 32 and 39.
            blnResetUnits = (.intValveTypeNum = ConstantTable.GetInt32(32) Or .intValveTypeNum = ConstantTable.GetInt32(39))

            '\ Default units system
            If blnResetUnits Then
                .UnitsSet = ConstantTable.GetDouble(0)
            End If

        End With

    End Sub
    ''' <summary>
    ''' Iteratively finds a bottom width for objDowncomer, seeded from its top width, and returns
    ''' that width. Types other than the four handled codes fall through every Case and return the
    ''' Double default of 0. dblRefAreaM2 is ByRef: the caller sees the last reference area, and for
    ''' the first type code it is never assigned here, so it keeps the caller's value.
    ''' </summary>
    Private Function CalculateDowncomerArea(ByRef objDowncomer As KGTrayObjects.Downcomer, ByRef dblRefAreaM2 As Double, Optional ByVal blnOption As Boolean = False) As Double

        Dim dblAreaM2, dblDistM As Double
        Dim intIteration As Short

        Dim dblWidthM, dblStep, dblRatio As Double
        Dim dblTarget As Double
        Dim intStatus As Short

        Dim dblPrevWidth, dblPrevRatio, dblTolerance As Double
        Dim dblTopWdtM As Double

        ' intStatus, dblPrevWidth and dblPrevRatio are passed to _trayFunc.Iterate on every pass,
        ' so they carry the iteration's state between passes.
        intStatus = CShort(ConstantTable.GetInt32(1))
        dblStep = ConstantTable.GetDouble(313)
        dblTarget = ConstantTable.GetDouble(229)

        dblTopWdtM = objDowncomer.TopWdtM
        dblTolerance = ConstantTable.GetDouble(19)

        ' The first trial width is the top width scaled by entry 382. Some branches replace it
        ' with entry 263 on the first pass.
        dblWidthM = dblTopWdtM * ConstantTable.GetDouble(382)

        ' The counter starts at entry 1 and grows by entry 1 per pass. The loop ends after the
        ' pass that takes it past entry 18, or earlier when Iterate signals.
        intIteration = CShort(ConstantTable.GetInt32(1))

        Do

            Select Case objDowncomer.intType

                Case ConstantTable.GetInt32(1)

                    ' The first type code needs only one segment area at the trial width, with no
                    ' linked downcomers.
                    dblAreaM2 = _trayFunc.SgmAreaCalc(TowerDiameterM, dblWidthM, WallDistanceActM)

                Case ConstantTable.GetInt32(1) + 1

                    ' Distance for the center-type case: entry 25 times the difference between
                    ' tower diameter and trial width.
                    dblDistM = ConstantTable.GetDouble(25) * (TowerDiameterM - dblWidthM)

                    If isClampingBarStraight Then

                        ' With a straight clamping bar, the area is the top net area minus a
                        ' rectangle. The rectangle is the width lost times the chord length less
                        ' entry 3 times the hole offset, with the offset converted by entry 161.
                        dblAreaM2 = objDowncomer.TopNetAreaM2 - ((objDowncomer.TopWdtM - dblWidthM) * (objDowncomer.TopChordLgtM - ConstantTable.GetDouble(3) * HoleOffsetMM / ConstantTable.GetDouble(161)))

                    Else

                        dblAreaM2 = TwrAreaM2 - ConstantTable.GetDouble(3) * _trayFunc.SgmAreaCalc(TowerDiameterM, dblDistM, WallDistanceActM)

                    End If


                    ' For 3T trays the first pass seeds the width with entry 263 before it is
                    ' pushed to CenterDowncomer2.
                    If CenterDowncomer2.isSFTrays3T And intIteration = ConstantTable.GetInt32(1) Then
                        dblWidthM = ConstantTable.GetDouble(263)
                    End If

                    ' The linked downcomer takes its width in feet, so metres are divided by the
                    ' converter factor.
                    CenterDowncomer2.BtmWdtFtSet = dblWidthM / _unitConverter.MtoFtCFac
                    ' Recursive call on the linked downcomer. Its return value is discarded, and
                    ' the second argument is a temporary, so this call's dblRefAreaM2 is not
                    ' touched.
                    CalculateDowncomerArea(CenterDowncomer2, CShort(ConstantTable.GetInt32(7)))

                    ' The reference becomes entry 3 times the escape area of this downcomer.
                    dblRefAreaM2 = objDowncomer.EscAreaM2 * ConstantTable.GetDouble(3)
                    ' Recomputes the area from the segment formula after the recursive call. This
                    ' replaces the value chosen in the clamping-bar branch above.
                    dblAreaM2 = TwrAreaM2 - ConstantTable.GetDouble(3) * _trayFunc.SgmAreaCalc(TowerDiameterM, dblDistM, WallDistanceActM)

                Case ConstantTable.GetInt32(1) + 2

                    ' The current trial width is stored as the receive width before a first-pass
                    ' seed may change it. It therefore holds the width from the start of this
                    ' pass.
                    objDowncomer.SFrReceiveWdtM = dblWidthM


                    If Downcomer.isSFTrays3T Then

                        If intIteration = ConstantTable.GetInt32(1) Then
                            dblWidthM = ConstantTable.GetDouble(263)
                        End If

                        ' The outer chord sits at the linked downcomer's center-to-wall distance
                        ' plus width divided by entry 3.
                        dblDistM = Downcomer.TopCtoWDistM + (dblWidthM / ConstantTable.GetDouble(3))

                        ' The area is the difference of two SgmAreaCalc results at dblDistM and
                        ' dblDistM minus the width: the strip between the two chords.
                        dblAreaM2 = _trayFunc.SgmAreaCalc(TowerDiameterM, dblDistM, WallDistanceActM) - _trayFunc.SgmAreaCalc(TowerDiameterM, dblDistM - dblWidthM, WallDistanceActM)

                    Else

                        ' The panel areas picked here depend on _trayType against entry 5. Both
                        ' values are replaced further down in this branch, after the linked
                        ' downcomers are recomputed.
                        If _trayType < ConstantTable.GetInt32(5) Then
                            CalculatePanelAreas()
                            dblRefAreaM2 = ThirdPanel.GrossActiveAreaM2
                            dblAreaM2 = FirstPanel.GrossActiveAreaM2

                        Else
                            CalculatePanelAreas()
                            dblRefAreaM2 = FifthPanel.GrossActiveAreaM2
                            dblAreaM2 = SecondPanel.GrossActiveAreaM2

                        End If

                        ' The same trial width goes to both linked downcomers, in feet, before
                        ' each is recomputed recursively.
                        Downcomer.BtmWdtFtSet = dblWidthM / _unitConverter.MtoFtCFac
                        SecondaryDowncomer.BtmWdtFtSet = dblWidthM / _unitConverter.MtoFtCFac

                        CalculateDowncomerArea(Downcomer, CShort(ConstantTable.GetInt32(7)))
                        CalculateDowncomerArea(SecondaryDowncomer, CShort(ConstantTable.GetInt32(7)))

                        ' The final reference for this branch is the sum of the two off-center
                        ' escape areas.
                        dblRefAreaM2 = DcmOffCenterToS.EscAreaM2 + DcmOffCenterToC.EscAreaM2

                        dblDistM = Downcomer.TopCtoWDistM + (dblWidthM / ConstantTable.GetDouble(3))
                        dblAreaM2 = _trayFunc.SgmAreaCalc(TowerDiameterM, dblDistM, WallDistanceActM) - _trayFunc.SgmAreaCalc(TowerDiameterM, dblDistM - dblWidthM, WallDistanceActM)

                    End If

                Case ConstantTable.GetInt32(1) + 4

                    ' The side-inlet case mirrors the off-center one, using LeftDowncomer and
                    ' FourthDowncomer.
                    objDowncomer.SFrReceiveWdtM = dblWidthM

                    If SecondaryDowncomer.isSFTrays3T Then

                        If intIteration = ConstantTable.GetInt32(1) Then
                            dblWidthM = ConstantTable.GetDouble(263)
                        End If

                        dblDistM = LeftDowncomer.TopCtoWDistM + (dblWidthM / ConstantTable.GetDouble(3))

                        dblAreaM2 = _trayFunc.SgmAreaCalc(TowerDiameterM, dblDistM, WallDistanceActM) - _trayFunc.SgmAreaCalc(TowerDiameterM, dblDistM - dblWidthM, WallDistanceActM)

                    Else

                        '\ Side inlet
                        CalculatePanelAreas()
                        dblRefAreaM2 = FourthPanel.GrossActiveAreaM2
                        dblAreaM2 = FirstPanel.GrossActiveAreaM2

                        ' Unlike the other branches, these widths are assigned in metres through
                        ' BtmWdtM, with no feet conversion.
                        LeftDowncomer.BtmWdtM = dblWidthM
                        FourthDowncomer.BtmWdtM = dblWidthM
                        CalculateDowncomerArea(LeftDowncomer, CShort(ConstantTable.GetInt32(7)))
                        CalculateDowncomerArea(FourthDowncomer, CShort(ConstantTable.GetInt32(7)))

                        ' The panel reference chosen above is replaced by the sum of the two side
                        ' escape areas.
                        dblRefAreaM2 = DcmOffSideToS.EscAreaM2 + DcmOffSideToC.EscAreaM2

                        '\ Side inlet
                        dblDistM = LeftDowncomer.TopCtoWDistM + (dblWidthM / ConstantTable.GetDouble(3))

                        dblAreaM2 = _trayFunc.SgmAreaCalc(TowerDiameterM, dblDistM, WallDistanceActM) - _trayFunc.SgmAreaCalc(TowerDiameterM, dblDistM - dblWidthM, WallDistanceActM)

                    End If

            End Select


            ' Before the division, the reference area is replaced with entry 19 when the 0/1
            ' result of "reference is positive" equals entry 7.
            If If(Not (dblRefAreaM2 <= ConstantTable.GetDouble(0)), 1, 0) = ConstantTable.GetInt32(7) Then dblRefAreaM2 = ConstantTable.GetDouble(19)
            ' The ratio is entry 23 minus area over reference. This is the quantity Iterate works
            ' on.
            dblRatio = ConstantTable.GetDouble(23) - dblAreaM2 / dblRefAreaM2

            ' Iterate receives the width, ratio, step, target, tolerance, top width and the state
            ' variables. A result above entry 7 ends the loop before the counter is advanced.
            If _trayFunc.Iterate(dblWidthM, dblRatio, dblStep, dblTarget, dblTolerance, dblTopWdtM, intStatus, dblPrevWidth, dblPrevRatio) > ConstantTable.GetInt32(7) Then
                Exit Do
            End If

            intIteration = CShort(intIteration + ConstantTable.GetInt32(1))

        Loop Until intIteration > ConstantTable.GetInt32(18)

        ' Post-processing by type: the first code returns the raw iterated width, and the others
        ' snap it and check the linked downcomers.
        Select Case objDowncomer.intType

            Case ConstantTable.GetInt32(1)
                CalculateDowncomerArea = dblWidthM

            Case ConstantTable.GetInt32(1) + 1

                ' Snapping: scale by entry 14, add entry 25, truncate with Fix and rescale by
                ' entry 63. Fix drops the fraction toward zero, e.g. Fix(7.9) = 7, so the result
                ' lands on a multiple of entry 63.
                dblWidthM = Fix((dblWidthM * ConstantTable.GetDouble(14)) + ConstantTable.GetDouble(25)) * ConstantTable.GetDouble(63)
                CenterDowncomer2.BtmWdtFtSet = dblWidthM / _unitConverter.MtoFtCFac
                CalculateDowncomerArea(CenterDowncomer2, CShort(ConstantTable.GetInt32(7)))

                ' If the snapped width leaves the net area below entry 3 times the escape area,
                ' the width grows by one step of entry 63.
                If CenterDowncomer2.BtmNetAreaM2 < objDowncomer.EscAreaM2 * ConstantTable.GetDouble(3) Then dblWidthM = dblWidthM + ConstantTable.GetDouble(63)

                ' The returned width is snapped again, this time with entry 383 as the offset
                ' before truncation.
                CalculateDowncomerArea = Fix(dblWidthM * ConstantTable.GetDouble(14) + ConstantTable.GetDouble(383)) * ConstantTable.GetDouble(63)

            Case ConstantTable.GetInt32(1) + 2

                dblWidthM = Fix(dblWidthM * ConstantTable.GetDouble(14) + ConstantTable.GetDouble(25)) * ConstantTable.GetDouble(63)
                Downcomer.BtmWdtFtSet = dblWidthM / _unitConverter.MtoFtCFac
                SecondaryDowncomer.BtmWdtFtSet = dblWidthM / _unitConverter.MtoFtCFac

                CalculateDowncomerArea(Downcomer, CShort(ConstantTable.GetInt32(7)))
                CalculateDowncomerArea(SecondaryDowncomer, CShort(ConstantTable.GetInt32(7)))

                ' Only Downcomer's net area is compared. SecondaryDowncomer is recomputed but not
                ' checked.
                If Downcomer.BtmNetAreaM2 < DcmOffCenterToS.EscAreaM2 + DcmOffCenterToC.EscAreaM2 Then dblWidthM = dblWidthM + ConstantTable.GetDouble(63)

                CalculateDowncomerArea = Fix(dblWidthM * ConstantTable.GetDouble(14) + ConstantTable.GetDouble(383)) * ConstantTable.GetDouble(63)

            Case ConstantTable.GetInt32(1) + 4

                dblWidthM = Fix(dblWidthM * ConstantTable.GetDouble(14) + ConstantTable.GetDouble(25)) * ConstantTable.GetDouble(63)
                LeftDowncomer.BtmWdtM = dblWidthM
                FourthDowncomer.BtmWdtM = dblWidthM
                CalculateDowncomerArea(LeftDowncomer, CShort(ConstantTable.GetInt32(7)))
                CalculateDowncomerArea(FourthDowncomer, CShort(ConstantTable.GetInt32(7)))

                ' Only LeftDowncomer's net area is checked against the side escape areas before
                ' the one-step widening.
                If LeftDowncomer.BtmNetAreaM2 < DcmOffSideToS.EscAreaM2 + DcmOffSideToC.EscAreaM2 Then dblWidthM = dblWidthM + ConstantTable.GetDouble(63)

                CalculateDowncomerArea = Fix(dblWidthM * ConstantTable.GetDouble(14) + ConstantTable.GetDouble(383)) * ConstantTable.GetDouble(63)

        End Select


    End Function
    Public Property DesignComment(ByVal intIndex As Short) As String
        Get
            ' Returns the stored text at the given index unchanged.
            DesignComment = _designComments(intIndex)
        End Get
        Set(ByVal Value As String)
            ' Trailing spaces are stripped on write, so a value of only spaces is stored as empty.
            _designComments(intIndex) = RTrim(Value)
        End Set
    End Property
    Public Property DesignNote(ByVal intIndex As Short) As String
        Get
            DesignNote = _designNotes(intIndex)
        End Get
        Set(ByVal Value As String)
            _designNotes(intIndex) = RTrim(Value)
        End Set
    End Property
    ''' <summary>
    ''' True if any design note in the scanned index range holds text, false otherwise.
    ''' </summary>
    Public Function isDesignNote() As Boolean

        Dim i As Short

        ' Scans indices from entry 7 to entry 8 in steps of entry 1, so notes outside that range
        ' are ignored.
        For i = ConstantTable.GetInt32(7) To ConstantTable.GetInt32(8) Step ConstantTable.GetInt32(1)
            ' VB string comparison treats Nothing as equal to "", so an unset note counts as
            ' empty. The first non-empty one returns True at once.
            If _designNotes(i) <> "" Then
                isDesignNote = ConstantTable.GetInt32(1) <> 0
                Exit Function
            End If
        Next i

        isDesignNote = ConstantTable.GetInt32(7) <> 0

    End Function
    ''' <summary>
    ''' Maps a valve code and a target tray type to an index. Tray types not listed under a valve
    ''' code give entry 7, and unlisted valve codes give entry 1 only for tray type entry 3.
    ''' </summary>
    Public Function ValveTypeIndex(ByVal intValveTypeN As Short, ByVal intNewTrayType As Short) As Short


        ' Example: valve code 2 with new tray type 0 returns entry 4. The same valve with tray
        ' type entry 8 returns entry 3.
        Select Case intValveTypeN

            Case 0, 3
                If intNewTrayType = ConstantTable.GetInt32(17) Or intNewTrayType = ConstantTable.GetInt32(3) Then
                    ValveTypeIndex = CShort(ConstantTable.GetInt32(1))
                Else
                    ValveTypeIndex = CShort(ConstantTable.GetInt32(7))
                End If

            Case 1, 16
                If intNewTrayType = ConstantTable.GetInt32(7) Or intNewTrayType = ConstantTable.GetInt32(8) Or intNewTrayType = ConstantTable.GetInt32(3) Then
                    ValveTypeIndex = CShort(ConstantTable.GetInt32(1))
                Else
                    ValveTypeIndex = CShort(ConstantTable.GetInt32(7))
                End If

            Case 13
                If intNewTrayType = ConstantTable.GetInt32(7) Then
                    ValveTypeIndex = CShort(ConstantTable.GetInt32(2))
                Else
                    If intNewTrayType = ConstantTable.GetInt32(3) Then
                        ValveTypeIndex = CShort(ConstantTable.GetInt32(1))
                    Else
                        ValveTypeIndex = CShort(ConstantTable.GetInt32(7))
                    End If
                End If

            ' Valve code 9 gives the same result, entry 3, for tray type 0 and for tray type entry
            ' 3.
            Case 9
                Select Case intNewTrayType
                    Case 0, ConstantTable.GetInt32(3)
                        ValveTypeIndex = CShort(ConstantTable.GetInt32(3))
                    Case ConstantTable.GetInt32(8)
                        ValveTypeIndex = CShort(ConstantTable.GetInt32(2))
                    Case Else
                        ValveTypeIndex = CShort(ConstantTable.GetInt32(7))
                End Select

            Case 2
                Select Case intNewTrayType
                    Case 0
                        ValveTypeIndex = CShort(ConstantTable.GetInt32(4))
                    Case ConstantTable.GetInt32(3)
                        ValveTypeIndex = CShort(ConstantTable.GetInt32(1))
                    Case ConstantTable.GetInt32(8)
                        ValveTypeIndex = CShort(ConstantTable.GetInt32(3))
                    Case Else
                        ValveTypeIndex = CShort(ConstantTable.GetInt32(7))
                End Select

            Case 5
                Select Case intNewTrayType
                    Case 0
                        ValveTypeIndex = CShort(ConstantTable.GetInt32(5))
                    Case ConstantTable.GetInt32(3)
                        ValveTypeIndex = CShort(ConstantTable.GetInt32(7))
                    Case ConstantTable.GetInt32(8)
                        ValveTypeIndex = CShort(ConstantTable.GetInt32(4))
                    Case Else
                        ValveTypeIndex = CShort(ConstantTable.GetInt32(7))
                End Select

            Case 7
                Select Case intNewTrayType
                    Case 0
                        ValveTypeIndex = CShort(ConstantTable.GetInt32(6))
                    Case ConstantTable.GetInt32(3)
                        ValveTypeIndex = CShort(ConstantTable.GetInt32(1))
                    Case ConstantTable.GetInt32(8)
                        ValveTypeIndex = CShort(ConstantTable.GetInt32(5))
                    Case Else
                        ValveTypeIndex = CShort(ConstantTable.GetInt32(7))
                End Select

            Case 8
                Select Case intNewTrayType
                    Case 0
                        ValveTypeIndex = CShort(ConstantTable.GetInt32(8))
                    Case ConstantTable.GetInt32(3)
                        ValveTypeIndex = CShort(ConstantTable.GetInt32(2))
                    Case ConstantTable.GetInt32(8)
                        ValveTypeIndex = CShort(ConstantTable.GetInt32(6))
                    Case Else
                        ValveTypeIndex = CShort(ConstantTable.GetInt32(7))
                End Select

            Case 23
                Select Case intNewTrayType
                    Case 0
                        ValveTypeIndex = CShort(ConstantTable.GetInt32(20))
                    Case ConstantTable.GetInt32(3)
                        ValveTypeIndex = CShort(ConstantTable.GetInt32(4))
                    Case ConstantTable.GetInt32(8)
                        ValveTypeIndex = CShort(ConstantTable.GetInt32(8))
                    Case Else
                        ValveTypeIndex = CShort(ConstantTable.GetInt32(7))
                End Select

            Case 15
                Select Case intNewTrayType
                    Case 0
                        ValveTypeIndex = CShort(ConstantTable.GetInt32(17))
                    Case ConstantTable.GetInt32(3)
                        ValveTypeIndex = CShort(ConstantTable.GetInt32(1))
                    Case ConstantTable.GetInt32(8)
                        ValveTypeIndex = CShort(ConstantTable.GetInt32(20))
                    Case Else
                        ValveTypeIndex = CShort(ConstantTable.GetInt32(7))
                End Select

            Case 17
                Select Case intNewTrayType
                    Case 0
                        ValveTypeIndex = CShort(ConstantTable.GetInt32(12))
                    Case ConstantTable.GetInt32(3)
                        ValveTypeIndex = CShort(ConstantTable.GetInt32(1))
                    Case ConstantTable.GetInt32(8)
                        ValveTypeIndex = CShort(ConstantTable.GetInt32(17))
                    Case Else
                        ValveTypeIndex = CShort(ConstantTable.GetInt32(7))
                End Select

            Case 10
                Select Case intNewTrayType
                    Case 0
                        ValveTypeIndex = CShort(ConstantTable.GetInt32(10))
                    Case ConstantTable.GetInt32(3)
                        ValveTypeIndex = CShort(ConstantTable.GetInt32(1))
                    Case ConstantTable.GetInt32(8)
                        ValveTypeIndex = CShort(ConstantTable.GetInt32(12))
                    Case Else
                        ValveTypeIndex = CShort(ConstantTable.GetInt32(7))
                End Select

            Case 12
                If intNewTrayType = ConstantTable.GetInt32(7) Then
                    ValveTypeIndex = CShort(ConstantTable.GetInt32(28))
                Else
                    If intNewTrayType = ConstantTable.GetInt32(3) Then
                        ValveTypeIndex = CShort(ConstantTable.GetInt32(1))
                    Else
                        ValveTypeIndex = CShort(ConstantTable.GetInt32(7))
                    End If
                End If

            Case 22
                Select Case intNewTrayType
                    Case 0
                        ValveTypeIndex = CShort(ConstantTable.GetInt32(11))
                    Case ConstantTable.GetInt32(8)
                        ValveTypeIndex = CShort(ConstantTable.GetInt32(10))
                    Case Else
                        If intNewTrayType = ConstantTable.GetInt32(3) Then
                            ValveTypeIndex = CShort(ConstantTable.GetInt32(1))
                        Else
                            ValveTypeIndex = CShort(ConstantTable.GetInt32(7))
                        End If
                End Select

            ' Same mapping as case 8. Select Case takes the first match, so a value matching both
            ' uses case 8's branch.
            Case ConstantTable.GetInt32(24)
                Select Case intNewTrayType
                    Case 0
                        ValveTypeIndex = CShort(ConstantTable.GetInt32(8))
                    Case ConstantTable.GetInt32(3)
                        ValveTypeIndex = CShort(ConstantTable.GetInt32(2))
                    Case ConstantTable.GetInt32(8)
                        ValveTypeIndex = CShort(ConstantTable.GetInt32(6))
                    Case Else
                        ValveTypeIndex = CShort(ConstantTable.GetInt32(7))
                End Select

            ' Valve codes with no branch of their own only distinguish tray type entry 3 from
            ' every other tray type.
            Case Else
                If intNewTrayType = ConstantTable.GetInt32(3) Then
                    ValveTypeIndex = CShort(ConstantTable.GetInt32(1))
                Else
                    ValveTypeIndex = CShort(ConstantTable.GetInt32(7))
                End If
        End Select

    End Function

End Class
End Namespace
