' Holds the design state of one tray and exposes its geometry in several units. The fields are
' helper objects (rate, tray functions, unit converter), downcomer, panel and zone objects
' declared WithEvents, flooding, weeping, pressure-drop and backup modules, and many flags and
' TrayState records. Each TrayState keeps a metric value in ZoneLoad and an IsFlagged marker. The
' properties read those metric values and divide or multiply by factors on _unitConverter to give
' feet, inches or display units. Ring width is the one value that is derived when it is not set:
' it is picked from a stepped table keyed on tower diameter and written back into its TrayState.
Imports System.Math
Imports KGTrayCalcUF.clsRateUF
Imports KGTrayObjects
Imports AlleRio
Imports VelteRio
Imports KGTrayCalcFlood
Imports KGTrayCalcPDrop
Imports GarvoNor
Imports KGTrayCalcDcm.clsDcm

Namespace KGTrayCalcDesign
Partial Public Class TrDTray

    ''' <summary>
    ''' Shared helpers used by the properties below. Any getter that converts units dereferences
    ''' _unitConverter, so it must be assigned before any of them is read.
    ''' </summary>
    Dim _rateCalc As KGTrayCalcUF.clsRateUF
    Dim _tray As wTray
    Dim _trayFunc As TrayFunc
    Dim _unitConverter As UConv

    ''' <summary>
    ''' WithEvents lets the class attach handlers to events these downcomer, panel and zone objects
    ''' raise. Only CenterDowncomer and FirstPanel are read in the properties here.
    ''' </summary>
    Private WithEvents CenterDowncomer As Downcomer
    Private WithEvents CenterDowncomer2 As Downcomer
    Private WithEvents LeftDowncomer As Downcomer
    Private WithEvents FourthDowncomer As Downcomer
    Private WithEvents Downcomer As Downcomer
    Private WithEvents SecondaryDowncomer As Downcomer
    Private WithEvents SelectedDowncomer As Downcomer
    Dim _dcmResults As wDcmRes

    Private WithEvents FirstPanel As Panel
    Private WithEvents SecondPanel As Panel
    Private WithEvents ThirdPanel As Panel
    Private WithEvents FourthPanel As Panel
    Private WithEvents FifthPanel As Panel
    Private WithEvents SixthPanel As Panel

    Private WithEvents FirstZone As TrDZone
    Private WithEvents Load2Zone As TrDZone
    Private WithEvents Load3Zone As TrDZone
    Private WithEvents FourthZone As TrDZone
    Private WithEvents FifthZone As TrDZone
    Private WithEvents Load1MinZone As TrDZone
    Private WithEvents Load1MaxZone As TrDZone
    Private WithEvents EighthZone As TrDZone
    Private WithEvents NinthZone As TrDZone

    Dim _floodModel As KGTrayCalcFlood.fldMain 'Flooding main module
    Dim _sfModel As NewSFModel 'Flooding supplemental
    Dim _floodKittel As clsFldKittel 'Flooding Kittel's method
    Dim _weepageMain As WpDMain 'Weeping
    Dim _kittelWeepage As clsWpDKittel 'Weeping Kittel's method
    Dim _pressureDropMain As KGTrayCalcPDrop.PDrMain 'Pressure drop main module
    Dim _norProPressureDrop As KGTrayCalcPDrop.NorProPressureDrop
    Dim _backupCalculator As KGTrayCalcPDrop.BackupCalculator 'Backup
    Dim _tr123PressureDrop As KGTrayCalcPDrop.Tr123PressureDrop

    ''' <summary>
    ''' These three events use delegate types named after their purpose, so callers can subscribe to
    ''' design, loading and zone-selection notifications.
    ''' </summary>
    Public Event DesignUpdate As DesignUpdateEventHandler

    Public Event SelectLoading As SelectLoadingEventHandler

    Public Event SetSelectedZone As SetSelectedZoneEventHandler

    ''' <summary>
    ''' Each TrayState field pairs a number (ZoneLoad) with an IsFlagged marker, as the diameter and
    ''' ring width properties show. The Boolean and Int16 fields hold option switches and codes.
    ''' </summary>
    Dim _btmRadiusM As Double
    Dim _weirHeightData As TrayState
    Dim _isDrawnFd As Boolean
    Dim _isThruBoltedFlag As Boolean
    Dim _isClampingBarStraight As Boolean
    Dim _defaultBubblePromoterType As Int16
    Dim _bubblePromotersTypeF As Boolean
    Dim _dcClearanceInput As Double
    Dim _dcClearanceFlag As Boolean
    Dim _activatorAngleInput As Double
    Dim _activatorAngleFlag As Boolean
    Dim _separatorSlotHeight As Double
    Dim _separatorHeight As Double
    Dim _deflectorHeight As Double
    Dim _rowsOfSlots As Int16
    Dim _dcClearanceMax As Double
    Dim _geomNeed As Boolean
    Dim _isFmSet As Boolean
    Dim _ocRule As Int16
    Dim _trayRowCode As Int16
    Dim _intValveTypeValue As Int16
    Dim _aUnitCodeValue As Int16
    Dim _adCode As Int16
    Dim _netRiseIndex As Int16
    Dim _aUnitCodeF As Boolean
    Dim _aeCode As Int16
    Dim _hasDimpleOption As Boolean
    Dim _afCode As Int16
    Dim _hasCapOption As Boolean
    Dim CapFlags As Int16
    Dim _pushValveTypeValue As Int16
    Dim _trayThkGaDefault As Int16
    Dim _isFsSet As Boolean
    Dim _trayThkState As TrayState
    Dim _holeData As TrayState
    Dim _manholeData As TrayState
    Dim _activeSection As TrayState
    Dim _fixedValveSetting As TrayState
    Dim CapSizeDim As TrayState
    Dim _unitsOverride As TrayState
    Dim _panelSettingX As TrayState
    Dim _unitsSet As TrayState
    Dim _densitySet As TrayState
    Dim _pitchSet As TrayState
    Dim _valveSlotH As TrayState
    Dim _state As TrayState
    Dim _netRiseSetting As TrayState
    Dim _rowPitchOverride As TrayState
    Dim _netRiseStdSetting As TrayState
    Dim _vg9RiseState As TrayState
    Dim _vg19RiseState As TrayState
    Dim _notchWeirHeightSpec As TrayState
    Dim _notchSetting As TrayState
    Dim _lambdaValue As Double
    Dim _capIdRaw As Double
    Dim _noOfSeparatorsFlag As Boolean
    Dim _bayCount As Int16
    Dim _hasSideDowncomer As Boolean
    Dim _bayWidthIndex As Int16
    Dim _hUnitFlag As Boolean
    Dim _coverageOverride As TrayState
    Dim _isBeOpen As Boolean
    Dim _hasAntiSpinOption As Boolean
    Dim _dimpledValveOn As Boolean
    Dim _dimpleFlag As Boolean
    Dim _isBhSet As Boolean
    Dim _isBiSet As Boolean
    Dim _hasVapTunnel As Boolean
    Dim _bkIndex As Int16
    Dim _nominalCapSpec As TrayState
    Dim _capIdSpec As TrayState
    Dim _capOdSpec As TrayState
    Dim _capThkSpec As TrayState
    Dim CapHtDim As TrayState
    Dim ShroudRingHtDim As TrayState
    Dim _slotAreaSpec As TrayState
    Dim RiserIDDim As TrayState
    Dim RiserODDim As TrayState
    Dim SlotsDim As TrayState
    Dim SlotHtDim As TrayState
    Dim SlotWdtTopDim As TrayState
    Dim SlotWdtBtmDim As TrayState
    Dim SkirtClearanceDim As TrayState
    Dim _riserHtSpec As TrayState
    Dim _riserThkSpec As TrayState
    Dim _isCnFlag As Boolean
    Dim _topWidthFlat As Boolean
    Dim _isCaSet As Boolean
    Dim _isCbSet As Boolean
    Dim _stackHeight As Int16
    Dim _designName As String
    Dim _zoneId As Int16
    Dim _competitorDesign As Boolean
    Dim _compValveTypeNum As Int16
    Dim _compUnitCount As Int16
    Dim _legLengthComp As Double
    Dim _holeSizeCode As Double
    Dim _trayThkGaComp As Int16
    Dim _guideVanesOn As Boolean
    Dim _guideVanesFixed As Boolean
    Dim _calculationNeeded As Boolean
    Dim _spacingBelowState As TrayState
    Dim _spacingAboveValue As Double
    Dim _isHoleFlag As Boolean
    Dim _superFracFlag As Boolean
    Dim _detailDesignFlag As Boolean
    Dim _designSetFlag As Boolean
    Dim _isCfSet As Boolean
    Dim _isCgSet As Boolean
    Dim _isChSet As Boolean
    Dim _isHrSet As Boolean
    Dim _automaticSelectionFlag As Boolean
    Dim _levelCo As Int16
    Dim _isCpSet As Boolean
    Dim _levelHt As Int16
    Dim _ciValue As Double
    Dim _fallbackPctOpen As Double
    Dim _valveMatDensFlag As Boolean
    Dim _ratesTypeValue As Int16
    Dim _isHxSet As Boolean
    Dim _isHySet As Boolean
    Dim _isHzSet As Boolean
    Dim _ufPressureDropMmHg As Double
    Dim _ibValue As Double
    Dim _maxVelocity As Double
    Dim _designComments() As String
    Dim _designNotes() As String
    Dim _isInchUnits As Boolean
    Dim _newRdResultOverride As Boolean
    Dim _compUnitCodeF As Boolean
    Dim _activatorAngleOverride As Boolean
    Dim _punchDownFlag As Boolean
    Dim _heaviesFlag As Boolean
    Dim _calculationValid As Boolean
    Dim _isUnitsOK As Boolean
    Dim _unitsDensOkFlag As Boolean
    Dim _escAreaOkFlag As Boolean
    Dim _trayParamOkFlag As Boolean
    Dim _offCenterWarning As String
    Dim _errorMessage As String
    Dim _isClSet As Boolean
    Dim _hasWallDistance As Boolean
    Dim _ctValue As Double
    Dim _wallOffsetFlag As Boolean
    Dim _wallThicknessMeters As Double
    Dim _ledgeInfo As TrayState
    Dim _hasPitchWarning As Boolean
    Dim _drawingUnits As String
    Dim _mddsUnits As String
    Dim _extraValues() As Double

    Dim _trayType As Int16
    ''' <summary>
    ''' The pass count is the tray type.
    ''' </summary>
    Public Property intPasses() As Int16
        Get
            Return _trayType
        End Get
        Set(ByVal value As Int16)
            _trayType = value
        End Set
    End Property

    ''' <summary>
    ''' Converts the first panel's weir projection length from feet to meters by multiplying by
    ''' MtoFtCFac. TowerDiameterFt divides by the same factor for the reverse direction.
    ''' </summary>
    Public ReadOnly Property WeirPrjLgtM() As Double
        Get
            Return FirstPanel.WeirPrjLgtFt * _unitConverter.MtoFtCFac
        End Get
    End Property

    ''' <summary>
    ''' Zero or a negative meter value counts as "no panel weir length". In that case the center
    ''' downcomer's TopWeirLgt is returned as is, with no unit conversion applied here, and
    ''' CenterDowncomer must then be assigned.
    ''' </summary>
    Public ReadOnly Property WeirPrjLgt() As Double
        Get
            If WeirPrjLgtM > 0 Then
                Return WeirPrjLgtM / _unitConverter.LengthConversionFactor
            Else
                Return CenterDowncomer.TopWeirLgt
            End If
        End Get
    End Property

    ''' <summary>
    ''' Stores the tower diameter in meters in ZoneLoad. Every other diameter and area property is
    ''' derived from it.
    ''' </summary>
    Dim _towerDiameter As TrayState

    Public ReadOnly Property TwrDia() As Double
        Get
            ' Display-unit diameter uses its own TwrDiaConversionFactor, not the general length
            ' factor.
            Return _towerDiameter.ZoneLoad / _unitConverter.TwrDiaConversionFactor
        End Get
    End Property

    Public ReadOnly Property TwrDiaIn() As Double
        Get
            Return TowerDiameterM / _unitConverter.MtoInCFac
        End Get
    End Property

    Public ReadOnly Property TowerDiameterFt() As Double
        Get
            Return TowerDiameterM / _unitConverter.MtoFtCFac
        End Get
    End Property

    ''' <summary>
    ''' The setter marks the diameter as given only when it is positive. Zero or a negative number
    ''' is still stored, but isTwrDiaF then reports it as unset.
    ''' </summary>
    Public Property TowerDiameterM() As Double
        Get
            Return _towerDiameter.ZoneLoad
        End Get
        Set(ByVal value As Double)
            _towerDiameter.ZoneLoad = value
            _towerDiameter.IsFlagged = value > 0
        End Set
    End Property

    Private ReadOnly Property ChordLengthM() As Double
        Get
            ' Usable chord length is the diameter less the envelope width on both sides. For
            ' example, a 2.0 m diameter with a 0.1 m envelope gives 1.8 m.
            Return TowerDiameterM - 2 * EnvelopeWdtM
        End Get
    End Property

    Public ReadOnly Property isTwrDiaF() As Boolean
        Get
            Return _towerDiameter.IsFlagged
        End Get
    End Property


    Public ReadOnly Property TwrArea() As Double
        Get
            Return TwrAreaM2 / _unitConverter.AreaConversionFactor
        End Get
    End Property

    Public ReadOnly Property TwrAreaM2() As Double
        Get
            ' Area comes from TowerAreaCalc using both the diameter and the actual wall distance,
            ' so it is not simply πD²/4 here. The Ft2 and display variants divide this metric
            ' result by their factors.
            Return _trayFunc.TowerAreaCalc(TowerDiameterM, WallDistanceActM)
        End Get
    End Property

    Public ReadOnly Property TwrAreaFt2() As Double
        Get
            Return TwrAreaM2 / _unitConverter.M2toFt2CFac
        End Get
    End Property

    Dim _ringWidth As TrayState

    ''' <summary>
    ''' A flagged ring width is returned from its stored meter value. An unflagged one is derived on
    ''' every read: the getter writes the guess into ZoneLoad but leaves IsFlagged false, so later
    ''' reads recompute it rather than reuse it.
    ''' </summary>
    Public ReadOnly Property RingWdtIn() As Double
        Get
            If _ringWidth.IsFlagged Then

                Return _ringWidth.ZoneLoad / _unitConverter.MtoInCFac

            Else

                ' Kittel and disc-and-donut trays get no ring: the stored width is forced to 0 and
                ' 0 is returned.
                If isKittelTray Or isDiscAndDonutTray Then
                    _ringWidth.ZoneLoad = 0
                    Return 0

                Else

                    'Figure 11-7.  Minimum Required Ring Width
                    If Not _isInchUnits Then

                        ' Thresholds are tower diameters in inches converted to meters by 0.0254.
                        ' Each later If overwrites the earlier one, so the largest threshold
                        ' exceeded wins. For example, 3.5 m is about 137.8 in, which is above 120
                        ' but not above 180, so the guess is 2 in.
                        Dim RingGuess As Double = 0.5

                        If TowerDiameterM > 60 * 0.0254 Then
                            RingGuess = 1
                        End If

                        If TowerDiameterM > 85 * 0.0254 Then
                            RingGuess = 1.5
                        End If

                        If TowerDiameterM > 120 * 0.0254 Then
                            RingGuess = 2
                        End If

                        If TowerDiameterM > 180 * 0.0254 Then
                            RingGuess = 2.25
                        End If

                        If TowerDiameterM > 210 * 0.0254 Then
                            RingGuess = 3
                        End If

                        If TowerDiameterM > 250 * 0.0254 Then
                            RingGuess = 3.5
                        End If

                        If TowerDiameterM > 300 * 0.0254 Then
                            RingGuess = 4
                        End If

                        ' The stored value is the inch guess scaled by MtoInCFac into meters,
                        ' while the returned value stays in inches.
                        _ringWidth.ZoneLoad = RingGuess * _unitConverter.MtoInCFac
                        Return RingGuess

                    Else

                        ' The inch-unit branch uses the same thresholds, but the guesses above 180
                        ' in are larger (3, 3.5, 4 and 5 instead of 2.25, 3, 3.5 and 4). For
                        ' example, a 6.5 m diameter (about 256 in) gives 4 here against 3.5 in the
                        ' other branch.
                        Dim RingGuess As Double = 0.5

                        If TowerDiameterM > 60 * 0.0254 Then
                            RingGuess = 1
                        End If

                        If TowerDiameterM > 85 * 0.0254 Then
                            RingGuess = 1.5
                        End If

                        If TowerDiameterM > 120 * 0.0254 Then
                            RingGuess = 2
                        End If

                        If TowerDiameterM > 180 * 0.0254 Then
                            RingGuess = 3
                        End If

                        If TowerDiameterM > 210 * 0.0254 Then
                            RingGuess = 3.5
                        End If

                        If TowerDiameterM > 250 * 0.0254 Then
                            RingGuess = 4
                        End If

                        If TowerDiameterM > 300 * 0.0254 Then
                            RingGuess = 5
                        End If

                        _ringWidth.ZoneLoad = RingGuess * _unitConverter.MtoInCFac
                        ' The return scales the guess by 0.0254 divided by MtoInCFac, whereas the
                        ' metric branch returns the guess unscaled. The stored ZoneLoad uses the
                        ' same formula in both branches.
                        Return RingGuess * 0.0254 / _unitConverter.MtoInCFac

                    End If
                End If

            End If
        End Get

    End Property

    ''' <summary>
    ''' Reading goes through RingWdtIn, so it also triggers the diameter-based default. Writing
    ''' hands the value to SetDimension together with the ring width's TrayState.
    ''' </summary>
    Public Property RingWdtM() As Double
        Get
            Return RingWdtIn * _unitConverter.MtoInCFac
        End Get
        Set(ByVal value As Double)
            SetDimension(_ringWidth, value)
        End Set
    End Property

    Public ReadOnly Property RingWdt() As Double
        Get
            ' Ring width is converted with the small-dimension factor, unlike envelope and weir
            ' lengths, which use LengthConversionFactor.
            Return RingWdtM / _unitConverter.SmallDimConversionFactor
        End Get
    End Property

    ''' <summary>
    ''' Stays false for the derived default, because only an explicit set can flag it.
    ''' </summary>
    Public ReadOnly Property isRingWdtF() As Boolean
        Get
            Return _ringWidth.IsFlagged
        End Get
    End Property


    Dim _envelopeWidth As TrayState

    ''' <summary>
    ''' EnvelopeWdtM is the metric source for both views. Inches divide by MtoInCFac, and the
    ''' display value divides by the general length factor.
    ''' </summary>
    Public ReadOnly Property EnvelopeWdtIn() As Double
        Get
            Return EnvelopeWdtM / _unitConverter.MtoInCFac
        End Get
    End Property

    Public ReadOnly Property EnvelopeWdt() As Double
        Get
            Return EnvelopeWdtM / _unitConverter.LengthConversionFactor
        End Get
    End Property

    Public ReadOnly Property isEnvelopeWdtF() As Boolean
        Get
            Return _envelopeWidth.IsFlagged
        End Get
    End Property


    ''' <summary>
    ''' Feet and display-unit views of RlvWeirSBM follow the same divide-by-factor pattern as the
    ''' diameter properties.
    ''' </summary>
    Public ReadOnly Property RlvWeirSBFt() As Double
        Get
            Return RlvWeirSBM / _unitConverter.MtoFtCFac
        End Get
    End Property

    Public ReadOnly Property RlvWeirSB() As Double
        Get
            Return RlvWeirSBM / _unitConverter.LengthConversionFactor
        End Get
    End Property

    ''' <summary>
    ''' Its IsFlagged marker feeds isRlvWeirSBF below.
    ''' </summary>
    Dim _rlvWeirSB As TrayState

    Public ReadOnly Property isRlvWeirSBF() As Boolean
        Get
            Return _rlvWeirSB.IsFlagged
        End Get
    End Property

End Class
End Namespace
