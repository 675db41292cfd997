Option Strict Off
Option Explicit On

Namespace KGTrayCalcDesign
Partial Public Class TrDTray

#Region " Members the loadings hub reads "

    Public ReadOnly Property TwrDiaM() As Double
        Get
            Return TowerDiameterM
        End Get
    End Property

    Public ReadOnly Property PnlA() As KGTrayObjects.Panel
        Get
            Return FirstPanel
        End Get
    End Property

    ''' <summary> Unit code of the A units: as given, or the default for the deck thickness. </summary>
    Public ReadOnly Property intAUnitCode() As Short
        Get
            If _aUnitCodeF Then Return _aUnitCodeValue
            Return intDefaultAUnitCode
        End Get
    End Property

    Public WriteOnly Property intAUnitCodeSet() As Short
        Set(ByVal Value As Short)
            _aUnitCodeValue = Value
            _aUnitCodeF = True
        End Set
    End Property

    ''' <summary>
    ''' List index of the current valve for a tray type (a negative type means the tray's own).
    ''' </summary>
    Public Function intValveTypeIndexObdeFen(ByVal intTrayType As Short) As Short
        If intTrayType < 0 Then Return intValveTypeIndex(False)
        Dim intSaved As Short = _intValveTypeValue
        _intValveTypeValue = intTrayType
        Dim intIndex As Short = intValveTypeIndex(False)
        _intValveTypeValue = intSaved
        Return intIndex
    End Function

    ''' <summary> Chooses the valve at a list index of the current tray type. </summary>
    Public Sub SetValveTypeFromIndexObdeFen(ByVal intIndex As Short)
        intValveTypeNum = GetValveTypeNumFromIndex(intIndex)
    End Sub

    ''' <summary> Index of the tray type in the hub's list: 0 valve, 1 sieve, 2 any other. </summary>
    Public ReadOnly Property intDesTrayIndex() As Short
        Get
            If isSieveTray Then Return 1
            If intTrayTypeN = 0 Then Return 0
            Return 2
        End Get
    End Property

    ' The design checks the hub shows as warnings.
    Public ReadOnly Property isTopSideChordOK() As Boolean
        Get
            Return CenterDowncomer.TopChordLgtM > 0
        End Get
    End Property

    Public ReadOnly Property isBtmSideChordOK() As Boolean
        Get
            Return CenterDowncomer.BtmChordLgtM > 0
        End Get
    End Property

    Public ReadOnly Property isFlowPathOK() As Boolean
        Get
            Return PanelMinimum(Function(p) p.FlowPathLgtFt) > 0
        End Get
    End Property

    Public ReadOnly Property isPctOpenAreaOK() As Boolean
        Get
            Return pctOpenArea > 0 And pctOpenArea <= 100
        End Get
    End Property

    Public ReadOnly Property isValveDensityObdeFenOK() As Boolean
        Get
            Return isUnitsDensOK
        End Get
    End Property

    Public ReadOnly Property isDesignWarning() As Boolean
        Get
            Return Not (isTopSideChordOK And isBtmSideChordOK And isFlowPathOK And isPctOpenAreaOK And isValveDensityObdeFenOK) Or _hasPitchWarning
        End Get
    End Property

#End Region

End Class
End Namespace
