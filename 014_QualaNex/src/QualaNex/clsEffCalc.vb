Option Strict Off
Option Explicit On

Imports App

Namespace QualaNex
Partial Public Class clsEffCalc

    ''' <summary>
    ''' Declared WithEvents so the Handles clauses below bind to it; it is created only on the first
    ''' InitializeEfficiencyForm call after construction or after an unloading close.
    ''' </summary>
    Private WithEvents frmEff As PelleTor.frmEfficME
    ''' <summary>
    ''' Working parameter set shared by the form handlers and the calculations; RefreshEffForm
    ''' passes it to EfficiencyCalc at index 0, so results land here.
    ''' </summary>
    Private mEffParam As EfficParam
    ''' <summary>
    ''' Filled from the caller's quote by CopyQuoteInfo; the header fields read from this field, not
    ''' from the caller's object.
    ''' </summary>
    Private mQuote As AlleRio.Quote
    Private mTrayFunc As AlleRio.TrayFunc
    Private mUConv As VelteRio.UConv
    ''' <summary>
    ''' Stored from the paper-size argument of InitializeEfficiencyForm.
    ''' </summary>
    Private isA4 As Boolean
    Private strDesignPath As String
    ''' <summary>
    ''' Rate-mode flags; EfficiencyCalc uses them to pick the mist load and to scale the vapor rate,
    ''' and InitializeEfficiencyForm tests isMaxRate before isMinRate, so max wins if both are set.
    ''' </summary>
    Private isMinRate As Boolean
    Private isMaxRate As Boolean
    ''' <summary>
    ''' Graph X limit; RefreshEffForm rebuilds it from MaxDiaAt100Mic unless the user typed a value,
    ''' which sets isMaxXChg.
    ''' </summary>
    Private dblMaxX As Double
    ''' <summary>
    ''' Graph Y limit, reset from lookup 492 on each initialization and replaced when the user edits
    ''' the field.
    ''' </summary>
    Private dblMinY As Double
    ''' <summary>
    ''' Point count shown in the graph-points field, reset from lookup 48 on each initialization.
    ''' </summary>
    Private intGraphPoints As Short
    Private isCopy As Boolean
    ''' <summary>
    ''' Cleared while code sets combo selections so ProcessFormAction ignores the change events that
    ''' setting raises, then set again.
    ''' </summary>
    Private isUIReady As Boolean
    ''' <summary>
    ''' Set by user edits; CloseEffForm uses it to ask whether to raise SaveEffData.
    ''' </summary>
    Private isDataChanged As Boolean
    Private isMaxXChg As Boolean
    Private isMinYChg As Boolean
    ''' <summary>
    ''' True for the efficiency view and False in feed mode; DisplayEfficiencyGraph uses it to
    ''' choose between DisplayChart2 and DisplayTheFeed.
    ''' </summary>
    Private isEfficiencyGraph As Boolean
    Private isFormLoaded As Boolean
    ''' <summary>
    ''' Feed mode shows inlet diameters and weights only; RefreshEffForm skips the calculation and
    ''' SetRateButtons leaves the rate frame hidden.
    ''' </summary>
    Private isFeedMode As Boolean
    ''' <summary>
    ''' Passed by reference to vbKeyPrs on key press and read on the following navigation event to
    ''' decide whether the lookup-165 key marks an edit.
    ''' </summary>
    Private isKeyHandled As Boolean
    ''' <summary>
    ''' Index of the highest nonzero curve velocity, computed by RefreshCurveVelocities; it also
    ''' bounds focus movement through the velocity fields.
    ''' </summary>
    Private intCurveCount As Short
    ''' <summary>
    ''' Load index from the last InitializeEfficiencyForm call.
    ''' </summary>
    Private intEfficLastIndex As Short

    ''' <summary>
    ''' Raised with -1 from CloseEffForm when the user agrees to save; the owner does the saving.
    ''' </summary>
    Public Event SaveEffData(ByVal intLIndex As Short)
    ''' <summary>
    ''' Raised after a process-style change or an edited diameter or weight so the owner can
    ''' recompute and refresh the form.
    ''' </summary>
    Public Event RefreshEfficiency()
    Public Event PrintEffReport(ByVal isPreview As Boolean)
    Public Event DisplayGraph(ByVal intGraphType As Short, ByVal strGraphTitle As String)
    ''' <summary>
    ''' Raised by ProcessFormAction with design (False, False), minimum (True, False) or maximum
    ''' (False, True); at most one flag is True.
    ''' </summary>
    Public Event SetNewRates(ByVal isMinRate As Boolean, ByVal isMaxRate As Boolean)

    ''' <summary>
    ''' Creates the helper objects but not the form, which is deferred to InitializeEfficiencyForm
    ''' so that isFormLoaded stays False until then.
    ''' </summary>
    Public Sub New()
        mEffParam = New EfficParam
        mTrayFunc = New AlleRio.TrayFunc
        mUtil = New AlleRio.UtType
        mUConv = New VelteRio.UConv
        isFormLoaded = False
    End Sub

    ''' <summary>
    ''' Setting this replaces the parameter object that every later refresh and calculation in this
    ''' class reads and writes.
    ''' </summary>
    Public Property EffPar() As EfficParam
        Get
            Return mEffParam
        End Get
        Set(ByVal Value As EfficParam)
            mEffParam = Value
        End Set
    End Property

    ''' <summary>
    ''' Prepares and shows the form for one load case: fills the header, labels and title, switches
    ''' between efficiency and feed layout, loads unit labels, then calls the design, minimum or
    ''' maximum rate routine with the loading and pad data.
    ''' </summary>
    Public Sub InitializeEfficiencyForm(ByVal strKGDesignPath As String, ByVal pQuote As AlleRio.Quote, _
                                         ByVal strDate As String, ByVal isA4Paper As Boolean, ByVal isPLMMode As Boolean, _
                                         ByVal strFolderID As String, ByVal strDocumentID As String, _
                                         ByRef mLoading As KGLoadings.clsLoadings, ByRef mPadCalc As MeshPad, _
                                         ByVal intLoadIndex As Short, ByVal isFeedGraph As Boolean, Optional ByVal isChevronCall As Boolean = False)
        Dim i As Short

        ' The form is reused across calls; CloseEffForm with isUnload True clears isFormLoaded so
        ' the next call builds a fresh form and quote.
        If isFormLoaded = False Then
            frmEff = New PelleTor.frmEfficME
            mQuote = New AlleRio.Quote
            isFormLoaded = True
        End If
        ' Header fields below read from mQuote, so this fill must come before them.
        mUtil.CopyQuoteInfo(pQuote, mQuote)
        isA4 = isA4Paper
        strDesignPath = strKGDesignPath
        intEfficLastIndex = intLoadIndex
        isFeedMode = isFeedGraph
        With frmEff
            .Top = 0
            .Left = 0
            ' Graph limits and change flags are reset on every initialization, discarding edits
            ' from an earlier showing of the form.
            dblMinY = ConstantLookup.GetDouble(492)
            intGraphPoints = CShort(ConstantLookup.GetInt(48))
            isMaxXChg = False
            isMinYChg = False
            isCopy = False
            isDataChanged = False
            ' PLM mode shows the panel with folder, document and lower-cased login name; otherwise
            ' the frame with quote number, revision, date and initials is shown.
            If isPLMMode Then
                .fraHeader.Visible = False
                .pnlHeader.Visible = True
                .lblFolder.Text = strFolderID
                .lblDocument.Text = strDocumentID
                .lblUserIDP.Text = System.Environment.UserName.ToLower()
                .lblCustomerP.Text = mQuote.Customer
                .lblVesselName.Text = mQuote.TwrName
                .lblCaseNameP.Text = mQuote.CaseName
            Else
                .fraHeader.Visible = True
                .pnlHeader.Visible = False
                .txtQuote.Text = mQuote.strQuoteNumber
                .txtCustomer.Text = mQuote.Customer
                .txtDate.Text = strDate
                .txtRevision.Text = mQuote.strRevision
                .txtUserID.Text = mQuote.strCaseUserInitials
                .txtTower.Text = mQuote.TwrName
                .txtCase.Text = mQuote.CaseName
            End If
            .lblZone.Text = mLoading.strOptionName(intLoadIndex)
            ' The option label text depends only on whether the zone name at this load index is
            ' blank after trimming.
            If Trim(mLoading.ZoneName(intLoadIndex)) = "" Then
                .lblOptName.Text = StringTable.GetString(17004)
            Else
                .lblOptName.Text = StringTable.GetString(16996)
            End If
            .lblStyle.Text = mEffParam.strStyleName
            .lblPrintName.Text = mEffParam.strPrintName
            .txtCurVel0.Text = mEffParam.strCurrentVelocity
            .txtGraphTitle.Text = mEffParam.strGraphTitle
            ' The parametric option is offered only when the parameter set says it is parametric;
            ' feed mode hides it again below.
            If mEffParam.isParametric Then
                .optParametric.Visible = True
            Else
                .optParametric.Visible = False
            End If
            ' Efficiency layout is set up first as the default; the feed branch then hides the
            ' efficiency-only controls and clears this flag.
            isEfficiencyGraph = True
            .fraParametric.Visible = False
            .fraEffResults.Visible = True
            .lblProcess.Visible = True
            .cboProcessStyle.Visible = True
            .lblCalcEff.Visible = True
            .lblOutletWt.Visible = True
            .lblPct3.Visible = True
            .lblPct4.Visible = True
            .lblElimType.Visible = True
            .lblStyle.Visible = True
            .cmdPrint.Visible = True
            ' Feed mode hides results, graph options, limits and print, replaces the title, and
            ' fills every row up to lookup 36 with inlet diameters and cumulative weights in black
            ' on silver.
            If isFeedGraph Then
                .optParametric.Visible = False
                .optEfficiency.Visible = False
                .optCombinedMinMax.Visible = False
                .optCombinedZones.Visible = False
                .txtGraphTitle.Text = StringTable.GetString(16976)
                .lblGraphType.Visible = False
                .fraEffResults.Visible = False
                .fraGraphLimits.Visible = False
                .lblProcess.Visible = False
                .cboProcessStyle.Visible = False
                .lblCalcEff.Visible = False
                .lblOutletWt.Visible = False
                .lblPct3.Visible = False
                .lblPct4.Visible = False
                .lblElimType.Visible = False
                .lblStyle.Visible = False
                .cmdPrint.Visible = False
                isEfficiencyGraph = False
                For i = 0 To ConstantLookup.GetInt(36)
                    SetDataRow(i, True)
                    .txtDropDiameter(i).Text = Format(mEffParam.DropDiaMic(i), StringTable.GetString(16954))
                    .txtDropDiameter(i).ForeColor = System.Drawing.Color.Black
                    .txtDropDiameter(i).BackColor = System.Drawing.Color.Silver
                    .txtCumWeight(i).Text = Format(mEffParam.InletCumWt(i), StringTable.GetString(16954))
                    .txtCumWeight(i).ForeColor = System.Drawing.Color.Black
                    .txtCumWeight(i).BackColor = System.Drawing.Color.Silver
                Next i
            Else
                ' A blank or whitespace-only stored title falls back to "Eff: " followed by the
                ' print name.
                If Trim(mEffParam.strGraphTitle) = "" Then
                    .txtGraphTitle.Text = "Eff: " & mEffParam.strPrintName
                Else
                    .txtGraphTitle.Text = mEffParam.strGraphTitle
                End If
            End If
            ' The form is shown before unit labels and rate setup, so the rate routine runs
            ' against a visible form.
            .Show()
            .BringToFront()
            'Load Mist Load Units
            LoadUnitLabels()

            ' Maximum rate takes precedence over minimum; with neither flag set the design rate
            ' routine runs.
            If isMaxRate Then
                SetMaxRate(mLoading, mPadCalc, isChevronCall)
            ElseIf isMinRate Then
                SetMinRate(mLoading, mPadCalc, isChevronCall)
            Else
                SetDesignRate(mLoading, mPadCalc, isChevronCall)
            End If
        End With

    End Sub

    ''' <summary>
    ''' Fills velocity and mist-load unit labels from the current unit settings; the second label in
    ''' each pair mirrors the first.
    ''' </summary>
    Private Sub LoadUnitLabels()
        If isFormLoaded = False Then Exit Sub
        With frmEff
            .lblVelocUnit.Text = mUConv.strCurUnitName(CShort(ConstantLookup.GetInt(63)), False)
            .lblVelocUnit2.Text = .lblVelocUnit.Text
            .lblMistLoadUnit.Text = GetMistLoadUnit()
            .lblMistLoadUnit2.Text = .lblMistLoadUnit.Text
        End With
    End Sub

    ''' <summary>
    ''' The mist-load unit depends on the style of row 0: a match with lookup 60 uses unit lookup
    ''' 41, any other style uses lookup 11.
    ''' </summary>
    Private Function GetMistLoadUnit() As String
        Dim strUnit As String
        If mEffParam.intBasicStyle(0) = ConstantLookup.GetInt(60) Then
            strUnit = mUConv.strCurUnitName(CShort(ConstantLookup.GetInt(41)), False)
        Else
            strUnit = mUConv.strCurUnitName(CShort(ConstantLookup.GetInt(11)), False)
        End If
        Return strUnit
    End Function

    ''' <summary>
    ''' Returns a chevron efficiency for one droplet diameter: picks four coefficients by device,
    ''' forms two power-law terms that differ only in the divisor, combines them through an
    ''' exponential, optionally applies wash factors, raises the result to the fourth coefficient,
    ''' scales per device and clamps.
    ''' </summary>
    Public Function ChevEffCalc(ByVal PartDiamMic As Double, ByVal intDeviceID As Short, _
                                 ByVal mintWashOption As Short, ByVal VapVisc As Double, _
                                 ByVal LiqDensLbFt3 As Double, ByVal GasVelocity As Double, _
                                 Optional ByVal isTest As Boolean = False) As Double

        ' An Object array holds the coefficients, and with Option Strict Off each element converts
        ' to Double implicitly when read below.
        Dim ChevConst As Object
        Dim iCoefficient1 As Double, iCoefficient2 As Double, iCoefficient3 As _
        Double, iCoefficient4 As Double
        Dim CleanEff As Double, DirtEff As Double, _
        FunDirtEff As Double, NetDirtEff As Double, WashEff As Double
        Dim ChevEff As Double
        ' Devices listed on one Case share coefficients, and some separate cases repeat a set: 6
        ' uses the same lookups as 1 and 76, 79 as 21 and 78, 51 as 22 and 23, and 43 and 92 as
        ' 36.
        Select Case intDeviceID
            Case 1, 76
                ChevConst = New Object() {ConstantLookup.GetDouble(1088), ConstantLookup.GetDouble(1089), ConstantLookup.GetDouble(1090), ConstantLookup.GetDouble(21)}
            Case 2
                ChevConst = New Object() {ConstantLookup.GetDouble(1091), ConstantLookup.GetDouble(1092), ConstantLookup.GetDouble(1093), ConstantLookup.GetDouble(21)}
            Case 3
                ChevConst = New Object() {ConstantLookup.GetDouble(1094), ConstantLookup.GetDouble(1095), ConstantLookup.GetDouble(1096), ConstantLookup.GetDouble(21)}
            Case 4, 55
                ChevConst = New Object() {ConstantLookup.GetDouble(1097), ConstantLookup.GetDouble(1098), ConstantLookup.GetDouble(1099), ConstantLookup.GetDouble(21)}
            Case 5
                ChevConst = New Object() {ConstantLookup.GetDouble(1100), ConstantLookup.GetDouble(1101), ConstantLookup.GetDouble(260), ConstantLookup.GetDouble(21)}
            Case 6
                ChevConst = New Object() {ConstantLookup.GetDouble(1088), ConstantLookup.GetDouble(1089), ConstantLookup.GetDouble(1090), ConstantLookup.GetDouble(21)}
            Case 7
                ChevConst = New Object() {ConstantLookup.GetDouble(1102), ConstantLookup.GetDouble(1103), ConstantLookup.GetDouble(1104), ConstantLookup.GetDouble(21)}
            Case 8
                ChevConst = New Object() {ConstantLookup.GetDouble(1105), ConstantLookup.GetDouble(1106), ConstantLookup.GetDouble(1107), ConstantLookup.GetDouble(21)}
            Case 9
                ChevConst = New Object() {ConstantLookup.GetDouble(1108), ConstantLookup.GetDouble(1109), ConstantLookup.GetDouble(1110), ConstantLookup.GetDouble(21)}
            Case 10
                ChevConst = New Object() {ConstantLookup.GetDouble(1111), ConstantLookup.GetDouble(1112), ConstantLookup.GetDouble(1113), ConstantLookup.GetDouble(21)}
            Case 11
                ChevConst = New Object() {ConstantLookup.GetDouble(1114), ConstantLookup.GetDouble(1115), ConstantLookup.GetDouble(1116), ConstantLookup.GetDouble(222)}
            Case 12
                ChevConst = New Object() {ConstantLookup.GetDouble(1117), ConstantLookup.GetDouble(1118), ConstantLookup.GetDouble(1119), ConstantLookup.GetDouble(21)}
            Case 13
                ChevConst = New Object() {ConstantLookup.GetDouble(1120), ConstantLookup.GetDouble(1121), ConstantLookup.GetDouble(1122), ConstantLookup.GetDouble(625)}
            Case 14
                ChevConst = New Object() {ConstantLookup.GetDouble(1123), ConstantLookup.GetDouble(1124), ConstantLookup.GetDouble(1125), ConstantLookup.GetDouble(21)}
            Case 15
                ChevConst = New Object() {ConstantLookup.GetDouble(1126), ConstantLookup.GetDouble(1127), ConstantLookup.GetDouble(1128), ConstantLookup.GetDouble(21)}
            Case 16
                ChevConst = New Object() {ConstantLookup.GetDouble(1129), ConstantLookup.GetDouble(1130), ConstantLookup.GetDouble(1131), ConstantLookup.GetDouble(625)}
            Case 17
                ChevConst = New Object() {ConstantLookup.GetDouble(1132), ConstantLookup.GetDouble(1133), ConstantLookup.GetDouble(1134), ConstantLookup.GetDouble(21)}
            Case 18
                ChevConst = New Object() {ConstantLookup.GetDouble(1111), ConstantLookup.GetDouble(1135), ConstantLookup.GetDouble(1136), ConstantLookup.GetDouble(1137)}
            Case 19
                ChevConst = New Object() {ConstantLookup.GetDouble(1138), ConstantLookup.GetDouble(1139), ConstantLookup.GetDouble(1140), ConstantLookup.GetDouble(21)}
            Case 20
                ChevConst = New Object() {ConstantLookup.GetDouble(1141), ConstantLookup.GetDouble(1142), ConstantLookup.GetDouble(1143), ConstantLookup.GetDouble(21)}
            Case 21, 78
                ChevConst = New Object() {ConstantLookup.GetDouble(1144), ConstantLookup.GetDouble(1145), ConstantLookup.GetDouble(1146), ConstantLookup.GetDouble(21)}
            Case 22, 23
                ChevConst = New Object() {ConstantLookup.GetDouble(1147), ConstantLookup.GetDouble(1148), ConstantLookup.GetDouble(1149), ConstantLookup.GetDouble(21)}
            Case 24, 40
                ChevConst = New Object() {ConstantLookup.GetDouble(1150), ConstantLookup.GetDouble(1151), ConstantLookup.GetDouble(1152), ConstantLookup.GetDouble(21)}
            Case 25, 77
                ChevConst = New Object() {ConstantLookup.GetDouble(1153), ConstantLookup.GetDouble(334), ConstantLookup.GetDouble(1154), ConstantLookup.GetDouble(21)}
            Case 26, 41
                ChevConst = New Object() {ConstantLookup.GetDouble(1155), ConstantLookup.GetDouble(1156), ConstantLookup.GetDouble(1157), ConstantLookup.GetDouble(21)}
            Case 27
                ChevConst = New Object() {ConstantLookup.GetDouble(1158), ConstantLookup.GetDouble(1159), ConstantLookup.GetDouble(1160), ConstantLookup.GetDouble(21)}
            Case 28
                ChevConst = New Object() {ConstantLookup.GetDouble(1161), ConstantLookup.GetDouble(1162), ConstantLookup.GetDouble(1163), ConstantLookup.GetDouble(21)}
            Case 29
                ChevConst = New Object() {ConstantLookup.GetDouble(1164), ConstantLookup.GetDouble(1165), ConstantLookup.GetDouble(1166), ConstantLookup.GetDouble(21)}
            Case 30
                ChevConst = New Object() {ConstantLookup.GetDouble(241), ConstantLookup.GetDouble(1167), ConstantLookup.GetDouble(1168), ConstantLookup.GetDouble(21)}
            Case 31
                ChevConst = New Object() {ConstantLookup.GetDouble(1169), ConstantLookup.GetDouble(1170), ConstantLookup.GetDouble(1171), ConstantLookup.GetDouble(21)}
            Case 32
                ChevConst = New Object() {ConstantLookup.GetDouble(1097), ConstantLookup.GetDouble(1172), ConstantLookup.GetDouble(1173), ConstantLookup.GetDouble(21)}
            Case 33
                ChevConst = New Object() {ConstantLookup.GetDouble(1174), ConstantLookup.GetDouble(1175), ConstantLookup.GetDouble(1176), ConstantLookup.GetDouble(21)}
            Case 34
                ChevConst = New Object() {ConstantLookup.GetDouble(1177), ConstantLookup.GetDouble(1178), ConstantLookup.GetDouble(1179), ConstantLookup.GetDouble(21)}
            Case 35
                ChevConst = New Object() {ConstantLookup.GetDouble(1180), ConstantLookup.GetDouble(442), ConstantLookup.GetDouble(1181), ConstantLookup.GetDouble(21)}
            Case 36
                ChevConst = New Object() {ConstantLookup.GetDouble(1182), ConstantLookup.GetDouble(1183), ConstantLookup.GetDouble(1184), ConstantLookup.GetDouble(21)}
            Case 37
                ChevConst = New Object() {ConstantLookup.GetDouble(1185), ConstantLookup.GetDouble(1186), ConstantLookup.GetDouble(1187), ConstantLookup.GetDouble(21)}
            Case 38
                ChevConst = New Object() {ConstantLookup.GetDouble(1188), ConstantLookup.GetDouble(1189), ConstantLookup.GetDouble(1190), ConstantLookup.GetDouble(21)}
            Case 39
                ChevConst = New Object() {ConstantLookup.GetDouble(1191), ConstantLookup.GetDouble(1192), ConstantLookup.GetDouble(1193), ConstantLookup.GetDouble(21)}
            Case 90
                ChevConst = New Object() {ConstantLookup.GetDouble(1194), ConstantLookup.GetDouble(1195), ConstantLookup.GetDouble(1196), ConstantLookup.GetDouble(21)}
            Case 91
                ChevConst = New Object() {ConstantLookup.GetDouble(1147), ConstantLookup.GetDouble(1197), ConstantLookup.GetDouble(1198), ConstantLookup.GetDouble(21)}
            Case 79
                ChevConst = New Object() {ConstantLookup.GetDouble(1144), ConstantLookup.GetDouble(1145), ConstantLookup.GetDouble(1146), ConstantLookup.GetDouble(21)}
            Case 43, 92
                ChevConst = New Object() {ConstantLookup.GetDouble(1182), ConstantLookup.GetDouble(1183), ConstantLookup.GetDouble(1184), ConstantLookup.GetDouble(21)}
            Case 44
                ChevConst = New Object() {ConstantLookup.GetDouble(1158), ConstantLookup.GetDouble(1159), ConstantLookup.GetDouble(1160), ConstantLookup.GetDouble(21)}
            Case 42, 50
                ChevConst = New Object() {ConstantLookup.GetDouble(1199), ConstantLookup.GetDouble(1200), ConstantLookup.GetDouble(1201), ConstantLookup.GetDouble(21)}
            Case 51
                ChevConst = New Object() {ConstantLookup.GetDouble(1147), ConstantLookup.GetDouble(1148), ConstantLookup.GetDouble(1149), ConstantLookup.GetDouble(21)}
            Case 56, 57
                ChevConst = New Object() {ConstantLookup.GetDouble(1202), ConstantLookup.GetDouble(388), ConstantLookup.GetDouble(175), ConstantLookup.GetDouble(21)}
            Case 58
                ChevConst = New Object() {ConstantLookup.GetDouble(1203), ConstantLookup.GetDouble(1204), ConstantLookup.GetDouble(639), ConstantLookup.GetDouble(21)}
            Case 63, 80, 81, 82, 84, 85, 86, 87
                ' This group and device 64 use one lookup for both the second and third
                ' coefficient, so DirtEff and CleanEff below come out equal.
                ChevConst = New Object() {ConstantLookup.GetDouble(1205), ConstantLookup.GetDouble(1206), ConstantLookup.GetDouble(1206), ConstantLookup.GetDouble(1207)}
            Case 64
                ChevConst = New Object() {ConstantLookup.GetDouble(1208), ConstantLookup.GetDouble(1209), ConstantLookup.GetDouble(1209), ConstantLookup.GetDouble(1210)}
            Case 100, 120
                ChevConst = New Object() {ConstantLookup.GetDouble(555), ConstantLookup.GetDouble(1211), ConstantLookup.GetDouble(1212), ConstantLookup.GetDouble(21)}
            Case 101
                ChevConst = New Object() {ConstantLookup.GetDouble(1213), ConstantLookup.GetDouble(1214), ConstantLookup.GetDouble(1215), ConstantLookup.GetDouble(21)}
            Case 102
                ChevConst = New Object() {ConstantLookup.GetDouble(1216), ConstantLookup.GetDouble(1217), ConstantLookup.GetDouble(1218), ConstantLookup.GetDouble(21)}
            Case 103
                ChevConst = New Object() {ConstantLookup.GetDouble(1219), ConstantLookup.GetDouble(1220), ConstantLookup.GetDouble(1221), ConstantLookup.GetDouble(21)}
            Case 104
                ChevConst = New Object() {ConstantLookup.GetDouble(1222), ConstantLookup.GetDouble(1223), ConstantLookup.GetDouble(1224), ConstantLookup.GetDouble(21)}
            Case 105
                ChevConst = New Object() {ConstantLookup.GetDouble(1225), ConstantLookup.GetDouble(1226), ConstantLookup.GetDouble(1227), ConstantLookup.GetDouble(21)}
            Case 106
                ChevConst = New Object() {ConstantLookup.GetDouble(1219), ConstantLookup.GetDouble(1228), ConstantLookup.GetDouble(1229), ConstantLookup.GetDouble(21)}
            Case 107
                ChevConst = New Object() {ConstantLookup.GetDouble(1230), ConstantLookup.GetDouble(1231), ConstantLookup.GetDouble(1232), ConstantLookup.GetDouble(21)}
            Case 108
                ChevConst = New Object() {ConstantLookup.GetDouble(1233), ConstantLookup.GetDouble(1234), ConstantLookup.GetDouble(1235), ConstantLookup.GetDouble(21)}
            Case 109
                ChevConst = New Object() {ConstantLookup.GetDouble(1236), ConstantLookup.GetDouble(1237), ConstantLookup.GetDouble(1238), ConstantLookup.GetDouble(21)}
            Case 110
                ChevConst = New Object() {ConstantLookup.GetDouble(1239), ConstantLookup.GetDouble(1240), ConstantLookup.GetDouble(1241), ConstantLookup.GetDouble(21)}
            Case 111
                ChevConst = New Object() {ConstantLookup.GetDouble(222), ConstantLookup.GetDouble(1242), ConstantLookup.GetDouble(1243), ConstantLookup.GetDouble(21)}
            Case 119
                ChevConst = New Object() {ConstantLookup.GetDouble(1244), ConstantLookup.GetDouble(1245), ConstantLookup.GetDouble(145), ConstantLookup.GetDouble(21)}
            Case 112
                ChevConst = New Object() {ConstantLookup.GetDouble(1246), ConstantLookup.GetDouble(1247), ConstantLookup.GetDouble(1248), ConstantLookup.GetDouble(21)}
            Case 113
                ChevConst = New Object() {ConstantLookup.GetDouble(558), ConstantLookup.GetDouble(1249), ConstantLookup.GetDouble(1250), ConstantLookup.GetDouble(21)}
            Case 115, 116, 117, 121, 122, 123, 124, 125, 126
                ChevConst = New Object() {ConstantLookup.GetDouble(1251), ConstantLookup.GetDouble(1252), ConstantLookup.GetDouble(1253), ConstantLookup.GetDouble(21)}
            Case 118
                ChevConst = New Object() {ConstantLookup.GetDouble(1254), ConstantLookup.GetDouble(1255), ConstantLookup.GetDouble(1255), ConstantLookup.GetDouble(21)}
            ' An unlisted device returns the lookup 492 value before any arithmetic;
            ' EfficiencyCalc treats exactly that value as "no efficiency model".
            Case Else
                ChevEffCalc = ConstantLookup.GetDouble(492)
                Exit Function
        End Select
        iCoefficient1 = ChevConst(0)
        iCoefficient2 = ChevConst(1)
        iCoefficient3 = ChevConst(2)
        iCoefficient4 = ChevConst(3)
        ' For washing-option styles, or the device equal to lookup 0, the fourth coefficient grows
        ' linearly with diameter by slope lookup 1256; the lookup-88 device adds a second slope,
        ' and both checks are independent.
        If intDeviceID = ConstantLookup.GetInt(0) Or mTrayFunc.isWashingOptionStyle(intDeviceID) Then iCoefficient4 = iCoefficient4 + PartDiamMic * ConstantLookup.GetDouble(1256)
        If intDeviceID = ConstantLookup.GetInt(88) Then iCoefficient4 = iCoefficient4 + PartDiamMic * ConstantLookup.GetDouble(253)

        ' The return value was never assigned on this path, so a diameter equal to the lookup 492
        ' value returns the Double default of 0.
        If PartDiamMic = ConstantLookup.GetDouble(492) Then Exit Function

        ' DirtEff and CleanEff share the velocity and diameter powers and the viscosity term and
        ' differ only in dividing by the second or third coefficient, both multiplied by liquid
        ' density.
        DirtEff = Math.Pow(GasVelocity, iCoefficient1) * Math.Pow((PartDiamMic * ConstantLookup.GetDouble(1257)), ConstantLookup.GetDouble(69)) _
        / (ConstantLookup.GetDouble(1258) * VapVisc / ConstantLookup.GetDouble(1259)) / iCoefficient2 * LiqDensLbFt3

        CleanEff = Math.Pow(GasVelocity, iCoefficient1) * Math.Pow((PartDiamMic * ConstantLookup.GetDouble(1257)), ConstantLookup.GetDouble(69)) _
        / (ConstantLookup.GetDouble(1258) * VapVisc / ConstantLookup.GetDouble(1259)) / iCoefficient3 * LiqDensLbFt3

        ' When the exponential product reaches lookup 222, NetDirtEff is pinned to the lookup 492
        ' value; otherwise it is lookup 222 minus that same product, recomputed in place.
        FunDirtEff = DirtEff * (ConstantLookup.GetDouble(222) - Math.Exp(ConstantLookup.GetDouble(1260) / CleanEff))
        If FunDirtEff >= ConstantLookup.GetDouble(222) Then
            NetDirtEff = ConstantLookup.GetDouble(492)
        Else
            NetDirtEff = ConstantLookup.GetDouble(222) - DirtEff *
                            (ConstantLookup.GetDouble(222) - Math.Exp(ConstantLookup.GetDouble(1260) / CleanEff))
        End If

        ' For washing styles a wash option of 0 exits with the default return of 0; options 1 to 5
        ' index the five-element arrays, so the option must stay in that range.
        If mTrayFunc.isWashingOptionStyle(intDeviceID) Then
            If mintWashOption = 0 Then Exit Function
            ChevConst = New Object() {ConstantLookup.GetDouble(1261), ConstantLookup.GetDouble(1262), ConstantLookup.GetDouble(69), ConstantLookup.GetDouble(1263), ConstantLookup.GetDouble(1264)}
            ' First wash factor: the element at position option minus 1 of the generic wash table.
            WashEff = NetDirtEff * ChevConst(mintWashOption - 1)
            ' The second table is chosen by device offset from lookup 13, 0 through 7; for any
            ' other offset ChevConst still holds the generic table, so the same factor is applied
            ' again.
            Select Case intDeviceID - ConstantLookup.GetInt(13)
                Case 0
                    ChevConst = New Object() {ConstantLookup.GetDouble(1265), ConstantLookup.GetDouble(1266), ConstantLookup.GetDouble(1267), ConstantLookup.GetDouble(1268), ConstantLookup.GetDouble(1268)}
                Case 1
                    ChevConst = New Object() {ConstantLookup.GetDouble(1269), ConstantLookup.GetDouble(1270), ConstantLookup.GetDouble(1270), ConstantLookup.GetDouble(1271), ConstantLookup.GetDouble(1272)}
                Case 2
                    ChevConst = New Object() {ConstantLookup.GetDouble(1268), ConstantLookup.GetDouble(1273), ConstantLookup.GetDouble(1267), ConstantLookup.GetDouble(1274), ConstantLookup.GetDouble(1274)}
                Case 3
                    ChevConst = New Object() {ConstantLookup.GetDouble(1274), ConstantLookup.GetDouble(1273), ConstantLookup.GetDouble(1275), ConstantLookup.GetDouble(1275), ConstantLookup.GetDouble(1273)}
                Case 4
                    ChevConst = New Object() {ConstantLookup.GetDouble(1276), ConstantLookup.GetDouble(1274), ConstantLookup.GetDouble(1267), ConstantLookup.GetDouble(1270), ConstantLookup.GetDouble(1268)}
                Case 5
                    ChevConst = New Object() {ConstantLookup.GetDouble(222), ConstantLookup.GetDouble(1277), ConstantLookup.GetDouble(1272), ConstantLookup.GetDouble(1278), ConstantLookup.GetDouble(1266)}
                Case 6
                    ChevConst = New Object() {ConstantLookup.GetDouble(1267), ConstantLookup.GetDouble(1267), ConstantLookup.GetDouble(1273), ConstantLookup.GetDouble(1273), ConstantLookup.GetDouble(1279)}
                Case 7
                    ChevConst = New Object() {ConstantLookup.GetDouble(1266), ConstantLookup.GetDouble(1273), ConstantLookup.GetDouble(1280), ConstantLookup.GetDouble(1267), ConstantLookup.GetDouble(1273)}
            End Select
            NetDirtEff = WashEff * ChevConst(mintWashOption - 1)
        End If
        ' Before scaling, efficiency is lookup 222 minus NetDirtEff raised to the fourth
        ' coefficient, times lookup 560.
        ChevEff = (ConstantLookup.GetDouble(222) - Math.Pow(NetDirtEff, iCoefficient4)) * ConstantLookup.GetDouble(560)
        ' Case values are computed at run time from lookups; Select Case takes the first match, so
        ' if two lookups coincide the earlier case wins, and devices matching none stay unscaled.
        Select Case intDeviceID
            Case ConstantLookup.GetInt(64)
                ChevEff = ChevEff * ConstantLookup.GetDouble(1286)
            Case ConstantLookup.GetInt(64) + 2
                ChevEff = ChevEff * ConstantLookup.GetDouble(1285)
            Case ConstantLookup.GetInt(64) + 3, ConstantLookup.GetInt(89)
                ChevEff = ChevEff * ConstantLookup.GetDouble(557)
            Case ConstantLookup.GetInt(64) + 4, ConstantLookup.GetInt(89) + 11
                ChevEff = ChevEff * ConstantLookup.GetDouble(30)
            Case ConstantLookup.GetInt(64) + 5
                ChevEff = ChevEff * ConstantLookup.GetDouble(1281)
            Case ConstantLookup.GetInt(52), ConstantLookup.GetInt(18) + 1, ConstantLookup.GetInt(89) + 9
                ChevEff = ChevEff * ConstantLookup.GetDouble(1283)
            Case ConstantLookup.GetInt(33), ConstantLookup.GetInt(18) + 2
                ChevEff = ChevEff * ConstantLookup.GetDouble(1282)
            Case ConstantLookup.GetInt(17), ConstantLookup.GetInt(21), ConstantLookup.GetInt(18), ConstantLookup.GetInt(18) + 3, _
                 ConstantLookup.GetInt(19), ConstantLookup.GetInt(19) + 1, ConstantLookup.GetInt(19) + 2, _
                 ConstantLookup.GetInt(89) + 5, ConstantLookup.GetInt(89) + 7, ConstantLookup.GetInt(89) + 8
                ChevEff = ChevEff * ConstantLookup.GetDouble(554)
            Case ConstantLookup.GetInt(89) + 2
                ChevEff = ChevEff * ConstantLookup.GetDouble(559)
            Case ConstantLookup.GetInt(89) + 6
                ChevEff = ChevEff * ConstantLookup.GetDouble(210)
            Case ConstantLookup.GetInt(89) + 10
                ChevEff = ChevEff * ConstantLookup.GetDouble(1284)
        End Select
        ' Values above lookup 1036 get an extra share of their excess, lookup 652 times (value
        ' minus lookup 1036) divided by lookup 622, before the upper clamp, so the boost can never
        ' push past lookup 560.
        If ChevEff > ConstantLookup.GetDouble(1036) Then ChevEff = ChevEff + ConstantLookup.GetDouble(652) * (ChevEff - ConstantLookup.GetDouble(1036)) / ConstantLookup.GetDouble(622)
        If ChevEff > ConstantLookup.GetDouble(560) Then ChevEff = ConstantLookup.GetDouble(560)
        ' Final range is lookup 492 to lookup 560 inclusive.
        If ChevEff < ConstantLookup.GetDouble(492) Then ChevEff = ConstantLookup.GetDouble(492)
        ChevEffCalc = ChevEff
    End Function

    ''' <summary>
    ''' Fills pEffPar at intEffIndex: validity probe, per-diameter efficiency, outlet bin loads and
    ''' cumulative outlet distribution, overall efficiency, and five diameters at fixed target
    ''' efficiencies found by bracketing and bisection; isEffOK reports whether overall efficiency
    ''' reaches lookup 1307.
    ''' </summary>
    Public Sub EfficiencyCalc(ByRef mLoading As KGLoadings.clsLoadings, ByRef mPadCalc As MeshPad, ByVal intEffIndex As Short, ByVal intLoadIndex As Short, ByRef pEffPar As EfficParam, ByRef isEffOK As Boolean, Optional ByVal isChevronCall As Boolean = False)

        Dim DropDiaMic As Double
        ' Arrays have upper bound lookup 64 minus 1 while loops run to lookup 36 or intLastDia, so
        ' both must stay below lookup 64.
        Dim CXEffMin0(ConstantLookup.GetInt(64) - 1) As Double, CXEffMinDpm(ConstantLookup.GetInt(64) - 1) As Double, CXEffMinDpmAbv(ConstantLookup.GetInt(64) - 1) As Double
        Dim CldloadAbv(ConstantLookup.GetInt(64) - 1) As Double, frCumLdRtnDpm10(ConstantLookup.GetInt(64) - 1) As Double
        Dim IterationsTarget As Double
        Dim jjr As Short, DiaX As Short, Iteration As Short
        For DiaX = 0 To ConstantLookup.GetInt(36)
            CXEffMin0(DiaX) = ConstantLookup.GetDouble(492)
            CXEffMinDpm(DiaX) = ConstantLookup.GetDouble(492)
            CXEffMinDpmAbv(DiaX) = ConstantLookup.GetDouble(492)
            CldloadAbv(DiaX) = ConstantLookup.GetDouble(492)
            frCumLdRtnDpm10(DiaX) = ConstantLookup.GetDouble(492)
        Next DiaX
        Dim frtp As Double, DiaLower As Double, frEff12 As Double, frenumerator As Double, frinput As Double
        Dim frEff As Double
        Dim EffMaximized As Boolean, EffMinimized As Boolean
        Dim MistLoad As Double, GasVelocityFtS As Double
        Dim DesignIndex As Short, isPercentBased As Boolean
        Dim BasicStyleIndex As Short
        With pEffPar
            ' Gas velocity is the stored velocity scaled by the vapor rate factor for the current
            ' design, minimum or maximum mode.
            GasVelocityFtS = .GasVelocityFtS(intEffIndex) * mLoading.rtVapRate(intLoadIndex, isMinRate, isMaxRate)

            BasicStyleIndex = .intBasicStyle(intEffIndex)
            ' Style offset from lookup 35 selects the model: 0 chevron, 1 fiber bed, 2 mesh pad;
            ' this first call probes at diameter lookup 560 only to test whether a model exists.
            Select Case BasicStyleIndex - ConstantLookup.GetInt(35)
                Case 0 'Chevron
                    frEff = ChevEffCalc(ConstantLookup.GetDouble(560), .intDeviceID(intEffIndex), .intWashOption(intEffIndex), mLoading.VapVisc(intLoadIndex, StringTable.GetString(16918)), mLoading.LiqDensLbFt3(intLoadIndex, StringTable.GetString(16918)), GasVelocityFtS, False)
                Case 1 'Fiber Bed
                    frEff = FbedEffCalc(ConstantLookup.GetDouble(560), mLoading.VapVisc(intLoadIndex, StringTable.GetString(16915)), GasVelocityFtS, .FiberDia(intEffIndex), mLoading.VapTemperatureF(intLoadIndex), mLoading.PressurePsia(intLoadIndex) / ConstantLookup.GetDouble(1306), mLoading.VapDensLbFt3(intLoadIndex, StringTable.GetString(16915)), mLoading.LiqDensLbFt3(intLoadIndex, StringTable.GetString(16915)), .BedThicknessIn(intEffIndex), .BedDensity(intEffIndex), isEffD(pEffPar, intEffIndex), .intDeviceID(intEffIndex))
                Case 2 'Mesh Pads
                    ' For a chevron call the mesh-pad slot 0 is loaded with this row's device,
                    ' thickness and velocity; otherwise the design index is looked up by the
                    ' load's design name.
                    If isChevronCall Then
                        DesignIndex = 0
                        mPadCalc.intDeviceIDx(0) = .intDeviceID(intEffIndex)
                        mPadCalc.MeshThicknessIn(0) = .MeshThicknessIn(intEffIndex)
                        mPadCalc.DesignVelocityFtS(0) = GasVelocityFtS
                    Else
                        DesignIndex = mPadCalc.GetDesignIndex(mLoading.strDesignName(intLoadIndex))
                    End If

                    ' Percent-based mesh evaluation is used for chevron calls or when no area is
                    ' set for this load.
                    If isChevronCall Or mLoading.isAreaSet(intLoadIndex) = False Then
                        isPercentBased = True
                    Else
                        isPercentBased = False
                    End If

                    frEff = MeshEffCalc(mLoading, mPadCalc, intLoadIndex, DesignIndex, ConstantLookup.GetDouble(222), .CorrFactor(intEffIndex), isMinRate, isMaxRate, isPercentBased)
                    ' The second probe, at diameter lookup 560, leaves the value that the validity
                    ' test below reads.
                    frEff = MeshEffCalc(mLoading, mPadCalc, intLoadIndex, DesignIndex, ConstantLookup.GetDouble(560), .CorrFactor(intEffIndex), isMinRate, isMaxRate, isPercentBased)
            End Select
            ' The model counts as valid unless the probe returned exactly the lookup 492 value,
            ' which ChevEffCalc returns for unknown devices.
            If frEff = ConstantLookup.GetDouble(492) Then .isEffModel = False Else .isEffModel = True
        End With
        'If the efficiency model is not valid, set default values and exit
        If pEffPar.isEffModel = False Then
            pEffPar.Efficiency = ConstantLookup.GetDouble(492)
            isEffOK = False
            pEffPar.OutletMistLoad = ConstantLookup.GetDouble(492)
            For DiaX = 0 To 4
                pEffPar.PartDiamAtEffMic(DiaX) = ConstantLookup.GetDouble(492)
            Next DiaX
        Else
            With pEffPar
                ' A negative process ID means there is no inlet distribution: the per-bin work is
                ' skipped, but the target-diameter search below still runs.
                If .intProcessID >= 0 Then
                    ' Mist load follows the same min, max or design choice as the vapor rate
                    ' above.
                    If isMinRate Then
                        MistLoad = .MistLoadMin(intEffIndex)
                    ElseIf isMaxRate Then
                        MistLoad = .MistLoadMax(intEffIndex)
                    Else
                        MistLoad = pEffPar(intEffIndex)
                    End If
                    For DiaX = 0 To .intLastDia
                        CXEffMin0(DiaX) = .InletCumWt(DiaX)
                    Next DiaX

                    ' Cumulative inlet weights become per-bin shares by differencing; for example
                    ' 10, 35, 100 give bins 10, 25 and 65.
                    CXEffMinDpm(0) = CXEffMin0(0)

                    For DiaX = 1 To .intLastDia
                        CXEffMinDpm(DiaX) = CXEffMin0(DiaX) -
                                            CXEffMin0(DiaX - 1)
                    Next DiaX

                    For DiaX = 0 To .intLastDia
                        ' Each bin's inlet load is the mist load times its share divided by lookup
                        ' 560.
                        CXEffMinDpmAbv(DiaX) = MistLoad * (CXEffMinDpm(DiaX) / ConstantLookup.GetDouble(560))
                    Next DiaX

                    ' DesignIndex and isPercentBased are set only in the mesh branch above and
                    ' read only in the mesh branch here.
                    For DiaX = 0 To .intLastDia
                        DropDiaMic = .DropDiaMic(DiaX)
                        BasicStyleIndex = .intBasicStyle(intEffIndex)
                        Select Case BasicStyleIndex - ConstantLookup.GetInt(35)
                            Case 0 'Chevron
                                .CalcEff(DiaX) = ChevEffCalc(DropDiaMic, .intDeviceID(intEffIndex), .intWashOption(intEffIndex), mLoading.VapVisc(intLoadIndex, StringTable.GetString(16918)), mLoading.LiqDensLbFt3(intLoadIndex, StringTable.GetString(16918)), GasVelocityFtS, False)
                            Case 1 'Fiber Bed
                                .CalcEff(DiaX) = FbedEffCalc(DropDiaMic, mLoading.VapVisc(intLoadIndex, StringTable.GetString(16915)), GasVelocityFtS, .FiberDia(intEffIndex), mLoading.VapTemperatureF(intLoadIndex), mLoading.PressurePsia(intLoadIndex) / ConstantLookup.GetDouble(1306), mLoading.VapDensLbFt3(intLoadIndex, StringTable.GetString(16915)), mLoading.LiqDensLbFt3(intLoadIndex, StringTable.GetString(16915)), .BedThicknessIn(intEffIndex), .BedDensity(intEffIndex), isEffD(pEffPar, intEffIndex), .intDeviceID(intEffIndex))
                            Case 2 'Mesh Pads
                                .CalcEff(DiaX) = MeshEffCalc(mLoading, mPadCalc, intLoadIndex, DesignIndex, DropDiaMic, .CorrFactor(intEffIndex), isMinRate, isMaxRate, isPercentBased)
                        End Select
                    Next DiaX

                    For DiaX = 0 To .intLastDia
                        ' Outlet load per bin is the inlet bin load minus the fraction removed,
                        ' CalcEff over lookup 560.
                        CldloadAbv(DiaX) = CXEffMinDpmAbv(DiaX) -
                                           CXEffMinDpmAbv(DiaX) *
                                           .CalcEff(DiaX) /
                                           ConstantLookup.GetDouble(560)
                    Next DiaX

                    .OutletMistLoad = ConstantLookup.GetDouble(492)
                    For DiaX = 0 To .intLastDia
                        .OutletMistLoad = .OutletMistLoad + CldloadAbv(DiaX)
                    Next DiaX
                    ' Outlet shares are computed only when total outlet load exceeds lookup 553;
                    ' after that, any bin other than the first whose share equals the lookup 492
                    ' value is set to lookup 560.
                    For DiaX = 0 To .intLastDia
                        If .OutletMistLoad > ConstantLookup.GetDouble(553) Then
                            frCumLdRtnDpm10(DiaX) =
                                CldloadAbv(DiaX) / .OutletMistLoad * ConstantLookup.GetDouble(560)
                        End If
                        If frCumLdRtnDpm10(DiaX) = ConstantLookup.GetDouble(492) And DiaX > 0 Then frCumLdRtnDpm10(DiaX) = ConstantLookup.GetDouble(560)
                    Next DiaX

                    ' Outlet cumulative weight is a running sum of the shares, capped at lookup
                    ' 560 from the second bin onward.
                    .OutletCumWt(0) = frCumLdRtnDpm10(0)
                    For DiaX = 1 To .intLastDia
                        .OutletCumWt(DiaX) = .OutletCumWt(DiaX - 1) + frCumLdRtnDpm10(DiaX)
                        If .OutletCumWt(DiaX) >= ConstantLookup.GetDouble(560) Then .OutletCumWt(DiaX) = ConstantLookup.GetDouble(560)
                    Next DiaX
                    ' Overall efficiency is lookup 560 minus outlet load over inlet load, scaled
                    ' by lookup 560.
                    .Efficiency = ConstantLookup.GetDouble(560) - .OutletMistLoad / MistLoad * ConstantLookup.GetDouble(560)
                    If .Efficiency < ConstantLookup.GetDouble(1307) Then isEffOK = False Else isEffOK = True
                Else
                    .Efficiency = ConstantLookup.GetDouble(492)
                    isEffOK = False
                    .OutletMistLoad = ConstantLookup.GetDouble(492)
                End If
                ' Five target efficiencies from lookups 622, 1080, 1036, 1308 and 1309; target n
                ' fills PartDiamAtEffMic(n - 1).
                For Iteration = 1 To 5
                    Select Case Iteration
                        Case 1
                            IterationsTarget = ConstantLookup.GetDouble(622)
                        Case 2
                            IterationsTarget = ConstantLookup.GetDouble(1080)
                        Case 3
                            IterationsTarget = ConstantLookup.GetDouble(1036)
                        Case 4
                            IterationsTarget = ConstantLookup.GetDouble(1308)
                        Case 5
                            IterationsTarget = ConstantLookup.GetDouble(1309)
                    End Select
                    ' The grid scan sets the upper bound to the first diameter whose efficiency
                    ' exceeds the target and the lower bound to the diameter before it; frinput
                    ' and frenumerator hold their efficiencies.
                    frEff12 = ConstantLookup.GetDouble(492)
                    EffMinimized = False
                    EffMaximized = True
                    If .intProcessID >= 0 Then
                        For DiaX = 0 To .intLastDia
                            If .CalcEff(DiaX) > IterationsTarget Then
                                EffMinimized = True
                                frEff12 = .DropDiaMic(DiaX)
                                frinput = .CalcEff(DiaX)
                                ' If the first grid diameter already exceeds the target there is
                                ' no lower point, so EffMaximized is cleared and the halving loop
                                ' below searches downward from it.
                                If DiaX = 0 Then
                                    DiaLower = .DropDiaMic(0)
                                    EffMaximized = False
                                Else
                                    DiaLower = .DropDiaMic(DiaX - 1)
                                    frenumerator = .CalcEff(DiaX - 1)
                                End If
                                Exit For
                            End If
                        Next DiaX
                    End If
                    ' When no grid diameter exceeds the target, or there is no distribution, the
                    ' upper bound becomes lookup 1310; if even that falls at or below the target,
                    ' the target is lowered to that efficiency minus lookup 223 so a bracket
                    ' exists.
                    If EffMinimized = False Then
                        frEff12 = ConstantLookup.GetDouble(1310)
                        Select Case .intBasicStyle(intEffIndex) - ConstantLookup.GetInt(35)
                            Case 0 'Chevron
                                frEff = ChevEffCalc(frEff12, .intDeviceID(intEffIndex), .intWashOption(intEffIndex), mLoading.VapVisc(intLoadIndex, StringTable.GetString(16918)), mLoading.LiqDensLbFt3(intLoadIndex, StringTable.GetString(16918)), GasVelocityFtS, False)
                            Case 1 'Fiber Bed
                                frEff = FbedEffCalc(frEff12, mLoading.VapVisc(intLoadIndex, StringTable.GetString(16915)), GasVelocityFtS, .FiberDia(intEffIndex), mLoading.VapTemperatureF(intLoadIndex), mLoading.PressurePsia(intLoadIndex) / ConstantLookup.GetDouble(1306), mLoading.VapDensLbFt3(intLoadIndex, StringTable.GetString(16915)), mLoading.LiqDensLbFt3(intLoadIndex, StringTable.GetString(16915)), .BedThicknessIn(intEffIndex), .BedDensity(intEffIndex), isEffD(pEffPar, intEffIndex), .intDeviceID(intEffIndex))
                            Case 2 'Mesh Pads
                                frEff = MeshEffCalc(mLoading, mPadCalc, intLoadIndex, DesignIndex, frEff12, .CorrFactor(intEffIndex), isMinRate, isMaxRate, isPercentBased)
                        End Select
                        If frEff <= IterationsTarget Then
                            IterationsTarget = frEff - ConstantLookup.GetDouble(223)
                        End If
                        EffMinimized = True
                    End If

                    ' Up to lookup 33 passes divide the lower bound by lookup 69 until its
                    ' efficiency falls below the target; after that the remaining passes do
                    ' nothing.
                    For jjr = 1 To ConstantLookup.GetInt(33)
                        If EffMaximized = False Then
                            DiaLower = DiaLower / ConstantLookup.GetDouble(69)
                            Select Case .intBasicStyle(intEffIndex) - ConstantLookup.GetInt(35)
                                Case 0 'Chevron
                                    frEff = ChevEffCalc(DiaLower, .intDeviceID(intEffIndex), .intWashOption(intEffIndex), mLoading.VapVisc(intLoadIndex, StringTable.GetString(16918)), mLoading.LiqDensLbFt3(intLoadIndex, StringTable.GetString(16918)), GasVelocityFtS, False)
                                Case 1 'Fiber Bed
                                    frEff = FbedEffCalc(DiaLower, mLoading.VapVisc(intLoadIndex, StringTable.GetString(16915)), GasVelocityFtS, .FiberDia(intEffIndex), mLoading.VapTemperatureF(intLoadIndex), mLoading.PressurePsia(intLoadIndex) / ConstantLookup.GetDouble(1306), mLoading.VapDensLbFt3(intLoadIndex, StringTable.GetString(16915)), mLoading.LiqDensLbFt3(intLoadIndex, StringTable.GetString(16915)), .BedThicknessIn(intEffIndex), .BedDensity(intEffIndex), isEffD(pEffPar, intEffIndex), .intDeviceID(intEffIndex))
                                Case 2 'Mesh Pads
                                    frEff = MeshEffCalc(mLoading, mPadCalc, intLoadIndex, DesignIndex, DiaLower, .CorrFactor(intEffIndex), isMinRate, isMaxRate, isPercentBased)
                            End Select
                            If frEff < IterationsTarget Then EffMaximized = True
                        End If
                    Next jjr

                    ' Bisection runs up to lookup 33 steps: midpoint frtp of the bounds; if the
                    ' last efficiency frinput is above the target the midpoint becomes the upper
                    ' bound, otherwise the lower; it stops once frinput is within lookup 553 of
                    ' the target.
                    If EffMinimized And EffMaximized Then
                        EffMaximized = False
                        For jjr = 1 To ConstantLookup.GetInt(33)
                            If Math.Abs(frinput - IterationsTarget) < ConstantLookup.GetDouble(553) Then
                                EffMaximized = True
                                Exit For
                            End If
                            ' No bound moves on the first step because frtp has not been computed
                            ' yet; that step only evaluates the first midpoint.
                            If jjr > 1 Then
                                If frinput > IterationsTarget Then
                                    frEff12 = frtp
                                Else
                                    DiaLower = frtp
                                End If
                            End If
                            frtp = (frEff12 + DiaLower) / ConstantLookup.GetDouble(69)

                            Select Case .intBasicStyle(intEffIndex) - ConstantLookup.GetInt(35)
                                Case 0 'Chevron
                                    frEff = ChevEffCalc(frtp, .intDeviceID(intEffIndex), .intWashOption(intEffIndex), mLoading.VapVisc(intLoadIndex, StringTable.GetString(16918)), mLoading.LiqDensLbFt3(intLoadIndex, StringTable.GetString(16918)), GasVelocityFtS, False)
                                Case 1 'Fiber Bed
                                    frEff = FbedEffCalc(frtp, mLoading.VapVisc(intLoadIndex, StringTable.GetString(16915)), GasVelocityFtS, .FiberDia(intEffIndex), mLoading.VapTemperatureF(intLoadIndex), mLoading.PressurePsia(intLoadIndex) / ConstantLookup.GetDouble(1306), mLoading.VapDensLbFt3(intLoadIndex, StringTable.GetString(16915)), mLoading.LiqDensLbFt3(intLoadIndex, StringTable.GetString(16915)), .BedThicknessIn(intEffIndex), .BedDensity(intEffIndex), isEffD(pEffPar, intEffIndex), .intDeviceID(intEffIndex))
                                Case 2 'Mesh Pads
                                    frEff = MeshEffCalc(mLoading, mPadCalc, intLoadIndex, DesignIndex, frtp, .CorrFactor(intEffIndex), isMinRate, isMaxRate, isPercentBased)
                            End Select

                            frinput = frEff
                        Next jjr
                    End If

                    ' If no bracket was found the stored diameter falls back to the upper bound,
                    ' or to the lower bound when no low-efficiency point was reached.
                    If EffMinimized = False Then frtp = frEff12
                    If EffMaximized = False Then frtp = DiaLower

                    .PartDiamAtEffMic(Iteration - 1) = frtp
                Next Iteration
            End With
        End If
    End Sub

    ''' <summary>
    ''' Forwards the form's print request, with its preview flag, to the owner.
    ''' </summary>
    Public Sub PrintReport(ByVal isPreview As Boolean) Handles frmEff.PrintEffReport
        RaiseEvent PrintEffReport(isPreview)
    End Sub

    ''' <summary>
    ''' Handles form option changes by action code; Select Case takes the first matching run-time
    ''' lookup value, so codes from different lookups must not coincide.
    ''' </summary>
    Private Sub ProcessFormAction(ByVal intAction As Short, ByVal intValue As Short) Handles frmEff.OptChange
        Dim i As Short
        Select Case intAction
            ' Rate buttons relative to lookup 122 map to design, minimum and maximum flag pairs
            ' for the owner.
            Case ConstantLookup.GetInt(122)
                RaiseEvent SetNewRates(False, False)
            Case ConstantLookup.GetInt(122) + 1
                RaiseEvent SetNewRates(True, False)
            Case ConstantLookup.GetInt(122) + 2
                RaiseEvent SetNewRates(False, True)
            Case ConstantLookup.GetInt(136)
                ' A process-style change counts only when it differs from the stored style index
                ' and the UI is ready; it clears every grid row, records the selection and asks
                ' the owner to refresh.
                If mEffParam.OldStyleIndex(mEffParam.intProcessID) <> intValue And isUIReady Then
                    For i = 0 To ConstantLookup.GetInt(36)
                        mEffParam.DropDiaMic(i) = ConstantLookup.GetDouble(492)
                        mEffParam.InletCumWt(i) = ConstantLookup.GetDouble(492)
                    Next i
                    mEffParam.intProcessIDFromSelection = intValue
                    isDataChanged = True
                    RaiseEvent RefreshEfficiency()
                End If
            Case ConstantLookup.GetInt(136) + 1
                ' A new curve count copies velocity 0 into the new last slot and clears every
                ' higher slot through lookup 11 before redrawing the velocity fields.
                If intCurveCount <> intValue And isUIReady Then
                    mEffParam.GVeloc(intValue) = mEffParam.GVeloc(0)
                    For i = intValue + 1 To ConstantLookup.GetInt(11)
                        mEffParam.GVeloc(i) = ConstantLookup.GetDouble(492)
                    Next i
                    RefreshCurveVelocities()
                End If
            ' Graph types other than lookup 85 show the limits frame; the 136 plus 2 and 149 codes
            ' restore the stored title, and the others use fixed titles.
            Case ConstantLookup.GetInt(136) + 2, ConstantLookup.GetInt(149)
                frmEff.txtGraphTitle.Text = mEffParam.strGraphTitle
                frmEff.fraGraphLimits.Visible = True
            Case ConstantLookup.GetInt(136) + 3
                frmEff.txtGraphTitle.Text = StringTable.GetString(17672)
                frmEff.fraGraphLimits.Visible = True
            Case ConstantLookup.GetInt(85)
                frmEff.txtGraphTitle.Text = StringTable.GetString(17700)
                frmEff.fraGraphLimits.Visible = False
        End Select
    End Sub

    ''' <summary>
    ''' Re-syncs the form after a recalculation: restores the process combo, and outside feed mode
    ''' recomputes row 0, then fills inlet load, target drop sizes, grid rows and graph limits.
    ''' </summary>
    Public Sub RefreshEffForm(ByRef mLoading As KGLoadings.clsLoadings, ByRef mPadCalc As MeshPad, ByVal intLoadIndex As Short, Optional ByVal isChevronCall As Boolean = False)
        Dim i As Short, intLastDia As Short
        Dim isEffOK As Boolean, isMaxDia As Boolean, isDropErr As Boolean, isCumErr As Boolean
        If isFormLoaded = False Then Exit Sub
        With frmEff
            ' The parametric option stays visible only when row 0's style equals lookup 35, the
            ' chevron offset in EfficiencyCalc.
            If mEffParam.intBasicStyle(0) <> ConstantLookup.GetInt(35) Then .optParametric.Visible = False
            ' Process IDs below lookup 33 select their stored style index; others clear the
            ' selection and show placeholder text, and isUIReady is lowered around both so
            ' ProcessFormAction ignores the change.
            If mEffParam.intProcessID < ConstantLookup.GetInt(33) Then
                isUIReady = False
                .cboProcessStyle.SelectedIndex = mEffParam.OldStyleIndex(mEffParam.intProcessID)
                isUIReady = True
            Else
                isUIReady = False
                .cboProcessStyle.SelectedIndex = -1
                .cboProcessStyle.Text = StringTable.GetString(18162)
                isUIReady = True
            End If
            If isFeedMode = False Then
                ' All rows are first reset to white and passed to SetDataRow with False; only rows
                ' up to intLastDia are switched back on below.
                For i = 0 To ConstantLookup.GetInt(36)
                    .txtDropDiameter(i).BackColor = System.Drawing.Color.White
                    .txtCumWeight(i).BackColor = System.Drawing.Color.White
                    SetDataRow(i, False)
                Next i
                EfficiencyCalc(mLoading, mPadCalc, 0, intLoadIndex, mEffParam, isEffOK, isChevronCall)
                If isMinRate Then
                    .txtInletLoad.Text = Format(mEffParam.MistLoadMin(0), StringTable.GetString(18113))
                ElseIf isMaxRate Then
                    .txtInletLoad.Text = Format(mEffParam.MistLoadMax(0), StringTable.GetString(18113))
                Else
                    .txtInletLoad.Text = Format(mEffParam(0), StringTable.GetString(18113))
                End If
                .txtOutletLoad.Text = ""
                .txtOverallEfficiency.Text = ""
                ' Unless the user fixed MaxX, it restarts at the lookup 492 value and grows to the
                ' largest MaxDiaAt100Mic among targets with a positive diameter.
                If isMaxXChg = False Then dblMaxX = ConstantLookup.GetDouble(492)
                For i = 0 To 4
                    If mEffParam.PartDiamAtEffMic(i) > ConstantLookup.GetDouble(492) Then
                        .txtDropSize(i).Text = Format(mEffParam.PartDiamAtEffMic(i), StringTable.GetString(18111))
                        ' VB evaluates this as (isMaxXChg = False) And (dblMaxX < MaxDiaAt100Mic),
                        ' so the assignment on the next line only raises the limit.
                        isMaxDia = isMaxXChg = False And dblMaxX < mEffParam.MaxDiaAt100Mic(i)
                        If isMaxDia Then dblMaxX = mEffParam.MaxDiaAt100Mic(i)
                    Else
                        .txtDropSize(i).Text = StringTable.GetString(18100)
                    End If
                Next i
                .cmdPrint.Enabled = False
                .cmdExit.Enabled = True
                ' Print and grid rows are enabled only when an inlet distribution exists, which
                ' matches EfficiencyCalc skipping its per-bin work for negative process IDs.
                If mEffParam.intProcessID >= 0 Then
                    .cmdPrint.Enabled = True
                    intLastDia = mEffParam.intLastDia
                    For i = 0 To intLastDia
                        SetDataRow(i, True)
                        .txtDropDiameter(i).Text = Format(mEffParam.DropDiaMic(i), StringTable.GetString(18111))
                        ' Diameters or weights flagged in the parameter set are shown in red,
                        ' others in black.
                        isDropErr = mEffParam.isDropDiaF(i) And isFeedMode = False
                        If isDropErr Then
                            .txtDropDiameter(i).ForeColor = System.Drawing.Color.Red
                        Else
                            .txtDropDiameter(i).ForeColor = System.Drawing.Color.Black
                        End If
                        .txtCumWeight(i).Text = Format(mEffParam.InletCumWt(i), StringTable.GetString(18111))
                        isCumErr = mEffParam.isInletCumWtF(i) And isFeedMode = False
                        If isCumErr Then
                            .txtCumWeight(i).ForeColor = System.Drawing.Color.Red
                        Else
                            .txtCumWeight(i).ForeColor = System.Drawing.Color.Black
                        End If
                        .txtEfficiency(i).Text = Format(mEffParam.CalcEff(i), StringTable.GetString(18111))
                        .txtOutletWeight(i).Text = Format(mEffParam.OutletCumWt(i), StringTable.GetString(18111))
                    Next i
                    .txtOutletLoad.Text = Format(mEffParam.OutletMistLoad, StringTable.GetString(18111))
                    .txtOverallEfficiency.Text = Format(mEffParam.Efficiency, StringTable.GetString(18111))
                End If
                .txtMaxX.Text = Format(dblMaxX, StringTable.GetString(18096))
                .txtMinY.Text = Format(dblMinY, StringTable.GetString(18096))
                .txtGraphPoints.Text = Format(intGraphPoints, StringTable.GetString(18092))
            End If
        End With
    End Sub

    ''' <summary>
    ''' Finds the highest curve velocity above the lookup 492 value by scanning down from index
    ''' lookup 1, shows the parametric frame, and displays velocity fields 0 through that index;
    ''' with none found the count stays 1.
    ''' </summary>
    Private Sub RefreshCurveVelocities() Handles frmEff.RefreshParamFrame
        Dim i As Short
        Dim isLastCurve As Boolean
        intCurveCount = 1
        For i = 0 To ConstantLookup.GetInt(11)
            If mEffParam.GVeloc(ConstantLookup.GetInt(1) - i) > ConstantLookup.GetDouble(492) Then
                intCurveCount = ConstantLookup.GetInt(1) - i
                Exit For
            End If
        Next i
        With frmEff.fraParametric
            .BringToFront()
            .Visible = True
        End With
        isUIReady = False
        With frmEff
            ' Selecting the count in code would fire the curve-count action, so isUIReady is held
            ' False until the selection is set.
            .cboCurves.SelectedIndex = intCurveCount - 1
            isUIReady = True
            For i = 0 To ConstantLookup.GetInt(1)
                If i <= intCurveCount Then
                    .lblCurveNo(i).Visible = True
                    .txtCurVel(i).Visible = True
                    .txtCurVel(i).Text = Format(mEffParam.GVeloc(i), StringTable.GetString(18094))
                    ' VB evaluates this as (i = intCurveCount) And (intCurveCount > 0): the last
                    ' shown field mirrors field 0's text, matching ProcessFormAction copying
                    ' velocity 0 into the new last slot.
                    isLastCurve = i = intCurveCount And intCurveCount > 0
                    If isLastCurve Then .txtCurVel(i).Text = .txtCurVel(0).Text
                Else
                    .lblCurveNo(i).Visible = False
                    .txtCurVel(i).Visible = False
                End If
            Next i
        End With
    End Sub

    ''' <summary>
    ''' Chooses the graph: type lookup 162 draws the efficiency chart or, in feed mode, the feed
    ''' chart for the zone; lookup 140 draws the design-path graph; anything else draws the
    ''' efficiency chart.
    ''' </summary>
    Public Sub DisplayEfficiencyGraph(ByVal mLoading As KGLoadings.clsLoadings, ByVal mPadCalc As MeshPad, _
                                       ByVal intFirstIndex As Short, ByVal intGraphType As Short, ByVal strGraphTitle _
                                       As String, ByVal mGlobalInfo As AlleRio.GlobalInfo, ByVal pQuote As AlleRio.Quote, Optional ByVal isChevronCall As Boolean = False)
        Select Case intGraphType
            Case ConstantLookup.GetInt(162)
                If isEfficiencyGraph Then
                    DisplayChart2(mLoading, mPadCalc, intFirstIndex, intGraphType, strGraphTitle, mGlobalInfo, pQuote, isChevronCall)
                Else
                    DisplayTheFeed(mGlobalInfo, pQuote, mLoading.ZoneName(intFirstIndex), mLoading.Description(intFirstIndex))
                End If
            Case ConstantLookup.GetInt(140)
                DisplayFGDGraph(strDesignPath, mLoading, intFirstIndex, mGlobalInfo, pQuote)
            Case Else
                DisplayChart2(mLoading, mPadCalc, intFirstIndex, intGraphType, strGraphTitle, mGlobalInfo, pQuote, isChevronCall)
        End Select
    End Sub

    ''' <summary>
    ''' Asks to save only when data changed outside feed mode; a Yes raises SaveEffData(-1) and
    ''' clears the flag. Unloading clears isFormLoaded, otherwise the form is only hidden and
    ''' reused.
    ''' </summary>
    Private Sub CloseEffForm(ByVal isUnload As Boolean) Handles frmEff.ExitEfficiency
        If isDataChanged And isFeedMode = False Then
            If MsgBox(StringTable.GetString(23993), MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                RaiseEvent SaveEffData(-1)
                isDataChanged = False
            End If
        End If
        If isUnload Then
            isFormLoaded = False
        Else
            frmEff.Hide()
        End If
    End Sub

    ''' <summary>
    ''' Event type offset from lookup 25 chooses commit (0), key filtering through vbKeyPrs (1) or
    ''' navigation (2); field codes are lookup 35 diameters, 20 weights, 20 plus 1 to 3 MaxX, MinY
    ''' and curve velocity, 117 graph points and 55 title.
    ''' </summary>
    Private Sub ProcessFieldEvent(ByVal intEventType As Short, ByVal intField As Short, ByVal intIndex As Short, ByVal intKey As Short) Handles frmEff.LoadFieldAction
        With frmEff
            Select Case intEventType - ConstantLookup.GetInt(25)
                Case 0
                    Select Case intField
                        Case ConstantLookup.GetInt(35)
                            ' Diameters and weights commit only after a key marked an edit and
                            ' only when Val of the text differs; Val reads the leading number, so
                            ' non-numeric text commits 0.
                            If isKeyEdit Then
                                If mEffParam.DropDiaMic(intIndex) <> Val(.txtDropDiameter(intIndex).Text) Then
                                    mEffParam.DropDiaMic(intIndex) = Val(.txtDropDiameter(intIndex).Text)
                                    isDataChanged = True
                                    RaiseEvent RefreshEfficiency()
                                End If
                            End If
                        Case ConstantLookup.GetInt(20)
                            If isKeyEdit Then
                                If mEffParam.InletCumWt(intIndex) <> Val(.txtCumWeight(intIndex).Text) Then
                                    mEffParam.InletCumWt(intIndex) = Val(.txtCumWeight(intIndex).Text)
                                    isDataChanged = True
                                    RaiseEvent RefreshEfficiency()
                                End If
                            End If
                        Case ConstantLookup.GetInt(20) + 1
                            ' MaxX and MinY edits set change flags so RefreshEffForm keeps the
                            ' user's values.
                            dblMaxX = Val(.txtMaxX.Text)
                            isMaxXChg = True
                        Case ConstantLookup.GetInt(20) + 2
                            dblMinY = Val(.txtMinY.Text)
                            isMinYChg = True
                        Case ConstantLookup.GetInt(117)
                            intGraphPoints = CShort(Val(.txtGraphPoints.Text))
                        Case ConstantLookup.GetInt(20) + 3
                            ' A changed curve velocity redraws the velocity fields, which may
                            ' change the curve count.
                            If mEffParam.GVeloc(intIndex) <> Val(.txtCurVel(intIndex).Text) Then
                                mEffParam.GVeloc(intIndex) = Val(.txtCurVel(intIndex).Text)
                                isDataChanged = True
                                RefreshCurveVelocities()
                            End If
                        Case ConstantLookup.GetInt(55)
                            ' The title is stored only for the efficiency or combined min/max
                            ' graph outside feed mode.
                            If isFeedMode = False And (.optEfficiency.Checked Or .optCombinedMinMax.Checked) Then
                                If mEffParam.strGraphTitle <> .txtGraphTitle.Text Then
                                    mEffParam.strGraphTitle = .txtGraphTitle.Text
                                    isDataChanged = True
                                End If
                            End If
                    End Select
                Case 1
                    Select Case intField
                        Case ConstantLookup.GetInt(35)
                            mUtil.vbKeyPrs(isKeyHandled, intKey, .txtDropDiameter(intIndex))
                        Case ConstantLookup.GetInt(20)
                            mUtil.vbKeyPrs(isKeyHandled, intKey, .txtCumWeight(intIndex))
                        Case ConstantLookup.GetInt(20) + 1
                            mUtil.vbKeyPrs(isKeyHandled, intKey, .txtMaxX)
                        Case ConstantLookup.GetInt(20) + 2
                            mUtil.vbKeyPrs(isKeyHandled, intKey, .txtMinY)
                        Case ConstantLookup.GetInt(117)
                            mUtil.vbKeyPrs(isKeyHandled, intKey, .txtGraphPoints)
                        Case ConstantLookup.GetInt(20) + 3
                            mUtil.vbKeyPrs(isKeyHandled, intKey, .txtCurVel(intIndex))
                    End Select
                Case 2
                    Select Case intKey
                        ' Keys lookup 10 and 76 always mark an edit; key lookup 165 does so only
                        ' when vbKeyPrs did not consume it on the key press.
                        Case ConstantLookup.GetInt(10), ConstantLookup.GetInt(76)
                            isKeyEdit = True
                        Case ConstantLookup.GetInt(165)
                            If isKeyHandled = False Then isKeyEdit = True
                        Case ConstantLookup.GetInt(35), ConstantLookup.GetInt(72) + 3
                            'Move to the next field
                            Select Case intField
                                Case ConstantLookup.GetInt(35)
                                    ' Forward moves wrap from the last row at lookup 36, or from a
                                    ' row followed by a hidden one, to the first cell of the other
                                    ' column; graph limits cycle MaxX, MinY, points, and the
                                    ' velocity after intCurveCount goes to OK.
                                    If intIndex = ConstantLookup.GetInt(36) Then
                                        .txtCumWeight0.Focus()
                                    ElseIf .txtDropDiameter(intIndex + 1).Visible Then
                                        .txtDropDiameter(intIndex + 1).Focus()
                                    Else
                                        .txtCumWeight0.Focus()
                                    End If
                                Case ConstantLookup.GetInt(20)
                                    If intIndex = ConstantLookup.GetInt(36) Then
                                        .txtDropDiameter0.Focus()
                                    ElseIf .txtCumWeight(intIndex + 1).Visible Then
                                        .txtCumWeight(intIndex + 1).Focus()
                                    Else
                                        .txtDropDiameter0.Focus()
                                    End If
                                Case ConstantLookup.GetInt(20) + 1
                                    .txtMinY.Focus()
                                Case ConstantLookup.GetInt(20) + 2
                                    .txtGraphPoints.Focus()
                                Case ConstantLookup.GetInt(117)
                                    .txtMaxX.Focus()
                                Case ConstantLookup.GetInt(20) + 3
                                    If intIndex = intCurveCount Then
                                        .btnOKGraph.Focus()
                                    Else
                                        .txtCurVel(intIndex + 1).Focus()
                                    End If
                            End Select
                        Case ConstantLookup.GetInt(72) + 1
                            'Move to the previous field
                            Select Case intField
                                ' Backward moves from row 0 jump to the other column's first cell,
                                ' and curve velocity 1 goes back to the OK button.
                                Case ConstantLookup.GetInt(35)
                                    If intIndex = 0 Then
                                        .txtCumWeight0.Focus()
                                    Else
                                        .txtDropDiameter(intIndex - 1).Focus()
                                    End If
                                Case ConstantLookup.GetInt(20)
                                    If intIndex = 0 Then
                                        .txtDropDiameter0.Focus()
                                    Else
                                        .txtCumWeight(intIndex - 1).Focus()
                                    End If
                                Case ConstantLookup.GetInt(117)
                                    .txtMinY.Focus()
                                Case ConstantLookup.GetInt(20) + 1
                                    .txtGraphPoints.Focus()
                                Case ConstantLookup.GetInt(20) + 2
                                    .txtMaxX.Focus()
                                Case ConstantLookup.GetInt(20) + 3
                                    If intIndex = 1 Then
                                        .btnOKGraph.Focus()
                                    Else
                                        .txtCurVel(intIndex - 1).Focus()
                                    End If
                            End Select
                        ' These keys switch between the diameter and weight cell in the same row.
                        Case ConstantLookup.GetInt(72), ConstantLookup.GetInt(72) + 2
                            'Switch between the diameter and weight columns
                            Select Case intField
                                Case ConstantLookup.GetInt(35)
                                    .txtCumWeight(intIndex).Focus()
                                Case ConstantLookup.GetInt(20)
                                    .txtDropDiameter(intIndex).Focus()
                            End Select
                    End Select
            End Select
        End With
    End Sub

    ''' <summary>
    ''' Rebuilds the min, max and design rate controls: everything starts hidden or disabled, feed
    ''' mode stops there, and a button is enabled when any of the five load levels has a positive
    ''' vapor or liquid percentage.
    ''' </summary>
    Private Sub SetRateButtons(ByRef mLoading As KGLoadings.clsLoadings)
        Dim i As Short
        Dim strRate As String
        Dim isRateSet As Boolean
        With frmEff
            .fraMinMax.Visible = False
            .btnMin.Enabled = False
            .btnMax.Enabled = False
            isRateSet = False
            If isFeedMode Then Exit Sub
            For i = 0 To 4
                If mLoading.pctMinLoadVap(i) > ConstantLookup.GetDouble(492) Or mLoading.pctMinLoadLiq(i) > ConstantLookup.GetDouble(492) Then
                    .btnMin.Enabled = True
                    isRateSet = True
                    Exit For
                End If
            Next i
            For i = 0 To 4
                If mLoading.pctMaxLoadVap(i) > ConstantLookup.GetDouble(492) Or mLoading.pctMaxLoadLiq(i) > ConstantLookup.GetDouble(492) Then
                    .btnMax.Enabled = True
                    isRateSet = True
                    Exit For
                End If
            Next i
            ' The rate text reads the percentages at the index i left by the max-rate scan above.
            strRate = StringTable.GetString(23972)
            If isMaxRate Then
                If mLoading.pctMaxLoadVap(i) > ConstantLookup.GetDouble(492) Then
                    strRate = Format(mLoading.pctMaxLoadVap(i), StringTable.GetString(23968))
                End If
                ' Differing liquid and vapor percentages give "vapor" plus a separator plus
                ' "liquid", each formatted; equal ones keep the single vapor format, e.g. 80 and
                ' 80 give one value, 80 and 90 give both.
                If mLoading.pctMaxLoadLiq(i) > ConstantLookup.GetDouble(492) And mLoading.pctMaxLoadLiq(i) <> mLoading.pctMaxLoadVap(i) Then
                    strRate = Format(mLoading.pctMaxLoadVap(i), StringTable.GetString(23964)) & StringTable.GetString(23966) &
                              Format(mLoading.pctMaxLoadLiq(i), StringTable.GetString(23964))
                End If
            End If
            If isMinRate Then
                If mLoading.pctMinLoadVap(i) > ConstantLookup.GetDouble(492) Then
                    strRate = Format(mLoading.pctMinLoadVap(i), StringTable.GetString(23968))
                End If
                If mLoading.pctMinLoadLiq(i) > ConstantLookup.GetDouble(492) And mLoading.pctMinLoadLiq(i) <> mLoading.pctMinLoadVap(i) Then
                    strRate = Format(mLoading.pctMinLoadVap(i), StringTable.GetString(23964)) & StringTable.GetString(23966) &
                              Format(mLoading.pctMinLoadLiq(i), StringTable.GetString(23964))
                End If
            End If
            ' The frame appears when either rate button was enabled; the font flags then mark the
            ' active mode, with design marked when neither min nor max is set.
            If isRateSet Then .fraMinMax.Visible = True
            mUtil.SetButtonFont(.btnDes, isMinRate = False And isMaxRate = False)
            mUtil.SetButtonFont(.btnMin, isMinRate)
            mUtil.SetButtonFont(.btnMax, isMaxRate)
        End With
    End Sub

End Class
End Namespace
