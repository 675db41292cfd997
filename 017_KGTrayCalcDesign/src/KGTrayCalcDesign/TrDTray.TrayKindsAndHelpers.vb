Option Strict Off
Option Explicit On

Namespace KGTrayCalcDesign
Partial Public Class TrDTray

#Region " Tray kinds "

    ''' <summary> Sieve trays: tray type 1, or the sieve valve number. </summary>
    Public ReadOnly Property isSieveTray() As Boolean
        Get
            Return intTrayTypeN = 1 Or intValveTypeNum = KGTrayObjects.TrayHelper.ValveType.Sieve
        End Get
    End Property

    ''' <summary> Kittel trays, numbered as wTray.isKittelTray numbers them. </summary>
    Public ReadOnly Property isKittelTray() As Boolean
        Get
            Return intValveTypeNum >= KGTrayObjects.TrayHelper.ValveType.VT_9B And intValveTypeNum <= KGTrayObjects.TrayHelper.ValveType.VT_11C
        End Get
    End Property

    Public ReadOnly Property isBubbleCapTray() As Boolean
        Get
            Return intValveTypeNum = ValveTypeBubbleCap Or intValveTypeNum = ValveTypeBubbleCap + 1
        End Get
    End Property

    Public ReadOnly Property isDiscAndDonutTray() As Boolean
        Get
            Return intValveTypeNum = 19 Or intValveTypeNum = 20
        End Get
    End Property

    Public ReadOnly Property isDualflowTray() As Boolean
        Get
            Return intValveTypeNum = 35
        End Get
    End Property

    ''' <summary> The Ultra-Frac valve, the one DesignTray rates per separator. </summary>
    Public ReadOnly Property isUltraFracTrays() As Boolean
        Get
            Return intValveTypeNum = [Shared].ConstantTable.[to](34)
        End Get
    End Property

    Public ReadOnly Property isUFTrays() As Boolean
        Get
            Return isUltraFracTrays
        End Get
    End Property

    Public ReadOnly Property isFlexiproTray() As Boolean
        Get
            Return intValveTypeNum = KGTrayObjects.vt3SV_FP
        End Get
    End Property

    Public Function isMiniValve() As Boolean
        Return intValveTypeNum = KGTrayObjects.TrayHelper.ValveType.SMALL Or intValveTypeNum = KGDefinitions.VavTypJ1 Or intValveTypeNum = KGDefinitions.VavTypX1
    End Function

    ''' <summary> Pro-valve trays, as the panel layout marks their panels (isProvalve). </summary>
    Private ReadOnly Property isProValveTray() As Boolean
        Get
            Return intValveTypeNum = KGTrayObjects.TrayHelper.ValveType.ProValve2001 Or intValveTypeNum = KGDefinitions.VavTypHG2 Or isFlexiproTray
        End Get
    End Property

    ''' <summary> V-grid valves (fixed valves punched in the deck). </summary>
    Private Function isVGValveType() As Boolean
        Select Case intValveTypeNum
            Case KGTrayObjects.TrayHelper.ValveType.FourLVNVG516, KGTrayObjects.TrayHelper.ValveType.NVFG5, KGTrayObjects.TrayHelper.ValveType.NVG14, _
                 KGTrayObjects.TrayHelper.ValveType.NVG38, KGTrayObjects.TrayHelper.ValveType.NVG5, KGTrayObjects.TrayHelper.ValveType.NVG516, _
                 KGTrayObjects.TrayHelper.ValveType.NVG58, KGTrayObjects.TrayHelper.ValveType.NVGV, KGDefinitions.VavTypVG1, KGDefinitions.VavTypVG4
                Return True
        End Select
        Return False
    End Function

    ''' <summary> A V-grid valve whose VG19 net rise is given. </summary>
    Private Function isVG19() As Boolean
        Return isVGValveType() And isVG19NetRiseF
    End Function

    Public Function isFixedValves() As Boolean
        Return intValveTypeNum = KGTrayObjects.TrayHelper.ValveType.FixedValve Or isVGValveType()
    End Function

    Public ReadOnly Property IsFixedValveDesign() As Boolean
        Get
            Return isFixedValves()
        End Get
    End Property

    ''' <summary> SuperFrac trays with two downcomer rows: SF type 3 or 4 of the side downcomer. </summary>
    Public ReadOnly Property isSFrType3or4Trays() As Boolean
        Get
            Return CenterDowncomer.intSFType = 3 Or CenterDowncomer.intSFType = 4
        End Get
    End Property

    Public ReadOnly Property isSFTraysWithMFOr3T() As Boolean
        Get
            Return CenterDowncomer.isSFTraysWithMF Or CenterDowncomer.isSFTrays3T
        End Get
    End Property

    ''' <summary> The trays with a centre downcomer: two, four and six passes. </summary>
    Public Function isCenterDcm() As Boolean
        Return _trayType = 2 Or _trayType = 4 Or _trayType = 6
    End Function

    ''' <summary> Circular downcomer boxes are those of Ultra-Frac separators. </summary>
    Private Function isDowncomerBoxCircular() As Boolean
        Return isUltraFracTrays
    End Function

    ''' <summary> A competitor's design whose deck thickness is given as a gauge. </summary>
    Public ReadOnly Property isCompBDDesign() As Boolean
        Get
            Return _competitorDesign And _trayThkGaComp > 0
        End Get
    End Property

    ''' <summary> The deck thickness follows a gauge (not a given thickness). </summary>
    Public ReadOnly Property isTrayThkGAF() As Boolean
        Get
            Return _trayThkGaDefault > 0
        End Get
    End Property

    ' Deck gauges: 10 gauge without an input, and the input gauge under the override.
    Private ReadOnly Property TrayThkGaDefault() As Short
        Get
            Return 10
        End Get
    End Property
    Private ReadOnly Property TrayThkGaInput() As Short
        Get
            If _trayThkGaDefault > 0 Then Return _trayThkGaDefault
            Return TrayThkGaDefault
        End Get
    End Property

    ' Plate thicknesses, metres.
    Private Const TrayHalfIn As Double = 0.0127
    Private Const TrayQuarterIn As Double = 0.00635
    Private Const TrayThre16Th As Double = 0.0047625
    Private Const TrayOne16Th As Double = 0.0015875

    ''' <summary> Pressure-drop model of the final results (see the model codes in KGTrayData). </summary>
    Private ReadOnly Property intDPModelCode() As Short
        Get
            If isBaffleTray Then Return KGTrayObjects.tr123
            If intValveTypeNum = KGTrayObjects.TrayHelper.ValveType.ProValve2001 Then Return KGTrayObjects.pVDp
            If isSieveTray And _isCfSet Then Return KGTrayObjects.newSF
            If isSFrType3or4Trays Then Return KGTrayObjects.trOld
            Return 0
        End Get
    End Property

    ''' <summary> Reference model: the SF model under the Sellavik method, otherwise the standard one. </summary>
    Private ReadOnly Property intDPRefModelCode() As Short
        Get
            If _isCnFlag Then Return KGTrayObjects.trOld
            Return 0
        End Get
    End Property

    ''' <summary> The R and D (new sieve) pressure-drop model is in use. </summary>
    Private ReadOnly Property isRandDPressureDropModel() As Boolean
        Get
            Return intDPModelCode = KGTrayObjects.newSF
        End Get
    End Property

    ''' <summary> The design takes the new SF pressure-drop result. </summary>
    Private ReadOnly Property isDesignWithNewSFResult() As Boolean
        Get
            Return _isCfSet
        End Get
    End Property

    ''' <summary> Name of the competitor's valve for the design notes. </summary>
    Private ReadOnly Property strCompValveName() As String
        Get
            Return "Valve " & CStr(_compValveTypeNum) & ", "
        End Get
    End Property

    ''' <summary> The valve number at a list index of the current tray type (inverse of intValveTypeIndex). </summary>
    Private Function GetValveTypeNumFromIndex(ByVal intIndex As Short) As Short
        Dim intSaved As Short = _trayRowCode
        Dim intFound As Short = intSaved
        For intValve As Short = 0 To 50
            _trayRowCode = intValve
            If intValveTypeIndex(True) = intIndex Then
                intFound = intValve
                Exit For
            End If
        Next
        _trayRowCode = intSaved
        Return intFound
    End Function

#End Region

#Region " Tray sums, areas and downcomer inputs "

    ''' <summary>
    ''' Which tray of the pair governs: 0 for tray 1, 1 for tray 2 when it has an active area and
    ''' less of it than tray 1.
    ''' </summary>
    Private Function GoverningTray() As Short
        Dim dblArea2 As Double = ActiveArea2SqFt(False)
        If dblArea2 > 0 And dblArea2 < ActiveArea1SqFt(False) Then Return 1
        Return 0
    End Function

    ''' <summary>
    ''' Sum of one panel value over tray 1 or tray 2 of the pair: one pass A; two passes twice A or
    ''' twice B; three passes A+B+C; four passes twice (A+B) or twice (C+D); six passes twice
    ''' (A+B+C) or twice (D+E+F).
    ''' </summary>
    Private Function TraySum(ByVal isTray2 As Boolean, ByVal getValue As Func(Of KGTrayObjects.Panel, Double)) As Double
        Select Case _trayType
            Case 2
                If isTray2 Then Return 2 * getValue(SecondPanel)
                Return 2 * getValue(FirstPanel)
            Case 3
                Return getValue(FirstPanel) + getValue(SecondPanel) + getValue(ThirdPanel)
            Case 4
                If isTray2 Then Return 2 * (getValue(ThirdPanel) + getValue(FourthPanel))
                Return 2 * (getValue(FirstPanel) + getValue(SecondPanel))
            Case 6
                If isTray2 Then Return 2 * (getValue(FourthPanel) + getValue(FifthPanel) + getValue(SixthPanel))
                Return 2 * (getValue(FirstPanel) + getValue(SecondPanel) + getValue(ThirdPanel))
            Case Else
                Return getValue(FirstPanel)
        End Select
    End Function

    ''' <summary> Units of tray 1 (the flag is kept for the callers; units carry no promoter part). </summary>
    Private Function UnitsTray1(ByVal isWithoutBP As Boolean) As Double
        Return TraySum(False, Function(p) p.Units)
    End Function
    ''' <summary> Units of tray 2. </summary>
    Private Function UnitsTray2(ByVal isWithoutBP As Boolean) As Double
        Return TraySum(True, Function(p) p.Units)
    End Function
    ''' <summary> Flexipro units of tray 1. </summary>
    Private Function UnitsFPTray1(ByVal isWithoutBP As Boolean) As Double
        Return TraySum(False, Function(p) p.UnitsFP)
    End Function
    ''' <summary> Flexipro units of tray 2. </summary>
    Private Function UnitsFPTray2(ByVal isWithoutBP As Boolean) As Double
        Return TraySum(True, Function(p) p.UnitsFP)
    End Function
    ''' <summary> Open area of tray 1, ft² (tray 2's is EffectiveDiameter). </summary>
    Private ReadOnly Property OpenAreaTray1() As Double
        Get
            Return TraySum(False, Function(p) p.OpenAreaSqFt)
        End Get
    End Property
    ''' <summary> Area a baffle tray's open area is taken against, ft². </summary>
    Private ReadOnly Property BaffleReferenceArea() As Double
        Get
            Return ActiveAreaSqFt
        End Get
    End Property
    ''' <summary> Area of one valve hole, ft². </summary>
    Private ReadOnly Property SingleHoleAreaFt2() As Double
        Get
            Return _unitConverter.Pi * HoleDiaIn * HoleDiaIn / 4 / 144
        End Get
    End Property
    ''' <summary> Thickness of the SF partition plate, metres: the deck plate. </summary>
    Private ReadOnly Property PartitionPlateThkM() As Double
        Get
            Return TrayThkM
        End Get
    End Property
    ''' <summary> Distance of the outer valve rows from the ring, inches: half a valve. </summary>
    Private Function OuterRowOffsetIn() As Double
        Return HoleDiaIn / 2
    End Function

    ''' <summary> Gives each downcomer the tower diameter and ring width. </summary>
    Private Sub TwrRingWdtInputStructure(ByVal dblRingWdtM As Double)
        For Each dcm As KGTrayObjects.Downcomer In AllDowncomers
            dcm.TwrDiaM = TowerDiameterM
            dcm.RingWdtM = dblRingWdtM
        Next
    End Sub
    Private Sub EnvelopeWdtInputStructure(ByVal dblEnvelopeWdtM As Double)
        For Each dcm As KGTrayObjects.Downcomer In AllDowncomers
            dcm.EnvelopeWdtM = dblEnvelopeWdtM
        Next
    End Sub
    Private Sub ManholeDiaInputStructure(ByVal dblManholeDiaM As Double)
        For Each dcm As KGTrayObjects.Downcomer In AllDowncomers
            dcm.ManholeDia = dblManholeDiaM
        Next
    End Sub

    Private ReadOnly Property AllDowncomers() As KGTrayObjects.Downcomer()
        Get
            Return New KGTrayObjects.Downcomer() {CenterDowncomer, CenterDowncomer2, Downcomer, SecondaryDowncomer, LeftDowncomer, FourthDowncomer}
        End Get
    End Property

    ''' <summary> Hands the tray's kind and size data to one downcomer. </summary>
    Private Sub UpdateDowncomer(ByVal dcm As KGTrayObjects.Downcomer)
        If dcm Is Nothing Then Exit Sub
        dcm.TwrDiaM = TowerDiameterM
        dcm.isNyeTrays = _isHoleFlag
        dcm.isSFrTrays = _superFracFlag
        dcm.isBubbleCapTray = isBubbleCapTray
        dcm.isKittelTray = isKittelTray
        dcm.isDiscAndDonutTray1 = isDiscAndDonutTray
        dcm.isBaffleTray = isBaffleTray
        dcm.isProValveTrays = isProValveTray
    End Sub

    ''' <summary> The offset downcomer's partner takes its top position and widths. </summary>
    Private Sub SetPartnerTopOffset(ByVal dcm As KGTrayObjects.Downcomer)
        Dim partner As KGTrayObjects.Downcomer
        If dcm Is LeftDowncomer Then partner = FourthDowncomer Else partner = SecondaryDowncomer
        partner.TopOffcCtoCDistM = dcm.TopOffcCtoCDistM
    End Sub

    ''' <summary>
    ''' Liquid split after placing the first offset downcomer: the side downcomer's share follows
    ''' its weir chord against the offset downcomer's.
    ''' </summary>
    Private Sub UpdateFlowToSdc()
        SetPartnerTopOffset(Downcomer)
        If CenterDowncomer.TopChordLgtM + Downcomer.TopChordLgtM > 0 Then
            rtFlowToSdc = CenterDowncomer.TopChordLgtM / (CenterDowncomer.TopChordLgtM + Downcomer.TopChordLgtM)
        End If
    End Sub

    ''' <summary> The same for the second offset downcomer of six-pass trays. </summary>
    Private Sub UpdateFlowToOsdc()
        SetPartnerTopOffset(LeftDowncomer)
        If CenterDowncomer2.TopChordLgtM + LeftDowncomer.TopChordLgtM > 0 Then
            rtFlowToOsdc = CenterDowncomer2.TopChordLgtM / (CenterDowncomer2.TopChordLgtM + LeftDowncomer.TopChordLgtM)
        End If
    End Sub
    Dim rtFlowToSdc As Double
    Dim rtFlowToOsdc As Double

    ''' <summary> Step sizes of the line search of CalculateFlowDistribution, smallest first. </summary>
    Private Shared ReadOnly _stepSizes() As Double = {0.0001, 0.0002, 0.0005, 0.001, 0.002, 0.005, 0.01, 0.02, 0.05, 0.1}

#End Region

#Region " Geometry helpers "

    ''' <summary> The downcomer feeding a panel (the flag is kept for the callers: each panel has one). </summary>
    Private Function DcmIn(ByVal pnl As KGTrayObjects.Panel, ByVal isOther As Boolean) As KGTrayObjects.Downcomer
        Select Case _trayType
            Case 2
                If isKittelTray Or isDiscAndDonutTray Then
                    If pnl Is SecondPanel Then Return CenterDowncomer2
                    Return CenterDowncomer
                End If
                If pnl Is SecondPanel Then Return CenterDowncomer
                Return CenterDowncomer2
            Case 3, 4
                If pnl Is FirstPanel Then Return SecondaryDowncomer
                If pnl Is SecondPanel Then Return Downcomer
                If pnl Is FourthPanel Then Return CenterDowncomer2
                Return CenterDowncomer
            Case 6
                If pnl Is FirstPanel Then Return FourthDowncomer
                If pnl Is SecondPanel Then Return LeftDowncomer
                If pnl Is ThirdPanel Then Return CenterDowncomer2
                If pnl Is FifthPanel Then Return SecondaryDowncomer
                If pnl Is SixthPanel Then Return Downcomer
                Return CenterDowncomer
            Case Else
                Return CenterDowncomer
        End Select
    End Function

    ''' <summary> The downcomer a panel drains into: the same pairing as DcmIn in this model. </summary>
    Private Function DcmOut(ByVal pnl As KGTrayObjects.Panel, ByVal isOther As Boolean) As KGTrayObjects.Downcomer
        Return DcmIn(pnl, isOther)
    End Function

    ''' <summary> The panel that drains into a downcomer. </summary>
    Private Function PnlOut(ByVal dcm As KGTrayObjects.Downcomer) As KGTrayObjects.Panel
        For Each pnl As KGTrayObjects.Panel In PanelsInUse
            If DcmOut(pnl, False) Is dcm Then Return pnl
        Next
        Return FirstPanel
    End Function

    ''' <summary> Deck area above the side panel: the tower less both side downcomer tops. </summary>
    Private Function CalcSidePanelTopArea() As Double
        Return TwrAreaM2 - 2 * CenterDowncomer.TopGrossAreaM2
    End Function

    ''' <summary> Deck area above a panel up to a downcomer's near edge, less the side downcomer top. </summary>
    Private Function CalcPanelTopArea(ByVal dcm As KGTrayObjects.Downcomer) As Double
        Return _trayFunc.SgmAreaCalc(TowerDiameterM, dcm.TopEtoWDistM, WallDistanceActM) - CenterDowncomer.TopGrossAreaM2
    End Function

    ''' <summary>
    ''' Downcomer clearance (inches) that keeps the downcomer sealed: the outlet weir plus the
    ''' crest over it (Francis: 0.48 (gpm / weir inches)^(2/3)) less half an inch, and at least
    ''' 1.5 in.
    ''' </summary>
    Private Function ClearanceCalc(ByVal dblWeirHtIn As Double, ByVal dblLiqRateGPM As Double, ByVal dblWeirLgtFt As Double) As Double
        Dim dblCrestIn As Double
        If dblWeirLgtFt > 0 And dblLiqRateGPM > 0 Then dblCrestIn = 0.48 * (dblLiqRateGPM / (dblWeirLgtFt * 12)) ^ (2.0# / 3.0#)
        Dim dblClearance As Double = dblWeirHtIn + dblCrestIn - 0.5
        If dblClearance < 1.5 Then dblClearance = 1.5
        Return dblClearance
    End Function

    ''' <summary> Notches of a notched weir: one per 6 in of weir. </summary>
    Private Function intCalcNotches(ByVal dblWeirLgtIn As Double) As Short
        Return CShort(Math.Floor(dblWeirLgtIn / 6))
    End Function

    ''' <summary> Centre-line holes of the given diameter at the given pitch along a chord. </summary>
    Private Function CLHolesNo(ByVal dblHoleDia As Double, ByVal dblPitch As Double, ByVal dblChordLgt As Double) As Double
        If dblPitch <= 0 Or dblChordLgt < dblHoleDia Then Return 0
        Return Math.Floor((dblChordLgt - dblHoleDia) / dblPitch) + 1
    End Function

    ''' <summary> Centre-line holes of the downcomer's hole diameter that make up the target area. </summary>
    Private Function CLHolesNo(ByVal dcm As KGTrayObjects.Downcomer, ByVal dblTargetArea As Double) As Double
        Dim dblHoleArea As Double = _trayFunc.CircleAreaCalc(dcm.CenterHoleDiaM)
        If dblHoleArea <= 0 Then Return 0
        Return Math.Ceiling(dblTargetArea / dblHoleArea)
    End Function

    ''' <summary> The downcomer is deep enough for its flanges: a support ledge wider than the deck plate. </summary>
    Private Sub FlDpthCheck()
        _isMinDpthOK = SupportLedgeWidthM >= TrayThkM
    End Sub

    Dim _isMinDpthOK As Boolean

    ''' <summary> The sieve tray's escape areas can be calculated: each panel has an open area. </summary>
    Private Function EscAreaCalcOK() As Boolean
        Return PanelMinimum(Function(p) p.OpenAreaSqFt) > 0
    End Function

    ''' <summary> Each downcomer in use has an escape area. </summary>
    Private Function DcmEscAreaCalcOK() As Boolean
        For Each pnl As KGTrayObjects.Panel In PanelsInUse
            If DcmIn(pnl, False).EscAreaSqFt <= 0 Then Return False
        Next
        Return True
    End Function

    ''' <summary> Clears the hole-count errors of a downcomer's last layout. </summary>
    Private Sub ClearDcmDesignErrorData(ByVal dcm As KGTrayObjects.Downcomer)
        dcm.isCLHolesLow = False
        dcm.isCLHolesHigh = False
    End Sub

    ''' <summary> Clears the units-density error of a panel's last layout. </summary>
    Private Sub ClearPnlDesignErrorData(ByVal pnl As KGTrayObjects.Panel)
        pnl.isUnitsDensOK = True
    End Sub

    ''' <summary> Screens carry no units: every panel's unit count is released. </summary>
    Private Sub DeleteUnitsInfoOnAllPanels()
        For Each pnl As KGTrayObjects.Panel In New KGTrayObjects.Panel() {FirstPanel, SecondPanel, ThirdPanel, FourthPanel, FifthPanel, SixthPanel}
            pnl.isUnitsF = False
            pnl.SetUnits = 0
        Next
    End Sub

    ''' <summary> Puts every downcomer and the tray thickness on metric defaults. </summary>
    Private Sub SetMetricDefaultUnits(ByVal isMetric As Boolean)
        _isInchUnits = Not isMetric
        For Each dcm As KGTrayObjects.Downcomer In AllDowncomers
            dcm.isMetricDefaultUnits = isMetric
        Next
    End Sub

    ''' <summary> Average outlet weir height of the panels in use, metres. </summary>
    Private ReadOnly Property AvgWeirHtM() As Double
        Get
            Dim dblSum As Double
            For Each pnl As KGTrayObjects.Panel In PanelsInUse
                dblSum += pnl.WeirHtM
            Next
            Return dblSum / PanelsInUse.Length
        End Get
    End Property

    ''' <summary> Slot seal of bubble caps: the riser top above the slot tops, metres. </summary>
    Private ReadOnly Property SlotSealKGM() As Double
        Get
            Return RiserHtM - (CapHtM - SlotHtM)
        End Get
    End Property

    ''' <summary> Flood capacity factor of the S2 valve layout estimate (ft/s). </summary>
    Private Const Cs As Double = 0.3

    ''' <summary> A bubble cap layout needs a cap size; the message is left as it stands. </summary>
    Private Function CheckBubbleCapDesign(ByRef strMessage As String) As Boolean
        Return NominalCapSizeIn > 0
    End Function

#End Region

End Class
End Namespace
