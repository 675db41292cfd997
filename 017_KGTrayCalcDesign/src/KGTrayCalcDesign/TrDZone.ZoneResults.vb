Option Strict Off
Option Explicit On

Namespace KGTrayCalcDesign
Partial Public Class TrDZone

#Region " Construction "

    ''' <summary>
    ''' A zone starts with its unit converter and an empty result object for every panel and
    ''' downcomer, so the tray can fill them on its first rating.
    ''' </summary>
    Public Sub New()
        dm = New VelteRio.UConv
        PnlWiedA = New KGTrayObjects.wPnlRes
        PnlWiedB = New KGTrayObjects.wPnlRes
        PnlWiedC = New KGTrayObjects.wPnlRes
        PnlDDmtr = New KGTrayObjects.wPnlRes
        PnlDDraw = New KGTrayObjects.wPnlRes
        PnlIDDraw = New KGTrayObjects.wPnlRes
        DcmWied = New KGTrayObjects.wDcmRes
        DcmWiedCenter = New KGTrayObjects.wDcmRes
        DcmWiedOffCenter = New KGTrayObjects.wDcmRes
        DcmWiedOffside = New KGTrayObjects.wDcmRes
    End Sub

#End Region

#Region " Load inputs "

    ''' <summary>
    ''' Vapour volume rate in ft3/s: mass rate over density gives m3/h, which the converter turns
    ''' into ft3/s. An unset density shows a zero flow, as in LiqRateGPM.
    ''' </summary>
    Public ReadOnly Property VapRateCFS() As Double
        Get
            If dblVapDensKgM3 <> 0 Then
                Return dblVapRateKgHr / dblVapDensKgM3 / dm.M3HtoFt3SCFac
            Else
                Return 0.0
            End If
        End Get
    End Property

    ''' <summary>
    ''' A load can be rated when it is present, both rates are positive, the liquid is denser than
    ''' the vapour and a system factor is given.
    ''' </summary>
    Public ReadOnly Property isLoadOK() As Boolean
        Get
            Return booIsLoadPresent And dblVapRateKgHr > 0 And dblLiqRateKgHr > 0 And dblVapDensKgM3 > 0 _
                And dblLiqDensKgM3 > dblVapDensKgM3 And dblSystemFactor > 0
        End Get
    End Property

#End Region

#Region " Panel aliases "

    ' The tray reads the zone's panel results under these shorter names as well.
    Public ReadOnly Property PnlA() As KGTrayObjects.wPnlRes
        Get
            Return PnlWiedA
        End Get
    End Property
    Public ReadOnly Property PnlB() As KGTrayObjects.wPnlRes
        Get
            Return PnlWiedB
        End Get
    End Property
    Public ReadOnly Property PnlC() As KGTrayObjects.wPnlRes
        Get
            Return PnlWiedC
        End Get
    End Property
    Public ReadOnly Property PnlD() As KGTrayObjects.wPnlRes
        Get
            Return PnlDDmtr
        End Get
    End Property
    Public ReadOnly Property PnlE() As KGTrayObjects.wPnlRes
        Get
            Return PnlDDraw
        End Get
    End Property
    Public ReadOnly Property PnlF() As KGTrayObjects.wPnlRes
        Get
            Return PnlIDDraw
        End Get
    End Property

    ''' <summary>
    ''' The panel results the tray fills for its pass count: 1, 2, 3, 4 or 6 panels (A to F).
    ''' </summary>
    Private ReadOnly Property ActivePanels() As KGTrayObjects.wPnlRes()
        Get
            Select Case intPassesCount
                Case 2
                    Return New KGTrayObjects.wPnlRes() {PnlWiedA, PnlWiedB}
                Case 3
                    Return New KGTrayObjects.wPnlRes() {PnlWiedA, PnlWiedB, PnlWiedC}
                Case 4
                    Return New KGTrayObjects.wPnlRes() {PnlWiedA, PnlWiedB, PnlWiedC, PnlDDmtr}
                Case 6
                    Return New KGTrayObjects.wPnlRes() {PnlWiedA, PnlWiedB, PnlWiedC, PnlDDmtr, PnlDDraw, PnlIDDraw}
                Case Else
                    Return New KGTrayObjects.wPnlRes() {PnlWiedA}
            End Select
        End Get
    End Property

    ''' <summary>The largest of one panel result over the panels of the tray.</summary>
    Private Function PanelMax(ByVal getValue As Func(Of KGTrayObjects.wPnlRes, Double)) As Double
        Dim dblMax As Double = Double.MinValue
        For Each res As KGTrayObjects.wPnlRes In ActivePanels
            If getValue(res) > dblMax Then dblMax = getValue(res)
        Next
        Return dblMax
    End Function

    ''' <summary>The smallest of one panel result over the panels of the tray.</summary>
    Private Function PanelMin(ByVal getValue As Func(Of KGTrayObjects.wPnlRes, Double)) As Double
        Dim dblMin As Double = Double.MaxValue
        For Each res As KGTrayObjects.wPnlRes In ActivePanels
            If getValue(res) < dblMin Then dblMin = getValue(res)
        Next
        Return dblMin
    End Function

    ''' <summary>True when a panel check holds on every panel of the tray.</summary>
    Private Function PanelsAll(ByVal isOK As Func(Of KGTrayObjects.wPnlRes, Boolean)) As Boolean
        For Each res As KGTrayObjects.wPnlRes In ActivePanels
            If Not isOK(res) Then Return False
        Next
        Return True
    End Function

#End Region

#Region " Zone results (metric) "

    ' The zone shows the governing panel: the largest value over its panels, or the smallest for
    ' the Min results.
    Public ReadOnly Property BackupMFinal() As Double
        Get
            Return PanelMax(Function(r) r.BackupInFinal) * dm.MtoInCFac
        End Get
    End Property
    Public ReadOnly Property DcmEscVelocMSFinalMax() As Double
        Get
            Return PanelMax(Function(r) r.DcmEscVelocMSFinal)
        End Get
    End Property
    Public ReadOnly Property DcmEscVelocMSFinalMin() As Double
        Get
            Return PanelMin(Function(r) r.DcmEscVelocMSFinal)
        End Get
    End Property
    Public ReadOnly Property WeirLoadLMinMM() As Double
        Get
            Return PanelMax(Function(r) r.WeirLoadLMinMM)
        End Get
    End Property
    Public ReadOnly Property WeirLoadLMinMMWithoutBypass() As Double
        Get
            Return PanelMax(Function(r) r.WeirLoadLMinMMWithoutBypass)
        End Get
    End Property
    Public ReadOnly Property MinWeirLoadLMinMMWithoutBypass() As Double
        Get
            Return PanelMin(Function(r) r.WeirLoadLMinMMWithoutBypass)
        End Get
    End Property
    Public ReadOnly Property HtOverWeirM() As Double
        Get
            Return PanelMax(Function(r) r.HtOverWeirM)
        End Get
    End Property
    Public ReadOnly Property HtOverWeirMWithoutBypass() As Double
        Get
            Return PanelMax(Function(r) r.HtOverWeirMWithoutBypass)
        End Get
    End Property
    Public ReadOnly Property HeadLossMFinal() As Double
        Get
            Return PanelMax(Function(r) r.HeadLossMFinal)
        End Get
    End Property
    Public ReadOnly Property MinHeadLossMFinal() As Double
        Get
            Return PanelMin(Function(r) r.HeadLossMFinal)
        End Get
    End Property
    Public ReadOnly Property HydraulicGradientM() As Double
        Get
            Return PanelMax(Function(r) r.HydraulicGradientM)
        End Get
    End Property
    Public ReadOnly Property DumpHtM() As Double
        Get
            Return PanelMax(Function(r) r.DumpHtM)
        End Get
    End Property
    Public ReadOnly Property InletClearLiqHtM() As Double
        Get
            Return PanelMax(Function(r) r.InletClearLiqHtM)
        End Get
    End Property
    Public ReadOnly Property DryDPSFNewNoWeepM() As Double
        Get
            Return PanelMax(Function(r) r.DryDPSFNewNoWeepM)
        End Get
    End Property
    Public ReadOnly Property DryDPSFNewM() As Double
        Get
            Return PanelMax(Function(r) r.DryDPSFNewM)
        End Get
    End Property
    Public ReadOnly Property WetDPSFNewM() As Double
        Get
            Return PanelMax(Function(r) r.WetDPSFNewM)
        End Get
    End Property
    Public ReadOnly Property PDropDryMFinalNoWeep() As Double
        Get
            Return PanelMax(Function(r) r.PDropDryMFinalNoWeep)
        End Get
    End Property
    Public ReadOnly Property PDropDryMFinal() As Double
        Get
            Return PanelMax(Function(r) r.PDropDryMFinal)
        End Get
    End Property
    Public ReadOnly Property PDropDryMFinalRef() As Double
        Get
            Return PanelMax(Function(r) r.PDropDryMFinalRef)
        End Get
    End Property
    Public ReadOnly Property PDropDryMStd() As Double
        Get
            Return PanelMax(Function(r) r.PDropDryMStd)
        End Get
    End Property
    Public ReadOnly Property SlotSealFRIM() As Double
        Get
            Return PanelMax(Function(r) r.SlotSealFRIM)
        End Get
    End Property
    Public ReadOnly Property ZeroSealPDropM() As Double
        Get
            Return PanelMax(Function(r) r.ZeroSealPDropM)
        End Get
    End Property
    Public ReadOnly Property PDropUDFCM() As Double
        Get
            Return PanelMax(Function(r) r.PDropUDFCM)
        End Get
    End Property
    Public ReadOnly Property PDropMFinalRef() As Double
        Get
            Return PanelMax(Function(r) r.PDropMFinalRef)
        End Get
    End Property
    Public ReadOnly Property PDropMFinal() As Double
        Get
            Return PanelMax(Function(r) r.PDropMFinal)
        End Get
    End Property
    Public ReadOnly Property PDropMSF() As Double
        Get
            Return PanelMax(Function(r) r.PDropMSF)
        End Get
    End Property
    Public ReadOnly Property PDropMTR123() As Double
        Get
            Return PanelMax(Function(r) r.PDropMTR123)
        End Get
    End Property
    Public ReadOnly Property VapDesVelocM() As Double
        Get
            Return PanelMax(Function(r) r.VapDesVelocM)
        End Get
    End Property

    ''' <summary>Jet flood of the zone: the highest panel jet flood.</summary>
    Public ReadOnly Property pctJetFldFinal() As Double
        Get
            Return PanelMax(Function(r) r.pctJetFldFinal)
        End Get
    End Property
    Public ReadOnly Property pctFldEq13() As Double
        Get
            Return PanelMax(Function(r) r.pctFldEq13)
        End Get
    End Property
    ''' <summary>Turndown of the zone: the highest panel turndown (the panel that weeps first).</summary>
    Public ReadOnly Property pctTurnDown() As Double
        Get
            Return PanelMax(Function(r) r.TurnDown)
        End Get
    End Property

#End Region

#Region " Zone checks "

    Public ReadOnly Property isJetFldOK() As Boolean
        Get
            Return PanelsAll(Function(r) r.isJetFldOK)
        End Get
    End Property
    Public ReadOnly Property isPctJetFldOK() As Boolean
        Get
            Return isJetFldOK
        End Get
    End Property
    Public ReadOnly Property isUnitRefLightsOK() As Boolean
        Get
            Return PanelsAll(Function(r) r.isUnitRefLightsOK)
        End Get
    End Property
    Public ReadOnly Property isPctDcmFldOK() As Boolean
        Get
            Return PanelsAll(Function(r) r.isSFDcmFloodOK)
        End Get
    End Property
    ''' <summary>Liquid crosses the outlet weir of every panel.</summary>
    Public ReadOnly Property isWeirLoadOK() As Boolean
        Get
            Return PanelsAll(Function(r) r.WeirLoadLMinMM > 0)
        End Get
    End Property
    Public ReadOnly Property ispctBlowRateOK() As Boolean
        Get
            Return PanelsAll(Function(r) r.isBlowBackOK)
        End Get
    End Property
    Public ReadOnly Property isPDropDryOK(ByVal isPrefVersion As Boolean) As Boolean
        Get
            If isPrefVersion Then
                Return PanelsAll(Function(r) r.isPDropFinalOK)
            Else
                Return PanelsAll(Function(r) r.isPDropSFOK)
            End If
        End Get
    End Property
    ''' <summary>
    ''' The zone's weep check, read by isWarning as Me(isPrefVersion): the final weep check of
    ''' every panel, or the Sellavik one when the preferred version is not asked for.
    ''' </summary>
    Default Public ReadOnly Property ispctWeepOK(ByVal isPrefVersion As Boolean) As Boolean
        Get
            If isPrefVersion Then
                Return PanelsAll(Function(r) r.ispctWeepFinalOK)
            Else
                Return PanelsAll(Function(r) r.ispctWeepSellavikOK)
            End If
        End Get
    End Property

#End Region

End Class
End Namespace
