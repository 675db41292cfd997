Option Explicit On

Imports System.Math

Imports VelteRio
Imports AlleRio

Namespace KGTrayObjects
Partial Public Class Panel
#Region " Private Variables"
#Region " Design Phase Data (also needs to be saved)"

    '------Bubble Promoters-------

    '------Caps in Row GUI------
    Private mvarNyeRatio As FlaggedValue
    'fractional pitch to inner ID
    Private mvarLouvreDiaM As Double    'Cap Diameter
    ' Distributor Piping % deltaP in a Velocity sense
    Private mvarBtmSlopeAngle As Double    'angle of selected trapezoidal sloped ceiling (This has been misspelt as BtmSlopeAngle for ages- now adopted)   
    'Product Outflow Length for HTFS Froth Height
    Private mvarNoOfRowsPerPath As FlaggedValue
    Private jc As FlaggedValue
    Private jd As Double

    '----Distributor Design descriptors
    Private jf As FlaggedValue         'Backslope Orientation factor (0.46 for rising backslopes against a downcomer, 1 for levelled backslopes

    Private mvarBPromOpenAreaFt2 As Double    'a Calculated vs pctOpenNyeSlot
    Private mvarPushValvesOpenAreaFt2 As Double    'calculated vs PctValvesF
    Private mvarValvesOpenAreaFt2 As Double    'calculated vs pctOpenValves
    Private mvarNumberOfNotches As Double    'Number of valve notches (not used except for glich resolv)

    '---------Bubbler Design Variables
    Private mvarrtLiqFlow As FlaggedValue
    Private mvarrtVapFlow As FlaggedValue

    '-------Downcomer Design variables

    '--------Panel Variables shared by Downcomer calc and Bubbler design
    '--------Misc
    Private mvarisPlateinDC As Boolean   'Flags to locate additional Flow Gates in pans where DC is too long
    Private mvarOrificeAreaFt2 As Double    'Open Area in Orifice SubPanel for DualFlow Trays (Simple soln = (Area Top Diff Area below holes)/2
    Private mvarRequiredOrificeAreaFt2 As Double

    Private mvarintStartUpSpoutsFinal As Short,
    kx As Short

    Private mvarisNoOfLouvresF As Boolean
    Private kz() As Double

    Private la, lb, lh As Double

#End Region          'Design Phase data (needs to be saved)
    Public Event UnitsChanged As UnitsUpdateEventHandler
#End Region

#Region " Interface"

    Public ReadOnly Property NyeRatio() As Double
        Get
            ' When the mvarNyeRatio.IsFixed flag is set the stored mvarNyeRatio.Value value is returned as it is; otherwise the
            ' ratio is worked out on each read as 1 plus the insert's share of the active area.
            Return If(mvarNyeRatio.IsFixed, mvarNyeRatio.Value, 1 + rtNyeInserttoAA)
        End Get
    End Property

    Public ReadOnly Property isNyeRatioF() As Boolean
        Get
            Return mvarNyeRatio.IsFixed
        End Get
    End Property

    Public Property BtmSlopeAngle() As Double
        Get
            Return mvarBtmSlopeAngle
        End Get
        Set(ByVal Value As Double)
            mvarBtmSlopeAngle = Value
        End Set
    End Property

    Public Property intStartUpSpoutsFinal() As Short
        Get
            Return mvarintStartUpSpoutsFinal
        End Get
        Set(ByVal Value As Short)
            mvarintStartUpSpoutsFinal = Value
        End Set
    End Property

    Public ReadOnly Property OrificeAreaM2() As Double
        Get
            ' mvarOrificeAreaFt2 is the same field that OrificeAreaFt2 reads and writes. This only scales it on
            ' read and stores nothing.
            Return mvarOrificeAreaFt2 * m_Convert.M2toFt2CFac
        End Get
    End Property

    Public ReadOnly Property RequiredOrificeAreaFt2() As Double
        Get
            Return mvarRequiredOrificeAreaFt2
        End Get
    End Property

    Public Property OrificeAreaFt2() As Double
        Get
            Return mvarOrificeAreaFt2
        End Get
        Set(ByVal Value As Double)
            mvarOrificeAreaFt2 = Value
        End Set
    End Property

    ''' <summary>
    ''' Only the .Value values of the composite fields are cleared here; their .IsFixed flags keep whatever
    ''' they held. Setters that honour a flag, such as SetNoOfLouvres, leave their value unchanged
    ''' while that flag is set.
    ''' </summary>
    Public Sub DeleteDesignParameters()
        With Me
            mvarisDesignZone = 0
            NyeRatioSet = 0
            Me.EffNyeInsertAreaM2 = 0
            BubblePromSet = 0
            PushValvesOverallSet = 0
            jf.Value = 0
            OpenAreaM2 = 0
            MSDHtM = 0
            MSDpctBtmOpenSet = 0
            ' k and t are reset to True and mvarintBubblePromType to 1, not zero, so these are the defaults rather
            ' than blanks.
            k = 1
            NoOfRowsPerPathSet = 0
            SetNoOfLouvres = 0
            RowPitchM = 0
            kn.Value = 0
            PitchFPM = 0
            ClampingBarWdtM = 0
            PushValvesUnderPlateSet = 0
            kl.Value = 0
            BasePitchM = 0
            ko.Value = 0
            UnitsSet = 0
            f.Value = 0
            UnitsDenspM2 = 0
            mvarisNyeBtmPunchDownF = 0
            t = 1
            mvarNyeBtmHoleDia.Value = 0
            pctCoverageSet = 0
            mvarpctCoverage.Value = 0
            GrossActiveAreaM2 = 0
            MSDpctBypassSet = 0
            mvarintBubblePromType = 1
            kk.Value = 0
            PitchM = 0
            mvarBasePitchFP.Value = 0
            mvarRowPitchFP.Value = 0
            RowPitchFPM = 0
            LouvreDiaM = 0
            FlowPathLgtM = 0
            PctPushSet = 0
            MSDLgtM = 0
            MSDTopWdtM = 0
            MSDBtmWdtM = 0
            ji.Value = 0
            pctOpenAreaSet = 0
            e.Value = 0
            NyeBtmHolesSet = 0
            NyeFaceHoleDiaM = 0
            NyeBtmHoleDiaM = 0
            s = 0
            pctNyeBalFlowSet = 0
            NyeFaceHolesSet = 0
            mvarPitchFP.Value = 0
            BasePitchFPM = 0
            jc.Value = 0
            mvarrtLiqFlow.Value = 0
            ' Going through the rtVapFlow setter with 0 only clears mvarrtVapFlow.IsFixed. The old mvarrtVapFlow.Value value
            ' stays and is still returned by rtVapFlow.
            rtVapFlow = 0
            PctOpenAreaUnderPlateSet = 0
        End With
    End Sub

    Public WriteOnly Property isBubbleCapTray() As Boolean
        Set(ByVal Value As Boolean)
            fo = Value
        End Set
    End Property

    Public WriteOnly Property SetNoOfRowsPerPath() As Double
        Set(ByVal vData As Double)
            ' A value is taken only while mvarNoOfRowsPerPath.IsFixed is clear, so a row count the user has fixed is not
            ' overwritten by a calculated one.
            If mvarNoOfRowsPerPath.IsFixed = 0 Then
                mvarNoOfRowsPerPath.Value = vData
            End If
        End Set
    End Property
    Public Property isNoOfRowsPerPathF() As Boolean
        Get
            Return mvarNoOfRowsPerPath.IsFixed
        End Get
        Set(ByVal Value As Boolean)
            mvarNoOfRowsPerPath.IsFixed = Value
        End Set
    End Property

    Default Public Property CapsInRow(ByVal intRow As Short) As Double
        Get
            ' intRow indexes kz directly, with no bounds check. A row outside the array throws
            ' IndexOutOfRangeException.
            CapsInRow = kz(intRow)
        End Get
        Set(ByVal Value As Double)
            kz(intRow) = Value
        End Set
    End Property

    Public Property rtLiqFlow() As Double
        Get
            Return mvarrtLiqFlow.Value
        End Get
        Set(ByVal Value As Double)
            If Value = 0 Then
                mvarrtLiqFlow.IsFixed = 0
            Else
                mvarrtLiqFlow.Value = Value
                mvarrtLiqFlow.IsFixed = 1
            End If
        End Set
    End Property

    Public ReadOnly Property isrtLiqFlowF() As Boolean
        Get
            Return mvarrtLiqFlow.IsFixed
        End Get
    End Property

    Public Property rtVapFlow() As Double
        Get
            Return mvarrtVapFlow.Value
        End Get
        Set(ByVal Value As Double)
            ' Zero means "not specified". It clears the flag and leaves mvarrtVapFlow.Value as it was, so
            ' isrtVapFlowF must be checked before trusting the value.
            If Value = 0 Then
                mvarrtVapFlow.IsFixed = 0
            Else
                mvarrtVapFlow.Value = Value
                mvarrtVapFlow.IsFixed = 1
            End If
        End Set
    End Property

    Public ReadOnly Property isrtVapFlowF() As Boolean
        Get
            Return mvarrtVapFlow.IsFixed
        End Get
    End Property

    Public Property isPlateinDC() As Boolean
        Get
            Return mvarisPlateinDC
        End Get
        Set(ByVal Value As Boolean)
            mvarisPlateinDC = Value
        End Set
    End Property

    Public Property isNetRiseF() As Boolean
        Get
            Return kr
        End Get
        Set(ByVal Value As Boolean)
            kr = Value
        End Set
    End Property

    Public Property SlotSealKGIn() As Double
        Get
            ' jd is held in metres. The setter multiplies by MtoInCFac and the getter divides by
            ' it, so a value written here reads back the same.
            SlotSealKGIn = SlotSealKGM / m_Convert.MtoInCFac
        End Get
        Set(ByVal Value As Double)
            jd = Value * m_Convert.MtoInCFac
        End Set
    End Property

    Public ReadOnly Property SlotSealKG() As Double
        Get
            ' This is the height in the current display units, which comes from
            ' HeightConversionFactor rather than the inch factor.
            SlotSealKG = SlotSealKGM / m_Convert.HeightConversionFactor
        End Get
    End Property

    Public ReadOnly Property SlotSealKGM() As Double
        Get
            SlotSealKGM = jd
        End Get
    End Property

    Public Property MaxFracRatioNew() As Double
        Get
            Return lh
        End Get
        Set(ByVal Value As Double)
            lh = Value
        End Set
    End Property

    Public WriteOnly Property SetNoOfLouvres() As Short
        Set(ByVal Value As Short)
            ' This works like SetNoOfRowsPerPath. The louvre count is only written while mvarisNoOfLouvresF is
            ' clear, so a value the user has fixed survives recalculation.
            If mvarisNoOfLouvresF = 0 Then
                kx = Value
            End If
        End Set
    End Property

    Public Property isNoOfLouvresF() As Boolean
        Get
            Return mvarisNoOfLouvresF
        End Get
        Set(ByVal Value As Boolean)
            mvarisNoOfLouvresF = Value
        End Set
    End Property

    Public Property LouvreDia() As Double
        Get
            LouvreDia = LouvreDiaM / m_Convert.SmallDimConversionFactor
        End Get
        Set(ByVal Value As Double)
            ' Zero or negative diameters are ignored and the stored metric value is kept.
            If Value > 0 Then
                LouvreDiaM = Value * m_Convert.SmallDimConversionFactor
            End If
            ' UnitsChanged is raised even when the new value was rejected, so listeners may
            ' refresh with an unchanged diameter.
            RaiseEvent UnitsChanged()
        End Set
    End Property

    Public ReadOnly Property LouvreDiaIn() As Double
        Get
            LouvreDiaIn = LouvreDiaM / m_Convert.MtoInCFac
        End Get
    End Property

    Public Property LouvreDiaM() As Double
        Get
            Return mvarLouvreDiaM
        End Get
        Set(ByVal Value As Double)
            mvarLouvreDiaM = Value
        End Set
    End Property

    Public Property BPromOpenAreaFt2() As Double
        Get
            BPromOpenAreaFt2 = mvarBPromOpenAreaFt2
        End Get
        Set(ByVal Value As Double)
            mvarBPromOpenAreaFt2 = Value
        End Set
    End Property

    Public Property PushValvesOpenAreaFt2() As Double
        Get
            Return mvarPushValvesOpenAreaFt2
        End Get
        Set(ByVal Value As Double)
            mvarPushValvesOpenAreaFt2 = Value
        End Set
    End Property

    Public Property ValvesOpenAreaFt2() As Double
        Get
            Return mvarValvesOpenAreaFt2
        End Get
        Set(ByVal Value As Double)
            mvarValvesOpenAreaFt2 = Value
        End Set
    End Property

    Public Property NumberOfNotches() As Double
        Get
            NumberOfNotches = mvarNumberOfNotches
        End Get
        Set(ByVal dData As Double)
            mvarNumberOfNotches = dData
        End Set
    End Property

    Public Property WidthM() As Double
        Get
            ' A negative or zero la is reported as 0.
            WidthM = IIf(la > 0, la, 0)    '  This one for Dig Corner panel wdth
        End Get
        Set(ByVal Value As Double)
            la = Value
        End Set
    End Property


    Public Property EtoWDistM() As Double

        Get
            Return lb
        End Get
        Set(ByVal Value As Double)
            ' Any negative input is stored as 0, so lb is never below zero.
            If Value >= 0 Then
                lb = Value       'for seal widths only.
            Else
                lb = 0           'Not a seal panel so sets to zero
            End If
        End Set
    End Property

#End Region
End Class
End Namespace
