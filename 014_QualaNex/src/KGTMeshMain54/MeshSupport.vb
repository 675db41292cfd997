Option Strict Off
Option Explicit On
Imports App
Imports QualaNex

Namespace KGTMeshMain54
''' <summary>
''' The mesh-pad module as the loadings hub opens it: one MeshPad (mMeshCalc) whose design slot
''' z + 1 serves zone z (the hub reads LimitKValue(z + 1) beside the zone's results), its screen
''' (frmMesh, or frmMeshXL for large fonts), the hub's mist-eliminator menus for the chevron and
''' the efficiency screen. After each calculation the zone's results stand in mMeshCalc under the
''' zone's index, the zone's area in the loadings, and UpdateLoadings tells the hub. The mesh screen
''' also opens the feed inlet sheet on the case's zones, with its Evenflow device.
''' </summary>
Public Class MeshSupport
    Public WithEvents mMeshCalc As MeshPad
    Private WithEvents mfrmMesh As frmMesh
    Private WithEvents mGlobalMenus As AlleRio.frmGlobalMenus
    Private WithEvents mEffCalc As clsEffCalc
    Private WithEvents mFeedCalc As FeedCalc
    ''' <summary>
    ''' The module's Evenflow inlet vane device: each request from the feed inlet gives it a zone's
    ''' tower and nozzle; its other design inputs stay as they were set.
    ''' </summary>
    Public mEvenflow As Evenflow
    Private mLoading As KGLoadings.clsLoadings
    Private mQuote As AlleRio.Quote
    Private mGlobalInfo As AlleRio.GlobalInfo
    Private intLoadIndex As Short

    Public Event UpdateLoadings(ByVal intLIndex As Short)
    Public Event PrintMeshReport(ByVal isPreview As Boolean)

    Public Sub New()
        mMeshCalc = New MeshPad
        mEffCalc = New clsEffCalc
        mEvenflow = New Evenflow
        For i As Short = 1 To 5
            mMeshCalc.InitMeshDesign("Zone " & i)
        Next i
    End Sub

    ''' <summary>
    ''' The zone's screen (frmMesh or frmMeshXL) once ShowMesh has opened it.
    ''' </summary>
    Public ReadOnly Property frmMeshScreen() As frmMesh
        Get
            Return mfrmMesh
        End Get
    End Property

    Private ReadOnly Property intDesign() As Short
        Get
            Return CShort(intLoadIndex + 1)
        End Get
    End Property

    ''' <summary>
    ''' Opens the screen for zone intLIndex of the loadings and calculates the zone.
    ''' </summary>
    Public Sub ShowMesh(ByRef pLoading As KGLoadings.clsLoadings, ByVal intLIndex As Short, ByVal pQuote As AlleRio.Quote, _
                        ByVal pGlobalInfo As AlleRio.GlobalInfo, ByVal pGlobalMenus As AlleRio.frmGlobalMenus)
        mLoading = pLoading
        intLoadIndex = intLIndex
        mQuote = pQuote
        mGlobalInfo = pGlobalInfo
        mGlobalMenus = pGlobalMenus
        mLoading.strDesignName(intLIndex) = mMeshCalc.strDesignName(intDesign)
        If mfrmMesh Is Nothing OrElse mfrmMesh.IsDisposed Then
            If pGlobalInfo.isLargeFonts Then mfrmMesh = New frmMeshXL Else mfrmMesh = New frmMesh
        End If
        mfrmMesh.Show()
        Calculate()
        mfrmMesh.BringToFront()
    End Sub

    ''' <summary>
    ''' Sizes the zone's pad at the design rate, shows the results and hands them back.
    ''' </summary>
    Public Sub Calculate()
        mMeshCalc.CalcNew(mLoading, intDesign, intLoadIndex, False, False)
        RefreshScreen()
        RaiseEvent UpdateLoadings(intLoadIndex)
    End Sub

    Private Sub RefreshScreen()
        Dim d As Short = intDesign, l As Short = intLoadIndex
        Dim intChev As Short = mMeshCalc.intChevronDeviceIDx(d)
        With mfrmMesh
            .lblZone.Text = mLoading.ZoneName(l) & "  " & mLoading.Description(l)
            .nudMeshStyle.Value = mMeshCalc.intDeviceIDx(d)
            If intChev > 0 Then .lblDevice.Text = strProductStyle(intChev) & " (" & intChev & ")" Else .lblDevice.Text = ""
            .txtResults.Text = "Area, ft2: " & Format(mMeshCalc.DesignAreaFt2(l), "0.000") & vbCrLf & _
                "Velocity, ft/s: " & Format(mMeshCalc.DesignVelocityFtS(l), "0.000") & vbCrLf & _
                "C-factor, ft/s: " & Format(mMeshCalc.DesignCFactorFtS(l), "0.0000") & vbCrLf & _
                "K limit, ft/s: " & Format(mMeshCalc.LimitKValue(d), "0.0000") & vbCrLf & _
                "Vapour capacity, %: " & Format(mMeshCalc.PctVapLoadCapacity(l, d), "0.0") & vbCrLf & _
                "Liquid load capacity, %: " & Format(mMeshCalc.PctLiqLoadCapacity(l), "0.0") & vbCrLf & _
                "Pressure drop, in H2O: " & Format(mMeshCalc.DPInH2O(l), "0.000") & vbCrLf & _
                "Pressure drop capacity, %: " & Format(mMeshCalc.PctDPCapacity(l), "0.0") & vbCrLf & _
                "Pad thickness, in: " & Format(mMeshCalc.MeshThicknessIn(d), "0.0")
        End With
    End Sub

#Region " Screen events "
    Private Sub mfrmMesh_MeshStyleChange(ByVal intStyle As Short) Handles mfrmMesh.MeshStyleChange
        If intStyle = mMeshCalc.intDeviceIDx(intDesign) Then Exit Sub
        mMeshCalc.intDeviceIDx(intDesign) = intStyle
        Calculate()
    End Sub

    ''' <summary>
    ''' The chevron comes from the mist-eliminator menus: the product categories, or the sizes of the
    ''' present chevron's style (SetChevSizeList); FGD styles ask for their washing option.
    ''' </summary>
    Private Sub mfrmMesh_ChooseDevice() Handles mfrmMesh.ChooseDevice
        mGlobalMenus.cmnuProductCategory.Show(mfrmMesh.cmdDevice, New Point(0, mfrmMesh.cmdDevice.Height))
    End Sub

    Private Sub mfrmMesh_ChooseSize() Handles mfrmMesh.ChooseSize
        Dim intChev As Short = mMeshCalc.intChevronDeviceIDx(intDesign)
        mGlobalMenus.SetChevSizeList(intChevCategoryID(intChev), strProductStyle(intChev))
        mGlobalMenus.cmnuNames.Show(mfrmMesh.cmdSize, New Point(0, mfrmMesh.cmdSize.Height))
    End Sub

    Private Sub mGlobalMenus_ShowWashingOption(ByVal intSelectedItem As Short) Handles mGlobalMenus.ShowWashingOption
        mGlobalMenus.cmnuWashOpt.Show(mfrmMesh.cmdDevice, New Point(0, mfrmMesh.cmdDevice.Height))
    End Sub

    Private Sub mGlobalMenus_SetChevronDevice(ByVal intDeviceID As Short, ByVal intWashingOptionIndex As Short) Handles mGlobalMenus.SetChevronDevice
        If mfrmMesh Is Nothing OrElse Not mfrmMesh.Visible Then Exit Sub
        mMeshCalc.intChevronDeviceIDx(intDesign) = intDeviceID
        Calculate()
    End Sub

    ''' <summary>
    ''' The efficiency screen for the zone's pad (EfficiencyCalc's mesh style, slot 0), with the
    ''' process's default drop table when none is entered.
    ''' </summary>
    Private Sub mfrmMesh_ShowEfficiency() Handles mfrmMesh.ShowEfficiency
        SetZoneEffPar(intLoadIndex)
        mEffCalc.InitializeEfficiencyForm(mGlobalInfo.strKGDesignPath, mQuote, Format(Now, "d"), mGlobalInfo.isA4Paper, mGlobalInfo.isPLMMode, _
                                          "", "", mLoading, mMeshCalc, intLoadIndex, False)
    End Sub

    ''' <summary>
    ''' Slot 0 of the efficiency data takes zone l's pad (design l + 1).
    ''' </summary>
    Private Sub SetZoneEffPar(ByVal l As Short)
        Dim d As Short = CShort(l + 1)
        With mEffCalc.EffPar
            .intBasicStyle(0) = CShort(ConstantLookup.GetInt(35) + 2)
            .intDeviceID(0) = mMeshCalc.intDeviceIDx(d)
            .CorrFactor(0) = mMeshCalc.DefaultCorrectionFactor(d)
            .MeshThicknessIn(0) = mMeshCalc.MeshThicknessIn(d)
            .GasVelocityFtS(0) = mMeshCalc.DesignVelocityFtS(l)
            .MistLoadDesign(0) = mMeshCalc.DesignLiqLoad(l)
            .MistLoadMin(0) = mMeshCalc.DesignLiqLoad(l) * mLoading.rtLiqRate(l, True, False)
            .MistLoadMax(0) = mMeshCalc.DesignLiqLoad(l) * mLoading.rtLiqRate(l, False, True)
            .strStyleName = mMeshCalc.strProductNamex(d, False)
            If .intLastDia < 0 Then .SetDefaultTabs()
        End With
    End Sub

    ''' <summary>
    ''' A new flood limit (MaxAllowablePctFloodCorrectedX) recalculates the open zone.
    ''' </summary>
    Private Sub mMeshCalc_CalculateResults() Handles mMeshCalc.CalculateResults
        If mfrmMesh IsNot Nothing AndAlso mfrmMesh.Visible Then Calculate()
    End Sub

    Private Sub mfrmMesh_PrintMesh(ByVal isPreview As Boolean) Handles mfrmMesh.PrintMesh
        RaiseEvent PrintMeshReport(isPreview)
    End Sub

    Private Sub mfrmMesh_ExitMesh(ByVal isClosed As Boolean) Handles mfrmMesh.ExitMesh
        If Not isClosed Then mfrmMesh.Hide()
    End Sub
#End Region

#Region " Feed inlet "
    ''' <summary>
    ''' Opens the feed inlet sheet on the case's zones: their loads, turndown and tower diameters.
    ''' </summary>
    Private Sub mfrmMesh_ShowFeed() Handles mfrmMesh.ShowFeed
        Dim par As New clsFeedPar, objUConv As New VelteRio.UConv
        For z As Short = 0 To clsFeedPar.ConstNTraySize - 1
            par.ZoneName(z) = mLoading.ZoneName(z)
            par.Description(z) = mLoading.Description(z)
            par.VapMassRateKgHr(z) = mLoading.VapMassRateKgHr(z)
            par.VapDensKgM3(z) = mLoading.VapDensKgM3(z)
            par.LiqMassRateKgHr(z) = mLoading.LiqMassRateKgHr(z)
            par.LiqDensKgM3(z) = mLoading.LiqDensKgM3(z)
            par.VapVolRateM3Hr(z) = mLoading.VapMassRateKgHr(z) / mLoading.VapDensKgM3(z)
            par.LiqVolRateM3Hr(z) = mLoading.LiqMassRateKgHr(z) / mLoading.LiqDensKgM3(z)
            par.VapViscCp(z) = mLoading.VapVisc(z)
            par.LiqViscCp(z) = mLoading.LiqVisc(z)
            par.SurfTensionDynCm2(z) = mLoading.SurfTension(z)
            par.pctMinLoadVap(z) = mLoading.pctMinLoadVap(z)
            par.pctMaxLoadVap(z) = mLoading.pctMaxLoadVap(z)
            par.pctMinLoadLiq(z) = mLoading.pctMinLoadLiq(z)
            par.pctMaxLoadLiq(z) = mLoading.pctMaxLoadLiq(z)
            If mLoading.TwrDiaM(z) > 0 Then par.TwrDia(z) = mLoading.TwrDiaM(z) / objUConv.TwrDiaConversionFactor
        Next z
        mFeedCalc = New FeedCalc
        mFeedCalc.FeedPar = par
        mFeedCalc.InitializeFeedCalc(mQuote, mGlobalInfo, Format(Now, "d"))
    End Sub

    ''' <summary>
    ''' Back to the mesh screen, unless the program is closing it; a changed sheet marks the case
    ''' changed.
    ''' </summary>
    Private Sub mFeedCalc_ExitFeed(ByVal isChange As Boolean) Handles mFeedCalc.ExitFeed
        If isChange Then RaiseEvent UpdateLoadings(intLoadIndex)
        If mfrmMesh.IsDisposed Then Exit Sub
        mfrmMesh.Show()
        mfrmMesh.BringToFront()
    End Sub

    ''' <summary>
    ''' The mesh screen closed with its case: the feed inlet sheet goes too.
    ''' </summary>
    Private Sub mfrmMesh_Disposed(ByVal sender As Object, ByVal e As EventArgs) Handles mfrmMesh.Disposed
        If mFeedCalc IsNot Nothing Then mFeedCalc.CloseFeed()
    End Sub

    Private Sub mFeedCalc_DisplayEffGraph(ByVal intZone As Short) Handles mFeedCalc.DisplayEffGraph
        SetZoneEffPar(intZone)
        mEffCalc.DisplayEfficiencyGraph(mLoading, mMeshCalc, intZone, PelleTor.LoadFields.mnGRAPH_TYPE_EFF, mEffCalc.EffPar.strGraphTitle, mGlobalInfo, mQuote)
    End Sub

    ''' <summary>
    ''' Sizes the Evenflow inlet vane device for the zone's tower and inlet nozzle and shows it on
    ''' the mesh screen with the zone's feed momentum.
    ''' </summary>
    Private Sub mFeedCalc_ActivateEvenflowForm(ByVal intZone As Short, ByVal TwrDiaM As Double, ByVal NozzleIDM As Double, ByVal FeedMomentumKgMS2 As Double) Handles mFeedCalc.ActivateEvenflowForm
        With mEvenflow
            .ZoneName = mLoading.ZoneName(intZone)
            .Description = mLoading.Description(intZone)
            .VesselDiaM = TwrDiaM
            .InletNozzleDiaM = NozzleIDM
            .CalcEvenflow()
            mfrmMesh.lblZone.Text = "Evenflow: " & .ZoneName & "  " & .Description
            mfrmMesh.txtResults.Text = "Tower diameter, m: " & Format(TwrDiaM, "0.000") & vbCrLf & _
                "Inlet nozzle, m: " & Format(NozzleIDM, "0.000") & vbCrLf & _
                "Feed momentum, kg/m s2: " & Format(FeedMomentumKgMS2, "0.0") & vbCrLf & _
                "Vane length: " & Format(.ActualDistanceYEVBlades, "0.0") & vbCrLf & _
                "Vanes per ladder: " & .intNumOfVanesPerLadder & vbCrLf & _
                "Vane pitch: " & Format(.ActualVanePitch, "0.0") & vbCrLf & _
                "Ladders stacked: " & .intNumOfVaneLaddersStacked & vbCrLf & _
                "L plates: " & .intFinalNumOfLPlates & ", M plates: " & .intFinalNumOfMPlates
        End With
        mfrmMesh.Show()
        mfrmMesh.BringToFront()
    End Sub
#End Region

#Region " Efficiency screen events "
    Private Sub mEffCalc_SetNewRates(ByVal isMinRate As Boolean, ByVal isMaxRate As Boolean) Handles mEffCalc.SetNewRates
        If isMinRate Then
            mEffCalc.SetMinRate(mLoading, mMeshCalc)
        ElseIf isMaxRate Then
            mEffCalc.SetMaxRate(mLoading, mMeshCalc)
        Else
            mEffCalc.SetDesignRate(mLoading, mMeshCalc)
        End If
    End Sub

    ''' <summary>
    ''' A table edit recalculates; a new process (its table cleared) takes that process's defaults.
    ''' </summary>
    Private Sub mEffCalc_RefreshEfficiency() Handles mEffCalc.RefreshEfficiency
        If mEffCalc.EffPar.intLastDia < 0 Then mEffCalc.EffPar.SetDefaultTabs()
        mEffCalc.RefreshEffForm(mLoading, mMeshCalc, intLoadIndex)
    End Sub

    Private Sub mEffCalc_DisplayGraph(ByVal intGraphType As Short, ByVal strGraphTitle As String) Handles mEffCalc.DisplayGraph
        mEffCalc.DisplayEfficiencyGraph(mLoading, mMeshCalc, intLoadIndex, intGraphType, strGraphTitle, mGlobalInfo, mQuote)
    End Sub

    Private Sub mEffCalc_PrintEffReport(ByVal isPreview As Boolean) Handles mEffCalc.PrintEffReport
        RaiseEvent PrintMeshReport(isPreview)
    End Sub
#End Region

End Class
End Namespace
