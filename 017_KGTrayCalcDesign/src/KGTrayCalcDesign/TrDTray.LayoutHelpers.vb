Option Strict Off
Option Explicit On

Namespace KGTrayCalcDesign
Partial Public Class TrDTray

#Region " Layout helpers "

    ''' <summary> Offset of the first holes from the clamping bar, millimetres. </summary>
    Private Const HoleOffsetMM As Double = 30

    ' The effective bottom chord of an offset downcomer keeps at least BndryLgtVal percent of
    ' the bottom chord (ActvAreaPrctVal is the whole, 100 percent).
    Private Const BndryLgtVal As Double = 50
    Private Const ActvAreaPrctVal As Double = 100

    ' Messages of the panel layout.
    Private Const ErrNoPanelGrossActiveArea As String = "Panel has no active area"
    Private Const NumValveToBig As String = "Number of valves is too large for the panel"
    Private Const coded_dsgn_inputs As String = "Please enter desired valve height."
    Private Shared ReadOnly strInvalidDCA() As String = {"Downcomer ", " has no escape path under the inlet weir"}

    ''' <summary> Large stages: towers beyond the spacing table (21 ft). </summary>
    Private ReadOnly Property LargStg() As Boolean
        Get
            Return TowerDiameterFt >= 21
        End Get
    End Property

    ''' <summary> After a change, each panel takes the current data of its downcomers again. </summary>
    Private Sub pnlAdjust(ByVal pnl As KGTrayObjects.Panel)
        UpdatePanel(pnl)
    End Sub

    ''' <summary> Flexipro trays: each panel in use lays out its rows again. </summary>
    Private Sub CalculateSpacingFP()
        If Not isFlexiproTray Then Exit Sub
        Dim intIndex As Short
        For Each pnl As KGTrayObjects.Panel In PanelsInUse
            UpdatePanelValues(intIndex, pnl, True)
            intIndex = CShort(intIndex + 1)
        Next
    End Sub

    ''' <summary>
    ''' Liquid gradient (inches) across a panel at its current pitches: the backup calculator's
    ''' hydraulic gradient of the panel at the design load.
    ''' </summary>
    Private Function CalcPanelGradient(ByVal pnl As KGTrayObjects.Panel, ByVal isFinal As Boolean) As Double
        Dim res As New KGTrayObjects.wPnlRes
        res.rtLiqFlow = pnl.rtActiveArea
        res.rtVapFlow = pnl.rtActiveArea
        _backupCalculator.BasicCalcNew(_tray, pnl, res)
        Return res.HydraulicGradientIn
    End Function

    ''' <summary> A sloped downcomer's bottom width is its top width times the slope ratio. </summary>
    Private Sub EstimateBtmDcmWidthSlope(ByVal dcm As KGTrayObjects.Downcomer, ByVal dblSlopeRatio As Double)
        dcm.BtmWdtFtSet = dcm.TopWdtFt * dblSlopeRatio
    End Sub

    ''' <summary>
    ''' Bottom width of a downcomer between two panels: the top width in the share of the liquid
    ''' the two panels bring.
    ''' </summary>
    Private Sub EstimateBottomDcmWidth(ByVal dcm As KGTrayObjects.Downcomer, ByVal pnl1 As KGTrayObjects.Panel, ByVal pnl2 As KGTrayObjects.Panel)
        Dim dblShare As Double = pnl1.rtActiveArea + pnl2.rtActiveArea
        If dblShare <= 0 Or dblShare > 1 Then dblShare = 0.5
        dcm.BtmWdtFtSet = dcm.TopWdtFt * dblShare
    End Sub

    ''' <summary>
    ''' Splits the escape area of a downcomer pair between its two sides in the ratio of their
    ''' panels' active areas. flag tells whether there are two sides.
    ''' </summary>
    Private Sub SplitEscapeArea(ByVal dcm As KGTrayObjects.Downcomer, ByVal dcmX As KGTrayObjects.Downcomer, ByVal pnlO As KGTrayObjects.Panel, _
            ByVal pnlX As KGTrayObjects.Panel, ByVal dblGapFactor As Double, ByRef dblSplitRatio As Double, ByRef isSplit As Boolean)
        isSplit = dcm IsNot dcmX
        If Not isSplit Then
            dblSplitRatio = 1
            Exit Sub
        End If
        Dim dblTotal As Double = dcm.EscAreaM2 + dcmX.EscAreaM2
        If pnlO.GrossActiveAreaM2 + pnlX.GrossActiveAreaM2 > 0 Then
            dblSplitRatio = pnlO.GrossActiveAreaM2 / (pnlO.GrossActiveAreaM2 + pnlX.GrossActiveAreaM2)
        Else
            dblSplitRatio = 0.5
        End If
        dcm.SetEscAreaM2 = dblTotal * dblSplitRatio
        dcmX.SetEscAreaM2 = dblTotal * (1 - dblSplitRatio)
    End Sub

    ' TPD-141: a hole area, a weir or deck length, and a panel length or width given directly.
    Private Sub ApplyHoleArea(ByVal dblValue As Double)
        SetPctHoleArea = dblValue
    End Sub

    Private Sub ApplyLength(ByVal dblValue As Double)
        CenterDowncomer.SetTopWeirLgt = dblValue
    End Sub

    Private Sub ApplyPanelDimension(ByVal dblValue As Double)
        FirstPanel.FlowPathLgtM = dblValue
    End Sub

#End Region

End Class
End Namespace
