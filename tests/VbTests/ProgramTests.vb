Imports System.IO
Imports System.Reflection
Imports OBDEFEN54

''' <summary>
''' The program (013) from its start, as Sub Main runs it: strVersionNumber, then
''' ObdeFenMain.InitializeOBDEFEN. Its folder (DefDir) holds the blank help file and its quotes
''' folder (CurDir) three case files. The dialogs a job opens modally are answered by a timer, as a
''' user would answer them. The settings touched are put back afterwards.
''' </summary>
Public Class ProgramTests
    Implements IDisposable

    ''' <summary>
    ''' All eleven keys are saved and restored, so SavedFile entries a run rewrites come back too.
    ''' Only the first seven get new values, matched by index to strValues.
    ''' </summary>
    Private ReadOnly strKeys() As String = {"UserName", "CompanyName", "Units", "PaperSize", "Fonts", "DefDir", "CurDir", "SavedFile1", "SavedFile2", "SavedFile3", "SavedFile4"}
    ''' <summary>
    ''' Values are stored in strKeys order, with the user-units value appended last; Dispose depends
    ''' on that order.
    ''' </summary>
    Private ReadOnly strSaved As New List(Of String)
    ''' <summary>
    ''' Dispose changes back to this folder, since a run may leave a different working folder
    ''' behind.
    ''' </summary>
    Private ReadOnly strWorkDir As String = CurDir()
    ''' <summary>
    ''' A fresh folder per test instance, named with a hyphen-free GUID, keeps runs from sharing
    ''' case files.
    ''' </summary>
    Private ReadOnly strProgram As String = Path.Combine(Path.GetTempPath(), "obde" & Guid.NewGuid().ToString("N"))
    Private ReadOnly strQuotes As String = Path.Combine(strProgram, "quotes")

    Public Sub New()
        For Each strKey As String In strKeys
            ' GetSetting gives an empty string for a missing key, so an absent key is written back
            ' as empty.
            strSaved.Add(GetSetting("KGHPCV", "Param", strKey))
        Next
        ' The user-units key lives under another application and section, so it is kept apart from
        ' the strKeys loop.
        strSaved.Add(GetSetting("KGHPUsId1", "Pack1", "KGHPUserUnits"))
        Directory.CreateDirectory(strQuotes)
        File.WriteAllText(Path.Combine(strProgram, "EVROVEL-TOWER Software v 5.4.chm"), vbLf)
        ' These pair with strKeys 0 to 6. Units and PaperSize start at "2", so the "1" later read
        ' back shows the dialog's own choice.
        Dim strValues() As String = {"Tester", "Acme", "2", "2", "1", strProgram, strQuotes}
        For i As Integer = 0 To 6
            SaveSetting("KGHPCV", "Param", strKeys(i), strValues(i))
        Next
        ' Dates are "day month year". By last change, b (1 Feb 2025) is newest, then c (21 Jun
        ' 2024), then a (10 May 2024).
        MakeCase("a.kgt", "Acme", "T-2", "Design", "A", "jdoe", "3 4 2023", "10 5 2024")
        MakeCase("b.kgt", "Borealis", "T-1", "Turndown", "B", "asmith", "11 12 2022", "1 2 2025")
        MakeCase("c.kgt", "Cobalt", "T-3", "Revamp", "0", "zed", "20 6 2024", "21 6 2024")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' ToList takes a copy first, because disposing a form removes it from OpenForms during the
        ' loop.
        For Each frm As Form In Application.OpenForms.Cast(Of Form).ToList()
            frm.Dispose()
        Next
        For i As Integer = 0 To strKeys.Length - 1
            SaveSetting("KGHPCV", "Param", strKeys(i), strSaved(i))
        Next
        SaveSetting("KGHPUsId1", "Pack1", "KGHPUserUnits", strSaved.Last())
        ChDir(strWorkDir)
        ' The recursive delete also removes folders and files the tests add, such as "empty" and
        ' feed.csv.
        Directory.Delete(strProgram, True)
    End Sub

    ''' <summary>
    ''' A case file's header as the program writes it: one quoted KEY=value line each.
    ''' </summary>
    Private Sub MakeCase(ByVal strFile As String, ByVal strCustomer As String, ByVal strTower As String, ByVal strCase As String,
                         ByVal strRev As String, ByVal strUser As String, ByVal strCreated As String, ByVal strModified As String)
        ' For example, "11 12 2022" splits into NCDD=11, NCDM=12 and NCDY=2022.
        Dim c() As String = strCreated.Split(" "c), m() As String = strModified.Split(" "c)
        ' Each header line is wrapped in double quotes. One zone with a single WVXX value follows,
        ' then the end markers.
        File.WriteAllLines(Path.Combine(strQuotes, strFile), (From s In {"VERSION=5.4", "NMPX=Q" & strFile, "NMZX=" & strCustomer,
            "NMTX=" & strTower, "NMCX=" & strCase, "NMRX=" & strRev, "NMUX=" & strUser, "NCDD=" & c(0), "NCDM=" & c(1), "NCDY=" & c(2),
            "NDDD=" & m(0), "NDDM=" & m(1), "NDDY=" & m(2), "ZONE=0", "WVXX=1000", "$ENDZONE", "$OUT", "$ENDF"} Select """" & s & """").ToArray())
    End Sub

    ''' <summary>
    ''' The start of Sub Main; the quote list shown. Under the test host the command line is the
    ''' host's own, which the start takes for a case to open: the loadings hub opens it, and its
    ''' File › Open Case hands back to the list.
    ''' </summary>
    Private Shared Function Start() As frmQuotes
        ObdeFenMain.strVersionNumber = "5.4"
        ObdeFenMain.InitializeOBDEFEN(1)
        ' Hub returns Nothing when no loadings screen is visible; in that case the list is already
        ' showing and this step is skipped.
        If Hub() IsNot Nothing Then HubOpenCase()
        ' Earlier starts can leave hidden quote lists open, so the last visible one is taken. Last
        ' throws if none is visible.
        Return Application.OpenForms.OfType(Of frmQuotes).Last(Function(f) f.Visible)
    End Function

    Private Shared Function Hub() As DalroTia.LoadsScreen
        Return Application.OpenForms.OfType(Of DalroTia.LoadsScreen).LastOrDefault(Function(f) f.Visible)
    End Function

    Private Shared Sub HubOpenCase()
        ' The first top-level menu is searched for the item whose text, accelerator ampersand
        ' included, is "&Open Case".
        Hub().Menu.MenuItems(0).MenuItems.Cast(Of MenuItem).First(Function(m) m.Text = "&Open Case").PerformClick()
    End Sub

    ''' <summary>
    ''' Answers each modal dialog (the preferences, a message box, a file dialog) as it comes up.
    ''' </summary>
    Private Shared Function OnDialogs(ByVal actAnswer As Action(Of Form)) As Timer
        ' A Forms timer ticks on the UI thread. The message loop of a modal ShowDialog keeps
        ' pumping, so a tick can answer the dialog that is blocking the caller.
        Dim tmr As New Timer With {.Interval = 100}
        AddHandler tmr.Tick, Sub()
                                 ' A snapshot is taken because answering may close forms while the
                                 ' loop runs.
                                 For Each frm As Form In Application.OpenForms.Cast(Of Form).ToList()
                                     ' Only visible modal forms are answered, so the quote list
                                     ' and the hub are left alone.
                                     If frm.Visible AndAlso frm.Modal Then actAnswer(frm)
                                 Next
                             End Sub
        tmr.Start()
        Return tmr
    End Function

    Private Shared Sub ClickButton(ByVal frm As Form, ByVal strText As String)
        ' Ampersands are stripped so that "&OK" matches "OK". First throws if no such button
        ' exists.
        frm.Controls.OfType(Of Button).First(Function(b) b.Text.Replace("&", "") = strText).PerformClick()
    End Sub

    Private Shared Function Column(ByVal frm As Form, ByVal strColumn As String) As String()
        ' The list holds 27 rows of labels named column prefix plus row, inside the form's first
        ' control. Hidden rows are dropped, so an empty folder gives an empty array.
        Return (From i In Enumerable.Range(0, 27) Let lbl = frm.Controls(0).Controls(strColumn & i) Where lbl.Visible Select lbl.Text).ToArray()
    End Function

    Private Shared Function Selected(ByVal frm As Form) As String
        ' The selected cell is the one label painted in the highlight colour. Single throws if
        ' none or several are.
        Return frm.Controls(0).Controls.OfType(Of Label).Single(Function(l) l.BackColor = Drawing.SystemColors.Highlight).Name
    End Function

    Private Shared Sub Press(ByVal frm As Form, ByVal key As Keys)
        ' ProcessCmdKey is protected and is reached on the runtime type. An empty Message is
        ' passed with the key, the way the form's key handling would see an arrow or Enter.
        frm.GetType().GetMethod("ProcessCmdKey", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(frm, New Object() {New Message(), key})
    End Sub

    <Fact>
    Public Sub FirstStartAsksForThePreferencesUntilANameIsGivenAndTheNextStartSkipsThem()
        Dim intAsked, intRefused As Integer
        ' An empty user name makes the start treat this as a first run and ask for the
        ' preferences.
        SaveSetting("KGHPCV", "Param", "UserName", "")
        Using tmr As Timer = OnDialogs(Sub(frm)
                                           If TypeOf frm Is frmTools Then
                                               intAsked += 1
                                               With CType(frm, frmTools)
                                                   ' The first answer is a lone space, which is refused
                                                   ' with a message box that the other branch
                                                   ' dismisses. The second answer gives a real name, so
                                                   ' the dialog is asked twice and refused once.
                                                   .txtName.Text = IIf(intAsked = 1, " ", "Ada")
                                                   .txtCompany.Text = "Lab"
                                                   .optMetric.Checked = True
                                                   .optA4.Checked = True
                                                   .cmdClose.PerformClick()
                                               End With
                                           Else
                                               intRefused += 1
                                               ClickButton(frm, "OK")
                                           End If
                                       End Sub)
            Start()
            Assert.Equal(2, intAsked)
            Assert.Equal(1, intRefused)
            ' The first five keys are name, company, Units, PaperSize and Fonts. Metric and A4 are
            ' stored as "1", and Fonts stays "1".
            Assert.Equal({"Ada", "Lab", "1", "1", "1"}, strKeys.Take(5).Select(Function(k) GetSetting("KGHPCV", "Param", k)))
            intAsked = 0
            ' With a name now stored, the second start goes straight to the list.
            Dim frm2 As frmQuotes = Start()
            Assert.Equal(0, intAsked)
            Assert.True(frm2.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub QuoteListShowsTheCasesSortsMovesAndChangesFolder()
        Dim frm As frmQuotes = Start()
        Assert.Equal(strQuotes, frm.Frame1.Text)
        ' The default order is newest change first.
        Assert.Equal({"b.kgt", "c.kgt", "a.kgt"}, Column(frm, "lblFile"))
        ' Dates show as d-MMM-yy, so "11 12 2022" appears as 11-Dec-22.
        Assert.Equal({"Borealis", "T-1", "Turndown", "B", "asmith", "11-Dec-22", "1-Feb-25"},
                     {"lblCustomer", "lblTower", "lblCase", "lblRevision", "lblUserID", "lblCreated", "lblModified"}.Select(Function(c) Column(frm, c)(0)))
        ' The first click sorts towers ascending, T-1, T-2, T-3, giving b, a, c; the second click
        ' reverses that.
        frm.btnTower.PerformClick()
        Assert.Equal({"b.kgt", "a.kgt", "c.kgt"}, Column(frm, "lblFile"))
        frm.btnTower.PerformClick()
        Assert.Equal({"c.kgt", "a.kgt", "b.kgt"}, Column(frm, "lblFile"))
        frm.btnFile.PerformClick()
        Assert.Equal({"a.kgt", "b.kgt", "c.kgt"}, Column(frm, "lblFile"))
        Press(frm, Keys.Up)
        ' Up then Left lands on row 0 of the file column. Two Rights then pass the customer column
        ' to reach the tower column, and Down moves to row 1.
        Press(frm, Keys.Left)
        Assert.Equal("lblFile0", Selected(frm))
        Press(frm, Keys.Right)
        Press(frm, Keys.Right)
        Press(frm, Keys.Down)
        Assert.Equal("lblTower1", Selected(frm))

        Dim strEmpty As String = Path.Combine(strProgram, "empty")
        Directory.CreateDirectory(strEmpty)
        ' Switching to an empty folder shows the no-quote frame, clears every row and stores the
        ' folder as CurDir.
        ObdeFenMain.OpenQuotesFolder(strEmpty)
        Assert.True(frm.fraNoQuote.Visible)
        Assert.Empty(Column(frm, "lblFile"))
        Assert.Equal(strEmpty, GetSetting("KGHPCV", "Param", "CurDir"))
    End Sub

    <Fact>
    Public Sub RevisionHeadingSortsByRevisionAndAgainReverses()
        Dim frm As frmQuotes = Start()
        frm.btnRev.PerformClick()
        ' Ascending text order puts the digit "0" before the letters "A" and "B".
        Assert.Equal({"0", "A", "B"}, Column(frm, "lblRevision"))
        frm.btnRev.PerformClick()
        Assert.Equal({"B", "A", "0"}, Column(frm, "lblRevision"))
    End Sub

    <Fact>
    Public Sub DownPastThePageScrollsOneLineAndEnterOpensTheNextCase()
        ' Together with the three base cases this makes 30 files, more than the 27 rows the list
        ' shows.
        For i As Integer = 1 To 27
            MakeCase("n" & i.ToString("00") & ".kgt", "C", "T", "K", "A", "u", "1 1 2020", "1 1 2020")
        Next
        Dim frm As frmQuotes = Start()
        ' Sorted by name: a, b, c, then n01 to n27. Rows 0 to 26 therefore run from a.kgt to
        ' n24.kgt.
        frm.btnFile.PerformClick()
        ' Row 26 is the last row shown. Once it is reached, Down no longer moves the selection.
        Do Until Selected(frm).EndsWith("26")
            Press(frm, Keys.Down)
        Loop
        Press(frm, Keys.Down)
        ' One Down past the page scrolls by one line, so row 0 becomes b.kgt and row 26 becomes
        ' n25.kgt.
        Assert.Equal({"b.kgt", "n25.kgt"}, {Column(frm, "lblFile")(0), Column(frm, "lblFile")(26)})
        Press(frm, Keys.Enter)
        Assert.Contains("[n25.kgt]", Hub().Text)
    End Sub

    <Fact>
    Public Sub OpenedCaseShowsInTheLoadingsHubAndClosingItReturnsToTheList()
        Dim frm As frmQuotes = Start()
        ' Enter and Load open the line selected, a double-click the line clicked.
        Dim actOpen() As Action = {Sub() Press(frm, Keys.Enter), Sub() frm.cmnuLoad.PerformClick(),
                                   Sub() GetType(Control).GetMethod("OnDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(frm.lblFile2, {EventArgs.Empty})}
        ' Enter and Load open the selected row 0, which is b.kgt in the default order; the
        ' double-click on row 2 opens a.kgt.
        Dim strFiles() As String = {"b.kgt", "b.kgt", "a.kgt"}
        For i As Integer = 0 To 2
            actOpen(i)()
            ' Opening a case hides the list, and Open Case in the hub shows it again, so each
            ' round starts from the visible list.
            Assert.False(frm.Visible)
            Assert.Contains("[" & strFiles(i) & "]", Hub().Text)
            HubOpenCase()
            Assert.True(frm.Visible)
        Next
    End Sub

    <Fact>
    Public Sub NewCaseOpensTheHubDeletesACaseOnceConfirmedAndImportsAGenericFile()
        Dim frm As frmQuotes = Start()
        frm.cmdNewQuote.PerformClick()
        Assert.False(frm.Visible)
        ' A new case has no file name yet, so the hub's caption shows empty brackets.
        Assert.Contains("[]", Hub().Text)
        HubOpenCase()
        Assert.True(frm.Visible)

        ' Delete asks for confirmation, which the timer answers with Yes. The selected row 0,
        ' b.kgt, is removed.
        Using tmr As Timer = OnDialogs(Sub(d) ClickButton(d, "Yes"))
            frm.cmnuDelete.PerformClick()
        End Using
        Assert.False(File.Exists(Path.Combine(strQuotes, "b.kgt")))
        Assert.Equal({"c.kgt", "a.kgt"}, Column(frm, "lblFile"))

        frm.mnuImportGenericFile.PerformClick()
        Assert.True(Application.OpenForms.OfType(Of frmGenericFileImport).Single().Visible)
        Dim tblImport As New Data.DataTable
        For Each strCol As String In {"Customer", "TowerName", "CaseName", "Zone", "ZoneBed", "VaporMassRate", "ModifiedDay", "ModifiedMonth", "ModifiedYear"}
            tblImport.Columns.Add(strCol)
        Next
        For i As Integer = 1 To 5
            tblImport.Rows.Add("Delta", "T-9", "Imported", i, "Bed" & i, "1500", "1", "3", "2026")
        Next
        ' The table is passed directly, with one row per zone. Its modified date, 1 Mar 2026, is
        ' newer than every other case, so gen.kgt heads the list.
        ObdeFenMain.ImportGenericFile(tblImport, "gen.kgt")
        Assert.Equal({"gen.kgt", "c.kgt", "a.kgt"}, Column(frm, "lblFile"))
        Assert.Equal({"Delta", "T-9", "Imported"}, {"lblCustomer", "lblTower", "lblCase"}.Select(Function(c) Column(frm, c)(0)))
        frm.cmnuLoad.PerformClick()
        Assert.Contains("[gen.kgt]", Hub().Text)
        ' Zone names come from the ZoneBed column, one for each of the hub's txtZoneName boxes.
        Assert.Equal({"Bed1", "Bed2", "Bed3", "Bed4", "Bed5"}, Enumerable.Range(0, 5).Select(Function(z) Hub().Controls("txtZoneName" & z).Text))
    End Sub

    <Fact>
    Public Sub GenericImportReadsQuotedAndAccentedFieldsOfTheFileChosen()
        Dim frm As frmQuotes = Start()
        frm.mnuImportGenericFile.PerformClick()
        Dim frmImport As frmGenericFileImport = Application.OpenForms.OfType(Of frmGenericFileImport).Single()
        frmImport.btn_ImportSelected.PerformClick()
        Dim strCsv As String = Path.Combine(strProgram, "feed.csv")
        ' The quoted customer holds a comma and the case name an accented letter. Both must come
        ' through as single, intact fields.
        File.WriteAllLines(strCsv, {"Customer,TowerName,CaseName,Zone", """Nord, AG"",T-5,Müller,1"})
        frmImport.OpenFileDialog1.InitialDirectory = strProgram
        Using tmr As Timer = OnDialogs(Sub(d)
                                           ' The open-file dialog is answered through its editable
                                           ' combo box, which takes the full path before Open is
                                           ' clicked.
                                           d.Controls.OfType(Of ComboBox).Single(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = strCsv
                                           ClickButton(d, "Open")
                                       End Sub)
            frmImport.btnOpenImportFile.PerformClick()
        End Using
        frmImport.DGVImportFile.Rows(0).Cells(0).Value = 1
        Using tmr As Timer = OnDialogs(Sub(d) ClickButton(d, "OK"))
            frmImport.btn_ImportSelected.PerformClick()
        End Using
        ' The case is named after the chosen file. Its header lines have spaces around "=", unlike
        ' the ones MakeCase writes.
        Dim strLines() As String = File.ReadAllLines(Path.Combine(strQuotes, "feed.kgt"))
        Assert.Contains("""NMZX = Nord, AG""", strLines)
        Assert.Contains("""NMCX = Müller""", strLines)
        Assert.Contains("Nord, AG", Column(frm, "lblCustomer"))
    End Sub

    <Fact>
    Public Sub PreferencesShowTheStoredChoicesAndLargeFontsSwapToTheLargeList()
        Dim isShownAsStored As Boolean
        ' With "1" stored for both, the dialog should open with metric and A4 already checked.
        SaveSetting("KGHPCV", "Param", "Units", "1")
        SaveSetting("KGHPCV", "Param", "PaperSize", "1")
        Dim frm As frmQuotes = Start()
        Using tmr As Timer = OnDialogs(Sub(d)
                                           isShownAsStored = CType(d, frmTools).optMetric.Checked And CType(d, frmTools).optA4.Checked
                                           CType(d, frmTools).optLarge.Checked = True
                                           CType(d, frmTools).cmdClose.PerformClick()
                                       End Sub)
            frm.mnuPreferences.PerformClick()
        End Using
        ' Choosing large fonts replaces the list with the large form, shows the same order, and
        ' stores Fonts as "2".
        Dim frmXL As frmQuotesXL = Application.OpenForms.OfType(Of frmQuotesXL).Last()
        Assert.True(isShownAsStored)
        Assert.False(frm.Visible)
        Assert.True(frmXL.Visible)
        Assert.Equal({"b.kgt", "c.kgt", "a.kgt"}, Column(frmXL, "lblFile"))
        Assert.Equal("2", GetSetting("KGHPCV", "Param", "Fonts"))
    End Sub

    <Fact>
    Public Sub SimulationTowerSectionIsExportedAsACase()
        Dim frm As frmQuotes = Start()
        Dim strDialog As String = ""
        Using tmr As Timer = OnDialogs(Sub(d)
                                           ' The title is recorded and the file dialog is closed,
                                           ' so no simulation file is read.
                                           strDialog = d.Text
                                           d.Close()
                                       End Sub)
            frm.mnuPROII.PerformClick()
        End Using
        Assert.Equal("Select the simulation output file", strDialog)

        ' SimImport cannot read a report under the hidden-value stand-ins (README), so the case it
        ' fills is made here: one tower of ten trays in two sections.
        Dim sc As New BrivaRix.SimCase()
        sc.SetNewTower()
        With sc(1)
            .TwrName = "C1"
            For intI As Short = 1 To 10
                .SetNewTray()
                .TrayD(intI).BtmLiqLoad = 100 + intI
                .TrayD(intI).BtmVapLoad = 200 + intI
            Next
            .NumberOfTrays = 10
            .SetNewSection()
            .SectD(1).intFirstTray = 1
            .SectD(1).intLastTray = 6
            .SetNewSection()
            .SectD(2).intFirstTray = 7
            .SectD(2).intLastTray = 10
        End With
        ' These private static fields are filled by reflection, as if a simulation had been read.
        ' The base name "run" later names the export.
        GetType(ObdeFenMain).GetField("mSimCase", BindingFlags.NonPublic Or BindingFlags.Static).SetValue(Nothing, sc)
        GetType(ObdeFenMain).GetField("mstrSimFileName", BindingFlags.NonPublic Or BindingFlags.Static).SetValue(Nothing, "/sim/run.out")

        frm.MenuItem3.PerformClick()
        Dim twr As BrivaRix.frmTwr = Application.OpenForms.OfType(Of BrivaRix.frmTwr).Single()
        ' Label index 1 shows the second section.
        Assert.Equal("Trays 7 - 10", twr.lblTower1.Text)
        twr.btnMainSelection1.PerformClick()
        twr.optPack.Checked = True
        twr.cmdExport.PerformClick()
        ' The export is named from the simulation file's base name, the tower and the section:
        ' run, C1 and 2.
        Dim strLines() As String = File.ReadAllLines(Path.Combine(strQuotes, "run-C1-2.kgt"))
        Assert.Contains("""NCQX = PACK""", strLines)
        ' 207 is the bottom vapour load of tray 7 (200 + 7), the section's first tray.
        Assert.Contains("""WVXX =  207""", strLines)
        Assert.Equal("run-C1-2.kgt", Column(frm, "lblFile")(0))
        Assert.Equal({"C1", "Trays 7 - 10"}, {"lblTower", "lblCase"}.Select(Function(c) Column(frm, c)(0)))
    End Sub

    <Fact>
    Public Sub HelpMenusOpenTheirFormsAndExitEndsTheProgram()
        Dim frm As frmQuotes = Start()
        frm.mnuAbout.PerformClick()
        ' The about box's version label includes the stored user name.
        Assert.Contains("Tester", Application.OpenForms.OfType(Of frmAbout).Single().lblVersion.Text)
        frm.mnuAssistance.PerformClick()
        Assert.True(Application.OpenForms.OfType(Of frmAssist).Single().Visible)
        frm.mnuLicense.PerformClick()
        Assert.True(Application.OpenForms.OfType(Of frmDisclaimer).Single().Visible)

        ' Exit ends the process, so it runs in a program of its own: the same start, then Exit.
        Dim strExe As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "ExitCheck" & Guid.NewGuid().ToString("N") & ".exe")
        Dim cp As New CodeDom.Compiler.CompilerParameters({"System.dll", "System.Windows.Forms.dll"}, strExe) With {.GenerateExecutable = True}
        Assert.Empty(New Microsoft.CSharp.CSharpCodeProvider().CompileAssemblyFromSource(cp,
            "using System; using System.Windows.Forms; class P { static void Main() {" &
            " Type m = Type.GetType(""OBDEFEN54.ObdeFenMain, OBDEFEN54""); m.GetField(""strVersionNumber"").SetValue(null, ""5.4"");" &
            " m.GetMethod(""InitializeOBDEFEN"").Invoke(null, new object[] { (short)1 });" &
            " foreach (Form f in Application.OpenForms) if (f.Visible) ((Button)f.GetType().GetProperty(""cmdExit"").GetValue(f, null)).PerformClick();" &
            " Environment.Exit(3); } }").Errors)
        ' The runner is started under mono, and a hang past 60 seconds fails the test.
        Using prc As Process = Process.Start(New ProcessStartInfo("mono", """" & strExe & """") With {.UseShellExecute = False})
            Assert.True(prc.WaitForExit(60000))
            Assert.Equal(0, prc.ExitCode)
        End Using
        File.Delete(strExe)
    End Sub
    <Fact>
    Public Sub ReportFromAnOpenCaseOpensTheViewerWithTheZoneValues()
        ' No start is needed here: a bare LoadingsMain with one named zone stands as the open
        ' case.
        Dim lm As New DalroTia.LoadingsMain
        lm.strZoneName(1) = "Top zone"
        lm.strReportFile = "TrayReport.rpt"
        ' With TrayReport.rpt the viewer is titled as a tray report and lists lblZone1 with the
        ' zone's name. With Other.rpt and False it shows "NO CASE FOUND".
        ObdeFenMain.ActivateReportNew(11, True, lm)
        Dim frm As frmTelerikReportViewer = Application.OpenForms.OfType(Of frmTelerikReportViewer)().Last()
        Assert.Equal("TRAY DESIGN OUTPUT REPORT", frm.Text)
        Assert.Contains(frm.ReportViewer1.Items.Cast(Of ListViewItem)(), Function(r) r.SubItems(0).Text = "lblZone1" And r.SubItems(1).Text = "Top zone")
        frm.Close()
        lm.strReportFile = "Other.rpt"
        ObdeFenMain.ActivateReportNew(11, False, lm)
        frm = Application.OpenForms.OfType(Of frmTelerikReportViewer)().Last()
        Assert.Equal("NO CASE FOUND", frm.Text)
        frm.Close()
    End Sub
End Class
