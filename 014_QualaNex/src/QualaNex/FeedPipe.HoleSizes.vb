' Reports and stores hole and slot data for each distributor in `_pipeRecords`, indexed by
' distributor and by split location. The type text is matched against a fixed set of string-table
' entries. Hole counts come from `SegmentIds`, and the `SegmentLocked` flags decide which counts
' were entered and which are derived from the others. Widths come either from stored `PitchValues`
' or, when `TroughFlag` is set, from an iterative search through `_trayFunctions.Iterate`. The
' unit variants, wrap lengths and hydraulic diameters all build on `HoleDiaM` and `LateralDiaM`,
' and the setters write straight into the record.
Option Strict Off
Option Explicit On


Namespace QualaNex
Partial Public Class FeedPipe

    '---------------------------------------------------------------------------------------
    ' procedure : strFeedPipeType
    ' purpose   : Reports or changes the type of hole or slot
    ' arguments : intDIndex = distributor index number.
    '             isDisplay = True to report the type as it is displayed.
    ' returns   : Type of hole or slot.
    '---------------------------------------------------------------------------------------
    '
    Public Property strFeedPipeType(ByVal intDIndex As Short, Optional ByVal isDisplay As Boolean = False) As String
        Get
            ' For display, a note equal to entry 25631 is shown as entry 25622 or 25604, depending
            ' on `isRODesign`. Otherwise only notes 26105, 26103 and 26088 pass through, and any
            ' other stored text is reported as entry 26087.
            If isDisplay Then
                If _pipeRecords(intDIndex).TroughNote = App.StringTable.agu(25631) Then
                    If isRODesign(intDIndex) Then
                        strFeedPipeType = App.StringTable.agu(25622)
                    Else
                        strFeedPipeType = App.StringTable.agu(25604)
                    End If
                Else
                    If (_pipeRecords(intDIndex).TroughNote = App.StringTable.agu(26105) Or _pipeRecords(intDIndex).TroughNote = App.StringTable.agu(26103) Or _pipeRecords(intDIndex).TroughNote = App.StringTable.agu(26088)) Then
                        strFeedPipeType = _pipeRecords(intDIndex).TroughNote
                    Else
                        strFeedPipeType = App.StringTable.agu(26087)
                    End If
                End If
            Else
                ' Without display, note 25631 is also passed through unchanged, alongside the
                ' other three recognised notes. Any other stored value falls back to entry 26087,
                ' so callers never get an unrecognised type back.
                If ((_pipeRecords(intDIndex).TroughNote = App.StringTable.agu(26105)) Or (_pipeRecords(intDIndex).TroughNote = App.StringTable.agu(26103)) Or (_pipeRecords(intDIndex).TroughNote = App.StringTable.agu(26088)) Or (_pipeRecords(intDIndex).TroughNote = App.StringTable.agu(25631))) Then
                    strFeedPipeType = _pipeRecords(intDIndex).TroughNote
                Else
                    strFeedPipeType = App.StringTable.agu(26087)
                End If
            End If
        End Get
        Set(ByVal value As String)
            ' The setter stores the text unchecked; the normalising happens only in the getter, so
            ' an unrecognised value reads back as entry 26087.
            _pipeRecords(intDIndex).TroughNote = value
        End Set
    End Property
    Public ReadOnly Property intNumOfHolesOrSlots(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As Short
        '---------------------------------------------------------------------------------------
        ' procedure : intNumOfHolesOrSlots
        ' purpose   : Reports inputted number of holes or slots
        ' arguments : intDIndex = distributor number
        '             intSplitIndex = split location Index
        ' returns   : Number of holes or slots.
        ' HISTORY:
        '    09:28:46 AM Saturday, October 14, 2006:  Created.
        '---------------------------------------------------------------------------------------
        '
        Get
            ' Notes 26076 and 26074 force a count of zero for every split, regardless of what
            ' `SegmentIds` holds.
            If (_pipeRecords(intDIndex).TroughNote = App.StringTable.agu(26076) Or _pipeRecords(intDIndex).TroughNote = App.StringTable.agu(26074)) Then
                intNumOfHolesOrSlots = 0
            Else
                ' In an RO design, split 0 is the whole and splits 1 and 2 are its parts. A part
                ' that was not entered is derived from the whole and from its partner split.
                If isRODesign(intDIndex) Then
                    If intSplitIndex = 0 Then
                        ' When both parts are locked, the whole is their sum; for example, 12 + 18
                        ' gives 30, and the stored `SegmentIds(0)` is ignored.
                        If ((isNumOfHolesOrSlotsF(intDIndex, 1)) And (isNumOfHolesOrSlotsF(intDIndex, 2))) = True Then
                            intNumOfHolesOrSlots = _pipeRecords(intDIndex).SegmentIds(1) + _pipeRecords(intDIndex).SegmentIds(2)
                        Else
                            intNumOfHolesOrSlots = _pipeRecords(intDIndex).SegmentIds(0)
                        End If
                    Else
                        If isNumOfHolesOrSlotsF(intDIndex, intSplitIndex) Then
                            intNumOfHolesOrSlots = _pipeRecords(intDIndex).SegmentIds(intSplitIndex)
                        Else
                            If isNumOfHolesOrSlotsF(intDIndex, 0) Then
                                ' `3 - intSplitIndex` maps split 1 to 2 and 2 to 1, so this branch
                                ' only makes sense for those two splits.
                                If isNumOfHolesOrSlotsF(intDIndex, 3 - intSplitIndex) Then
                                    ' Example: the whole is locked at 40 and split 2 is locked at
                                    ' 15, so unlocked split 1 gets 40 - 15 = 25.
                                    intNumOfHolesOrSlots = CShort(_pipeRecords(intDIndex).SegmentIds(0) - _pipeRecords(intDIndex).SegmentIds(3 - intSplitIndex))
                                Else
                                    ' With only the whole known, the part is the whole divided by
                                    ' `agy(69)`. `CShort` rounds that quotient to the nearest
                                    ' integer, sending halves to the even one.
                                    intNumOfHolesOrSlots = CShort(_pipeRecords(intDIndex).SegmentIds(0) / App.ConstantLookup.agy(69))
                                End If
                            Else
                                intNumOfHolesOrSlots = 0
                            End If
                        End If
                    End If
                Else
                    ' Outside an RO design, each split reports its own count only if it is locked,
                    ' and zero otherwise; nothing is derived.
                    If isNumOfHolesOrSlotsF(intDIndex, intSplitIndex) Then
                        intNumOfHolesOrSlots = _pipeRecords(intDIndex).SegmentIds(intSplitIndex)
                    Else
                        intNumOfHolesOrSlots = 0
                    End If
                End If
            End If
        End Get

    End Property
''' <summary>
''' Flags whether the `SegmentIds` entry for a split holds a count as given. `intNumOfHolesOrSlots`
''' uses this flag to choose between taking a count and deriving one.
''' </summary>
Public Property isNumOfHolesOrSlotsF(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As Boolean
    Get
        isNumOfHolesOrSlotsF = _pipeRecords(intDIndex).SegmentLocked(intSplitIndex)
    End Get
    Set(ByVal value As Boolean)
        _pipeRecords(intDIndex).SegmentLocked(intSplitIndex) = value
    End Set
End Property
    Public ReadOnly Property HoleDiaM(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As Double
        '---------------------------------------------------------------------------------------
        ' procedure : HoleDiaM
        ' purpose   : Reports hole or slot width
        ' arguments : intDIndex = distributor number.
        '             intSplitIndex = split index number.
        ' returns   : Hole or slot width (m).
        ' HISTORY:
        '    2:14:36 PM Monday, September 18, 2006:  Completed underlying code and
        '    comments.
        '---------------------------------------------------------------------------------------
        '
        Get
            ' With `TroughFlag` clear, the width is read from `PitchValues`. With it set, the
            ' width is solved so that the wrapped hole area matches `WrapTotalHoleAreaM2`.
            If _pipeRecords(intDIndex).TroughFlag Then
                ' The positive-count test also guards the division by the count that follows.
                If intNumOfHolesOrSlots(intDIndex, intSplitIndex) > 0 Then
                    Dim intIter As Short
                    Dim intHoleWidth As Short
                    Dim Theta As Double
                    Dim dblXArea As Double
                    Dim blnGoodHole As Boolean
                    Dim X As Double
                    Dim userArea As Double
                    Dim LImin As Double
                    Dim LImax As Double
                    Dim LFmax As Double
                    Dim dblFactor As Double
                    Dim dblWork1 As Double
                    Dim dblWork2 As Double
                    intHoleWidth = 1
                    LImin = App.ConstantLookup.agy(1648)
                    LImax = App.ConstantLookup.agy(1512)
                    ' The first guess is the diameter of a circle whose area equals the total area
                    ' per hole. It is capped below `LateralDiaM`, because `Math.Asin` returns NaN
                    ' once `X` exceeds the lateral diameter.
                    X = _trayFunctions.CircleDiaCalc(WrapTotalHoleAreaM2(intDIndex, intSplitIndex) / intNumOfHolesOrSlots(intDIndex, intSplitIndex))
                    If X > LateralDiaM(intDIndex, intSplitIndex) Then
                        X = LateralDiaM(intDIndex, intSplitIndex) * App.ConstantLookup.agy(555)
                    End If
                    dblFactor = App.ConstantLookup.agy(1466)
                    LFmax = LateralDiaM(intDIndex, intSplitIndex)
                    ' The loop runs at most `agu(33)` passes. Each pass recomputes the area for
                    ' the current `X` and lets `Iterate` judge the error against the limits
                    ' `LImin`, `LImax` and `LFmax`.
                    For intIter = 1 To App.ConstantLookup.agu(33)
                        'Width
                        Theta = LateralDiaM(intDIndex, intSplitIndex) * Math.Asin(X / LateralDiaM(intDIndex, intSplitIndex))
                        ' `Theta` is an arc length along the lateral wall, `LateralDia × Asin(X /
                        ' LateralDia)`, so the area grows faster than it would across the flat
                        ' chord as `X` approaches the lateral diameter.
                        dblXArea = intNumOfHolesOrSlots(intDIndex, intSplitIndex) * _unitConverter.Pi * App.ConstantLookup.agy(602) * Theta * X
                        ' This is the signed error: positive when the trial holes give too much
                        ' area, zero at the target.
                        userArea = dblXArea - WrapTotalHoleAreaM2(intDIndex, intSplitIndex)
                        ' A positive result from `Iterate` accepts the current `X`.
                        blnGoodHole = _trayFunctions.Iterate(X, userArea, LImin, LImax, dblFactor, LFmax, intHoleWidth, dblWork1, dblWork2) > 0
                        If blnGoodHole Then
                            HoleDiaM = X
                            Exit For
                        ElseIf X > LateralDiaM(intDIndex, intSplitIndex) * App.ConstantLookup.agy(1906) Then
                            HoleDiaM = LateralDiaM(intDIndex, intSplitIndex)
                            Exit For
                        End If
                    Next
                Else
                    ' With no holes, the width is the constant `agy(492)`, the same fallback
                    ' `WrapHoleDiaIn` uses.
                    HoleDiaM = App.ConstantLookup.agy(492)
                End If
            Else
                ' `SegmentChecked` decides whether a split has its own width; unchecked splits
                ' share the split-0 value, so changing `PitchValues(0)` moves every unchecked
                ' split.
                If isHoleDiaF(intDIndex, intSplitIndex) Then
                    HoleDiaM = _pipeRecords(intDIndex).PitchValues(intSplitIndex)
                Else
                    HoleDiaM = _pipeRecords(intDIndex).PitchValues(0)
                End If
            End If
        End Get

End Property
    Public ReadOnly Property HoleDia(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As Double

        Get
            ' Converts the metre width to the small-dimension display unit by dividing by the
            ' converter factor.
            HoleDia = HoleDiaM(intDIndex, intSplitIndex) / _unitConverter.SmallDimConversionFactor
        End Get
    End Property
    Public ReadOnly Property HoleDiaIn(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As Double
        '---------------------------------------------------------------------------------------
        ' procedure : HoleDiaIn
        ' purpose   : Reports hole or slot width.
        '             Internal use only.
        ' arguments : intDIndex = distributor index number.
        '             intSplitIndex = split number.
        ' returns   : Hole or slot width
        ' HISTORY:
        '    10:08:03 AM Wednesday, September 27, 2006:  Created.
        '---------------------------------------------------------------------------------------
        '
        Get
            ' The same metre width divided by `MtoInCFac`, used by the inch-based wrap and
            ' hydraulic calculations below.
            HoleDiaIn = HoleDiaM(intDIndex, intSplitIndex) / _unitConverter.MtoInCFac
        End Get
    End Property
    ''' <summary>
    ''' The per-split flag read by `HoleDiaM` to pick between a split's own `PitchValues` entry and
    ''' the shared one.
    ''' </summary>
    Public Property isHoleDiaF(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As Boolean
        Get
            isHoleDiaF = _pipeRecords(intDIndex).SegmentChecked(intSplitIndex)
        End Get
        Set(ByVal value As Boolean)
            _pipeRecords(intDIndex).SegmentChecked(intSplitIndex) = value
        End Set
    End Property

    Public ReadOnly Property WrapHoleDiaIn(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As Double
        '---------------------------------------------------------------------------------------
        ' procedure : WrapHoleDiaIn
        ' purpose   : Reports the H_slot
        ' arguments : intDIndex index of the distributor in question
        '             intSplitIndex split index number
        ' returns   : H (slot) variable in inches
        ' notes     : variable defined in previous page to save loop.
        ' HISTORY: 
        '    09:33:35 PM Wednesday, October 04, 2006:  Created.
        '---------------------------------------------------------------------------------------
        '
        Get

            ' The lateral diameter must exceed `agy(492)` before it is used as a divisor in the
            ' `Asin` ratio.
            If LateralDiaM(intDIndex, intSplitIndex) > App.ConstantLookup.agy(492) Then
                ' Slots take the slot hydraulic diameter, which depends on the distributor only;
                ' holes take the split's width. Both ratios are taken in metres, and the result is
                ' scaled by the lateral diameter in inches. Example: a width of half the lateral
                ' diameter gives `Asin(0.5) = 0.5236`, so a 4 in lateral gives 2.094 in.
                If isSlots(intDIndex) Then
                    'Slots
                    WrapHoleDiaIn = LateralDiaIn(intDIndex, intSplitIndex) * Math.Asin(SlotHydrDiaM(intDIndex) / LateralDiaM(intDIndex, intSplitIndex))
                Else
                    'Holes
                    WrapHoleDiaIn = LateralDiaIn(intDIndex, intSplitIndex) * Math.Asin(HoleDiaM(intDIndex, intSplitIndex) / LateralDiaM(intDIndex, intSplitIndex))
                End If
            Else
                WrapHoleDiaIn = App.ConstantLookup.agy(492)
            End If
        End Get

    End Property
    Public ReadOnly Property WrapHoleDiaM(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As Double
        '---------------------------------------------------------------------------------------
        ' procedure : WrapHoleDiaM
        ' purpose   : The arc length of a hole parallel to the flow direction measured around
        '             the center of the hole.  Variable name in presentations and old
        '             spreadsheet was, "H(slot)"
        ' arguments :
        ' returns   :   H (slot) variable in m (Asin value in radians)
        ' HISTORY:
        '    03:46:16 PM Thursday, February 15, 2007: Added documentation and delete debug code.
        '---------------------------------------------------------------------------------------
        '
        Get
            ' Reuses the inch wrap length and scales it by `MtoInCFac`, the same factor that
            ' `HoleDiaIn` divides by.
            WrapHoleDiaM = WrapHoleDiaIn(intDIndex, intSplitIndex) * _unitConverter.MtoInCFac
        End Get
    End Property
    Public ReadOnly Property HoleHydrDiaIn(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As Double
        '---------------------------------------------------------------------------------------
        ' procedure : HoleHydrDiaIn
        ' purpose   : Reports HoleHydrDiaIn
        ' arguments : intDIndex = distributor index number
        ' returns   : Hole or slot hydraulic diameter.
        ' HISTORY:
        '    11:09:29 AM Tuesday, February 20, 2007: steps 20.7 to 11.2e
        '---------------------------------------------------------------------------------------
        '
        Get
            Dim Dh As Double
            ' Slots delegate to `SlotHydrDiaIn` and ignore `intSplitIndex`. Holes combine the wrap
            ' length and the straight width, dividing their sum by `agy(69)`.
            If isSlots(intDIndex) Then
                'Slots
                HoleHydrDiaIn = SlotHydrDiaIn(intDIndex)
            Else
                'Holes
                Dh = (WrapHoleDiaIn(intDIndex, intSplitIndex) + HoleDiaIn(intDIndex, intSplitIndex)) / App.ConstantLookup.agy(69)
                ' The hydraulic diameter is `agy(156)` times the wrapped hole area over `Pi × Dh`,
                ' so it rises with area and falls as the combined width grows.
                HoleHydrDiaIn = App.ConstantLookup.agy(156) * (WrapHoleAreaIn2(intDIndex, intSplitIndex) / (_unitConverter.Pi * Dh))
            End If
        End Get
    End Property

End Class
End Namespace
