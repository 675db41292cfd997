Option Strict Off
Option Explicit On

''' <summary>
''' What the quote list forms frmQuotes and frmQuotesXL share: the same controls (laid out by each
''' form's designer at its own size and font), the events raised to ObdeFenMain and their handlers.
''' </summary>
Friend Class frmQuotesBase
	Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
	''' <summary>
	''' Called by each form after InitializeComponent: the line labels (lblFile0 to lblModified26,
	''' tagged with their row) select their case on a click and open it on a double-click.
	''' </summary>
	Protected Sub InitializeLines()
		' Must run after InitializeComponent, because Frame1 and its labels are created there and
		' Frame1 is Nothing before that. Only Frame1's direct children are visited, so a line
		' label placed inside a nested panel gets no handlers. The labels are not declared
		' WithEvents, so this loop is their only wiring; a second call to InitializeLines would
		' attach the handlers again and raise each event twice per click.
		For Each ctlLine As System.Windows.Forms.Control In Me.Frame1.Controls
			' The name test keeps out buttons and other controls. The IsNumeric test keeps out
			' labels whose Tag is Nothing or plain text, because both handlers convert the Tag
			' with CShort. A Tag of "12" passes and later gives row 12; a numeric Tag beyond the
			' Short range, such as 40000, also passes here but makes CShort throw when the label
			' is pressed.
			If ctlLine.Name.StartsWith("lbl") AndAlso IsNumeric(ctlLine.Tag) Then
				' MouseDown rather than Click, so the line is selected as soon as any mouse button
				' is pressed, before a right press opens the context menu.
				AddHandler ctlLine.MouseDown, AddressOf lblLine_MouseDown
				AddHandler ctlLine.DoubleClick, AddressOf lblLine_DoubleClick
			End If
		Next
		' File › Import Generic File opens the generic import.
		Me.mnuImportGenericFile.Visible = True
	End Sub
	'Form overrides dispose to clean up the component list.
	Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		' Disposing is True when Dispose is called from code and False when it comes from the
		' finalizer; managed components are released only in the first case.
		If Disposing Then
			' components stays Nothing unless the form's InitializeComponent creates it, so the
			' check avoids a NullReferenceException.
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		' Runs on both paths, so the base form always releases its window handle and child
		' controls.
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Protected components As System.ComponentModel.IContainer
	Public WithEvents MainMenu1 As System.Windows.Forms.MainMenu
	Public WithEvents MenuItem1 As System.Windows.Forms.MenuItem
	Public WithEvents MenuItem2 As System.Windows.Forms.MenuItem
	''' <summary>
	''' MenuItem3 to MenuItem22, twenty items, are the only numbered items handled in this class,
	''' all by cmnuSimTwr_Click. The tower number they send comes from each item's position in its
	''' parent menu, not from the number in its name.
	''' </summary>
	Public WithEvents MenuItem3 As System.Windows.Forms.MenuItem
	Public WithEvents MenuItem4 As System.Windows.Forms.MenuItem
	Public WithEvents MenuItem5 As System.Windows.Forms.MenuItem
	Public WithEvents MenuItem6 As System.Windows.Forms.MenuItem
	Public WithEvents MenuItem7 As System.Windows.Forms.MenuItem
	Public WithEvents MenuItem8 As System.Windows.Forms.MenuItem
	Public WithEvents MenuItem9 As System.Windows.Forms.MenuItem
	Public WithEvents MenuItem10 As System.Windows.Forms.MenuItem
	Public WithEvents MenuItem11 As System.Windows.Forms.MenuItem
	Public WithEvents MenuItem12 As System.Windows.Forms.MenuItem
	Public WithEvents MenuItem13 As System.Windows.Forms.MenuItem
	Public WithEvents MenuItem14 As System.Windows.Forms.MenuItem
	Public WithEvents MenuItem15 As System.Windows.Forms.MenuItem
	Public WithEvents MenuItem16 As System.Windows.Forms.MenuItem
	Public WithEvents MenuItem17 As System.Windows.Forms.MenuItem
	Public WithEvents MenuItem18 As System.Windows.Forms.MenuItem
	Public WithEvents MenuItem19 As System.Windows.Forms.MenuItem
	Public WithEvents MenuItem20 As System.Windows.Forms.MenuItem
	Public WithEvents MenuItem21 As System.Windows.Forms.MenuItem
	Public WithEvents MenuItem22 As System.Windows.Forms.MenuItem
	Public WithEvents MenuItem23 As System.Windows.Forms.MenuItem
	Public WithEvents MenuItem24 As System.Windows.Forms.MenuItem
	Public WithEvents MenuItem25 As System.Windows.Forms.MenuItem
	Public WithEvents MenuItem26 As System.Windows.Forms.MenuItem
	Public WithEvents MenuItem27 As System.Windows.Forms.MenuItem
	Public WithEvents MenuItem28 As System.Windows.Forms.MenuItem
	Public WithEvents MenuItem29 As System.Windows.Forms.MenuItem
	Public WithEvents MenuItem30 As System.Windows.Forms.MenuItem
	Public WithEvents MenuItem31 As System.Windows.Forms.MenuItem
	Public WithEvents MenuItem32 As System.Windows.Forms.MenuItem
	Public WithEvents MenuItem33 As System.Windows.Forms.MenuItem
	Public WithEvents MenuItem34 As System.Windows.Forms.MenuItem
	Public WithEvents MenuItem35 As System.Windows.Forms.MenuItem
	Public WithEvents MenuItem36 As System.Windows.Forms.MenuItem
	Public WithEvents MenuItem37 As System.Windows.Forms.MenuItem
	Public WithEvents MenuItem38 As System.Windows.Forms.MenuItem
	Public WithEvents MenuItem39 As System.Windows.Forms.MenuItem
	Public WithEvents MenuItem40 As System.Windows.Forms.MenuItem
	Public WithEvents MenuItem41 As System.Windows.Forms.MenuItem
	Public WithEvents MenuItem42 As System.Windows.Forms.MenuItem
	Public WithEvents MenuItem43 As System.Windows.Forms.MenuItem
	Public WithEvents MenuItem44 As System.Windows.Forms.MenuItem
	Public WithEvents MenuItem45 As System.Windows.Forms.MenuItem
	Public WithEvents MenuItem46 As System.Windows.Forms.MenuItem
	Public WithEvents MenuItem47 As System.Windows.Forms.MenuItem
	Public WithEvents MenuItem48 As System.Windows.Forms.MenuItem
	Public WithEvents MenuItem49 As System.Windows.Forms.MenuItem
	Public WithEvents MenuItem50 As System.Windows.Forms.MenuItem
	Public WithEvents MenuItem51 As System.Windows.Forms.MenuItem
	Public WithEvents MenuItem52 As System.Windows.Forms.MenuItem
	Public WithEvents _mnuFile_2 As System.Windows.Forms.MenuItem
	Public WithEvents _mnuFile_4 As System.Windows.Forms.MenuItem
	Public WithEvents _mnuHelp_2 As System.Windows.Forms.MenuItem
	Public WithEvents _mnuHelp_5 As System.Windows.Forms.MenuItem
	''' <summary>
	''' Has no delete logic of its own: it raises KeyAction with Keys.Delete, the same event that a
	''' Delete key press raises.
	''' </summary>
	Public WithEvents cmnuDelete As System.Windows.Forms.MenuItem
	''' <summary>
	''' Raises LoadCase with -1, which leaves the choice of line to the listener's current
	''' selection.
	''' </summary>
	Public WithEvents cmnuLoad As System.Windows.Forms.MenuItem
	Public WithEvents mnuAbout As System.Windows.Forms.MenuItem
	Public WithEvents mnuAspen As System.Windows.Forms.MenuItem
	Public WithEvents mnuAssistance As System.Windows.Forms.MenuItem
	Public WithEvents mnuExit As System.Windows.Forms.MenuItem
	Public WithEvents mnuFileMain As System.Windows.Forms.MenuItem
	Public WithEvents mnuHelpContents As System.Windows.Forms.MenuItem
	Public WithEvents mnuHelpMain As System.Windows.Forms.MenuItem
	Public WithEvents mnuImport As System.Windows.Forms.MenuItem
	Public WithEvents mnuImportGenericFile As System.Windows.Forms.MenuItem
	Public WithEvents mnuImportSimFile As System.Windows.Forms.MenuItem
	Public WithEvents mnuKGWebSite As System.Windows.Forms.MenuItem
	Public WithEvents mnuLicense As System.Windows.Forms.MenuItem
	Public WithEvents mnuNewCase As System.Windows.Forms.MenuItem
	Public WithEvents mnuOffices As System.Windows.Forms.MenuItem
	Public WithEvents mnuOptionMain As System.Windows.Forms.MenuItem
	Public WithEvents mnuPROII As System.Windows.Forms.MenuItem
	Public WithEvents mnuPreferences As System.Windows.Forms.MenuItem
	Public WithEvents mnuProperty As System.Windows.Forms.MenuItem
	Public WithEvents mnuSchool As System.Windows.Forms.MenuItem
	''' <summary>
	''' Shown by lblLine_MouseDown on a right press, at the pointer position relative to the pressed
	''' label.
	''' </summary>
	Public WithEvents cmnuOption As System.Windows.Forms.ContextMenu
	Public WithEvents cmnuSimSections As System.Windows.Forms.ContextMenu
	Public WithEvents cmnuSimTwr As System.Windows.Forms.ContextMenu
	''' <summary>
	''' The eight column headings share btnSort_Click. Each button's Name is the text that
	''' SortQuotes carries, so renaming a button changes what the listener receives.
	''' </summary>
	Public WithEvents btnBy As System.Windows.Forms.Button
	Public WithEvents btnCase As System.Windows.Forms.Button
	Public WithEvents btnCreated As System.Windows.Forms.Button
	Public WithEvents btnFile As System.Windows.Forms.Button
	Public WithEvents btnModified As System.Windows.Forms.Button
	Public WithEvents btnProject As System.Windows.Forms.Button
	Public WithEvents btnRev As System.Windows.Forms.Button
	Public WithEvents btnTower As System.Windows.Forms.Button
	''' <summary>
	''' cmdChangeDir and cmdNewQuote only raise events; neither reads nor changes the list on this
	''' form.
	''' </summary>
	Public WithEvents cmdChangeDir As System.Windows.Forms.Button
	Public WithEvents cmdExit As System.Windows.Forms.Button
	Public WithEvents cmdNewQuote As System.Windows.Forms.Button
	''' <summary>
	''' Its Scroll handler passes each new position on through ScrollQuotes; the form itself never
	''' moves or refills the line labels.
	''' </summary>
	Public WithEvents VScroll1 As System.Windows.Forms.VScrollBar
	''' <summary>
	''' InitializeLines walks this container; a line label reacts to the mouse only if it is a
	''' direct child of Frame1.
	''' </summary>
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents fraNoQuote As System.Windows.Forms.Panel
	''' <summary>
	''' The line labels, 27 per column with suffixes 0 to 26, are declared without WithEvents
	''' because InitializeLines attaches their handlers. The suffix is stripped to name the column;
	''' the row sent with each event comes from the label's Tag, not from its suffix.
	''' </summary>
	Public lblCase0 As System.Windows.Forms.Label
	Public lblCase1 As System.Windows.Forms.Label
	Public lblCase2 As System.Windows.Forms.Label
	Public lblCase3 As System.Windows.Forms.Label
	Public lblCase4 As System.Windows.Forms.Label
	Public lblCase5 As System.Windows.Forms.Label
	Public lblCase6 As System.Windows.Forms.Label
	Public lblCase7 As System.Windows.Forms.Label
	Public lblCase8 As System.Windows.Forms.Label
	Public lblCase9 As System.Windows.Forms.Label
	Public lblCase10 As System.Windows.Forms.Label
	Public lblCase11 As System.Windows.Forms.Label
	Public lblCase12 As System.Windows.Forms.Label
	Public lblCase13 As System.Windows.Forms.Label
	Public lblCase14 As System.Windows.Forms.Label
	Public lblCase15 As System.Windows.Forms.Label
	Public lblCase16 As System.Windows.Forms.Label
	Public lblCase17 As System.Windows.Forms.Label
	Public lblCase18 As System.Windows.Forms.Label
	Public lblCase19 As System.Windows.Forms.Label
	Public lblCase20 As System.Windows.Forms.Label
	Public lblCase21 As System.Windows.Forms.Label
	Public lblCase22 As System.Windows.Forms.Label
	Public lblCase23 As System.Windows.Forms.Label
	Public lblCase24 As System.Windows.Forms.Label
	Public lblCase25 As System.Windows.Forms.Label
	Public lblCase26 As System.Windows.Forms.Label
	Public lblCreated0 As System.Windows.Forms.Label
	Public lblCreated1 As System.Windows.Forms.Label
	Public lblCreated2 As System.Windows.Forms.Label
	Public lblCreated3 As System.Windows.Forms.Label
	Public lblCreated4 As System.Windows.Forms.Label
	Public lblCreated5 As System.Windows.Forms.Label
	Public lblCreated6 As System.Windows.Forms.Label
	Public lblCreated7 As System.Windows.Forms.Label
	Public lblCreated8 As System.Windows.Forms.Label
	Public lblCreated9 As System.Windows.Forms.Label
	Public lblCreated10 As System.Windows.Forms.Label
	Public lblCreated11 As System.Windows.Forms.Label
	Public lblCreated12 As System.Windows.Forms.Label
	Public lblCreated13 As System.Windows.Forms.Label
	Public lblCreated14 As System.Windows.Forms.Label
	Public lblCreated15 As System.Windows.Forms.Label
	Public lblCreated16 As System.Windows.Forms.Label
	Public lblCreated17 As System.Windows.Forms.Label
	Public lblCreated18 As System.Windows.Forms.Label
	Public lblCreated19 As System.Windows.Forms.Label
	Public lblCreated20 As System.Windows.Forms.Label
	Public lblCreated21 As System.Windows.Forms.Label
	Public lblCreated22 As System.Windows.Forms.Label
	Public lblCreated23 As System.Windows.Forms.Label
	Public lblCreated24 As System.Windows.Forms.Label
	Public lblCreated25 As System.Windows.Forms.Label
	Public lblCreated26 As System.Windows.Forms.Label
	Public lblCustomer0 As System.Windows.Forms.Label
	Public lblCustomer1 As System.Windows.Forms.Label
	Public lblCustomer2 As System.Windows.Forms.Label
	Public lblCustomer3 As System.Windows.Forms.Label
	Public lblCustomer4 As System.Windows.Forms.Label
	Public lblCustomer5 As System.Windows.Forms.Label
	Public lblCustomer6 As System.Windows.Forms.Label
	Public lblCustomer7 As System.Windows.Forms.Label
	Public lblCustomer8 As System.Windows.Forms.Label
	Public lblCustomer9 As System.Windows.Forms.Label
	Public lblCustomer10 As System.Windows.Forms.Label
	Public lblCustomer11 As System.Windows.Forms.Label
	Public lblCustomer12 As System.Windows.Forms.Label
	Public lblCustomer13 As System.Windows.Forms.Label
	Public lblCustomer14 As System.Windows.Forms.Label
	Public lblCustomer15 As System.Windows.Forms.Label
	Public lblCustomer16 As System.Windows.Forms.Label
	Public lblCustomer17 As System.Windows.Forms.Label
	Public lblCustomer18 As System.Windows.Forms.Label
	Public lblCustomer19 As System.Windows.Forms.Label
	Public lblCustomer20 As System.Windows.Forms.Label
	Public lblCustomer21 As System.Windows.Forms.Label
	Public lblCustomer22 As System.Windows.Forms.Label
	Public lblCustomer23 As System.Windows.Forms.Label
	Public lblCustomer24 As System.Windows.Forms.Label
	Public lblCustomer25 As System.Windows.Forms.Label
	Public lblCustomer26 As System.Windows.Forms.Label
	''' <summary>
	''' Every column prefix works the same way in SelectItem: lblFile3 gives the column text
	''' "lblFile", and lblUserID5 gives "lblUserID".
	''' </summary>
	Public lblFile0 As System.Windows.Forms.Label
	Public lblFile1 As System.Windows.Forms.Label
	Public lblFile2 As System.Windows.Forms.Label
	Public lblFile3 As System.Windows.Forms.Label
	Public lblFile4 As System.Windows.Forms.Label
	Public lblFile5 As System.Windows.Forms.Label
	Public lblFile6 As System.Windows.Forms.Label
	Public lblFile7 As System.Windows.Forms.Label
	Public lblFile8 As System.Windows.Forms.Label
	Public lblFile9 As System.Windows.Forms.Label
	Public lblFile10 As System.Windows.Forms.Label
	Public lblFile11 As System.Windows.Forms.Label
	Public lblFile12 As System.Windows.Forms.Label
	Public lblFile13 As System.Windows.Forms.Label
	Public lblFile14 As System.Windows.Forms.Label
	Public lblFile15 As System.Windows.Forms.Label
	Public lblFile16 As System.Windows.Forms.Label
	Public lblFile17 As System.Windows.Forms.Label
	Public lblFile18 As System.Windows.Forms.Label
	Public lblFile19 As System.Windows.Forms.Label
	Public lblFile20 As System.Windows.Forms.Label
	Public lblFile21 As System.Windows.Forms.Label
	Public lblFile22 As System.Windows.Forms.Label
	Public lblFile23 As System.Windows.Forms.Label
	Public lblFile24 As System.Windows.Forms.Label
	Public lblFile25 As System.Windows.Forms.Label
	Public lblFile26 As System.Windows.Forms.Label
	Public lblModified0 As System.Windows.Forms.Label
	Public lblModified1 As System.Windows.Forms.Label
	Public lblModified2 As System.Windows.Forms.Label
	Public lblModified3 As System.Windows.Forms.Label
	Public lblModified4 As System.Windows.Forms.Label
	Public lblModified5 As System.Windows.Forms.Label
	Public lblModified6 As System.Windows.Forms.Label
	Public lblModified7 As System.Windows.Forms.Label
	Public lblModified8 As System.Windows.Forms.Label
	Public lblModified9 As System.Windows.Forms.Label
	Public lblModified10 As System.Windows.Forms.Label
	Public lblModified11 As System.Windows.Forms.Label
	Public lblModified12 As System.Windows.Forms.Label
	Public lblModified13 As System.Windows.Forms.Label
	Public lblModified14 As System.Windows.Forms.Label
	Public lblModified15 As System.Windows.Forms.Label
	Public lblModified16 As System.Windows.Forms.Label
	Public lblModified17 As System.Windows.Forms.Label
	Public lblModified18 As System.Windows.Forms.Label
	Public lblModified19 As System.Windows.Forms.Label
	Public lblModified20 As System.Windows.Forms.Label
	Public lblModified21 As System.Windows.Forms.Label
	Public lblModified22 As System.Windows.Forms.Label
	Public lblModified23 As System.Windows.Forms.Label
	Public lblModified24 As System.Windows.Forms.Label
	Public lblModified25 As System.Windows.Forms.Label
	Public lblModified26 As System.Windows.Forms.Label
	''' <summary>
	''' It gets line handlers only if it sits directly in Frame1 with a numeric Tag; otherwise a
	''' click on it raises nothing.
	''' </summary>
	Public lblNoQuote As System.Windows.Forms.Label
	Public lblRevision0 As System.Windows.Forms.Label
	Public lblRevision1 As System.Windows.Forms.Label
	Public lblRevision2 As System.Windows.Forms.Label
	Public lblRevision3 As System.Windows.Forms.Label
	Public lblRevision4 As System.Windows.Forms.Label
	Public lblRevision5 As System.Windows.Forms.Label
	Public lblRevision6 As System.Windows.Forms.Label
	Public lblRevision7 As System.Windows.Forms.Label
	Public lblRevision8 As System.Windows.Forms.Label
	Public lblRevision9 As System.Windows.Forms.Label
	Public lblRevision10 As System.Windows.Forms.Label
	Public lblRevision11 As System.Windows.Forms.Label
	Public lblRevision12 As System.Windows.Forms.Label
	Public lblRevision13 As System.Windows.Forms.Label
	Public lblRevision14 As System.Windows.Forms.Label
	Public lblRevision15 As System.Windows.Forms.Label
	Public lblRevision16 As System.Windows.Forms.Label
	Public lblRevision17 As System.Windows.Forms.Label
	Public lblRevision18 As System.Windows.Forms.Label
	Public lblRevision19 As System.Windows.Forms.Label
	Public lblRevision20 As System.Windows.Forms.Label
	Public lblRevision21 As System.Windows.Forms.Label
	Public lblRevision22 As System.Windows.Forms.Label
	Public lblRevision23 As System.Windows.Forms.Label
	Public lblRevision24 As System.Windows.Forms.Label
	Public lblRevision25 As System.Windows.Forms.Label
	Public lblRevision26 As System.Windows.Forms.Label
	Public lblTower0 As System.Windows.Forms.Label
	Public lblTower1 As System.Windows.Forms.Label
	Public lblTower2 As System.Windows.Forms.Label
	Public lblTower3 As System.Windows.Forms.Label
	Public lblTower4 As System.Windows.Forms.Label
	Public lblTower5 As System.Windows.Forms.Label
	Public lblTower6 As System.Windows.Forms.Label
	Public lblTower7 As System.Windows.Forms.Label
	Public lblTower8 As System.Windows.Forms.Label
	Public lblTower9 As System.Windows.Forms.Label
	Public lblTower10 As System.Windows.Forms.Label
	Public lblTower11 As System.Windows.Forms.Label
	Public lblTower12 As System.Windows.Forms.Label
	Public lblTower13 As System.Windows.Forms.Label
	Public lblTower14 As System.Windows.Forms.Label
	Public lblTower15 As System.Windows.Forms.Label
	Public lblTower16 As System.Windows.Forms.Label
	Public lblTower17 As System.Windows.Forms.Label
	Public lblTower18 As System.Windows.Forms.Label
	Public lblTower19 As System.Windows.Forms.Label
	Public lblTower20 As System.Windows.Forms.Label
	Public lblTower21 As System.Windows.Forms.Label
	Public lblTower22 As System.Windows.Forms.Label
	Public lblTower23 As System.Windows.Forms.Label
	Public lblTower24 As System.Windows.Forms.Label
	Public lblTower25 As System.Windows.Forms.Label
	Public lblTower26 As System.Windows.Forms.Label
	Public lblUserID0 As System.Windows.Forms.Label
	Public lblUserID1 As System.Windows.Forms.Label
	Public lblUserID2 As System.Windows.Forms.Label
	Public lblUserID3 As System.Windows.Forms.Label
	Public lblUserID4 As System.Windows.Forms.Label
	Public lblUserID5 As System.Windows.Forms.Label
	Public lblUserID6 As System.Windows.Forms.Label
	Public lblUserID7 As System.Windows.Forms.Label
	Public lblUserID8 As System.Windows.Forms.Label
	Public lblUserID9 As System.Windows.Forms.Label
	Public lblUserID10 As System.Windows.Forms.Label
	Public lblUserID11 As System.Windows.Forms.Label
	Public lblUserID12 As System.Windows.Forms.Label
	Public lblUserID13 As System.Windows.Forms.Label
	Public lblUserID14 As System.Windows.Forms.Label
	Public lblUserID15 As System.Windows.Forms.Label
	Public lblUserID16 As System.Windows.Forms.Label
	Public lblUserID17 As System.Windows.Forms.Label
	Public lblUserID18 As System.Windows.Forms.Label
	Public lblUserID19 As System.Windows.Forms.Label
	Public lblUserID20 As System.Windows.Forms.Label
	Public lblUserID21 As System.Windows.Forms.Label
	Public lblUserID22 As System.Windows.Forms.Label
	Public lblUserID23 As System.Windows.Forms.Label
	Public lblUserID24 As System.Windows.Forms.Label
	Public lblUserID25 As System.Windows.Forms.Label
	Public lblUserID26 As System.Windows.Forms.Label
	''' <summary>
	''' Declared as a Label. Its name does not start with "lbl", so InitializeLines never wires it,
	''' even if it sits inside Frame1.
	''' </summary>
	Public txtOptions As System.Windows.Forms.Label
	Public WithEvents ToolTip1 As System.Windows.Forms.ToolTip
#End Region

#Region "Events"
	''' <summary>
	''' Raised by mnuPreferences; it carries no data.
	''' </summary>
	Public Event GetPreferences()
	''' <summary>
	''' Carries the Keys value narrowed to Short: Down 40, Up 38, Right 39, Left 37, Enter 13,
	''' Delete 46. A delete chosen from the context menu also arrives as 46.
	''' </summary>
	Public Event KeyAction(ByVal KeyCode As Short)
	''' <summary>
	''' Opens the case of the line with this tag (a negative tag: the line selected).
	''' </summary>
	Public Event LoadCase(ByVal intTagIndex As Short)
	''' <summary>
	''' A click on a line: the label column (lblFile, lblCustomer...) and the line's tag.
	''' </summary>
	Public Event SelectItem(ByVal strColumn As String, ByVal intTagIndex As Short)
	''' <summary>
	''' A click on a column heading (btnFile, btnProject...).
	''' </summary>
	Public Event SortQuotes(ByVal strButton As String)
	''' <summary>
	''' Carries the scroll bar's new value, narrowed to Short.
	''' </summary>
	Public Event ScrollQuotes(ByVal intTopIndex As Short)
	''' <summary>
	''' Raised by cmdChangeDir only.
	''' </summary>
	Public Event ChangeFolder()
	''' <summary>
	''' Raised both by cmdNewQuote and by the mnuNewCase menu item.
	''' </summary>
	Public Event NewCase()
	''' <summary>
	''' Raised by mnuImportGenericFile, which InitializeLines makes visible.
	''' </summary>
	Public Event ImportGeneric()
	''' <summary>
	''' isProII is True only when mnuPROII was clicked; mnuAspen gives False.
	''' </summary>
	Public Event ImportSimFile(ByVal isProII As Boolean)
	''' <summary>
	''' A tower of the imported simulation, picked in cmnuSimTwr (1 for the first).
	''' </summary>
	Public Event ShowSimTower(ByVal intTwrIndex As Short)
	''' <summary>
	''' The Help menu, with the codes of the other screens: 115 contents, 116 about, 117 offices,
	''' 118 assistance, 162 licence agreement, 241 web site, 242 school.
	''' </summary>
	Public Event ActivateHelp(ByVal intCode As Short, ByVal intHelpIndex As Short)
	''' <summary>
	''' Raised by cmdExit, by mnuExit and when the user closes the window. For cmdExit and mnuExit
	''' the form does not close itself.
	''' </summary>
	Public Event ExitProgram()
#End Region

#Region "Control handlers"
	''' <summary>
	''' The arrow keys, Enter and Delete act on the list whichever control has the focus.
	''' </summary>
	Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
		' keyData holds the key plus its modifier bits, so only the bare keys match: Keys.Down
		' (40) matches, but Shift+Down (Keys.Down Or Keys.Shift, 65576) falls through to the base
		' handling.
		Select Case keyData
			Case Keys.Down, Keys.Up, Keys.Right, Keys.Left, Keys.Enter, Keys.Delete
				RaiseEvent KeyAction(keyData)
				' True marks the key as handled, so the focused control never receives it: Enter
				' does not press a focused button, and the arrows do not move the scroll bar or
				' the focus.
				Return True
		End Select
		Return MyBase.ProcessCmdKey(msg, keyData)
	End Function

	Private Sub lblLine_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs)
		' sender is late bound under Option Strict Off, so Name and Tag are read at run time.
		' TrimEnd strips all trailing digits, so lblRevision14 with Tag 14 raises ("lblRevision",
		' 14). SelectItem is raised for every mouse button before the context menu appears, so the
		' listener already has the line selected when a menu item is chosen.
		RaiseEvent SelectItem(sender.Name.TrimEnd("0123456789".ToCharArray()), CShort(sender.Tag))
		' e.Location is relative to the label, which is the point Show expects when it is given
		' the label as the control.
		If e.Button = MouseButtons.Right Then cmnuOption.Show(sender, e.Location)
	End Sub

	Private Sub lblLine_DoubleClick(ByVal sender As Object, ByVal e As EventArgs)
		' A double-click is preceded by MouseDown, so SelectItem has already been raised for this
		' line; LoadCase then carries the line's non-negative Tag.
		RaiseEvent LoadCase(CShort(sender.Tag))
	End Sub

	Private Sub cmnuLoad_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmnuLoad.Click
		' The menu item has no row of its own, so -1 asks for the line already selected.
		RaiseEvent LoadCase(-1)
	End Sub

	Private Sub cmnuDelete_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmnuDelete.Click
		' Goes through the Delete key path, so the listener handles menu deletions and keyboard
		' deletions in one place.
		RaiseEvent KeyAction(Keys.Delete)
	End Sub

	Private Sub btnSort_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnFile.Click, btnProject.Click, btnTower.Click, btnCase.Click, btnRev.Click, btnBy.Click, btnCreated.Click, btnModified.Click
		' Passes the clicked button's Name, for example "btnCreated"; one handler serves all eight
		' headings.
		RaiseEvent SortQuotes(sender.Name)
	End Sub

	Private Sub VScroll1_Scroll(ByVal sender As Object, ByVal e As ScrollEventArgs) Handles VScroll1.Scroll
		' e.NewValue is narrowed from Integer to Short. Scroll fires repeatedly while the thumb is
		' dragged and once more at EndScroll, so the listener can receive the same value twice.
		RaiseEvent ScrollQuotes(e.NewValue)
	End Sub

	Private Sub cmdChangeDir_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdChangeDir.Click
		RaiseEvent ChangeFolder()
	End Sub

	Private Sub cmdNewQuote_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdNewQuote.Click, mnuNewCase.Click
		' The button and the File menu item raise the same event, so both take one path.
		RaiseEvent NewCase()
	End Sub

	Private Sub mnuImportGenericFile_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuImportGenericFile.Click
		RaiseEvent ImportGeneric()
	End Sub

	Private Sub mnuPROII_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuPROII.Click, mnuAspen.Click
		' The result depends on which of the two items is the sender, not on their text.
		RaiseEvent ImportSimFile(sender Is mnuPROII)
	End Sub

	Private Sub cmnuSimTwr_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem3.Click, MenuItem4.Click, MenuItem5.Click, MenuItem6.Click, MenuItem7.Click, MenuItem8.Click, MenuItem9.Click, MenuItem10.Click, MenuItem11.Click, MenuItem12.Click, MenuItem13.Click, MenuItem14.Click, MenuItem15.Click, MenuItem16.Click, MenuItem17.Click, MenuItem18.Click, MenuItem19.Click, MenuItem20.Click, MenuItem21.Click, MenuItem22.Click
		' MenuItem.Index is the zero-based position in the parent menu, so the first item gives 1
		' and the twentieth gives 20. Reordering the items, or putting another item before them in
		' the same menu, changes the numbers sent.
		RaiseEvent ShowSimTower(sender.Index + 1)
	End Sub

	Private Sub mnuPreferences_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuPreferences.Click
		' Raises only; no preferences are read or shown by this form.
		RaiseEvent GetPreferences()
	End Sub

	Private Sub mnuHelpContents_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuHelpContents.Click
		' Every Help item passes 0 as the second argument; only the first code tells the items
		' apart.
		RaiseEvent ActivateHelp(115, 0)
	End Sub

	Private Sub mnuAbout_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuAbout.Click
		RaiseEvent ActivateHelp(116, 0)
	End Sub

	Private Sub mnuOffices_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuOffices.Click
		RaiseEvent ActivateHelp(117, 0)
	End Sub

	Private Sub mnuAssistance_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuAssistance.Click
		RaiseEvent ActivateHelp(118, 0)
	End Sub

	Private Sub mnuLicense_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuLicense.Click
		RaiseEvent ActivateHelp(162, 0)
	End Sub

	Private Sub mnuKGWebSite_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuKGWebSite.Click
		RaiseEvent ActivateHelp(241, 0)
	End Sub

	Private Sub mnuSchool_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuSchool.Click
		RaiseEvent ActivateHelp(242, 0)
	End Sub

	''' <summary>
	''' Exit, File › Exit and closing the window end the program.
	''' </summary>
	Private Sub cmdExit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdExit.Click, mnuExit.Click
		' Raises only; closing the window is left to the listener.
		RaiseEvent ExitProgram()
	End Sub

	Private Sub frmQuotesBase_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
		' Only UserClosing raises the event, so a close through Application.Exit or a Windows
		' shutdown does not. A Close call from code also reports UserClosing, so a listener that
		' answers ExitProgram by closing this form receives ExitProgram again. The close is not
		' cancelled here, and the listener cannot cancel it either, because the event does not
		' pass e.
		If e.CloseReason = CloseReason.UserClosing Then RaiseEvent ExitProgram()
	End Sub
#End Region
End Class
