Option Strict Off
Option Explicit On

Namespace KGTrayObjects
Partial Public Class Downcomer


    Private da As AlleRio.TrayFunc

    Private mvarBtmEfChordLgt As FlaggedValue
    Private mvarisBtmEfChordLgtSet As Boolean
    Private bd, dv, ej As FlaggedValue
    Private mvarRefClearanceIn As Double
    Private fb, fc As Double
    Private fo, fp As Boolean
    Private mvarisDiscAndDonutTray As Boolean
    Private mvarNominalCapSizeIn As Double

#Region "Bottom Chord Length Field Setups"

    Property BtmEfChordLgtFt() As Double
        Get
            BtmEfChordLgtFt = BtmEfChordLgtM / cz.MtoFtCFac
        End Get
        Set(ByVal Value As Double)
            If mvarBtmEfChordLgt.IsFixed = False And bd.IsFixed = False Then
                ' A value of zero or less keeps the stored length but clears mvarisBtmEfChordLgtSet, so the getter
                ' goes back to computing it. The whole setter is ignored while mvarBtmEfChordLgt.IsFixed or bd.IsFixed is
                ' set.
                If Value <= 0 Then 'Do not overwrite calculated value with 0 or negative value
                    mvarisBtmEfChordLgtSet = False
                Else
                    mvarBtmEfChordLgt.Value = Value * cz.MtoFtCFac
                    mvarisBtmEfChordLgtSet = True
                End If
            End If
        End Set
    End Property

    Property BtmEfChordLgtM() As Double 'Downcomer effective bottom chord length
        Get
            ' The order matters: a fixed or entered length (mvarBtmEfChordLgt.IsFixed or mvarisBtmEfChordLgtSet) comes first, then
            ' BtmChordLgtM when fp or mvarisDiscAndDonutTray is set, and only then the geometric calculation.
            If mvarBtmEfChordLgt.IsFixed Or mvarisBtmEfChordLgtSet Then
                BtmEfChordLgtM = mvarBtmEfChordLgt.Value
            ElseIf fp Or mvarisDiscAndDonutTray Then
                BtmEfChordLgtM = BtmChordLgtM
            Else
                Dim Radius As Double
                ' A negative radius is clamped to zero so it cannot shift the reference distance
                ' used below.
                If RadiusM < 0 Then Radius = 0 Else Radius = RadiusM
                Dim DwcrRefChLenToWallM As Double
                If isNoBoxx Then
                    If intType = 1 Or intType = 5 Or intType = 6 Then

                        'Unless the wall of a Box-X downcomer is straight, use lower weir design parameters for VB and SB
                        If isClampingBarStraight Then
                            DwcrRefChLenToWallM = TopEtoWDistM + TopWdtM
                        Else
                            DwcrRefChLenToWallM = BtmEtoWDistM + BtmWdtM + Radius
                        End If
                    Else

                        'Unless the wall of a Box-X downcomer is straight, use lower weir design parameters for HB
                        If isClampingBarStraight Then
                            DwcrRefChLenToWallM = TopEtoWDistM
                        Else
                            DwcrRefChLenToWallM = BtmEtoWDistM - Radius
                        End If
                    End If
                    ' The factor (6 - PctBlBtmChord) / 6 reduces the segment length for blocking.
                    ' For example, PctBlBtmChord = 1.5 keeps 0.75 of it, and 6 gives zero.
                    BtmEfChordLgtM = da.SgmLgtCalc(mvarTwrDiaM, DwcrRefChLenToWallM, WallDistanceM) * (6 - PctBlBtmChord) / 6
                Else
                    ' Any intType other than 4, 5, 6 or 7 falls through and returns 0. Types 4, 5
                    ' and 7 add BtmWdtM, and type 6 does not.
                    Select Case intType
                        Case 4
                            BtmEfChordLgtM = BoxLgtM * (6 - PctBlBtmChord) / 6 + BtmWdtM
                        Case 5, 7
                            BtmEfChordLgtM = BoxLgtM * (6 - PctBlBtmChord) / 6 + 1 * BtmWdtM
                        Case 6
                            BtmEfChordLgtM = BoxLgtM * (6 - PctBlBtmChord) / 6
                    End Select
                End If
            End If

        End Get
        Set(ByVal Value As Double)
            mvarBtmEfChordLgt.SetUserValue(Value)
        End Set
    End Property 'BtmEfChordLgtM

    ReadOnly Property ReceiveChordLgtM() As Double 'Length of the chord features of the side of the downcomer downstream of the flow line
        Get
            Dim RoundChAng As Double
            ' When abg is 2 or 3, that case takes precedence over fp and mvarisDiscAndDonutTray, and the segment is
            ' measured at BtmEtoWDistM without ReceiveWdtM.
            If abg = 2 Or abg = 3 Then
                ReceiveChordLgtM = da.SgmLgtCalc(mvarTwrDiaM, BtmEtoWDistM, WallDistanceM)
            ElseIf fp Or mvarisDiscAndDonutTray Then
                If abg = 1 Then
                    ' With no chords the full half circumference Pi * d is used, which also avoids
                    ' dividing by zero. Otherwise n chords each span Pi / n, so 3 chords span Pi /
                    ' 3 each.
                    If intNumberOfChords = 0 Then
                        ReceiveChordLgtM = cz.Pi * (mvarTwrDiaM - 1 * BtmWdtM)
                    Else
                        RoundChAng = 1 * cz.Pi / intNumberOfChords
                        ReceiveChordLgtM = intNumberOfChords * da.ChordLgt(mvarTwrDiaM - 1 * BtmWdtM, RoundChAng)
                    End If
                Else
                    If intNumberOfChords = 0 Then
                        ReceiveChordLgtM = cz.Pi * BtmWdtM
                    Else
                        RoundChAng = 1 * cz.Pi / intNumberOfChords
                        ReceiveChordLgtM = intNumberOfChords * da.ChordLgt(BtmWdtM, RoundChAng)
                    End If
                End If
            Else
                ReceiveChordLgtM = da.SgmLgtCalc(mvarTwrDiaM, BtmEtoWDistM + ReceiveWdtM, WallDistanceM)
            End If

        End Get
    End Property 'ReceiveChordLgtM

    ''' <summary>
    ''' This reports only mvarBtmEfChordLgt.IsFixed; a length entered through BtmEfChordLgtFt sets mvarisBtmEfChordLgtSet instead.
    ''' </summary>
    ReadOnly Property isBtmEfChordLgtF() As Boolean
        Get
            isBtmEfChordLgtF = mvarBtmEfChordLgt.IsFixed
        End Get
    End Property

#End Region

#Region "Downcomer Clearance Field Setups"

    ReadOnly Property Clearance() As Double
        Get
            Clearance = ClearanceM / cz.HeightConversionFactor
        End Get
    End Property

    Property ClearanceIn() As Double
        Get
            ClearanceIn = ClearanceM / cz.MtoInCFac
        End Get
        Set(ByVal Value As Double)
            If ej.IsFixed = False Then
                ej.Value = Value * cz.MtoInCFac
            End If
        End Set

    End Property

    WriteOnly Property SetClearance() As Double
        Set(ByVal Value As Double)
            ' The value is taken in metres without conversion and is ignored while the clearance
            ' is fixed.
            If ej.IsFixed = False Then
                ej.Value = Value
            End If

        End Set
    End Property

    Property isClearanceF() As Boolean
        Get
            isClearanceF = ej.IsFixed
        End Get
        Set(ByVal Value As Boolean)
            ej.IsFixed = Value
        End Set
    End Property

    ''' <summary>
    ''' This value is stored as given, with no unit conversion and no fixed-flag check.
    ''' </summary>
    Property RefClearanceIn() As Double
        Get
            RefClearanceIn = mvarRefClearanceIn
        End Get
        Set(ByVal Value As Double)
            mvarRefClearanceIn = Value
        End Set
    End Property

#End Region

#Region "Weir Height Field Setups"

    ReadOnly Property WeirHt() As Double
        Get
            WeirHt = WeirHtM / cz.HeightConversionFactor 'Does not set depression by subtracting depression from weir-height
        End Get 'Is subtracted from spacing above in spacing above computations
    End Property

    Property WeirHtM() As Double 'Does not set depression by subtracting depression from weir-height
        Get
            ' The stepped default applies only when fo is set and the height is not fixed. mvarNominalCapSizeIn
            ' below 15 gives 12 in, 15 to 16 gives 16 in, 16 to 17 gives 15 in, and 17 or more
            ' gives 14 in.
            If fo And dv.IsFixed = False Then
                If mvarNominalCapSizeIn < 15 Then
                    WeirHtM = 12 * cz.MtoInCFac
                ElseIf mvarNominalCapSizeIn < 16 Then
                    WeirHtM = 16 * cz.MtoInCFac
                ElseIf mvarNominalCapSizeIn < 17 Then
                    WeirHtM = 15 * cz.MtoInCFac
                Else
                    WeirHtM = 14 * cz.MtoInCFac
                End If
            Else
                WeirHtM = dv.Value
            End If

        End Get
        Set(ByVal Value As Double)
            ' Zero or a negative value clears the fixed flag but is still stored and still raises
            ' WeirHtUpdate.
            If Value > 0 Then
                dv.IsFixed = True
            Else
                dv.IsFixed = False
            End If
            dv.Value = Value
            RaiseEvent WeirHtUpdate(dv.Value)
        End Set

    End Property

    ReadOnly Property WeirHtIn() As Double
        Get
            WeirHtIn = WeirHtM / cz.MtoInCFac
        End Get
    End Property

    WriteOnly Property SetWeirHtM() As Double
        Set(ByVal Value As Double)
            ' Fixed heights are left alone, and no WeirHtUpdate event is raised.
            If dv.IsFixed = False Then
                dv.Value = Value
            End If

        End Set
    End Property

    WriteOnly Property SetZeroWeirHtM() As Double
        Set(ByVal Value As Double)
            ' This fills the height only when the stored value is exactly 0, whether or not it is
            ' fixed.
            If dv.Value = 0 Then
                dv.Value = Value
            End If

        End Set
    End Property

    WriteOnly Property SetWeirHtIn() As Double
        Set(ByVal Value As Double)
            If dv.IsFixed = False Then
                dv.Value = Value * cz.MtoInCFac
            End If

        End Set
    End Property

    Property isWeirHtF() As Boolean
        Get
            isWeirHtF = dv.IsFixed
        End Get
        Set(ByVal Value As Boolean)
            dv.IsFixed = Value
        End Set
    End Property

#End Region

#Region "Spacing Field Setups"

    ReadOnly Property SpacingAbove() As Double 'Calculated offset of weir height to spacing above in ft over what it is in m
        Get
            SpacingAbove = SpacingAboveM / cz.HeightConversionFactor
        End Get
    End Property

    ReadOnly Property SpacingAboveM() As Double
        Get
            ' Spacing is held in inches in fb, and metres are derived from it, so 24 in becomes 24
            ' * MtoInCFac.
            SpacingAboveM = SpacingAboveIn * cz.MtoInCFac
        End Get
    End Property

    Property SpacingAboveIn() As Double
        Get
            SpacingAboveIn = fb
        End Get
        Set(ByVal Value As Double)
            fb = Value
        End Set
    End Property

    ReadOnly Property SpacingBelowM() As Double
        Get
            SpacingBelowM = SpacingBelowIn * cz.MtoInCFac
        End Get
    End Property

    Property SpacingBelowIn() As Double
        Get
            SpacingBelowIn = fc
        End Get
        Set(ByVal Value As Double)
            fc = Value
        End Set
    End Property

    ReadOnly Property EscArea() As Double
        Get
            EscArea = EscAreaM2 / cz.AreaConversionFactor
        End Get
    End Property

#End Region

End Class
End Namespace
