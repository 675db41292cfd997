Option Strict Off
Option Explicit On

''' <summary>
''' Lays out the tray design and tray results screens and their large-font twins, whose designer
''' files declare their controls and menus but hold no layout: every declared control and menu
''' item is made and named after its field, the controls are set out in plain tables of cells and
''' the menus are built from lists of names and captions.
''' </summary>
Friend Module modLayout
    Private Const CELL_W As Integer = 100
    Private Const CELL_H As Integer = 25

#Region "Controls and menus"
    ''' <summary>
    ''' Makes each control and menu item the form declares WithEvents; setting the field joins the
    ''' form's Handles clauses. A control is named after its field and put on the form; a name
    ''' ending in a number gets that number as its Tag (the row or field its handlers send), and a
    ''' button or check box is captioned with its name.
    ''' </summary>
    Friend Sub CreateControls(ByVal frm As Form)
        Dim obj As Object
        Dim ctl As Control
        Dim strSet As String
        For Each p As System.Reflection.PropertyInfo In frm.GetType.GetProperties(System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.NonPublic Or System.Reflection.BindingFlags.DeclaredOnly)
            If p.CanWrite AndAlso p.GetIndexParameters.Length = 0 AndAlso (GetType(Control).IsAssignableFrom(p.PropertyType) Or p.PropertyType Is GetType(MenuItem)) Then
                obj = Activator.CreateInstance(p.PropertyType)
                If TypeOf obj Is Control Then
                    ctl = obj
                    ctl.Name = p.Name
                    strSet = p.Name.TrimEnd("0123456789".ToCharArray)
                    If strSet.Length < p.Name.Length Then ctl.Tag = p.Name.Substring(strSet.Length)
                    If TypeOf ctl Is ButtonBase Then ctl.Text = p.Name.Substring(3)
                    frm.Controls.Add(ctl)
                End If
                p.SetValue(frm, obj, Nothing)
            End If
        Next
    End Sub

    ''' <summary>
    ''' The control named strName anywhere on the form, or Nothing where the form has none.
    ''' </summary>
    Friend Function FindControl(ByVal frm As Control, ByVal strName As String) As Control
        Dim ctlFound() As Control = frm.Controls.Find(strName, True)
        If ctlFound.Length = 0 Then Return Nothing
        Return ctlFound(0)
    End Function

    ''' <summary>
    ''' Adds to mnuParent the menu items listed in strItems as name=caption, separated by "|"
    ''' (the caption "-" makes a separator); strParent names a declared item to add them to
    ''' instead of mnuParent.
    ''' </summary>
    Friend Sub AddMenu(ByVal frm As Form, ByVal mnuParent As Menu, ByVal strParent As String, ByVal strItems As String)
        Dim strPart() As String
        Dim mnu As MenuItem
        If strParent <> "" Then mnuParent = MenuOf(frm, strParent)
        For Each strItem As String In strItems.Split("|"c)
            strPart = strItem.Split("="c)
            mnu = MenuOf(frm, strPart(0))
            mnu.Text = strPart(1)
            mnuParent.MenuItems.Add(mnu)
        Next
    End Sub

    Private Function MenuOf(ByVal frm As Form, ByVal strName As String) As MenuItem
        Return frm.GetType.GetProperty(strName, System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.NonPublic).GetValue(frm, Nothing)
    End Function

    ''' <summary>
    ''' Sets controls out as a table in ctlParent from (intLeft, intTop): each entry of strLines is
    ''' one line of cells, its names separated by spaces, and "-" or a name the form lacks leaves
    ''' its cell empty. Each control named moves into ctlParent; a frame or panel keeps its size and
    ''' makes its line as high as itself, and ctlParent (unless the form) grows to hold its
    ''' controls. Returns the top of the next line.
    ''' </summary>
    Friend Function Table(ByVal frm As Form, ByVal ctlParent As Control, ByVal intLeft As Integer, ByVal intTop As Integer, ByVal ParamArray strLines() As String) As Integer
        Dim ctl As Control
        Dim strNames() As String
        Dim intHeight As Integer
        For Each strLine As String In strLines
            strNames = strLine.Split(" "c)
            intHeight = CELL_H
            For k As Integer = 0 To UBound(strNames)
                ctl = FindControl(frm, strNames(k))
                If Not ctl Is Nothing Then
                    ctlParent.Controls.Add(ctl)
                    ctl.Location = New Point(intLeft + k * CELL_W, intTop)
                    If TypeOf ctl Is GroupBox Or TypeOf ctl Is Panel Then
                        intHeight = Math.Max(intHeight, ctl.Height + 4)
                    Else
                        ctl.Size = New Size(CELL_W - 4, CELL_H - 2)
                    End If
                End If
            Next
            intTop += intHeight
        Next
        If Not TypeOf ctlParent Is Form Then
            ctlParent.Size = New Size(0, 0)
            For Each ctl In ctlParent.Controls
                ctlParent.Size = New Size(Math.Max(ctlParent.Width, ctl.Right + 4), Math.Max(ctlParent.Height, ctl.Bottom + 4))
            Next
        End If
        Return intTop
    End Function

    ''' <summary>
    ''' The names of a numbered set from intFirst to intLast, separated by spaces.
    ''' </summary>
    Friend Function SetOf(ByVal strSet As String, ByVal intFirst As Short, ByVal intLast As Short) As String
        Dim strNames As String = strSet & intFirst
        For i As Short = intFirst + 1 To intLast
            strNames = strNames & " " & strSet & i
        Next
        Return strNames
    End Function
#End Region

#Region "The tray screens"
    ''' <summary>
    ''' The warning frame: its title and close box, then one warning a line, six cells wide, so
    ''' that a warning can be read whole.
    ''' </summary>
    Private Sub LayOutWarnings(ByVal frm As Form)
        Dim fra As Control = FindControl(frm, "fraWarn")
        Dim intTop As Integer = Table(frm, fra, 4, 16, "txtTitleBar cmdWClose")
        For i As Integer = 0 To 7
            fra.Controls.Add(FindControl(frm, "lblWarning" & i))
            FindControl(frm, "lblWarning" & i).SetBounds(4, intTop + i * CELL_H, 6 * CELL_W - 4, CELL_H - 2)
        Next
        fra.Size = New Size(6 * CELL_W + 4, intTop + 8 * CELL_H + 4)
    End Sub

    ''' <summary>
    ''' The File, Units, Window and Help menus the tray screens share. strExtra names the six
    ''' extra items each form declares: a separator, the help items 162, 242 and 241, a spare one
    ''' and the Meshpad window; strWindow is the other tray screen's Window item, and strPrint the
    ''' File menu's preview and print items.
    ''' </summary>
    Private Sub TrayMenus(ByVal frm As Form, ByVal mnuMain As MainMenu, ByVal strExtra As String, ByVal strWindow As String, ByVal strPreview As String, ByVal strPrint As String)
        Dim strE() As String = strExtra.Split(" "c)
        AddMenu(frm, mnuMain, "", "mnuFileMain=&File|mnuUnitsMain=&Units|mnuWindow=&Window")
        AddMenu(frm, mnuMain, "mnuFileMain", "mnuNewCase=&New Case|mnuOpenCase=&Open Case|_mnuFile_2=-|mnuSave=&Save|mnuSaveCaseAs=Save Case &As...|_mnuFile_4=-|" & _
            strPreview & "=Print Pre&view|" & strPrint & "=&Print|_mnuFile_7=-|mnuSelectPrinter=Select P&rinter...|_mnuFile_11=-|" & _
            "mnuSavedFile1=1|mnuSavedFile2=2|mnuSavedFile3=3|mnuSavedFile4=4|_mnuFile_16=-|mnuExit=E&xit")
        AddMenu(frm, mnuMain, strPreview, "mnuPreviewTrayDesign=Tray &Design|mnuPreviewTrayResults=Tray &Results")
        AddMenu(frm, mnuMain, strPrint, "mnuPrintTrayDesign=Tray &Design|mnuPrintTrayResults=Tray &Results")
        AddMenu(frm, mnuMain, "mnuUnitsMain", "mnuUnitsEnglish=&English|mnuUnitsMetric=&Metric|mnuUnitsDefault=&Default|_mnuUnits_4=-|mnuUnitsCustom=&Custom")
        AddMenu(frm, mnuMain, "mnuWindow", "mnuWindowMain=&Main|_mnuWindow_2=-|mnuWindowLoadings=&Loadings|_mnuWindow_4=-|mnuWindowPacking=&Packing|" & _
            strE(5) & "=M&eshpad|_mnuWindow_6=-|" & strWindow)
    End Sub

    Private Sub HelpMenu(ByVal frm As Form, ByVal mnuMain As MainMenu, ByVal strExtra As String)
        Dim strE() As String = strExtra.Split(" "c)
        AddMenu(frm, mnuMain, "", "mnuHelpMain=&Help")
        AddMenu(frm, mnuMain, "mnuHelpMain", "mnuHelpContents=&Contents|_mnuHelp_2=-|" & strE(3) & "=&Web Site|mnuHelpOffices=&Offices|mnuHelpAssistance=&Assistance|" & _
            strE(2) & "=Mass &Transfer School|_mnuHelp_5=-|mnuHelpAbout=&About|" & strE(0) & "=-|" & strE(1) & "=&License Agreement")
    End Sub

    ''' <summary>
    ''' Tray design screen: the header frame on top; below it on the left one line per tray field
    ''' (label, field, units), then the loads, the tray and valve types and the buttons; on the
    ''' right the downcomer frame with one line per downcomer field: its label, the side, center
    ''' and off-center fields (the second off-center column holds each field's partner, see
    ''' TraySupport.OffcIndex2) and its units, each label on the line of its fields. The warning
    ''' frame and the net rise list start hidden; the passes list holds 1 to 4 passes and the
    ''' valve list one entry for each valve picture button. The design message box spans the
    ''' width of the buttons above it.
    ''' </summary>
    Friend Sub LayOutTrayDesign(ByVal frm As Form, ByVal mnuMain As MainMenu, ByVal strExtra As String)
        Dim strTray(11), strSide(25), strCenter(25), strOffc(25), strDcm(25) As String
        Dim intPartner As Short
        Dim intTop As Integer
        Dim mTray As New TraySupport
        LayOutWarnings(frm)
        Table(frm, FindControl(frm, "fraHeader"), 4, 16, "_lblHeader_0 txtHeader0 _lblHeader_1 txtHeader1 _lblHeader_2 txtHeader2", _
            "_lblHeader_3 txtHeader3 _lblHeader_4 txtHeader4 _lblHeader_5 lblDate")
        strSide(0) = "lblSide"
        strCenter(0) = "lblCenter"
        strOffc(0) = "LabelOffc cmdOCPos"
        For k As Short = 0 To 24
            intPartner = mTray.OffcIndex2(k)
            strSide(k + 1) = "txtDcmSide" & k
            strCenter(k + 1) = "txtDcmCenter" & k
            strOffc(k + 1) = "txtDcmOffcenter" & k & IIf(intPartner > 0, " txtDcmOffcenter" & intPartner, "")
            strDcm(k) = "lblDcm" & k & " - - - - lblDcmUnits" & k
        Next
        strDcm(25) = "lblWeirs lblInletWeirs lblCPanel lbl2pass lbl3Pass lbl4Pass"
        Table(frm, FindControl(frm, "fraSide"), 0, 0, strSide)
        Table(frm, FindControl(frm, "fraCntr"), 0, 0, strCenter)
        Table(frm, FindControl(frm, "fraOffCntr"), 0, 0, strOffc)
        Table(frm, FindControl(frm, "fraDcDt"), 4, 16, "lblDowncomers fraSide fraCntr fraOffCntr - lblDcmAreas")
        Table(frm, FindControl(frm, "fraDcDt"), 4, 16 + CELL_H, strDcm)
        For k As Short = 0 To 10
            strTray(k) = "lblTray" & k & " txtTray" & k & IIf(k = 8, "", " lblTrayUnits" & k)
        Next
        strTray(11) = "lblHoleDia txtTray11 lblTrayUnits8"
        intTop = Table(frm, frm, 4, 4, "fraHeader")
        Table(frm, frm, 4, intTop, "fraWarn")
        Table(frm, frm, 4 + 4 * CELL_W, intTop, "fraDcDt")
        intTop = Table(frm, frm, 4, intTop, strTray)
        Table(frm, frm, 4, intTop, "lblTraySpacing lblActiveArea lblValveInfo lblPanels", "lblTrayNo " & SetOf("lblTrayNum", 0, 4), "- " & SetOf("lblLoad", 0, 4), _
            "cboTrayType " & SetOf("btnTrayType", 0, 2), "cboPasses lblPunch chkPunch", "cboValveType txtValveType", SetOf("btnValveType", 0, 3), SetOf("btnValveType", 4, 7), _
            "cmdNetRise cboNetRise cmdSketch cmdTrayDet", "cmdResults cmdComment cmdWarning cmdClose", "cmdTestDll Label4 Label5 Label6", "txtMessage")
        For i As Short = 0 To 7
            CType(FindControl(frm, "cboValveType"), ComboBox).Items.Add("Valve " & i)
            If i < 4 Then CType(FindControl(frm, "cboPasses"), ComboBox).Items.Add(CStr(i + 1))
        Next
        FindControl(frm, "fraWarn").Visible = False
        FindControl(frm, "cboNetRise").Visible = False
        FindControl(frm, "txtMessage").Width = 4 * CELL_W - 4
        TrayMenus(frm, mnuMain, strExtra, "mnuWindowTrayResults=Tray &Results", "mnuPrintPreview", "mnuPrint")
        AddMenu(frm, mnuMain, "", "mnuToolsMain=&Tools")
        AddMenu(frm, mnuMain, "mnuToolsMain", "mnuEstimateDiameter=Estimate &Diameter|mnuEstimateDowncomers=Estimate D&owncomers")
        HelpMenu(frm, mnuMain, strExtra)
        frm.Menu = mnuMain
        frm.Text = "Tray Design"
        frm.ClientSize = New Size(1010, 740)
        frm.AutoScroll = True
    End Sub

    ''' <summary>
    ''' Tray results screen: the line names and units on the left and one column panel per zone
    ''' (pnlLoad0 to 4), one line per result: zone name, description, tray number, the results,
    ''' the warning button, then the turndown, unit reference and equation 13 lines 20 to 22,
    ''' which the owner moves to the lblT320, lblT336 and lblT352 marks. The buttons and frames
    ''' follow below; the warning frame starts hidden.
    ''' </summary>
    Friend Sub LayOutTrayResults(ByVal frm As Form, ByVal mnuMain As MainMenu, ByVal strExtra As String)
        Const strROWS As String = "lblColumnID txtZoneName txtDescription txtTrayNumber lblCapacity lblDcmFlood lblDcmBackup lblDcmExitVelocity lblDryDP lblPressureDrop " & _
            "lblPressureDropAbs lblCFactor lblWeirLoad lblCrest lblPctDcmBackup lblHeadLoss lblResidenceTime lblBlowRating lblSystemLimit lblMaxDcmLoading btnWarning " & _
            "lblTurndown lblUnitReference lblEq13Flood"
        Dim strRow() As String = strROWS.Split(" "c)
        Dim strZone(23), strLine(23) As String
        Dim intTop As Integer
        LayOutWarnings(frm)
        strLine(0) = "-"
        For k As Short = 1 To 23
            strLine(k) = "lblLineName" & (k - 1) & IIf(k > 3, " lblUnits" & (k - 4), "")
        Next
        strLine(21) = strLine(21) & " lblT320"
        strLine(22) = strLine(22) & " lblT336"
        strLine(23) = strLine(23) & " lblT352"
        Table(frm, FindControl(frm, "fraLineNames"), 0, 0, strLine)
        For k As Short = 1 To 23
            FindControl(frm, "lblLineName" & (k - 1)).Text = strRow(k).Substring(3)
        Next
        For i As Short = 0 To 4
            For k As Short = 0 To 23
                strZone(k) = strRow(k) & i
            Next
            Table(frm, FindControl(frm, "pnlLoad" & i), 0, 0, strZone)
        Next
        Table(frm, FindControl(frm, "fraMinMax"), 4, 16, "btnDes btnMin btnMax")
        Table(frm, FindControl(frm, "fraMaxFrac"), 0, 0, "lblLineName23 lblUnits20 btnSF btnUF btnTriton")
        intTop = Table(frm, frm, 4, 4, "fraLineNames - - " & SetOf("pnlLoad", 0, 4))
        Table(frm, frm, 4, intTop, "fraWarn")
        Table(frm, frm, 4, intTop, "fraMaxFrac", "fraMinMax", "lblMinMax txtDisclaimer", "cmdRegimes cmdPrintRep cmdPrintRes cmdComment cmdClose", _
            "btnPre btnNext btnExtra0 btnExtra1 btnExtra2 cmdPrintReport cmdPrintResult")
        FindControl(frm, "fraWarn").Visible = False
        FindControl(frm, "lblT320").Visible = False
        FindControl(frm, "lblT336").Visible = False
        FindControl(frm, "lblT352").Visible = False
        TrayMenus(frm, mnuMain, strExtra, "mnuWindowTrayDesign=Tray &Design", "mnuPreviewMain", "mnuPrintMain")
        HelpMenu(frm, mnuMain, strExtra)
        frm.Menu = mnuMain
        frm.Text = "Tray Results"
        frm.ClientSize = New Size(820, 740)
        frm.AutoScroll = True
    End Sub
#End Region

End Module
