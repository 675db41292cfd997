Option Strict Off
Option Explicit On
Imports System.Math
Imports App

Namespace QualaNex
Partial Public Class clsEffCalc

    Private mUtil As AlleRio.UtType
    ''' <summary>
    ''' Set by the key handling of ProcessFieldEvent once a key has edited the table box.
    ''' </summary>
    Private isKeyEdit As Boolean

#Region " Screen "
    Private Sub SetDataRow(ByVal intRow As Short, ByVal isShown As Boolean)
        With frmEff
            .txtDropDiameter(intRow).Visible = isShown
            .txtCumWeight(intRow).Visible = isShown
            .txtEfficiency(intRow).Visible = isShown
            .txtOutletWeight(intRow).Visible = isShown
        End With
    End Sub

    ''' <summary>
    ''' The owner calls these on SetNewRates (and the screen's opening calls one): each recomputes at
    ''' that rate and refreshes the rate buttons and the table.
    ''' </summary>
    Public Sub SetDesignRate(ByRef mLoading As KGLoadings.clsLoadings, ByRef mPadCalc As MeshPad, Optional ByVal isChevronCall As Boolean = False)
        SetRate(False, False, mLoading, mPadCalc, isChevronCall)
    End Sub

    Public Sub SetMinRate(ByRef mLoading As KGLoadings.clsLoadings, ByRef mPadCalc As MeshPad, Optional ByVal isChevronCall As Boolean = False)
        SetRate(True, False, mLoading, mPadCalc, isChevronCall)
    End Sub

    Public Sub SetMaxRate(ByRef mLoading As KGLoadings.clsLoadings, ByRef mPadCalc As MeshPad, Optional ByVal isChevronCall As Boolean = False)
        SetRate(False, True, mLoading, mPadCalc, isChevronCall)
    End Sub

    Private Sub SetRate(ByVal isMin As Boolean, ByVal isMax As Boolean, ByRef mLoading As KGLoadings.clsLoadings, ByRef mPadCalc As MeshPad, ByVal isChevronCall As Boolean)
        isMinRate = isMin
        isMaxRate = isMax
        SetRateButtons(mLoading)
        RefreshEffForm(mLoading, mPadCalc, intEfficLastIndex, isChevronCall)
    End Sub

    ''' <summary>
    ''' The graph button opens the graph frame (graph type, title, limits, OK).
    ''' </summary>
    Private Sub ShowGraphFrame() Handles frmEff.DisplayGraphFrame
        frmEff.fraGraphs.Visible = True
        frmEff.fraGraphs.BringToFront()
    End Sub

    ''' <summary>
    ''' OK in the graph frame: the owner draws the chosen graph (DisplayEfficiencyGraph) under the
    ''' title in the box.
    ''' </summary>
    Private Sub GraphChosen(ByVal intGraphType As Short) Handles frmEff.DisplayGraph
        RaiseEvent DisplayGraph(intGraphType, frmEff.txtGraphTitle.Text)
    End Sub
#End Region

#Region " Droplet efficiency models "
    ''' <summary>
    ''' Impaction efficiency of one wire or fiber, (Stk / (Stk + 0.5))^2. The models below are the
    ''' plainest their arguments allow: no correlation stands in the files.
    ''' </summary>
    Private Function ImpactionEff(ByVal dblStokes As Double) As Double
        Return (dblStokes / (dblStokes + 0.5)) ^ 2
    End Function

    ''' <summary>
    ''' Per-drop efficiency (percent) of mesh design intDIndex: impaction on each zone's wires and
    ''' fibers, Stk = rhoL V d^2 / (18 mu D), over the strands' projected area (surface per volume
    ''' / pi, times 2/3 for their orientation) through the zone's thickness; the correction factor
    ''' scales the capture. V is the pad's design velocity for the loading when the pad is sized
    ''' on percent of flood (isPercentBased), else the loading's velocity at its set area.
    ''' </summary>
    Private Function MeshEffCalc(ByRef mLoading As KGLoadings.clsLoadings, ByRef mPadCalc As MeshPad, ByVal intLIndex As Short, ByVal intDIndex As Short, _
                                 ByVal DropDiaMic As Double, ByVal CorrFactor As Double, ByVal isMin As Boolean, ByVal isMax As Boolean, _
                                 ByVal isPercentBased As Boolean) As Double
        Dim zones() As clsMeshZone = {mPadCalc.MeshZone1x(intDIndex), mPadCalc.MeshZone2x(intDIndex), mPadCalc.MeshZone3x(intDIndex)}
        Dim VelFtS, DropFt, StkPerDia, Capture As Double
        If isPercentBased Then
            VelFtS = mPadCalc.DesignVelocityFtS(intLIndex)
        Else
            VelFtS = mLoading.VapVolRateFt3S(intLIndex) * mLoading.rtVapRate(intLIndex, isMin, isMax) / mLoading.TwrAreaFt2(intLIndex)
        End If
        DropFt = DropDiaMic * 0.000001 / mUConv.MtoFtCFac
        ' Viscosity cP to lb/(ft s).
        StkPerDia = mLoading.LiqDensLbFt3(intLIndex) * VelFtS * DropFt ^ 2 / (18 * mLoading.VapVisc(intLIndex) * 0.000671969)
        For i As Short = 0 To mPadCalc.intNoOfZonesx(intDIndex) - 1
            With zones(i)
                Capture += 2 / 3 / PI * (.SAwPFt3 * ImpactionEff(StkPerDia / .WireDiaFt) + .SAfPFt3 * ImpactionEff(StkPerDia / .FiberDiaFt)) * .MeshThicknessIn / 12
            End With
        Next i
        Return 100 * (1 - Exp(-Capture * CorrFactor))
    End Function

    ''' <summary>
    ''' Per-drop efficiency (percent) of a fiber bed: single-fiber impaction (slip-corrected Stokes
    ''' number), interception dp/df and, when isDiffusion, Brownian diffusion 2 Pe^(-2/3), over a
    ''' bed of solidity bed density / 156 lb/ft3 (glass): 1 - exp(-4 a eta L / (pi df (1 - a))).
    ''' Fiber diameter in micron, bed density in lb/ft3, pressure in atm.
    ''' </summary>
    Private Function FbedEffCalc(ByVal DropDiaMic As Double, ByVal VapViscCp As Double, ByVal GasVelocityFtS As Double, _
                                 ByVal FiberDiaMic As Double, ByVal TemperatureF As Double, ByVal PressureAtm As Double, _
                                 ByVal VapDensLbFt3 As Double, ByVal LiqDensLbFt3 As Double, ByVal BedThicknessIn As Double, _
                                 ByVal BedDensLbFt3 As Double, ByVal isDiffusion As Boolean, ByVal intDeviceID As Short) As Double
        Dim dp As Double = DropDiaMic * 0.000001, df As Double = FiberDiaMic * 0.000001
        Dim mu As Double = VapViscCp * 0.001, vel As Double = GasVelocityFtS * mUConv.MtoFtCFac
        Dim TempK As Double = (TemperatureF - 32) / 1.8 + 273.15
        ' Mean free path of the gas (0.0665 micron for air at 20 C and 1 atm) and Cunningham slip.
        Dim Kn As Double = 2 * 0.0000000665 * TempK / 293.15 / PressureAtm / dp
        Dim Cc As Double = 1 + Kn * (1.257 + 0.4 * Exp(-1.1 / Kn))
        Dim Eta As Double = ImpactionEff(LiqDensLbFt3 * mUConv.KgM3toLbFt3CFac * Cc * dp ^ 2 * vel / (18 * mu * df)) + dp / df
        If isDiffusion Then Eta += 2 * (vel * df * 3 * PI * mu * dp / (1.380649E-23 * TempK * Cc)) ^ (-2 / 3)
        Eta = Min(Eta, 1)
        Dim Alpha As Double = BedDensLbFt3 / 156
        Return 100 * (1 - Exp(-4 * Alpha * Eta * BedThicknessIn * mUConv.MtoInCFac / (PI * df * (1 - Alpha))))
    End Function

    ''' <summary>
    ''' Brownian diffusion counts in a low-velocity bed: face velocity at most 0.66 ft/s (0.2 m/s).
    ''' </summary>
    Private Function isEffD(ByVal pEffPar As EfficParam, ByVal intEffIndex As Short) As Boolean
        Return pEffPar.GasVelocityFtS(intEffIndex) <= 0.66
    End Function
#End Region

#Region " Graphs "
    Private Function GraphHeader(ByVal pQuote As AlleRio.Quote, ByVal strZoneName As String, ByVal strDescription As String) As String
        Return pQuote.strQuoteNumber & "  " & pQuote.Customer & "  " & pQuote.TwrName & "  " & strZoneName & "  " & strDescription
    End Function

    ''' <summary>
    ''' The table's efficiency against drop diameter, as a curve of the graph.
    ''' </summary>
    Private Sub AddEffCurve(ByVal frm As frmEffGraph, ByVal strName As String, Optional ByVal isInlet As Boolean = False)
        Dim x(mEffParam.intLastDia), y(mEffParam.intLastDia) As Double
        For i As Short = 0 To mEffParam.intLastDia
            x(i) = mEffParam.DropDiaMic(i)
            If isInlet Then y(i) = mEffParam.InletCumWt(i) Else y(i) = mEffParam.CalcEff(i)
        Next i
        frm.AddCurve(strName, x, y)
    End Sub

    ''' <summary>
    ''' The efficiency curve at the present rate, or for the combined min/max graph at the minimum,
    ''' design and maximum rates (the present rate's results are then computed again).
    ''' </summary>
    Private Sub DisplayChart2(ByVal mLoading As KGLoadings.clsLoadings, ByVal mPadCalc As MeshPad, ByVal intFirstIndex As Short, _
                              ByVal intGraphType As Short, ByVal strGraphTitle As String, ByVal mGlobalInfo As AlleRio.GlobalInfo, _
                              ByVal pQuote As AlleRio.Quote, ByVal isChevronCall As Boolean)
        Dim frm As New frmEffGraph(strGraphTitle, GraphHeader(pQuote, mLoading.ZoneName(intFirstIndex), mLoading.Description(intFirstIndex)), dblMaxX, dblMinY)
        Dim isMin As Boolean = isMinRate, isMax As Boolean = isMaxRate, isEffOK As Boolean
        If intGraphType = PelleTor.LoadFields.mnGRAPH_TYPE_MINMAX Then
            For intRate As Short = 0 To 2
                isMinRate = intRate = 0
                isMaxRate = intRate = 2
                EfficiencyCalc(mLoading, mPadCalc, 0, intFirstIndex, mEffParam, isEffOK, isChevronCall)
                AddEffCurve(frm, Choose(intRate + 1, "Min", "Design", "Max"))
            Next intRate
            isMinRate = isMin
            isMaxRate = isMax
        End If
        EfficiencyCalc(mLoading, mPadCalc, 0, intFirstIndex, mEffParam, isEffOK, isChevronCall)
        If frm.Curves.Count = 0 Then AddEffCurve(frm, "Efficiency")
        frm.Show()
    End Sub

    ''' <summary>
    ''' The inlet drop distribution (feed mode).
    ''' </summary>
    Private Sub DisplayTheFeed(ByVal mGlobalInfo As AlleRio.GlobalInfo, ByVal pQuote As AlleRio.Quote, ByVal strZoneName As String, ByVal strDescription As String)
        Dim frm As New frmEffGraph(frmEff.txtGraphTitle.Text, GraphHeader(pQuote, strZoneName, strDescription), dblMaxX, dblMinY)
        AddEffCurve(frm, "Inlet", True)
        frm.Show()
    End Sub

    ''' <summary>
    ''' The parametric chevron graph: slot 0's efficiency against drop diameter at each curve
    ''' velocity of the parametric frame (current units).
    ''' </summary>
    Private Sub DisplayFGDGraph(ByVal strKGDesignPath As String, ByVal mLoading As KGLoadings.clsLoadings, ByVal intFirstIndex As Short, _
                                ByVal mGlobalInfo As AlleRio.GlobalInfo, ByVal pQuote As AlleRio.Quote)
        Dim frm As New frmEffGraph(frmEff.txtGraphTitle.Text, GraphHeader(pQuote, mLoading.ZoneName(intFirstIndex), mLoading.Description(intFirstIndex)), dblMaxX, dblMinY)
        Dim x(mEffParam.intLastDia), y(mEffParam.intLastDia) As Double
        For intCurve As Short = 0 To intCurveCount
            For i As Short = 0 To mEffParam.intLastDia
                x(i) = mEffParam.DropDiaMic(i)
                y(i) = ChevEffCalc(x(i), mEffParam.intDeviceID(0), mEffParam.intWashOption(0), mLoading.VapVisc(intFirstIndex, StringTable.GetString(16918)), _
                                   mLoading.LiqDensLbFt3(intFirstIndex, StringTable.GetString(16918)), mEffParam.GVeloc(intCurve) * mUConv.VelocityConversionFactor / mUConv.MtoFtCFac)
            Next i
            frm.AddCurve(Format(mEffParam.GVeloc(intCurve), StringTable.GetString(18094)), CType(x.Clone, Double()), CType(y.Clone, Double()))
        Next intCurve
        frm.Show()
    End Sub
#End Region

End Class
End Namespace
