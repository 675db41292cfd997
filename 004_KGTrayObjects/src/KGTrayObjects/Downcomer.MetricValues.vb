Option Strict Off
Option Explicit On

Imports AlleRio
Imports VelteRio

Namespace KGTrayObjects
Partial Public Class Downcomer

    Private mintNumberOfChords As Short

    ''' <summary>
    ''' Gives the downcomer its unit converter and tray functions. The pieces of this class reach
    ''' the one converter as cz, m_Convert, uconvdc, UnitConv and _UnitConv, and the one TrayFunc
    ''' as da, clsTray, TF and Fun.
    ''' </summary>
    Public Sub New()
        cz = New UConv
        m_Convert = cz
        uconvdc = cz
        UnitConv = cz
        _UnitConv = cz
        da = New TrayFunc
        clsTray = da
        TF = da
        Fun = da
    End Sub

#Region "Widths, distances and lengths (m)"
    ''' <summary>
    ''' The M writers are the user's input: a positive value is kept and flagged, zero or less frees
    ''' it for the calculation's Set… writers again (see a.SetUserValue).
    ''' </summary>
    Public Property KickBackM() As Double
        Get
            Return clsKickBack.Value
        End Get
        Set(ByVal Value As Double)
            clsKickBack.SetUserValue(Value)
        End Set
    End Property

    Public Property BtmWdtM() As Double
        Get
            Return clsBtmWdth.Value
        End Get
        Set(ByVal Value As Double)
            clsBtmWdth.SetUserValue(Value)
        End Set
    End Property

    Public ReadOnly Property TopWdtFlatM() As Double
        Get
            Return clsTopWdthFlat.Value
        End Get
    End Property

    Public ReadOnly Property BtmWdtFlatM() As Double
        Get
            Return clsBtmWdthFlat.Value
        End Get
    End Property

    Public ReadOnly Property TopCtoWDistM() As Double
        Get
            Return clsTopCtoWDist.Value
        End Get
    End Property

    Public ReadOnly Property BtmCtoWDistM() As Double
        Get
            Return clsBtmCtoWDist.Value
        End Get
    End Property

    Public ReadOnly Property TopEtoWDistM() As Double
        Get
            Return clsTopEtoWDist.Value
        End Get
    End Property

    Public ReadOnly Property BtmEtoWDistM() As Double
        Get
            Return clsBtmEtoWDist.Value
        End Get
    End Property

    Public ReadOnly Property RecEtoWDistM() As Double
        Get
            Return clsRecEtoWDist.Value
        End Get
    End Property

    Public Property TopWeirLgtM() As Double
        Get
            Return clsTopWeirLgt.Value
        End Get
        Set(ByVal Value As Double)
            clsTopWeirLgt.SetUserValue(Value)
        End Set
    End Property

    ''' <summary>Calculated weir length (m); a length the user fixed stays.</summary>
    Public WriteOnly Property SetTopWeirLgt() As Double
        Set(ByVal Value As Double)
            If Not clsTopWeirLgt.Fixed Then clsTopWeirLgt.Value = Value
        End Set
    End Property

    Public Property NyeInsertWdtM() As Double
        Get
            Return mvarNyeInsertWdt.Value
        End Get
        Set(ByVal Value As Double)
            mvarNyeInsertWdt.SetUserValue(Value)
        End Set
    End Property

    Public Property InlWeirHtM() As Double
        Get
            Return mvarInlWeirHt.Value
        End Get
        Set(ByVal Value As Double)
            mvarInlWeirHt.SetUserValue(Value)
        End Set
    End Property

    Public Property ClearanceM() As Double
        Get
            Return ej.Value
        End Get
        Set(ByVal Value As Double)
            ej.SetUserValue(Value)
        End Set
    End Property

    Public Property FWClearanceM() As Double
        Get
            Return mvarFWClearance.Value
        End Get
        Set(ByVal Value As Double)
            mvarFWClearance.SetUserValue(Value)
        End Set
    End Property

    Public Property TrussDepthM() As Double
        Get
            Return dTrussDepthCalc.dValue
        End Get
        Set(ByVal Value As Double)
            dTrussDepthCalc.SetUserValue(Value)
        End Set
    End Property

    Public Property SealPanTotalOpenLgtM() As Double
        Get
            Return ed.Value
        End Get
        Set(ByVal Value As Double)
            ed.SetUserValue(Value)
        End Set
    End Property

    Public Property SealPanSubmergedLgtM() As Double
        Get
            Return ec.Value
        End Get
        Set(ByVal Value As Double)
            ec.SetUserValue(Value)
        End Set
    End Property

    ''' <summary>The twin of DcmNetLgtBelowM: the set total length, else spacing above less plate height.</summary>
    Public Property DcmNetLgtAboveM() As Double
        Get
            If fa.Flg Then
                Return fa.Dbl
            Else
                Return SpacingAboveM - PlateHtM
            End If
        End Get
        Set(ByVal Value As Double)
            fa.SetUserValue(Value)
        End Set
    End Property

    ''' <summary>The shorter of the two top chords, at the downcomer's two edges.</summary>
    Public ReadOnly Property SmallerTopChordLgtM() As Double
        Get
            Return Math.Min(da.SgmLgtCalc(mvarTwrDiaM, TopEtoWDistM, WallDistanceM), da.SgmLgtCalc(mvarTwrDiaM, TopEtoWDistM + TopWdtM, WallDistanceM))
        End Get
    End Property

    ''' <summary>Chord along the centre line of the downcomer bottom.</summary>
    Public ReadOnly Property CenterlineEfChordLgtM() As Double
        Get
            Return da.SgmLgtCalc(mvarTwrDiaM, BtmCtoWDistM, WallDistanceM)
        End Get
    End Property

    ''' <summary>The gap width where a gap is set, else the envelope width.</summary>
    Public ReadOnly Property GapOrEnvelopeWdtM() As Double
        Get
            If GapWdtM > 0 Then Return GapWdtM Else Return mvarEnvelopeWdtM
        End Get
    End Property

    Public ReadOnly Property PctBlTopWeir() As Double
        Get
            Return _numpctBlTopWeir.Value
        End Get
    End Property

    Public Property strDCName() As String
#End Region

#Region "Areas (m2)"
    Public Property TopGrossAreaM2() As Double
        Get
            Return mvarTopGrossArea.Value
        End Get
        Set(ByVal Value As Double)
            mvarTopGrossArea.SetUserValue(Value)
        End Set
    End Property

    Public Property EscAreaM2() As Double
        Get
            Return _EscArea.Value
        End Get
        Set(ByVal Value As Double)
            _EscArea.SetUserValue(Value)
        End Set
    End Property

    Public Property CurtainAreaM2() As Double
        Get
            Return dCurtainAreaCalc.dValue
        End Get
        Set(ByVal Value As Double)
            dCurtainAreaCalc.SetUserValue(Value)
        End Set
    End Property

    Public Property OpeningAreaM2() As Double
        Get
            Return dOpenAreaCalc.dValue
        End Get
        Set(ByVal Value As Double)
            dOpenAreaCalc.SetUserValue(Value)
        End Set
    End Property

    ''' <summary>Calculated bottom area; kept until BtmNetAreaM2 = 0 frees it (a set area stays).</summary>
    Public WriteOnly Property SetBtmAreaM2() As Double
        Set(ByVal Value As Double)
            If mvarBtmNetArea.IsFixed = False Then
                mvarBtmNetArea.Value = Value
                gb = Value > 0
            End If
        End Set
    End Property

    ''' <summary>Calculated gap area, used while neither an area nor a gap width is set.</summary>
    Public WriteOnly Property SetGapAreaM2() As Double
        Set(ByVal Value As Double)
            If Not dGapArea.hasValue Then
                dGapArea.dValue = Value
                isDefaultGapAreaUsed = True
            End If
        End Set
    End Property

    ''' <summary>Calculated plate height; a height the user set stays.</summary>
    Public WriteOnly Property SetPlateHtM() As Double
        Set(ByVal Value As Double)
            If Not PlateHtVar.IsSet Then PlateHtVar.Value = Value
        End Set
    End Property

    ''' <summary>The strip of the tower between the bottom edge and the receiving width.</summary>
    Public ReadOnly Property ReceiveAreaM2() As Double
        Get
            Return da.SgmAreaCalc(mvarTwrDiaM, BtmEtoWDistM + ReceiveWdtM, WallDistanceM) - da.SgmAreaCalc(mvarTwrDiaM, BtmEtoWDistM, WallDistanceM)
        End Get
    End Property

    ''' <summary>The strip of the tower between the bottom edge and the bottom width.</summary>
    Public ReadOnly Property BtmGrossAreaM2() As Double
        Get
            Return da.SgmAreaCalc(mvarTwrDiaM, BtmEtoWDistM + BtmWdtM, WallDistanceM) - da.SgmAreaCalc(mvarTwrDiaM, BtmEtoWDistM, WallDistanceM)
        End Get
    End Property

    ''' <summary>The hole area on one side: the centre-line holes where there are any, else the gap.</summary>
    Public ReadOnly Property GapOrCLHolesArea1SideM2() As Double
        Get
            If NoOfCLHoles > 0 Then Return CLHolesAreaM2 Else Return GapAreaM2
        End Get
    End Property

    Public Property BtmExtraAreaForStraightBarsM2() As Double
    Public Property ShiftedAreaSqFt() As Double
#End Region

#Region "Chords, seal types and seal pan"
    Public ReadOnly Property intNumberOfChords() As Short
        Get
            Return mintNumberOfChords
        End Get
    End Property

    ''' <summary>A positive count is the user's; zero frees it.</summary>
    Public WriteOnly Property intNumberOfChordsSet() As Short
        Set(ByVal Value As Short)
            mintNumberOfChords = Value
            fh = Value > 0
        End Set
    End Property

    Public ReadOnly Property isReceiveWdtF() As Boolean
        Get
            Return mvarReceiveWdt.IsFixed
        End Get
    End Property

    Public ReadOnly Property isSmpDepthF() As Boolean
        Get
            Return mvarSmpDepth.IsFixed
        End Get
    End Property

    ''' <summary>SUPERFRAC seal types 2 to 4, 3T (5) and with MF (6).</summary>
    Public ReadOnly Property isSFType2() As Boolean
        Get
            Return intSFType = 2
        End Get
    End Property

    Public ReadOnly Property isSFType3() As Boolean
        Get
            Return intSFType = 3
        End Get
    End Property

    Public ReadOnly Property isSFType4() As Boolean
        Get
            Return intSFType = 4
        End Get
    End Property

    Public ReadOnly Property isSFTrays3T() As Boolean
        Get
            Return intSFType = 5
        End Get
    End Property

    Public ReadOnly Property isSFTraysWithMF() As Boolean
        Get
            Return intSFType = 6
        End Get
    End Property

    ''' <summary>Chooses the seal type that intSFType reports on SUPERFRAC trays.</summary>
    Public WriteOnly Property SetintSFType() As Short
        Set(ByVal Value As Short)
            mvarintSFType = Value
            fm = True
        End Set
    End Property

    Public WriteOnly Property isSealPanDamSet() As Boolean
        Set(ByVal Value As Boolean)
            mvarisSealPanDam = Value
        End Set
    End Property

    ''' <summary>Liquid height plus the margin of RecommendedSealPanDamHtIn, not rounded.</summary>
    Public ReadOnly Property RecommendedSealPanDamHtM(ByVal MaxLiqHtM As Double) As Double
        Get
            Return MaxLiqHtM + Global.a.ar.yx(21)
        End Get
    End Property

    ''' <summary>
    ''' Liquid crest over the seal pan lip (Francis weir): 0.75 m x (flow in m3/s / lip length in
    ''' m) ^ (2/3), in inches.
    ''' </summary>
    Public ReadOnly Property HtOverSealPanLipIn(ByVal SPLiqRateGPM As Double, ByVal EffLgtM As Double) As Double
        Get
            Return 0.75 * (SPLiqRateGPM * m3StoFt3HrCFac / EffLgtM) ^ (2 / 3) / cz.MtoInCFac
        End Get
    End Property
#End Region

End Class
End Namespace
