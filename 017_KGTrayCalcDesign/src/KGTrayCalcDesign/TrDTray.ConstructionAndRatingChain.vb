Option Strict Off
Option Explicit On

Namespace KGTrayCalcDesign
Partial Public Class TrDTray

#Region " Construction "

    ''' <summary>
    ''' A new tray holds its unit converter, the tray functions, its six downcomers and six panels
    ''' (each downcomer carrying its position code), its nine load zones and the calculators the
    ''' rating chain calls. It starts as a one-pass tray whose geometry and hydraulics are wanted.
    ''' </summary>
    Public Sub New()
        _unitConverter = New VelteRio.UConv
        _trayFunc = New AlleRio.TrayFunc
        _tray = New KGTrayObjects.wTray

        CenterDowncomer = NewDowncomer(KGDefinitions.TypeDowncomer.Seg1)
        CenterDowncomer2 = NewDowncomer(KGDefinitions.TypeDowncomer.Seg2)
        Downcomer = NewDowncomer(KGDefinitions.TypeDowncomer.Seg3)
        SecondaryDowncomer = NewDowncomer(KGDefinitions.TypeDowncomer.Seg4)
        LeftDowncomer = NewDowncomer(KGDefinitions.TypeDowncomer.Seg5)
        FourthDowncomer = NewDowncomer(KGDefinitions.TypeDowncomer.Seg6)
        SelectedDowncomer = CenterDowncomer
        _dcmResults = New KGTrayObjects.wDcmRes

        FirstPanel = New KGTrayObjects.Panel
        SecondPanel = New KGTrayObjects.Panel
        ThirdPanel = New KGTrayObjects.Panel
        FourthPanel = New KGTrayObjects.Panel
        FifthPanel = New KGTrayObjects.Panel
        SixthPanel = New KGTrayObjects.Panel

        FirstZone = New TrDZone
        Load2Zone = New TrDZone
        Load3Zone = New TrDZone
        FourthZone = New TrDZone
        FifthZone = New TrDZone
        Load1MinZone = New TrDZone
        Load1MaxZone = New TrDZone
        EighthZone = New TrDZone
        NinthZone = New TrDZone

        _rateCalc = New KGTrayCalcUF.clsRateUF
        _floodModel = New KGTrayCalcFlood.fldMain
        _sfModel = New KGTrayCalcPDrop.NewSFModel
        _floodKittel = New KGTrayCalcFlood.clsFldKittel
        _weepageMain = New GarvoNor.WpDMain
        _kittelWeepage = New GarvoNor.clsWpDKittel
        _pressureDropMain = New KGTrayCalcPDrop.PDrMain
        _norProPressureDrop = New KGTrayCalcPDrop.NorProPressureDrop
        _backupCalculator = New KGTrayCalcPDrop.BackupCalculator
        _tr123PressureDrop = New KGTrayCalcPDrop.Tr123PressureDrop

        ReDim _designComments(KGDefinitions.MAXCOMMENTS)
        ReDim _designNotes(KGDefinitions.MAXCOMMENTS)

        _trayType = 1
        _ocRule = 2
        _geomNeed = True
        _calculationNeeded = True
        _automaticSelectionFlag = True
        _isCfSet = True
        _isCnFlag = True
        _errorMessage = ""
        _offCenterWarning = ""
        _designName = ""
    End Sub

    Private Function NewDowncomer(ByVal intPosition As Short) As KGTrayObjects.Downcomer
        Dim dcm As New KGTrayObjects.Downcomer
        dcm.intType = intPosition
        Return dcm
    End Function

    ''' <summary> True until an Ultra-Frac calculation is under way. </summary>
    Dim _ufCalcsComplete As Boolean = True

#End Region

#Region " Loads "

    ''' <summary>
    ''' The load zones by number: 0 to 4 are loads 1 to 5; any other number is the selected load.
    ''' </summary>
    Public ReadOnly Property LoadByNumber(ByVal intLoad As Short) As TrDZone
        Get
            Select Case intLoad
                Case 0
                    Return FirstZone
                Case 1
                    Return Load2Zone
                Case 2
                    Return Load3Zone
                Case 3
                    Return FourthZone
                Case 4
                    Return FifthZone
                Case Else
                    Return NinthZone
            End Select
        End Get
    End Property

    ''' <summary> The maximum-rate case (intRatesType 2), beside isMinRate (1). </summary>
    Public ReadOnly Property isMaxRate() As Boolean
        Get
            Return intRatesType = 2
        End Get
    End Property

    ''' <summary> Empties a zone's results before a new rating. </summary>
    Private Sub ResetZone(ByVal zone As TrDZone)
        If zone Is Nothing Then Exit Sub
        zone.PanelA = New KGTrayObjects.wPnlRes
        zone.PanelB = New KGTrayObjects.wPnlRes
        zone.PanelC = New KGTrayObjects.wPnlRes
        zone.PanelD = New KGTrayObjects.wPnlRes
        zone.PanelE = New KGTrayObjects.wPnlRes
        zone.PanelF = New KGTrayObjects.wPnlRes
        zone.DcmSide = New KGTrayObjects.wDcmRes
        zone.DcmCenter = New KGTrayObjects.wDcmRes
        zone.DcmOffCenter = New KGTrayObjects.wDcmRes
        zone.DcmOffSide = New KGTrayObjects.wDcmRes
        zone.isHydraulicsOK = False
        zone.isDistributionWarning = False
        zone.isDistributionError = False
        zone.strWhyBalancesNotOK = ""
        zone.strWhyHydraulicsNotOK = ""
    End Sub

    ''' <summary>
    ''' Starts a zone's panel split before rating: each panel result takes its panel's fixed
    ''' liquid and vapour ratios, or its share of the active area.
    ''' </summary>
    Private Sub PrepareZone(ByVal zone As TrDZone)
        zone.intPasses = _trayType
        PreparePanelResult(zone.PanelA, FirstPanel)
        PreparePanelResult(zone.PanelB, SecondPanel)
        PreparePanelResult(zone.PanelC, ThirdPanel)
        PreparePanelResult(zone.PanelD, FourthPanel)
        PreparePanelResult(zone.PanelE, FifthPanel)
        PreparePanelResult(zone.PanelF, SixthPanel)
    End Sub

    Private Sub PreparePanelResult(ByVal res As KGTrayObjects.wPnlRes, ByVal pnl As KGTrayObjects.Panel)
        If pnl.isrtLiqFlowF Then res.rtLiqFlow = pnl.rtLiqFlow Else res.rtLiqFlow = pnl.rtActiveArea
        If pnl.isrtVapFlowF Then res.rtVapFlow = pnl.rtVapFlow Else res.rtVapFlow = pnl.rtActiveArea
    End Sub

    ''' <summary>
    ''' Checks one load against the tray before an override run: the load needs a spacing, and
    ''' the centre weir must stay below it. A failure clears _escAreaOkFlag and names the load.
    ''' </summary>
    Private Sub CheckZoneInput(ByVal zone As TrDZone, ByVal strLoadName As String)
        If zone.SpacingM <= 0 Or CenterDowncomer.WeirHtM >= zone.SpacingM Then
            _escAreaOkFlag = False
            strDesignMsg = strLoadName
        End If
    End Sub

#End Region

#Region " Calculators of the rating chain "

    ''' <summary>
    ''' Readies the pressure-drop calculator for a rating and decides whether the tray can be
    ''' rated at all: it needs a tower and an active area.
    ''' </summary>
    Private Sub CalcDryPressureDrop()
        If _pressureDropMain Is Nothing Then _pressureDropMain = New KGTrayCalcPDrop.PDrMain
        _trayParamOkFlag = TowerDiameterM > 0 And ActiveAreaSqFt > 0
    End Sub

    ''' <summary>
    ''' Hands the tray's spacings to every downcomer and panel, after the zone spacing may have
    ''' changed them.
    ''' </summary>
    Private Sub UpdateSpacing()
        UpdateDowncomerSpacings()
        For Each pnl As KGTrayObjects.Panel In New KGTrayObjects.Panel() {FirstPanel, SecondPanel, ThirdPanel, FourthPanel, FifthPanel, SixthPanel}
            pnl.SpacingAboveIn = SpacingAboveIn
            pnl.SpacingBelowIn = SpacingBelowIn
        Next
    End Sub

    Private Sub UpdateDowncomerSpacings()
        For Each dcm As KGTrayObjects.Downcomer In New KGTrayObjects.Downcomer() {CenterDowncomer, CenterDowncomer2, Downcomer, SecondaryDowncomer, LeftDowncomer, FourthDowncomer}
            dcm.SpacingAboveIn = SpacingAboveIn
            dcm.SpacingBelowIn = SpacingBelowIn
        Next
    End Sub

    ''' <summary> Gives a panel the tray-level deck data its rating reads. </summary>
    Private Sub SetupPanelGeometry(ByVal pnl As KGTrayObjects.Panel)
        pnl.SpacingAboveIn = SpacingAboveIn
        pnl.SpacingBelowIn = SpacingBelowIn
        pnl.NetRiseIn = PanelNetRiseIn(pnl)
    End Sub

    ''' <summary>
    ''' Liquid loads of one panel: per inch of its outlet weir, and per inch of the bottom chord of
    ''' the downcomer feeding it.
    ''' </summary>
    Private Sub CalcPanelLoads(ByVal res As KGTrayObjects.wPnlRes, ByVal pnl As KGTrayObjects.Panel)
        If pnl.WeirLgtOutletIn > 0 Then res.LoadInWeirWithoutBypass = res.LiqRateWithoutMSDGPM / pnl.WeirLgtOutletIn
        Dim dblChordIn As Double = DcmIn(pnl, False).BtmChordLgtIn
        If dblChordIn > 0 Then res.LoadInBtmChord = res.LiqRateGPM / dblChordIn
    End Sub

    ''' <summary>
    ''' The rating at the design point of the EighthZone results (the 85 backups): the same
    ''' per-panel chain as TrayHydrCalc on the given panel results.
    ''' </summary>
    Private Sub TrayHydrCalc85(ByVal tray As KGTrayObjects.wTray, ByVal pnlA As KGTrayObjects.Panel, ByVal pnlB As KGTrayObjects.Panel, _
            ByVal pnlC As KGTrayObjects.Panel, ByVal pnlD As KGTrayObjects.Panel, ByVal pnlE As KGTrayObjects.Panel, ByVal pnlF As KGTrayObjects.Panel, _
            ByRef resA As KGTrayObjects.wPnlRes, ByRef resB As KGTrayObjects.wPnlRes, ByRef resC As KGTrayObjects.wPnlRes, _
            ByRef resD As KGTrayObjects.wPnlRes, ByRef resE As KGTrayObjects.wPnlRes, ByRef resF As KGTrayObjects.wPnlRes)
        Dim isBalanceOK As Boolean
        Dim strWhy As String = ""
        TrayHydrCalc(tray, resA, resB, resC, resD, resE, resF, isBalanceOK, strWhy)
    End Sub

    ''' <summary> Copies a panel's backup results onto the downcomer result it feeds. </summary>
    Private Sub UpdateDowncomerFromPanel(ByVal res As KGTrayObjects.wPnlRes, ByVal dcmRes As KGTrayObjects.wDcmRes)
        dcmRes.BackupInFinal = res.BackupInFinal
        dcmRes.isFinalBackupOK = res.isFinalBackupOK
        dcmRes.BackupInTR101 = res.BackupInTR101
        dcmRes.BackupInTR123 = res.BackupInTR123
        dcmRes.BackupBU4900In = res.BackupBU4900In
        dcmRes.pctBackupNorPro = res.pctBackupNorPro
        dcmRes.pctDcmChokeFloodSF = res.pctDcmChokeFloodSF
        dcmRes.isDcmChokeFloodSFOK = res.isSFDcmFloodOK
        dcmRes.pctDcmChokeFloodTR123 = res.pctDcmChokeFloodTR123
        dcmRes.isChokeFloodTR123OK = res.isTR123DcmFloodOK
        dcmRes.pctDcmAerFloodTR123 = res.pctDcmAerFloodTR123
        dcmRes.isDcmAerFloodTR123OK = res.isDcmAerFloodTR123OK
        dcmRes.pctDcmAerFloodSF = res.pctDcmAerFloodSF
        dcmRes.isDcmAerFloodSFOK = res.isDcmAerFloodSFOK
        dcmRes.AvgFrothDensFinal = res.AvgFrothDensFinal
        dcmRes.BtmFrothDensFinal = res.BtmFrothDensFinal
        dcmRes.isFinalResultSFTROK = res.isFinalResultSFTROK
    End Sub

    ''' <summary>
    ''' Nye trays: the panel result takes the inlet downcomer's escape area and clearance, and the
    ''' vapour share through the insert follows the insert's share of the active area.
    ''' </summary>
    Private Sub CalculateDcmAndApiData(ByVal tray As KGTrayObjects.wTray, ByVal pnl As KGTrayObjects.Panel, ByRef res As KGTrayObjects.wPnlRes)
        res.AreaUDSqFt = DcmIn(pnl, False).EscAreaSqFt
        res.ClearanceIn = DcmIn(pnl, False).ClearanceIn
        If pnl.GrossActiveAreaSqFt > 0 Then res.rtVapFlowNyeIns = pnl.EffNyeInsertAreaSqFt / pnl.GrossActiveAreaSqFt
    End Sub

#End Region

End Class
End Namespace
