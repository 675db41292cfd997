Option Strict Off
Option Explicit On

Namespace KGTrayCalcDesign
Partial Public Class TrDTray

#Region " Stored dimensions (metres) "

    Dim _wallDistanceM As Double
    Dim _wallOffsetM As Double
    Dim _nominalCapSizeIndex As Short
    Dim _valveMatDensKgM3 As Double
    Dim _noOfSeparators As Double
    Dim _isTitanMat As Boolean

    ''' <summary> Sets a dimension state: a positive value is stored and flagged as given. </summary>
    Private Shared Sub SetDimension(ByRef state As TrayState, ByVal dblValue As Double)
        If dblValue > 0 Then
            state.ZoneLoad = dblValue
            state.IsFlagged = True
        Else
            state.ZoneLoad = 0
            state.IsFlagged = False
        End If
    End Sub

    Public Property EnvelopeWdtM() As Double
        Get
            Return _envelopeWidth.ZoneLoad
        End Get
        Set(ByVal Value As Double)
            SetDimension(_envelopeWidth, Value)
        End Set
    End Property

    Public Property RlvWeirSBM() As Double
        Get
            Return _rlvWeirSB.ZoneLoad
        End Get
        Set(ByVal Value As Double)
            SetDimension(_rlvWeirSB, Value)
        End Set
    End Property

    Public Property WallDistanceM() As Double
        Get
            Return _wallDistanceM
        End Get
        Set(ByVal Value As Double)
            _wallDistanceM = Value
        End Set
    End Property

    ''' <summary>
    ''' The wall distance the geometry uses: the divided-wall distance when the tray has a
    ''' divided wall, otherwise none.
    ''' </summary>
    Public ReadOnly Property WallDistanceActM() As Double
        Get
            If _hasWallDistance And _wallDistanceM > 0 Then Return _wallDistanceM
            Return 0
        End Get
    End Property

    Public ReadOnly Property isDividedWall() As Boolean
        Get
            Return _hasWallDistance
        End Get
    End Property

    Public Property WallOffsetM() As Double
        Get
            Return _wallOffsetM
        End Get
        Set(ByVal Value As Double)
            _wallOffsetM = Value
            _wallOffsetFlag = Value <> 0
        End Set
    End Property

    Public Property VG9NetRiseM() As Double
        Get
            Return _vg9RiseState.ZoneLoad
        End Get
        Set(ByVal Value As Double)
            SetDimension(_vg9RiseState, Value)
        End Set
    End Property

    Public Property VG19NetRiseM() As Double
        Get
            Return _vg19RiseState.ZoneLoad
        End Get
        Set(ByVal Value As Double)
            SetDimension(_vg19RiseState, Value)
        End Set
    End Property

    Public Property NotchWeirHeightM() As Double
        Get
            Return _notchWeirHeightSpec.ZoneLoad
        End Get
        Set(ByVal Value As Double)
            SetDimension(_notchWeirHeightSpec, Value)
        End Set
    End Property

    ''' <summary> Full flow path of the tray: that of its first panel, feet. </summary>
    Public ReadOnly Property FlowPathLgtFtFull() As Double
        Get
            Return FirstPanel.FlowPathLgtFullFt
        End Get
    End Property

    ''' <summary> Cap inside diameter: as given, or the nominal cap size. </summary>
    Public Property CapIDM() As Double
        Get
            If _capIdSpec.IsFlagged Then Return _capIdSpec.ZoneLoad
            Return NominalCapSizeM
        End Get
        Set(ByVal Value As Double)
            _capIdSpec.ZoneLoad = Value
        End Set
    End Property

    ''' <summary> Cap outside diameter: as given, or the inside diameter plus two walls. </summary>
    Public Property CapODM() As Double
        Get
            If _capOdSpec.IsFlagged Then Return _capOdSpec.ZoneLoad
            Return CapIDM + 2 * CapThkM
        End Get
        Set(ByVal Value As Double)
            SetDimension(_capOdSpec, Value)
        End Set
    End Property

    ''' <summary> Cap height in inches: as given, or the nominal cap size. </summary>
    Public ReadOnly Property CapHtIn() As Double
        Get
            If CapHtDim.IsFlagged Then Return CapHtDim.ZoneLoad / _unitConverter.MtoInCFac
            Return NominalCapSizeIn
        End Get
    End Property

    ''' <summary> Riser outside diameter: as given, or half the cap inside diameter. </summary>
    Public Property RiserODM() As Double
        Get
            If RiserODDim.IsFlagged Then Return RiserODDim.ZoneLoad
            Return CapIDM / 2
        End Get
        Set(ByVal Value As Double)
            SetDimension(RiserODDim, Value)
        End Set
    End Property

    ''' <summary> Riser inside diameter: as given, or the outside diameter less two walls. </summary>
    Public Property RiserIDM() As Double
        Get
            If RiserIDDim.IsFlagged Then Return RiserIDDim.ZoneLoad
            Return RiserODM - 2 * RiserThkM
        End Get
        Set(ByVal Value As Double)
            SetDimension(RiserIDDim, Value)
        End Set
    End Property

    ' Slot, skirt and shroud dimensions are in inches as given (stored in metres); none given is 0.
    Public ReadOnly Property ShroudRingHtIn() As Double
        Get
            Return ShroudRingHtDim.ZoneLoad / _unitConverter.MtoInCFac
        End Get
    End Property
    Public ReadOnly Property SlotHtIn() As Double
        Get
            Return SlotHtDim.ZoneLoad / _unitConverter.MtoInCFac
        End Get
    End Property
    Public ReadOnly Property SlotWdtTopIn() As Double
        Get
            Return SlotWdtTopDim.ZoneLoad / _unitConverter.MtoInCFac
        End Get
    End Property
    Public ReadOnly Property SlotWdtBtmIn() As Double
        Get
            Return SlotWdtBtmDim.ZoneLoad / _unitConverter.MtoInCFac
        End Get
    End Property
    Public ReadOnly Property SkirtClearanceIn() As Double
        Get
            Return SkirtClearanceDim.ZoneLoad / _unitConverter.MtoInCFac
        End Get
    End Property

    Public Property intNominalCapSizeIndex() As Short
        Get
            Return _nominalCapSizeIndex
        End Get
        Set(ByVal Value As Short)
            _nominalCapSizeIndex = Value
        End Set
    End Property
    Public WriteOnly Property intNominalCapSizeIndexSet() As Short
        Set(ByVal Value As Short)
            _nominalCapSizeIndex = Value
        End Set
    End Property

    Public Property ValveMatDensKgM3() As Double
        Get
            Return _valveMatDensKgM3
        End Get
        Set(ByVal Value As Double)
            _valveMatDensKgM3 = Value
            _valveMatDensFlag = Value > 0
        End Set
    End Property

    Public ReadOnly Property Lambda() As Double
        Get
            Return _lambdaValue
        End Get
    End Property

    ''' <summary> Support leg length in inches (stored in metres). </summary>
    Public Property LegLgtIn() As Double
        Get
            Return _legLengthM / _unitConverter.MtoInCFac
        End Get
        Set(ByVal Value As Double)
            _legLengthM = Value * _unitConverter.MtoInCFac
        End Set
    End Property
    Dim _legLengthM As Double

    ''' <summary> Lift of the light (lower) unit: the leg length above the unit's thickness. </summary>
    Public ReadOnly Property LightUnitNetRiseIn() As Double
        Get
            Return LegLgtIn - LUnitThkIn
        End Get
    End Property
    ''' <summary> Lift of the heavy (upper) unit. </summary>
    Public ReadOnly Property HeavyUnitNetRiseIn() As Double
        Get
            Return LegLgtIn - HUnitThkIn
        End Get
    End Property

    ''' <summary> The upper unit's gauge follows the lower unit's. </summary>
    Public ReadOnly Property intHUnitGa() As Short
        Get
            Return intLUnitGa
        End Get
    End Property

    ''' <summary> The Ultra-Frac separator count: as given, or the most the tower takes. </summary>
    Public Property NoOfSeparators() As Double
        Get
            If _noOfSeparatorsFlag Then Return _noOfSeparators
            Return MaxNoOfSeparators
        End Get
        Set(ByVal Value As Double)
            _noOfSeparators = Value
            _noOfSeparatorsFlag = Value > 0
        End Set
    End Property

    ''' <summary> Weir height of the Ultra-Frac separators, metres. </summary>
    Public Property WeirHtUFM() As Double
        Get
            Return _weirHeightData.ZoneLoad
        End Get
        Set(ByVal Value As Double)
            SetDimension(_weirHeightData, Value)
        End Set
    End Property

    Public WriteOnly Property ActivatorAngleSet() As Double
        Set(ByVal Value As Double)
            _activatorAngleInput = Value
            _activatorAngleFlag = Value > 0
        End Set
    End Property

    Public WriteOnly Property SetPctHoleArea() As Double
        Set(ByVal Value As Double)
            SetDimension(_activeSection, Value)
        End Set
    End Property

    Public WriteOnly Property pctCoverageSet() As Double
        Set(ByVal Value As Double)
            SetDimension(_coverageOverride, Value)
        End Set
    End Property

    Public ReadOnly Property intOCRule() As Short
        Get
            Return _ocRule
        End Get
    End Property

    ''' <summary> The offset downcomers are placed at a given distance. </summary>
    Public Property isOCDistanceF() As Boolean
        Get
            Return _isOCDistanceF
        End Get
        Set(ByVal Value As Boolean)
            _isOCDistanceF = Value
        End Set
    End Property
    Dim _isOCDistanceF As Boolean

    Public ReadOnly Property intPlateHoleType() As Short
        Get
            Return CapFlags
        End Get
    End Property

    Public ReadOnly Property isClampingBarStraight() As Boolean
        Get
            Return _isClampingBarStraight
        End Get
    End Property

    Public ReadOnly Property isNewUnitCount() As Boolean
        Get
            Return _isCaSet
        End Get
    End Property

    Public ReadOnly Property isVapTunnel() As Boolean
        Get
            Return _hasVapTunnel
        End Get
    End Property

    ''' <summary> The valves are of titanium. </summary>
    Public Property isTitanMat() As Boolean
        Get
            Return _isTitanMat
        End Get
        Set(ByVal Value As Boolean)
            _isTitanMat = Value
        End Set
    End Property

    Public WriteOnly Property intBubblePromotersTypeSet() As Short
        Set(ByVal Value As Short)
            _defaultBubblePromoterType = Value
        End Set
    End Property

#End Region

#Region " Open area, units and pitches "

    ''' <summary> Total open area: as given, or the open area of the governing tray. </summary>
    Public Property OpenAreaM2() As Double
        Get
            If _fixedValveSetting.IsFlagged Then Return _fixedValveSetting.ZoneLoad
            If GoverningTray() = 0 Then Return OpenAreaTray1 * _unitConverter.M2toFt2CFac
            Return EffectiveDiameter * _unitConverter.M2toFt2CFac
        End Get
        Set(ByVal Value As Double)
            SetDimension(_fixedValveSetting, Value)
        End Set
    End Property

    Public ReadOnly Property isOpenAreaF() As Boolean
        Get
            Return _fixedValveSetting.IsFlagged
        End Get
    End Property

    Public WriteOnly Property SetpctOpenArea() As Double
        Set(ByVal Value As Double)
            SetDimension(CapSizeDim, Value)
        End Set
    End Property

    Public WriteOnly Property UnitsSet() As Double
        Set(ByVal Value As Double)
            SetDimension(_unitsOverride, Value)
        End Set
    End Property

    ''' <summary> Active area of the governing tray of the pair, ft². </summary>
    Public ReadOnly Property ActiveAreaSqFt() As Double
        Get
            If GoverningTray() = 0 Then Return ActiveArea1SqFt(False)
            Return ActiveArea2SqFt(False)
        End Get
    End Property

    ''' <summary> Units per ft² of active area: as given, or the units over the active area. </summary>
    Public ReadOnly Property UnitsDenspSqFt() As Double
        Get
            If _panelSettingX.IsFlagged Then Return _panelSettingX.ZoneLoad
            If ActiveAreaSqFt > 0 Then Return Units / ActiveAreaSqFt
            Return 0
        End Get
    End Property

    ''' <summary> Flexipro units: as given, or the units of the governing tray. </summary>
    Public ReadOnly Property UnitsFP() As Double
        Get
            If _unitsSet.IsFlagged Then Return _unitsSet.ZoneLoad
            If GoverningTray() = 0 Then Return UnitsFPTray1(False)
            Return UnitsFPTray2(False)
        End Get
    End Property

    Public ReadOnly Property isUnitsFPF() As Boolean
        Get
            Return _unitsSet.IsFlagged
        End Get
    End Property

    Public ReadOnly Property UnitsDensFPpSqFt() As Double
        Get
            If _densitySet.IsFlagged Then Return _densitySet.ZoneLoad
            If ActiveAreaSqFt > 0 Then Return UnitsFP / ActiveAreaSqFt
            Return 0
        End Get
    End Property

    Public ReadOnly Property isPitchFPF() As Boolean
        Get
            Return _pitchSet.IsFlagged
        End Get
    End Property

    Public ReadOnly Property isRowPitchF() As Boolean
        Get
            Return _rowPitchOverride.IsFlagged
        End Get
    End Property

    Public ReadOnly Property isNetRiseF() As Boolean
        Get
            Return _netRiseStdSetting.IsFlagged
        End Get
    End Property

    ''' <summary> Base (in-row) pitch: the smallest of the panels in use, inches. </summary>
    Public ReadOnly Property BasePitchIn() As Double
        Get
            Return PanelMinimum(Function(p) p.BasePitchIn)
        End Get
    End Property

    Public ReadOnly Property BasePitchFPIn() As Double
        Get
            Return PanelMinimum(Function(p) p.BasePitchFPIn)
        End Get
    End Property

    Public ReadOnly Property RowPitchFPIn() As Double
        Get
            If _valveSlotH.IsFlagged Then Return _valveSlotH.ZoneLoad / _unitConverter.MtoInCFac
            Return PanelMinimum(Function(p) p.RowPitchFPIn)
        End Get
    End Property

    ''' <summary> Smallest row pitch the valves allow: one valve diameter plus a quarter inch. </summary>
    Public ReadOnly Property RowPitchMinIn() As Double
        Get
            Return HoleDiaIn + 0.25
        End Get
    End Property

    ''' <summary> The row pitch a panel is laid out with. </summary>
    Private Function RowPitchInFor(ByVal pnl As KGTrayObjects.Panel) As Double
        If isRowPitchF Then Return RowPitchIn
        If pnl.RowPitchIn > 0 Then Return pnl.RowPitchIn
        Return RowPitchMinIn
    End Function

    ''' <summary> Bubble caps a panel takes: its active area over the area one cap pitch covers. </summary>
    Private Function UnitsBCFor(ByVal pnl As KGTrayObjects.Panel, ByVal isWholeUnits As Boolean) As Double
        Dim dblPitchIn As Double = PitchMinIn
        Dim dblUnits As Double = pnl.GrossActiveAreaSqFt * 144 / (dblPitchIn * dblPitchIn * Math.Sqrt(3) / 2)
        If isWholeUnits Then dblUnits = Math.Floor(dblUnits)
        Return dblUnits
    End Function

    ''' <summary> Triangular pitch (inches) that lays the given units on the panel's active area. </summary>
    Private Function ComputeUnitPitch(ByVal dblUnits As Double, ByVal pnl As KGTrayObjects.Panel) As Double
        If dblUnits <= 0 Then Return 0
        Return Math.Sqrt(pnl.GrossActiveAreaSqFt * 144 / dblUnits / (Math.Sqrt(3) / 2))
    End Function

    Private Function McBubbleCapPitc(ByVal dblUnits As Double, ByVal pnl As KGTrayObjects.Panel) As Double
        Dim dblPitch As Double = ComputeUnitPitch(dblUnits, pnl)
        If dblPitch < PitchMinIn Then dblPitch = PitchMinIn
        Return dblPitch
    End Function

    ''' <summary> Stores the panel's cap pitch where its base and row pitches are not given. </summary>
    Private Sub NumPitchPotnID(ByVal pnl As KGTrayObjects.Panel)
        Dim dblPitch As Double = McBubbleCapPitc(pnl.Units, pnl)
        If pnl.isBasePitchF = False Then pnl.BasePitchIn = dblPitch
        If pnl.isRowPitchF = False Then pnl.RowPitchIn = dblPitch * Math.Sqrt(3) / 2
    End Sub

    ''' <summary> Open area of one valve of the panel, ft²; with isWithLegs the leg openings are left in. </summary>
    Private Function ValveOpenAreaFt2(ByVal pnl As KGTrayObjects.Panel, ByVal isWithLegs As Boolean) As Double
        Return UnitNetFreeArea(pnl, isWithLegs)
    End Function

    ''' <summary> Open area of one Kittel unit of the panel, ft². </summary>
    Private Function KTDUnitOpAreaFt2(ByVal pnl As KGTrayObjects.Panel) As Double
        Return UnitNetFreeArea(pnl)
    End Function

    ''' <summary> Area of one valve hole, ft². </summary>
    Private ReadOnly Property ValveHoleArea() As Double
        Get
            Return SingleHoleAreaFt2
        End Get
    End Property

    ''' <summary> Inside area of one riser, in² to ft² as UnitNetFreeArea gives it. </summary>
    Private Function RiserInnerArea(ByVal pnl As KGTrayObjects.Panel, ByVal isInches As Boolean) As Double
        Dim dblArea As Double = _unitConverter.Pi * RiserIDIn * RiserIDIn / 4
        If isInches Then Return dblArea
        Return dblArea / 144
    End Function

    Private ReadOnly Property ValveDiameterIn() As Double
        Get
            Return HoleDiaIn
        End Get
    End Property

    ''' <summary> Default valve hole: a 1.5 in hole, or 0.5 in for sieve trays. </summary>
    Private ReadOnly Property DefaultHoleDiaIn() As Double
        Get
            If isSieveTray Then Return 0.5
            Return 1.5
        End Get
    End Property

    ''' <summary> Valve net rise of a panel: its standard rise, in inches. </summary>
    Private Function ValveNetRiseIn(ByVal pnl As KGTrayObjects.Panel) As Double
        Return NetRiseStdIn(pnl)
    End Function

    Private Function PanelNetRiseIn(ByVal pnl As KGTrayObjects.Panel) As Double
        Return NetRiseInches(pnl)
    End Function

    Private Function NetRiseStdIn(ByVal pnl As KGTrayObjects.Panel) As Double
        Return NetRiseInches(pnl)
    End Function

    ''' <summary> The smallest net rise a deck of this thickness takes: the thickness itself, at least 1/8 in. </summary>
    Private Function SmallNetRiseIn(ByVal dblTrayThkIn As Double) As Double
        If dblTrayThkIn < 0.125 Then Return 0.125
        Return dblTrayThkIn
    End Function

    Private ReadOnly Property BubbleCapNetRiseIn() As Double
        Get
            Return SlotHtIn
        End Get
    End Property

    ''' <summary> The given units density replaces the computed one. </summary>
    Private ReadOnly Property HasDensityOverride() As Boolean
        Get
            Return _panelSettingX.IsFlagged And _panelSettingX.ZoneLoad > 0
        End Get
    End Property

    Private ReadOnly Property UseDefaultVelocity() As Boolean
        Get
            Return _isHrSet
        End Get
    End Property

    Private ReadOnly Property DefaultValveVelocity() As Double
        Get
            Return _panelSettingX.ZoneLoad
        End Get
    End Property

    Private Sub ApplyDensityOverride(ByVal pnl As KGTrayObjects.Panel)
        pnl.SetUnitsDens = _panelSettingX.ZoneLoad
    End Sub

    ''' <summary> Every unit in one panel: the panels carry different numbers of units. </summary>
    Private Function IsSideStream() As Boolean
        Return _trayType > 1 And PanelMinimum(Function(p) p.Units) <> PanelMaximum(Function(p) p.Units)
    End Function

    Private Function IsSideStreamFPF() As Boolean
        Return _trayType > 1 And PanelMinimum(Function(p) p.UnitsFP) <> PanelMaximum(Function(p) p.UnitsFP)
    End Function

    ''' <summary> The panels the tray type uses: 1, 2, 3, 4 or 6. </summary>
    Private ReadOnly Property PanelsInUse() As KGTrayObjects.Panel()
        Get
            Select Case _trayType
                Case 2
                    Return New KGTrayObjects.Panel() {FirstPanel, SecondPanel}
                Case 3
                    Return New KGTrayObjects.Panel() {FirstPanel, SecondPanel, ThirdPanel}
                Case 4
                    Return New KGTrayObjects.Panel() {FirstPanel, SecondPanel, ThirdPanel, FourthPanel}
                Case 6
                    Return New KGTrayObjects.Panel() {FirstPanel, SecondPanel, ThirdPanel, FourthPanel, FifthPanel, SixthPanel}
                Case Else
                    Return New KGTrayObjects.Panel() {FirstPanel}
            End Select
        End Get
    End Property

    Private Function PanelMinimum(ByVal getValue As Func(Of KGTrayObjects.Panel, Double)) As Double
        Dim dblMin As Double = Double.MaxValue
        For Each pnl As KGTrayObjects.Panel In PanelsInUse
            If getValue(pnl) < dblMin Then dblMin = getValue(pnl)
        Next
        Return dblMin
    End Function

    Private Function PanelMaximum(ByVal getValue As Func(Of KGTrayObjects.Panel, Double)) As Double
        Dim dblMax As Double = Double.MinValue
        For Each pnl As KGTrayObjects.Panel In PanelsInUse
            If getValue(pnl) > dblMax Then dblMax = getValue(pnl)
        Next
        Return dblMax
    End Function

#End Region

End Class
End Namespace
