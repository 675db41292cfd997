' Searches for tray panel pitches, counts caps along a downcomer and picks a spacing value from
' diameter tables. The two pitch solvers follow the same pattern. They save the panel's
' fixed-value flags and first test whether the given or minimum pitch already meets the target. If
' not, they step the free pitch up in coarse increments of 0.313, then back in fine increments of
' 0.063, and write the saved flags back at the end. Each trial writes a pitch into the panel and
' re-evaluates it through CalcPanelGradient or ComputeActiveRowCount, so the last trial values
' stay in the panel.
Option Strict Off
Option Explicit On

Imports System.Math
Imports KGTrayObjects

Namespace KGTrayCalcDesign
Partial Public Class TrDTray
	
    ''' <summary>
    ''' Moves base and/or row pitch until CalcPanelGradient reaches water, then adds any remaining
    ''' difference to one entry of pl.CapsInRow. Pitches held by the panel or the design are not
    ''' moved. The early exits restore only the flag they changed.
    ''' </summary>
    Private Sub SolvePanelPitch(ByVal water As Double, ByRef pl As Panel)
        'Change the panel pitches until the target liquid gradient is achieved
        'If panel's base pitch, row pitch fraction, or total number of rows per path are
        ' known quantities, their values won't change.
        Dim n As Short
        Dim iwa As Double, pitch As Double, row As Double
        Dim nowp As Double
        Dim bkpsia As Boolean, bkrsia As Boolean
        bkpsia = pl.isBasePitchF

        'If an existing base or row pitch is to be used:
        bkrsia = pl.isRowPitchF
        ' Row pitch held: test the base pitch at one below the minimum, written only when the
        ' design has no fixed pitch. If that gradient is already under water, the search ends with
        ' that base pitch left in the panel.
        If bkrsia Or isRowPitchF Or pl.isNoOfRowsPerPathF Then
            'If base pitch not iterated
            If pl.isBasePitchF Then Exit Sub
            row = pl.RowPitchIn
            If Me.isPitchF = False Then
                pl.BasePitchIn = Me.PitchMinIn - 1
            End If
            pl.isBasePitchF = 1
            iwa = CalcPanelGradient(pl, False)
            If iwa < water Then
                pl.isBasePitchF = bkpsia
                Exit Sub
            End If
            pitch = Me.PitchMinIn - 1
        End If
        ' Start of the coarse search. The first step adds 0.313, so a minimum of 3 gives a first
        ' trial base pitch of 2.313.
        pitch = Me.PitchMinIn - 1
        ' Base pitch held and rows per path free: the same early test, using the row pitch at one
        ' below its minimum. If it fails, the coarse search moves the row pitch from there and
        ' keeps the panel's base pitch.
        If (bkpsia Or isPitchF) And Not pl.isNoOfRowsPerPathF Then
            If pl.isRowPitchF Then Exit Sub
            pitch = pl.BasePitchIn
            pl.RowPitchIn = Me.RowPitchMinIn - 1
            pl.isRowPitchF = 1
            iwa = CalcPanelGradient(pl, False)
            If iwa < water Then
                pl.isRowPitchF = bkrsia
                Exit Sub
            End If
            row = Me.RowPitchMinIn - 1
        End If
        'if not, change pitches
        For n = 1 To 46
            ' Coarse search of up to 46 steps that moves only the free pitch. When neither pitch
            ' is held, the row pitch follows as 0.302 times the base pitch, so 2.313 gives 0.6985.
            ' It stops at the first gradient at or below water.
            If bkrsia Or isRowPitchF Or pl.isNoOfRowsPerPathF Then
                'if row pitch given then change base pitch
                pitch = pitch + 0.313
            Else
                If bkpsia Or isPitchF Then
                    'if base pitch given then change row pitch
                    row = row + 0.313
                Else
                    pitch = pitch + 0.313
                    row = pitch * 0.302
                End If
            End If
            ' Each trial clears a flag, writes the value and sets the flag again, so both pitch
            ' flags are set when CalcPanelGradient runs.
            pl.isBasePitchF = 0
            pl.BasePitchIn = pitch
            pl.isBasePitchF = 1
            pl.isRowPitchF = 0
            pl.RowPitchIn = row
            pl.isRowPitchF = 1
            iwa = CalcPanelGradient(pl, False)
            If iwa <= water Then Exit For
        Next n
        ' Fine search when the coarse stop undershot water: step back by 0.063 until the gradient
        ' reaches the last coarse gradient iwa. If it went past iwa, undo one step and recompute.
        If iwa < water Then
            For n = 1 To 46
                If bkrsia Or isRowPitchF Or pl.isNoOfRowsPerPathF Then
                    'if row pitch given then change base pitch
                    pitch = pitch - 0.063
                Else
                    If bkpsia Or isPitchF Then
                        'if base pitch given then change row pitch
                        row = row - 0.063
                    Else
                        pitch = pitch - 0.063
                        row = pitch * 0.302
                    End If
                End If
                pl.isBasePitchF = 0
                pl.BasePitchIn = pitch
                pl.isBasePitchF = 1
                pl.isRowPitchF = 0
                pl.RowPitchIn = row
                pl.isRowPitchF = 1
                nowp = CalcPanelGradient(pl, False)
                If nowp >= iwa Then Exit For
            Next n
            If nowp > iwa Then
                'step back to the last pitch
                If bkrsia Or isRowPitchF Or pl.isNoOfRowsPerPathF Then
                    'if row pitch given then change base pitch
                    pitch = pitch + 0.063
                Else
                    If bkpsia Or isPitchF Then
                        'if base pitch given then change row pitch
                        row = row + 0.063
                    Else
                        pitch = pitch + 0.063
                        row = pitch * 0.302
                    End If
                End If
                pl.isBasePitchF = 0
                pl.BasePitchIn = pitch
                pl.isBasePitchF = 1
                pl.isRowPitchF = 0
                pl.RowPitchIn = row
                pl.isRowPitchF = 1
                nowp = CalcPanelGradient(pl, False)
            End If
        End If
        ' The row flag stays cleared when the number of rows per path is held.
        pl.isBasePitchF = bkpsia
        pl.isRowPitchF = (bkrsia And Not pl.isNoOfRowsPerPathF)
        ' iwa still holds the coarse result, so the remainder is measured from it. The remainder
        ' is negative if all 46 coarse steps stayed above water.
        If iwa = water Then Exit Sub
        'the remaining difference is put on the caps of the middle row
        Dim avm As Double
        avm = water - iwa
        ' Assigning to the Short n rounds the quotient, so 10 rows gives 3.333 and index 3.
        n = pl.NoOfRowsPerPath / 3
        pl.CapsInRow(n) = pl.CapsInRow(n) + avm
    End Sub

    ''' <summary>
    ''' Moves pitches until ComputeActiveRowCount no longer exceeds vp2, starting from base pitch
    ''' vp. A held row pitch or held rows per path moves the base pitch. A held base pitch or valve
    ''' type 9 moves the row pitch. Otherwise the base pitch moves and the row pitch is derived from
    ''' it.
    ''' </summary>
    Private Sub SolveRowPitch(ByVal vp As Double, ByVal vp2 As Double, ByRef pl As Panel)
        'Change the pitch (base and row) to achieve the target valve velocity
        'If panel's base pitch, row pitch fraction, or total number of rows per path are
        ' known quantities, their values won't change
        Dim n As Short
        Dim vp1 As Double, rp As Double, rp1 As Double
        Dim rpn As Double
        Dim bpp As Boolean, repp As Boolean
        Dim fir As Boolean
        bpp = pl.isBasePitchF
        repp = pl.isRowPitchF Or pl.isNoOfRowsPerPathF
        fir = 1

        'If a row pitch is provided:
        If repp Then
            rp1 = pl.RowPitchIn

            If Me.isPitchF = False Then
                pl.isBasePitchF = 0
                pl.BasePitchIn = vp
            End If
            pl.isBasePitchF = 1 'Use the base pitch in the panel
            rp = ComputeActiveRowCount(1, pl.RowPitchIn, pl.BasePitchIn, pl)
            If rp < vp2 Then
                pl.isBasePitchF = bpp
                Exit Sub
            End If
        End If

        If Me.isSieveTray And Me.isPitchF = False Then
            pl.isBasePitchF = 0
            pl.isRowPitchF = 0
        End If

        vp1 = vp
        ' Base pitch held: try it with the default row pitch, which is 0.314 converted through
        ' MtoInCFac for valve type 9, otherwise 0.302 times vp.
        If bpp Then
            vp1 = pl.BasePitchIn
            pl.isRowPitchF = 0
            If Me.intValveTypeNum = 9 Then
                pl.RowPitchIn = 0.314 / _unitConverter.MtoInCFac
            Else
                pl.RowPitchIn = vp * 0.302
            End If
            pl.isRowPitchF = 1
            rp = ComputeActiveRowCount(1, pl.RowPitchIn, pl.BasePitchIn, pl)
            If rp < vp2 Then
                pl.isRowPitchF = repp And Not pl.isNoOfRowsPerPathF
                Exit Sub
            End If
        End If

        ' Starting row pitch for the search when none is held, by the same rule as above.
        If repp = False Then
            If Me.intValveTypeNum = 9 Then
                rp1 = 0.314 / _unitConverter.MtoInCFac
            Else
                rp1 = vp * 0.302
            End If
        End If

        Dim inp As Panel
        inp = pl
        ' The first pass tests the starting values unchanged, and later passes add 0.313. For
        ' valve types 0 and 33 and fixed-valve designs, the row pitch is pinned at 7 while the
        ' base pitch moves.
        For n = 1 To 46
            If (repp) Then 'given row pitch
                If n > 1 Then vp1 = vp1 + 0.313
            Else
                If bpp Or Me.intValveTypeNum = 9 Then
                    If n > 1 Then rp1 = rp1 + 0.313
                Else
                    If n > 1 Then vp1 = vp1 + 0.313
                    If Me.intValveTypeNum = 0 Or Me.intValveTypeNum = 33 Or Me.IsFixedValveDesign Then
                        rp1 = 7
                    Else
                        rp1 = 0.302 * vp1
                    End If
                End If
            End If
            inp.isBasePitchF = 0
            inp.BasePitchIn = vp1
            inp.isBasePitchF = 1
            inp.isRowPitchF = 0
            inp.RowPitchIn = rp1
            inp.isRowPitchF = 1
            rp = ComputeActiveRowCount(1, inp.RowPitchIn, inp.BasePitchIn, pl)
            If rp <= vp2 Then Exit For
            ' fir stays true only when the very first trial already met vp2. It gates the warning
            ' below.
            fir = 0
        Next n

        ' Fine search: step back by 0.063 while the count stays at or below vp2, keeping the last
        ' such count in rp. The step that exceeds vp2 is undone and recomputed.
        If rp < vp2 Then
            For n = 1 To 46
                If repp Or inp.isNoOfRowsPerPathF Then 'given row pitch
                    vp1 = vp1 - 0.063
                Else
                    If bpp Or Me.intValveTypeNum = 9 Then
                        rp1 = rp1 - 0.063
                    Else
                        vp1 = vp1 - 0.063
                        If Me.intValveTypeNum = 0 Or Me.intValveTypeNum = 33 Or Me.IsFixedValveDesign Then
                            rp1 = 7
                        Else
                            rp1 = 0.302 * vp1
                        End If
                    End If
                End If
                inp.isBasePitchF = 0
                inp.BasePitchIn = vp1
                inp.isBasePitchF = 1
                inp.isRowPitchF = 0
                inp.RowPitchIn = rp1
                inp.isRowPitchF = 1
                rpn = ComputeActiveRowCount(1, inp.RowPitchIn, inp.BasePitchIn, pl)

                If rpn > vp2 Then Exit For
                rp = rpn
            Next n
            If rpn > rp Then
                'step back to the last pitch
                If repp Then 'given row pitch
                    vp1 = vp1 + 0.063
                Else
                    If bpp Or Me.intValveTypeNum = 9 Then
                        rp1 = rp1 + 0.063
                    Else
                        vp1 = vp1 + 0.063
                        If Me.intValveTypeNum = 0 Or Me.intValveTypeNum = 33 Or Me.IsFixedValveDesign Then
                            rp1 = 7
                        Else
                            rp1 = 0.302 * vp1
                        End If
                    End If
                End If
                inp.isBasePitchF = 0
                inp.BasePitchIn = vp1
                inp.isBasePitchF = 1
                inp.isRowPitchF = 0
                inp.RowPitchIn = rp1
                inp.isRowPitchF = 1
                rp = ComputeActiveRowCount(1, inp.RowPitchIn, inp.BasePitchIn, pl)

            End If
        End If
        inp.isBasePitchF = bpp
        inp.isRowPitchF = (repp And Not inp.isNoOfRowsPerPathF)

        'Set the warning flag
        If fir Then
            ' Warns only when the first trial landed well under the target. With vp2 = 10, a count
            ' of 9.7 is below 9.78 and needs vp1 under vp + 3.15. A shortfall beyond 2.22 uses the
            ' tighter vp + 2.75 limit.
            If (rp < vp2 - 0.22 And vp1 < vp + 3.15) Or (rp < vp2 - 2.22 And vp1 < vp + 2.75) Then
                _hasPitchWarning = True
            End If
        End If
        inp = Nothing

    End Sub

    ''' <summary>
    ''' Returns a cap count, not a width. Rows are laid across the downcomer bottom at spacing
    ''' newpitch, and each row is filled along its segment at RowPitch. Option a picks the constant
    ''' set (0, 1 or 2). Option 2 builds the set from b and returns 0 when b is 0.
    ''' </summary>
    Private Function CalcDowncomerWidth(ByVal a As Short, ByVal b As Double, ByRef Dc As KGTrayObjects.Downcomer) As Double
        'Count the caps that fit row by row along the downcomer.
        'a = spacing option, b = cap spacing input for overall program
        Dim newpitch As Double, RowPitch As Double
        Dim WallDistance As Double, WallEtoW As Double
        Dim BsWallDistance As Double, EnvWallDistance As Double
        Dim BtmWallDistance As Double
        Dim PCurrentRow As Double, TotalCaps As Double
        Dim CapsInDC As Short
        Dim RightRow As Short, RowNum As Short
        Dim CtrLt As Double, DCLgt As Double
        Dim acSgm As Double
        Dim SegCapsInRow As Double
        Dim BsCapCen As Short
        Dim FirstCap As Boolean, bottomCap As Boolean
        Dim pastEnd As Boolean

        With Dc

            ' intType 1 is treated as rectangular and deducts the gap or envelope width plus a
            ' fixed margin. Other types deduct seven center-hole diameters.
            Dim bcz As Boolean = .intType = 1
            Dim Rectangle As Boolean = bcz

            If Rectangle Then
                BtmWallDistance = .BtmWdtM - .GapOrEnvelopeWdtM - 0.0762
            Else
                BtmWallDistance = .BtmWdtM - 7 * .CenterHoleDiaM
            End If

            Select Case a
                Case 0
                    RowPitch = 0.2845
                    newpitch = 0.375
                    CtrLt = 0.0968
                    DCLgt = 0.0529
                Case 1
                    RowPitch = 0.2959
                    newpitch = 0.7051
                    CtrLt = -0.0365
                    DCLgt = 0.08587
                Case 2
                    If b = 0 Then
                        CalcDowncomerWidth = 0
                        Exit Function
                    End If
                    ' Option 2 uses one spacing for both directions and b scaled by 1000 for both
                    ' offsets.
                    RowPitch = 20 * _unitConverter.MtoInCFac * 1000
                    newpitch = RowPitch
                    CtrLt = b * 1000
                    DCLgt = b * 1000
            End Select

            BsWallDistance = 0.375 + DCLgt / 3
            WallDistance = BtmWallDistance * 1000 - 50.8 - CtrLt * 3
            ' Upper bound on rows. With case 0 and a bottom distance of 0.5, the wall distance is
            ' 448.9096, which over 0.375 floors to 1197, plus 3 gives 1200. The loop normally ends
            ' earlier, when EnvWallDistance passes WallEtoW.
            SegCapsInRow = Floor(WallDistance / newpitch) + 3
            EnvWallDistance = .BtmEtoWDistM * 1000 + 15 + CtrLt
            TotalCaps = 0
            FirstCap = True
            RightRow = SegCapsInRow
            WallEtoW = .BtmEtoWDistM * 1000 + WallDistance - 15 - CtrLt

            For RowNum = 1 To RightRow
                ' Usable length for this row, taken from the segment length at the current
                ' EnvWallDistance, so it changes from row to row.
                acSgm = _trayFunc.SgmLgtCalc(ChordLengthM * 1000, EnvWallDistance, WallDistanceActM * 1000) / 3 - BsWallDistance

                ' Rows alternate. One row starts with a cap at 0. The next is offset by a third of
                ' RowPitch and starts with two caps if that offset fits. Each further RowPitch
                ' step adds two caps, up to 45 steps. With acSgm = 1.0 and RowPitch 0.2845, the
                ' rows get 7 and 8 caps.
                If FirstCap Then
                    CapsInDC = 1
                    PCurrentRow = 0#
                    FirstCap = False
                Else
                    CapsInDC = 0
                    PCurrentRow = RowPitch / 3
                    bottomCap = PCurrentRow <= acSgm
                    If bottomCap Then CapsInDC = 2
                    FirstCap = True
                End If

                For BsCapCen = 1 To 45
                    PCurrentRow = PCurrentRow + RowPitch
                    If PCurrentRow > acSgm Then Exit For
                    CapsInDC = CapsInDC + 2
                Next BsCapCen

                TotalCaps = TotalCaps + CapsInDC
                ' Advance to the next row and stop once it passes WallEtoW.
                EnvWallDistance = EnvWallDistance + newpitch
                pastEnd = EnvWallDistance > WallEtoW
                If pastEnd Then Exit For
            Next RowNum
        End With

        CalcDowncomerWidth = TotalCaps

    End Function

    ''' <summary>
    ''' Returns 26 when LargStg is set. Otherwise it returns a value chosen by tower diameter, or 14
    ''' when the diameter exceeds every threshold. Index 0 of each table is never read.
    ''' </summary>
    Private Function InterpolateTableValue() As Double
        Dim spacingByStep As Object = New Object() {0, 16, 16.5, 17, 17.5, 18, 18.5, 19, 19.5, 20, 20.5, 21, 21.5, 22, 22.5, 23, 23.5, 24, 24.5, 25, 25.5}
        Dim diameterLimits As Object = New Object() {0, 2, 2.5, 3, 4, 5, 6, 7, 8, 9, 10, 11, 12, 13, 15, 16, 18, 21}
        Dim spacingByDia As Object = New Object() {0, 17, 18.5, 19, 19, 20, 20.5, 20.75, 21, 21.25, 21.5, 21.75, 22.25, 22.75, 23, 23.75, 24, 25}

        If Me.LargStg = True Then
            InterpolateTableValue = 26
        Else
            InterpolateTableValue = 14
            Dim myLength As Double
            ' Tray type 1 uses thresholds 43, 66, 89 and so on, rising by 23. A diameter of 50
            ' fails 43, falls under 66 and gets spacingByStep(2) = 16.5.
            If Me._trayType = 1 Then
                Dim myDia As Double = 20
                myLength = 1

                Do
                    myDia = myDia + 23
                    If Me.TowerDiameterFt < myDia Then
                        InterpolateTableValue = spacingByStep(myLength)
                        Exit Do
                    End If
                    myLength = myLength + 1
                Loop While myLength <= 20
            Else
                ' Other types take the first diameterLimits entry above the diameter and return
                ' spacingByDia at the same index. A diameter of 4.5 first falls under 5 at index
                ' 5, giving 20.
                myLength = 1
                Do
                    If Me.TowerDiameterFt < diameterLimits(myLength) Then
                        InterpolateTableValue = spacingByDia(myLength)
                        Exit Do
                    End If
                    myLength = myLength + 1
                Loop While myLength <= 17
            End If
        End If
    End Function

End Class
End Namespace
