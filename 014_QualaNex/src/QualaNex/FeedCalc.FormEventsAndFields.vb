Option Strict Off
Option Explicit On

Namespace QualaNex
Partial Public Class FeedCalc

    ''' <summary>
    ''' Runs the feed inlet sheet for one case. InitializeFeedCalc builds the form and fills fresh
    ''' Quote and GlobalInfo objects from its arguments; then SetRateCase and DisplayColumn fill the
    ''' zone columns. The rate case lives in blnMinLoad and blnMaxLoad. These two flags are shared
    ''' by redisplay, printing and the Evenflow request. Form events reach the owner through
    ''' ExitFeed and ActivateEvenflowForm, and isDirty tells the owner whether anything changed.
    ''' Each column control is found by a name prefix plus the column number. The arrow keys move
    ''' through entry fields in the fixed cycle intFieldOrder. Every handler uses frmFeedForm, so
    ''' InitializeFeedCalc has to run first.
    ''' </summary>
    Private UtFunc As New AlleRio.UtType
    ''' <summary>
    ''' Keeps the zone picked in ExportKGDS, so it outlasts that handler while the sheet-name form
    ''' is open.
    ''' </summary>
    Private intExportZone As Short

#Region " Opening the sheet "
    ''' <summary>
    ''' Opens the feed inlet sheet for a case: makes the form, converter and tray functions, takes
    ''' copies of the case and session settings, makes the zone data if none was handed in, and
    ''' shows the five zone columns at the design rate.
    ''' </summary>
    Public Sub InitializeFeedCalc(ByVal pQuote As AlleRio.Quote, ByVal pGlobalInfo As AlleRio.GlobalInfo, ByVal strDate As String)
        objUConv = New VelteRio.UConv
        objTrayFunc = New AlleRio.TrayFunc
        ' Fresh objects are filled through UtFunc rather than holding pQuote and pGlobalInfo
        ' themselves.
        objQuote = New AlleRio.Quote
        UtFunc.CopyQuoteInfo(pQuote, objQuote)
        objGlobalInfo = New AlleRio.GlobalInfo
        UtFunc.CopyGlobalInfo(pGlobalInfo, objGlobalInfo)
        ' Zone data set by the caller before this call is kept; a new clsFeedPar is made only when
        ' there is none.
        If Me.FeedPar Is Nothing Then Me.FeedPar = New clsFeedPar
        ' A new form is made on each call. The two header lines below show exactly one of the
        ' frame or the panel, depending on PLM mode.
        frmFeedForm = New PelleTor.frmFeed
        With frmFeedForm
            .fraHeader.Visible = Not objGlobalInfo.isPLMMode
            .pnlHeader.Visible = objGlobalInfo.isPLMMode
            .txtQuote.Text = objQuote.strQuoteNumber
            .txtRevision.Text = objQuote.strRevision
            .txtCustomer.Text = objQuote.Customer
            .txtDate.Text = strDate
            .txtUserID.Text = objQuote.strCaseUserInitials
            .txtCase.Text = objQuote.CaseName
            .txtTower.Text = objQuote.TwrName
            .lblCustomerP.Text = objQuote.Customer
            .lblVesselName.Text = objQuote.TwrName
            .lblCaseNameP.Text = objQuote.CaseName
        End With
        ' Cleared before the first display, so the sheet opens as unchanged; ExitFeed later
        ' reports this flag.
        isDirty = False
        ' The form must already exist here, because SetRateCase sets its button fonts and redraws
        ' its columns.
        Call SetRateCase(FeedSheetCodes.OPT_Design)
        ' Marks column 0 as the current one, the same call a SetCursor event for zone 0 makes.
        Call SetColumnFont(0)
        ' Show is modeless and returns at once; from here the sheet is driven only by the handlers
        ' below.
        frmFeedForm.Show()
    End Sub

#End Region

#Region " Form events "
    ''' <summary> Des, Min and Max pick the rate case and redisplay every column. </summary>
    Private Sub frmFeedForm_OptChange(ByVal intCode As Short, ByVal intNewValue As Short) Handles frmFeedForm.OptChange
        Call SetRateCase(intCode)
    End Sub

    Private Sub SetRateCase(ByVal intCode As Short)
        ' For example, code 122 gives blnMinLoad True and blnMaxLoad False. Any code other than
        ' 122 or 121, 123 included, leaves both False, which is the design case.
        blnMinLoad = (intCode = FeedSheetCodes.OPT_Min)
        blnMaxLoad = (intCode = FeedSheetCodes.OPT_Max)
        With frmFeedForm
            ' Exactly one of the three buttons gets the marked font: Des when neither flag is set.
            UtFunc.SetButtonFont(.btnDes, Not (blnMinLoad Or blnMaxLoad))
            UtFunc.SetButtonFont(.btnMin, blnMinLoad)
            UtFunc.SetButtonFont(.btnMax, blnMaxLoad)
        End With
        ' Every column is redrawn, because each displayed value may depend on the rate case.
        For intCol As Short = 0 To clsFeedPar.ConstNTraySize - 1
            Call DisplayColumn(intCol)
        Next
    End Sub

    Private Sub frmFeedForm_SetCursor(ByVal intZone As Short) Handles frmFeedForm.SetCursor
        Call SetColumnFont(intZone)
    End Sub

    ''' <summary>
    ''' Closes the sheet once: the form is let go before it closes, so its own closing event
    ''' does not come back here. The owner learns whether anything changed.
    ''' </summary>
    Private Sub frmFeedForm_ExitFeedCalc() Handles frmFeedForm.ExitFeedCalc
        Dim frm As PelleTor.frmFeed = frmFeedForm
        ' A repeated call finds Nothing and returns, so ExitFeed is raised at most once for each
        ' opened form.
        If frm Is Nothing Then Exit Sub
        frmFeedForm = Nothing
        frm.Close()
        ' Raised after the form has closed, carrying whether any edit was made.
        RaiseEvent ExitFeed(isDirty)
    End Sub

    ''' <summary>
    ''' The owner's screen is gone: the sheet closes with it, let go first so that nothing is sent
    ''' back.
    ''' </summary>
    Public Sub CloseFeed()
        Dim frm As PelleTor.frmFeed = frmFeedForm
        ' No ExitFeed is raised on this path. A second call finds Nothing and leaves the form
        ' alone.
        frmFeedForm = Nothing
        If frm IsNot Nothing Then frm.Close()
    End Sub

    ''' <summary>
    ''' Asks the owner for the Evenflow inlet vane device of the zone's vessel, inlet nozzle and
    ''' feed momentum.
    ''' </summary>
    Private Sub frmFeedForm_ActivateEvenflow(ByVal intZone As Short) Handles frmFeedForm.ActivateEvenflow
        ' The momentum is worked out for the current rate case flags; the vessel and nozzle
        ' diameters are the zone's values in metres.
        RaiseEvent ActivateEvenflowForm(intZone, Me.FeedPar.TwrDiaM(intZone), Me.FeedPar.InletNozzleDiaM(intZone), Me.FeedPar.FeedMomentumKgMS2(intZone, blnMinLoad, blnMaxLoad))
    End Sub

    ''' <summary> Opens the vessel-design panel for the zone. </summary>
    Private Sub frmFeedForm_ActivateDPVDesign(ByVal intZone As Short) Handles frmFeedForm.ActivateDPVDesign
        Call SetColumnFont(intZone)
        frmFeedForm.fraVesselDesign.Visible = True
        ' BringToFront lifts the panel above any controls it overlaps on the form.
        frmFeedForm.fraVesselDesign.BringToFront()
    End Sub

    ''' <summary> Asks which open KGDS sheet the zone goes to. </summary>
    Private Sub frmFeedForm_ExportKGDS(ByVal intZone As Short) Handles frmFeedForm.ExportKGDS
        intExportZone = intZone
        ' A new picker form is made for each export request.
        frmLoadDeleForm = New AlleRio.frmLoadDele
        frmLoadDeleForm.GetKGDSSheetNames()
    End Sub

    Private Sub frmLoadDeleForm_ReturnFromLoadDele(ByVal strFrom As String, ByVal strTo As String) Handles frmLoadDeleForm.ReturnFromLoadDele
        ' The picker is closed as soon as it returns its two names.
        frmLoadDeleForm.Close()
    End Sub

    ''' <summary>
    ''' Prints, or previews, the sheet: one line per printed field with the text of every shown
    ''' column at the current rate case.
    ''' </summary>
    Private Sub frmFeedForm_PrintFeedReport(ByVal isPreview As Boolean) Handles frmFeedForm.PrintFeedReport
        Dim strLines As New System.Collections.Generic.List(Of String)
        Dim strValue As String = ""
        ' One line per printed field code, from 1 to 31 in order.
        For intTitle As Short = FeedSheetCodes.PR_strST To FeedSheetCodes.PR_MaxEntrainment
            Dim strLine As String = ""
            For intCol As Short = 0 To clsFeedPar.ConstNTraySize - 1
                ' Columns where FeedPar(intCol) is 0 are left out of every line, so the cells in
                ' each line keep the same column order.
                If Me.FeedPar(intCol) <> 0 Then
                    GetFieldText(intTitle, intCol, strValue, blnMinLoad, blnMaxLoad)
                    ' Each cell ends with a tab; with two columns shown, a line reads value, tab,
                    ' value, tab.
                    strLine = strLine & strValue & vbTab
                End If
            Next
            strLines.Add(strLine)
        Next
        Dim objDoc As New System.Drawing.Printing.PrintDocument
        ' All lines go on this one page. e.HasMorePages stays False, so the print job ends after
        ' it.
        AddHandler objDoc.PrintPage, Sub(sender As Object, e As System.Drawing.Printing.PrintPageEventArgs)
                                         Dim objFont As New Font("Arial", 9)
                                         For i As Integer = 0 To strLines.Count - 1
                                             e.Graphics.DrawString(strLines(i), objFont, Brushes.Black, e.MarginBounds.Left, e.MarginBounds.Top + i * objFont.GetHeight(e.Graphics))
                                         Next
                                     End Sub
        ' Preview opens a modal dialog that renders the same document; otherwise the document goes
        ' straight to the printer.
        If isPreview Then
            Dim dlg As New PrintPreviewDialog
            dlg.Document = objDoc
            dlg.ShowDialog()
        Else
            objDoc.Print()
        End If
    End Sub
#End Region

#Region " Column fields "
    Private Function FieldOf(ByVal strSet As String, ByVal intCol As Short) As Control
        ' The search covers nested containers. For example, ("txtZone", 2) finds the control named
        ' "txtZone2". With no match the array is empty, and (0) throws IndexOutOfRangeException.
        Return frmFeedForm.Controls.Find(strSet & intCol, True)(0)
    End Function

    ''' <summary>
    ''' The accessors below map a column number, 0 to ConstNTraySize - 1, to its control. With
    ''' Option Strict Off, a control of the wrong kind fails the cast only at run time.
    ''' </summary>
    Private ReadOnly Property ZoneName(ByVal intCol As Short) As TextBox
        Get
            Return FieldOf("txtZone", intCol)
        End Get
    End Property
    Private ReadOnly Property Description(ByVal intCol As Short) As TextBox
        Get
            Return FieldOf("txtDescription", intCol)
        End Get
    End Property
    Private ReadOnly Property TwrDia(ByVal intCol As Short) As TextBox
        Get
            Return FieldOf("txtDiameter", intCol)
        End Get
    End Property
    Private ReadOnly Property TwrArea(ByVal intCol As Short) As TextBox
        Get
            Return FieldOf("txtArea", intCol)
        End Get
    End Property
    Private ReadOnly Property CFactor(ByVal intCol As Short) As TextBox
        Get
            Return FieldOf("txtK", intCol)
        End Get
    End Property
    Private ReadOnly Property InletNozzleDia(ByVal intCol As Short) As TextBox
        Get
            Return FieldOf("txtNozzleID", intCol)
        End Get
    End Property
    Private ReadOnly Property OutletNozzleDia(ByVal intCol As Short) As TextBox
        Get
            Return FieldOf("txtOutPipeID", intCol)
        End Get
    End Property
    Private ReadOnly Property InletDevice(ByVal intCol As Short) As TextBox
        Get
            Return FieldOf("txtDevice", intCol)
        End Get
    End Property
    Private ReadOnly Property EntrainmentFraction(ByVal intCol As Short) As TextBox
        Get
            Return FieldOf("txtEntFraction", intCol)
        End Get
    End Property
    ''' <summary> The sheet has one entrainment-load field; both accessors name it. </summary>
    Private ReadOnly Property MiniEntrainment(ByVal intCol As Short) As TextBox
        Get
            Return FieldOf("txtVEntr", intCol)
        End Get
    End Property
    Private ReadOnly Property MaxiEntrainment(ByVal intCol As Short) As TextBox
        Get
            Return FieldOf("txtVEntr", intCol)
        End Get
    End Property
    Private ReadOnly Property AvgFeedDensity(ByVal intCol As Short) As TextBox
        Get
            Return FieldOf("txtFeedDens", intCol)
        End Get
    End Property
    Private ReadOnly Property MaxDropletSizeMicron(ByVal intCol As Short) As TextBox
        Get
            Return FieldOf("txtMaxSize", intCol)
        End Get
    End Property
    Private ReadOnly Property FeedMomentum(ByVal intCol As Short) As TextBox
        Get
            Return FieldOf("txtMomentum", intCol)
        End Get
    End Property
    ''' <summary>
    ''' The area, velocity and pressure-drop fields of each nozzle are found the same way as its
    ''' diameter field.
    ''' </summary>
    Private ReadOnly Property InletNozzleArea(ByVal intCol As Short) As TextBox
        Get
            Return FieldOf("txtPipeArea", intCol)
        End Get
    End Property
    Private ReadOnly Property InletNozzleVelocity(ByVal intCol As Short) As TextBox
        Get
            Return FieldOf("txtPipeVeloc", intCol)
        End Get
    End Property
    Private ReadOnly Property InletNozzleDP(ByVal intCol As Short) As TextBox
        Get
            Return FieldOf("txtInletDP", intCol)
        End Get
    End Property
    Private ReadOnly Property OutletNozzleArea(ByVal intCol As Short) As TextBox
        Get
            Return FieldOf("txtOutPipeArea", intCol)
        End Get
    End Property
    Private ReadOnly Property OutletNozzleVelocity(ByVal intCol As Short) As TextBox
        Get
            Return FieldOf("txtOutPipeVeloc", intCol)
        End Get
    End Property
    Private ReadOnly Property OutletNozzleDP(ByVal intCol As Short) As TextBox
        Get
            Return FieldOf("txtOutletDP", intCol)
        End Get
    End Property
    Private ReadOnly Property VapOutletMomentum(ByVal intCol As Short) As Label
        Get
            ' The momentum results are labels rather than text boxes, so they are shown but cannot
            ' be typed into.
            Return FieldOf("lblVapOutMomentum", intCol)
        End Get
    End Property
    Private ReadOnly Property LiqOutletMomentum(ByVal intCol As Short) As Label
        Get
            Return FieldOf("lblLiqOutMomentum", intCol)
        End Get
    End Property
    ''' <summary> The nozzle-style label shows the pipe style; clicking it turns the pipe (FieldEvent). </summary>
    Private ReadOnly Property PipeStyle(ByVal intCol As Short) As Label
        Get
            Return FieldOf("lblNozzleStyle", intCol)
        End Get
    End Property
    Private ReadOnly Property VapFroude(ByVal intCol As Short) As TextBox
        Get
            Return FieldOf("txtFroudVap", intCol)
        End Get
    End Property
    Private ReadOnly Property LiqFroude(ByVal intCol As Short) As TextBox
        Get
            Return FieldOf("txtFroudLiq", intCol)
        End Get
    End Property
    Private ReadOnly Property FlowType(ByVal intCol As Short) As TextBox
        Get
            Return FieldOf("txtFlowType", intCol)
        End Get
    End Property
    ''' <summary> The graph button shows the feed's drop distribution (the load dispersion). </summary>
    Private ReadOnly Property btnLoadDispersion(ByVal intCol As Short) As Button
        Get
            Return FieldOf("btnGraph", intCol)
        End Get
    End Property
    ''' <summary> The Evenflow button, which needs the zone's vessel and nozzle diameters. </summary>
    Private ReadOnly Property GetFeedLoad(ByVal intCol As Short) As Button
        Get
            Return FieldOf("btnYEV", intCol)
        End Get
    End Property
#End Region

#Region " Field order for the arrow keys "
    ''' <summary>
    ''' The position in this array, not the code's value, sets the arrow-key order. The codes run 0,
    ''' 12, 2, 7, 123, 85.
    ''' </summary>
    Private ReadOnly intFieldOrder() As Short = {FeedSheetCodes.FEEDTOF_NewZoneName, FeedSheetCodes.FEEDTOF_NewDescription, FeedSheetCodes.FEEDTOF_TwrDia, FeedSheetCodes.FEEDTOF_NewTwrArea, FeedSheetCodes.FEEDTOF_NewInletNozzle, FeedSheetCodes.FEEDTOF_NewOutletNozzle}

    ''' <summary> The entry field of a field code in a column. </summary>
    Private Function GetFldPtr(ByVal intFld As Short, ByVal intCol As Short) As TextBox
        ' Any code not listed, FEEDTOF_NewZoneName included, falls to the zone-name field.
        Select Case intFld
            Case FeedSheetCodes.FEEDTOF_NewDescription
                Return Description(intCol)
            Case FeedSheetCodes.FEEDTOF_TwrDia
                Return TwrDia(intCol)
            Case FeedSheetCodes.FEEDTOF_NewTwrArea
                Return TwrArea(intCol)
            Case FeedSheetCodes.FEEDTOF_NewInletNozzle
                Return InletNozzleDia(intCol)
            Case FeedSheetCodes.FEEDTOF_NewOutletNozzle
                Return OutletNozzleDia(intCol)
            Case Else
                Return ZoneName(intCol)
        End Select
    End Function

    ''' <summary> The entry field below (GetPrPtr) or above (GetPtrN), going round. </summary>
    Private Function GetPrPtr(ByVal intFld As Short, ByVal intCol As Short) As TextBox
        Dim i As Integer = Array.IndexOf(intFieldOrder, intFld)
        ' For example, TwrDia sits at position 2, so the next position is 3, TwrArea. The outlet
        ' nozzle at 5 wraps round through 6 Mod 6 = 0 to the zone name. An unknown code gives -1
        ' from IndexOf and so also lands on 0.
        Return GetFldPtr(intFieldOrder((i + 1) Mod intFieldOrder.Length), intCol)
    End Function

    Private Function GetPtrN(ByVal intFld As Short, ByVal intCol As Short) As TextBox
        Dim i As Integer = Array.IndexOf(intFieldOrder, intFld)
        ' Adding the length keeps the dividend non-negative, which matters because VB's Mod keeps
        ' the sign of the dividend. The zone name at 0 gives (0 + 6 - 1) Mod 6 = 5, the outlet
        ' nozzle. An unknown code gives 4, the inlet nozzle.
        Return GetFldPtr(intFieldOrder((i + intFieldOrder.Length - 1) Mod intFieldOrder.Length), intCol)
    End Function
#End Region

End Class

''' <summary>
''' Codes of the feed sheet. The key action (1), the lost-focus action (5), the click action (107),
''' the rate-case options (123 design, 122 min, 121 max) and the field codes are the codes frmFeed
''' raises; the rest only need to differ from one another.
''' </summary>
Public NotInheritable Class FeedSheetCodes
    ''' <summary>
    ''' Event kinds passed with field events; key press (2) only has to differ from the others.
    ''' </summary>
    Public Const M_KeyDown As Short = 1
    Public Const M_KeyPress As Short = 2
    Public Const M_LostFocus As Short = 5
    Public Const M_Click As Short = 107
    ''' <summary>
    ''' The rate-case options share no value with each other, and SetRateCase tells them apart by
    ''' equality only.
    ''' </summary>
    Public Const OPT_Design As Short = 123
    Public Const OPT_Min As Short = 122
    Public Const OPT_Max As Short = 121

    ''' <summary>
    ''' These values equal the Windows virtual-key codes, for example Enter 13 and the arrows 37 to
    ''' 40.
    ''' </summary>
    Public Const KEY_Escape As Short = 27
    Public Const KEY_Delete As Short = 46
    Public Const KEY_Enter As Short = 13
    Public Const KEY_LeftArrow As Short = 37
    Public Const KEY_UpArrow As Short = 38
    Public Const KEY_RightArrow As Short = 39
    Public Const KEY_DownArrow As Short = 40
    Public Const KEY_F2 As Short = 113

    ''' <summary>
    ''' Field codes of the entry fields cycled by intFieldOrder. Inlet nozzle shares 123 with
    ''' OPT_Design, so a code's meaning depends on the event it arrives with.
    ''' </summary>
    Public Const FEEDTOF_NewZoneName As Short = 0
    Public Const FEEDTOF_NewDescription As Short = 12
    Public Const FEEDTOF_TwrDia As Short = 2
    Public Const FEEDTOF_NewTwrArea As Short = 7
    Public Const FEEDTOF_NewInletNozzle As Short = 123
    Public Const FEEDTOF_NewOutletNozzle As Short = 85

    ''' <summary> Printed fields, in print order from PR_strST to PR_MaxEntrainment. </summary>
    Public Const PR_strST As Short = 1
    ''' <summary>
    ''' The print loop runs over the whole range from PR_strST to PR_MaxEntrainment. A new printed
    ''' field needs a code inside that range, and a code past PR_MaxEntrainment is never printed.
    ''' </summary>
    Public Const PR_Load As Short = 2
    Public Const PR_VapMassRate As Short = 3
    Public Const PR_VapDens As Short = 4
    Public Const PR_VapVolRate As Short = 5
    Public Const PR_VapVisc As Short = 6
    Public Const PR_LiqMassRate As Short = 7
    Public Const PR_LiqDens As Short = 8
    Public Const PR_LiqVolRate As Short = 9
    Public Const PR_STension As Short = 10
    Public Const PR_TemperatureDia As Short = 11
    Public Const PR_TemperatureArea As Short = 12
    Public Const PR_InletNozzleDia As Short = 13
    Public Const PR_InletNozzleArea As Short = 14
    Public Const PR_InletNozzleVelocity As Short = 15
    Public Const PR_InletNozzleDP As Short = 16
    Public Const PR_OutletNozzleDia As Short = 17
    Public Const PR_OutletNozzleArea As Short = 18
    Public Const PR_OutletNozzleVelocity As Short = 19
    Public Const PR_OutletNozzleDP As Short = 20
    Public Const PR_AvgFeedDensity As Short = 21
    Public Const PR_FeedMomentum As Short = 22
    Public Const PR_InletDevice As Short = 23
    Public Const PR_PipeStyle As Short = 24
    Public Const PR_VapFroude As Short = 25
    Public Const PR_LiqFroude As Short = 26
    Public Const PR_FlowType As Short = 27
    Public Const PR_MaxDropletSize As Short = 28
    Public Const PR_EntrainmentFraction As Short = 29
    Public Const PR_MinEntrainment As Short = 30
    Public Const PR_MaxEntrainment As Short = 31

    ''' <summary>
    ''' Captions for the rate cases. The two suffixes start with a space so they can follow a number
    ''' directly.
    ''' </summary>
    Public Const sFEEDLABEL_MinLoad As String = "Min. Load"
    Public Const sFEEDLABEL_MaxLoad As String = "Max. Load"
    Public Const sAreaPCT As String = " % load"
    Public Const sLIQUIDPORTION As String = " % vapour, % liquid "
End Class
End Namespace
