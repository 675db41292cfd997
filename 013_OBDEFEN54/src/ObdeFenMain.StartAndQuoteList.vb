Option Strict Off
Option Explicit On

Partial Module ObdeFenMain

#Region "Start and end"
	''' <summary>
	''' The program's start: the version that the stored one is compared with, the start-up of the
	''' module (which shows the quote list or opens the case named on the command line) and the
	''' message loop, which runs until ExitObdeFen ends the program.
	''' </summary>
	Public Sub Main()
		strVersionNumber = "5.4"
		InitializeOBDEFEN(1)
		Application.Run()
	End Sub

	''' <summary>
	''' Ends the program at once, also when called from within InitializeOBDEFEN.
	''' </summary>
	Public Sub ExitObdeFen() Handles mfrmQuotes.ExitProgram, mfrmQuotesXL.ExitProgram
		End
	End Sub

	''' <summary>
	''' A stored preference as a number: Units 1 metric or 2 English, PaperSize 1 A4 or 2 Letter,
	''' Fonts 1 small or 2 large. Units and paper size are also the defaults of the preferences
	''' dialog and of the cases opened.
	''' </summary>
	Private Function intSystemNumber(ByVal strKey As String) As Short
		intSystemNumber = CShort(Val(GetSetting("KGHPCV", "Param", strKey)))
		If strKey = "Units" Then isMetricDefaultUnits = (intSystemNumber = 1)
		If strKey = "PaperSize" Then isA4Paper = (intSystemNumber = 1)
	End Function

	''' <summary>
	''' Hands the session's settings and the case to open (strActiveFileName) to the loadings hub,
	''' whose GlobalInfo is made here when it has none yet.
	''' </summary>
	Private Sub CopyGlobalInfo(ByRef GlobalInfoTo As AlleRio.GlobalInfo)
		With mGlobalInfo
			.isLargeFonts = isLargeFonts
			.isMetricDefaultUnits = isMetricDefaultUnits
			.isA4Paper = isA4Paper
			.strActiveFileName = strActiveFileName
			.strVersionNumber = strVersionNumber
		End With
		If GlobalInfoTo Is Nothing Then GlobalInfoTo = New AlleRio.GlobalInfo
		_fileUtility.CopyGlobalInfo(mGlobalInfo, GlobalInfoTo)
	End Sub
#End Region

#Region "Quote list"
	''' <summary>
	''' Lists the case files (*.kgt) of the quotes folder, one line each: with isReadFolder the
	''' header lines of every file (up to its first zone's end) are read again into clsQinfo. The
	''' list is sorted by mintSortRuleID, the line of strFileName (a name without folder) is
	''' selected and brought onto the page, and the 27 lines, the scroll bar and the "no quote"
	''' note of the list in use are filled.
	''' </summary>
	Private Sub LoadAndRefreshQuotes(ByVal isReadFolder As Boolean, ByVal strFileName As String)
		Dim strFiles() As String
		Dim strKey As String = ""
		Dim strValue As String = ""
		Dim intI, intValue, intPos As Short
		Dim dblValue As Double
		Dim intDates(5) As Short

		If isReadFolder Or mQuotes Is Nothing Then
			mQuotes = New AlleRio.clsQinfo
			strFiles = New String() {}
			If System.IO.Directory.Exists(mTextFilesPath) Then strFiles = System.IO.Directory.GetFiles(mTextFilesPath, "*.kgt")
			Array.Sort(strFiles)
			intMaxCases = strFiles.Length
			For intPos = 0 To intMaxCases - 1
				mQuotes.SetTxFileName(intPos, System.IO.Path.GetFileName(strFiles(intPos)))
				Array.Clear(intDates, 0, 6)
				For Each strLine As String In System.IO.File.ReadAllLines(strFiles(intPos))
					If strLine.Trim(""""c, " "c) = "$ENDZONE" Or strLine.Trim(""""c, " "c) = "$OUT" Then Exit For
					_fileUtility.GetLineInfo(strLine, strKey, intI, intValue, dblValue, strValue)
					Select Case strKey
						Case "NMPX" : mQuotes.SetQuoteNumber(intPos, strValue)
						Case "NMRX" : mQuotes.SetRevision(intPos, strValue)
						Case "NMUX" : mQuotes.SetUserID(intPos, strValue)
						Case "NMZX" : mQuotes.SetCustomer(intPos, strValue)
						Case "NMOX" : mQuotes.SetOrder(intPos, strValue)
						Case "NMTX" : mQuotes.SetTowerName(intPos, strValue)
						Case "NMCX" : mQuotes.SetCaseName(intPos, strValue)
						Case "NCQX" : mQuotes.SetEquipType(intPos, strValue)
						Case "NCDD" : intDates(0) = intValue
						Case "NCDM" : intDates(1) = intValue
						Case "NCDY" : intDates(2) = intValue
						Case "NDDD" : intDates(3) = intValue
						Case "NDDM" : intDates(4) = intValue
						Case "NDDY" : intDates(5) = intValue
					End Select
				Next
				mQuotes.SetDateCreated(intPos, intDates(0), intDates(1), intDates(2))
				mQuotes.SetDateModified(intPos, intDates(3), intDates(4), intDates(5))
			Next
		End If
		mQuotes.SortQuotes(mintSortRuleID, intQuotes)

		intPos = mQuotes.GetIndex(True, strFileName, "", "", "")
		If intPos < 0 Then intPos = 0
		If intPos < mintTopIndex Or intPos > mintTopIndex + intMaxLines Then mintTopIndex = intPos
		mintTopIndex = Math.Max(0, Math.Min(mintTopIndex, intMaxCases - intMaxLines - 1))
		FillQuoteLines(intPos - mintTopIndex)
	End Sub

	''' <summary>
	''' Shows the page of the list that starts at mintTopIndex and selects line intRowIndex.
	''' </summary>
	Private Sub FillQuoteLines(ByVal intRowIndex As Short)
		Dim intRow, intQ As Short
		Dim frmList As Object = mfrmQuotes
		If isLargeFonts Then frmList = mfrmQuotesXL

		intDisplayedCases = Math.Max(0, Math.Min(intMaxLines + 1, intMaxCases - mintTopIndex))
		For intRow = 0 To intMaxLines
			For Each intCol As Short In New Short() {10, 0, 2, 3, 1, 4, 5, 6}
				lblCell(intCol, intRow).Visible = intRow < intDisplayedCases
			Next
			If intRow < intDisplayedCases Then
				intQ = mQuotes(mintTopIndex + intRow)
				lblFile(intRow).Text = mQuotes.TxFileName(intQ)
				lblCustomer(intRow).Text = mQuotes.Customer(intQ)
				lblTower(intRow).Text = mQuotes.TowerName(intQ)
				lblCase(intRow).Text = mQuotes.CaseName(intQ)
				lblRevision(intRow).Text = mQuotes.strRevision(intQ)
				lblUserID(intRow).Text = mQuotes.strUserID(intQ)
				lblCreated(intRow).Text = If(mQuotes.YearCreated(intQ) = 0, "", _fileUtility.strIntDateFormat(mQuotes.DayCreated(intQ), mQuotes.MonthCreated(intQ), mQuotes.YearCreated(intQ)))
				lblModified(intRow).Text = If(mQuotes.YearModified(intQ) = 0, "", _fileUtility.strIntDateFormat(mQuotes.DayModified(intQ), mQuotes.MonthModified(intQ), mQuotes.YearModified(intQ)))
				DisplayLine(mintColIndex, intRow, False)
			End If
		Next
		frmList.fraNoQuote.Visible = (intMaxCases = 0)
		With frmList.VScroll1
			.Visible = intMaxCases > intMaxLines + 1
			.Maximum = Math.Max(0, intMaxCases - 1)
			.LargeChange = intMaxLines + 1
			.Value = mintTopIndex
		End With
		If intDisplayedCases > 0 Then SelectLine(mintColIndex, Math.Min(intRowIndex, intDisplayedCases - 1))
	End Sub

	''' <summary>
	''' The label of column intColIndex on line intIndex of the list in use. The columns are coded
	''' as the arrow keys walk them: 10 file, 0 customer, 2 tower, 3 case, 1 revision; then 4 user,
	''' 5 created and 6 modified.
	''' </summary>
	Private Function lblCell(ByVal intColIndex As Short, ByVal intIndex As Short) As System.Windows.Forms.Label
		If isLargeFonts Then Return mfrmQuotesXL.Frame1.Controls(strColumnName(intColIndex) & intIndex)
		Return mfrmQuotes.Frame1.Controls(strColumnName(intColIndex) & intIndex)
	End Function

	Private Function strColumnName(ByVal intColIndex As Short) As String
		Select Case intColIndex
			Case 10 : Return "lblFile"
			Case 0 : Return "lblCustomer"
			Case 2 : Return "lblTower"
			Case 3 : Return "lblCase"
			Case 1 : Return "lblRevision"
			Case 4 : Return "lblUserID"
			Case 5 : Return "lblCreated"
			Case Else : Return "lblModified"
		End Select
	End Function

	Private Function lblFile(ByVal intIndex As Short) As System.Windows.Forms.Label
		Return lblCell(10, intIndex)
	End Function

	Private Function lblTower(ByVal intIndex As Short) As System.Windows.Forms.Label
		Return lblCell(2, intIndex)
	End Function

	Private Function lblCase(ByVal intIndex As Short) As System.Windows.Forms.Label
		Return lblCell(3, intIndex)
	End Function

	''' <summary>
	''' Paints line intRowIndex: its white columns (file, customer, tower, case, revision) plain,
	''' or, when isSelected, with column intColIndex highlighted.
	''' </summary>
	Private Sub DisplayLine(ByVal intColIndex As Short, ByVal intRowIndex As Short, ByVal isSelected As Boolean)
		For Each intCol As Short In New Short() {10, 0, 2, 3, 1}
			With lblCell(intCol, intRowIndex)
				If isSelected And intCol = intColIndex Then
					.BackColor = SystemColors.Highlight
					.ForeColor = SystemColors.HighlightText
				Else
					.BackColor = Color.White
					.ForeColor = SystemColors.WindowText
				End If
			End With
		Next
	End Sub

	''' <summary>
	''' Selects column intColIndex of line intRowIndex on the page, and so the case shown there.
	''' </summary>
	Private Sub SelectLine(ByVal intColIndex As Short, ByVal intRowIndex As Short)
		DisplayLine(mintColIndex, mintRowIndex, False)
		mintColIndex = intColIndex
		mintRowIndex = intRowIndex
		mintQuoteIndex = mintTopIndex + intRowIndex
		DisplayLine(intColIndex, intRowIndex, True)
	End Sub

	''' <summary>
	''' The line of a label's tag; a tag of 100 or more marks a scrolled line.
	''' </summary>
	Private Function intRowIndexFromTag(ByVal intTagIndex As Short) As Short
		Return intTagIndex Mod 100
	End Function

	Private Sub SelectItemFromGrid(ByVal strColumn As String, ByVal intTagIndex As Short) Handles mfrmQuotes.SelectItem, mfrmQuotesXL.SelectItem
		Dim intColIndex As Short = mintColIndex
		For Each intCol As Short In New Short() {10, 0, 2, 3, 1}
			If strColumnName(intCol) = strColumn Then intColIndex = intCol
		Next
		SelectLine(intColIndex, intRowIndexFromTag(intTagIndex))
	End Sub

	''' <summary>
	''' A column heading sorts by its column by the rules of clsQinfo.SortQuotes (10 file,
	''' 5 customer, 8 tower, 9 case, 12 revision, 4 user, 3 created, 2 modified); the same heading
	''' again reverses the order.
	''' </summary>
	Private Sub SortQuotesFromGrid(ByVal strButton As String) Handles mfrmQuotes.SortQuotes, mfrmQuotesXL.SortQuotes
		Dim intRule As Short
		Select Case strButton
			Case "btnFile" : intRule = 10
			Case "btnProject" : intRule = 5
			Case "btnTower" : intRule = 8
			Case "btnCase" : intRule = 9
			Case "btnRev" : intRule = 12
			Case "btnBy" : intRule = 4
			Case "btnCreated" : intRule = 3
			Case Else : intRule = 2
		End Select
		If intRule = mintSortRuleID Then intRule = -intRule
		mintSortRuleID = intRule
		LoadAndRefreshQuotes(False, If(intMaxCases > 0, mQuotes.TxFileName(mQuotes(mintQuoteIndex)), ""))
	End Sub

	Private Sub ScrollQuotesFromGrid(ByVal intTopIndex As Short) Handles mfrmQuotes.ScrollQuotes, mfrmQuotesXL.ScrollQuotes
		If intTopIndex = mintTopIndex Then Exit Sub
		mintTopIndex = Math.Min(intTopIndex, Math.Max(0, intMaxCases - intMaxLines - 1))
		FillQuoteLines(mintRowIndex)
	End Sub

	Private Sub ChangeFolderFromGrid() Handles mfrmQuotes.ChangeFolder, mfrmQuotesXL.ChangeFolder
		With mfrmQuotes.FolderBrowserDialog1
			.Description = "Please select the folder of your cases."
			.SelectedPath = mTextFilesPath
			If .ShowDialog() = DialogResult.OK Then OpenQuotesFolder(.SelectedPath)
		End With
	End Sub

	''' <summary>
	''' Lists the cases of another folder, which later starts open as well.
	''' </summary>
	Friend Sub OpenQuotesFolder(ByVal strPath As String)
		mTextFilesPath = strPath
		SaveSetting("KGHPCV", "Param", "CurDir", mTextFilesPath)
		mfrmQuotes.Frame1.Text = mTextFilesPath
		mfrmQuotesXL.Frame1.Text = mTextFilesPath
		mintTopIndex = 0
		LoadAndRefreshQuotes(True, "")
	End Sub

	''' <summary>
	''' Deletes the case file of the line selected, once the user confirms it.
	''' </summary>
	Private Sub DeleteItem()
		Dim strFileName As String
		If intDisplayedCases = 0 Then Exit Sub
		strFileName = mQuotes.TxFileName(mQuotes(mintQuoteIndex))
		If MsgBox("Delete the case file " & strFileName & "?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question) <> MsgBoxResult.Yes Then Exit Sub
		Kill(mTextFilesPath & "/" & strFileName)
		LoadAndRefreshQuotes(True, "")
	End Sub

	Private Sub NewCaseFromGrid() Handles mfrmQuotes.NewCase, mfrmQuotesXL.NewCase
		LoadCase(0, True)
	End Sub

	Private Sub ImportGenericFromGrid() Handles mfrmQuotes.ImportGeneric, mfrmQuotesXL.ImportGeneric
		Dim frmImport As New frmGenericFileImport
		frmImport.Show()
	End Sub
#End Region

#Region "Loadings hub"
	''' <summary>
	''' Opens the case of line intRowIndex (a new case when isNew) in the loadings hub; the list
	''' stays hidden until the hub hands back with ModuleReturn.
	''' </summary>
	Private Sub LoadCase(ByVal intRowIndex As Short, ByVal isNew As Boolean)
		If isNew Then
			strActiveFileName = ""
		Else
			If intRowIndex >= intDisplayedCases Then Exit Sub
			SelectLine(mintColIndex, intRowIndex)
			strActiveFileName = mTextFilesPath & "/" & mQuotes.TxFileName(mQuotes(mintQuoteIndex))
		End If
		mLoadings = New DalroTia.LoadingsMain
		CopyGlobalInfo(mLoadings.mGlobalInfo)
		mLoadings.InitializeMain(mTextFilesPath)
		mfrmQuotes.Hide()
		mfrmQuotesXL.Hide()
	End Sub

	''' <summary>
	''' The hub closed its case: the program ends (intModuleActivate 1) or the list, read again,
	''' comes back with the case's line selected.
	''' </summary>
	Private Sub ModuleReturn(ByVal intModuleID As Short, ByVal intModuleActivate As Short, ByVal strFileName As String) Handles mLoadings.ModuleReturn
		mLoadings = Nothing
		If intModuleActivate = 1 Then ExitObdeFen()
		LoadAndRefreshQuotes(True, strFileName)
		isRefreshNeeded = False
		If isLargeFonts Then
			mfrmQuotesXL.Frame1.Text = mTextFilesPath
			mfrmQuotesXL.Show()
		Else
			mfrmQuotes.Frame1.Text = mTextFilesPath
			mfrmQuotes.Show()
		End If
	End Sub

	''' <summary>
	''' The hub saved its case: the list shows the file.
	''' </summary>
	Private Sub RefreshQuotes(ByVal strFileName As String) Handles mLoadings.RefreshQuotes
		LoadAndRefreshQuotes(True, strFileName)
	End Sub

	Private Sub SelectPrinter() Handles mLoadings.SelectPrinter
		mfrmQuotes.PrintDialog1.ShowDialog()
	End Sub

	''' <summary>
	''' The Help menus of the list and of the hub: 116 about, 118 technical assistance,
	''' 162 licence agreement, 241 the web site; the others (115 contents, 117 offices, 242 school)
	''' open the help file.
	''' </summary>
	Private Sub ActivateHelp(ByVal intCode As Short, ByVal intHelpIndex As Short) Handles mLoadings.ActivateHelp, mfrmQuotes.ActivateHelp, mfrmQuotesXL.ActivateHelp
		Select Case intCode
			Case 116
				mfrmAbout = New frmAbout
				mfrmAbout.lblVersion.Text = "EVROVEL-TOWER® Software v " & strVersionNumber & vbCrLf & strUserName & vbCrLf & strCompany
				mfrmAbout.Show()
			Case 118
				mfrmAssist = New frmAssist
				mfrmAssist.Show()
			Case 162
				mfrmDisclaimer = New frmDisclaimer
				mfrmDisclaimer.Show()
			Case 241
				Help.ShowHelp(Nothing, "http://www.vendor-site.example")
			Case Else
				Help.ShowHelp(Nothing, mstrObdeFenPath & "/EVROVEL-TOWER Software v 5.4.chm")
		End Select
	End Sub
#End Region

#Region "Simulation import"
	Private Sub ImportSimFileFromGrid(ByVal isProII As Boolean) Handles mfrmQuotes.ImportSimFile, mfrmQuotesXL.ImportSimFile
		With New OpenFileDialog
			.Title = "Select the simulation output file"
			.InitialDirectory = mTextFilesPath
			If .ShowDialog() = DialogResult.OK Then ImportSimulationFile(.FileName, isProII)
		End With
	End Sub

	''' <summary>
	''' Reads a PRO/II or Aspen report and offers its towers (20 at most) in the list's tower menu.
	''' </summary>
	Friend Sub ImportSimulationFile(ByVal strFileName As String, ByVal isProII As Boolean)
		Dim intTwr As Short
		Dim frmList As Object = mfrmQuotes
		If isLargeFonts Then frmList = mfrmQuotesXL
		mstrSimFileName = strFileName
		mSimCase = New BrivaRix.SimCase
		Call New BrivaRix.SimImport().ImportSimFile(strFileName, isProII, mSimCase)
		For intTwr = 1 To 20
			frmList.cmnuSimTwr.MenuItems(intTwr - 1).Visible = intTwr <= mSimCase.intNumberOfTowers
			If intTwr <= mSimCase.intNumberOfTowers Then frmList.cmnuSimTwr.MenuItems(intTwr - 1).Text = mSimCase(intTwr).TwrName
		Next
		frmList.cmnuSimTwr.Show(frmList, frmList.PointToClient(Cursor.Position))
	End Sub

	Private Sub ShowSimTower(ByVal intTwrIndex As Short) Handles mfrmQuotes.ShowSimTower, mfrmQuotesXL.ShowSimTower
		If mfrmTwr.IsDisposed Then mfrmTwr = New BrivaRix.frmTwr
		intSaveButtonNumber = 0
		mfrmTwr.DrawTower(mSimCase, intTwrIndex)
		mfrmTwr.Show()
	End Sub

	Private Sub ShowTower(ByVal intTwrIndex As Short) Handles mfrmTwr.ShowTower
		mfrmTwr.DrawTower(mSimCase, intTwrIndex)
	End Sub

	Private Sub DivideSection(ByVal intTwrIndex As Short, ByVal intSectionIndex As Short, ByVal intNumberOfTraysUp As Short) Handles mfrmTwr.DivideSection
		mSimCase(intTwrIndex).DivideSection(intSectionIndex, intNumberOfTraysUp)
	End Sub

	Private Sub JoinSections(ByVal intTwrIndex As Short, ByVal intUpperSectionIndex As Short) Handles mfrmTwr.JoinSections
		mSimCase(intTwrIndex).JoinSections(intUpperSectionIndex)
	End Sub

	Private Sub GetTraysInSection(ByVal intTwrIndex As Short, ByVal intSectionIndex As Short, ByRef intTraysInSection As Short) Handles mfrmTwr.GetTraysInSection
		With mSimCase(intTwrIndex).SectD(intSectionIndex)
			intTraysInSection = .intLastTray - .intFirstTray + 1
		End With
	End Sub

	''' <summary>
	''' The options of a section: joins to the sections above and below where there are some, a
	''' divide where it has more than one tray; the tower keeps the reflux the view shows.
	''' </summary>
	Private Sub ModifyOptions(ByVal intTwrIndex As Short, ByVal intSectionIndex As Short, ByRef isJoinUp As Boolean, ByRef isJoinDown As Boolean, ByRef isDivide As Boolean, ByRef isReflux As Boolean) Handles mfrmTwr.ModifyOptions
		With mSimCase(intTwrIndex)
			isJoinUp = intSectionIndex > 1
			isJoinDown = intSectionIndex < .NumberOfSections
			isDivide = .SectD(intSectionIndex).intLastTray > .SectD(intSectionIndex).intFirstTray
			.isReflux = isReflux
		End With
	End Sub

	Private Sub LoadSection(ByVal intTwrIndex As Short, ByVal intSectionIndex As Short) Handles mfrmTwr.LoadSection
		intSaveButtonNumber = intSectionIndex
	End Sub

	''' <summary>
	''' Export on the tower view: the section picked becomes a case file of the quotes folder,
	''' trays or packing as chosen on the view, with one zone whose design loads are those at the
	''' bottom of the section's tray with the most vapour and of its tray with the most liquid (its
	''' first tray where the import names none), in the units of the import.
	''' </summary>
	Private Sub ExportSimTower(ByVal intTwrIndex As Short) Handles mfrmTwr.ExportSimTower
		Dim FileOutID As Short
		Dim strFileName As String
		Dim twr As BrivaRix.MainTwr = mSimCase(intTwrIndex)
		If intSaveButtonNumber < 1 Or intSaveButtonNumber > twr.NumberOfSections Then Exit Sub
		Dim sect As BrivaRix.TwrSection = twr.SectD(intSaveButtonNumber)
		Dim trayVap As BrivaRix.TrayPar = twr.TrayD(If(sect.intTrayWithMaxVapor > 0, sect.intTrayWithMaxVapor, sect.intFirstTray))
		Dim trayLiq As BrivaRix.TrayPar = twr.TrayD(If(sect.intTrayWithMaxLiquid > 0, sect.intTrayWithMaxLiquid, sect.intFirstTray))

		strFileName = System.IO.Path.GetFileNameWithoutExtension(mstrSimFileName) & "-" & twr.TwrName & "-" & intSaveButtonNumber & ".kgt"
		FileOutID = FreeFile()
		FileOpen(FileOutID, mTextFilesPath & "/" & strFileName, OpenMode.Output)
		WriteLine(FileOutID, "VERSION = " & strVersionNumber)
		WriteLine(FileOutID, "NMTX = " & twr.TwrName)
		WriteLine(FileOutID, "NMCX = Trays " & sect.intFirstTray & " - " & sect.intLastTray)
		WriteLine(FileOutID, "NMUX = " & strUserName)
		WriteLine(FileOutID, "NCDD = " & Microsoft.VisualBasic.DateAndTime.Day(Now))
		WriteLine(FileOutID, "NCDM = " & Month(Now))
		WriteLine(FileOutID, "NCDY = " & Year(Now))
		WriteLine(FileOutID, "NDDD = " & Microsoft.VisualBasic.DateAndTime.Day(Now))
		WriteLine(FileOutID, "NDDM = " & Month(Now))
		WriteLine(FileOutID, "NDDY = " & Year(Now))
		WriteLine(FileOutID, "NCQX = " & If(mfrmTwr.optPack.Checked, "PACK", "TRAY"))
		WriteLine(FileOutID, "ZONE = 0")
		WriteLine(FileOutID, "ZOID = " & twr.TwrName & " " & intSaveButtonNumber)
		WriteLine(FileOutID, "ZTBN = " & sect.intFirstTray & " - " & sect.intLastTray)
		WriteLine(FileOutID, "WVXX = " & Str(trayVap.BtmVapLoad))
		WriteLine(FileOutID, "DVXX = " & Str(trayVap.VapNetDens))
		WriteLine(FileOutID, "XMUV = " & Str(trayVap.VapVisc))
		WriteLine(FileOutID, "VLXX = " & Str(trayLiq.BtmLiqLoad))
		WriteLine(FileOutID, "DLXX = " & Str(trayLiq.LiqNetDens))
		WriteLine(FileOutID, "LVIX = " & Str(trayLiq.LiqVisc))
		WriteLine(FileOutID, "STNX = " & Str(trayLiq.SurfTen))
		WriteLine(FileOutID, "$ENDZONE")
		WriteLine(FileOutID, "$OUT")
		WriteLine(FileOutID, "$ENDF")
		FileClose(FileOutID)
		LoadAndRefreshQuotes(True, strFileName)
	End Sub
#End Region

End Module
