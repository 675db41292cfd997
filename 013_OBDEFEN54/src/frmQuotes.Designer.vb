Partial Friend Class frmQuotes
	Inherits frmQuotesBase
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()>
	Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.Frame1 = New System.Windows.Forms.GroupBox
		Me.Tab34 = New System.Windows.Forms.Label
		Me.Tab18 = New System.Windows.Forms.Label
		Me.cmdChangeDir = New System.Windows.Forms.Button
		Me.btnProject = New System.Windows.Forms.Button
		Me.cmdExit = New System.Windows.Forms.Button
		Me.cmdNewQuote = New System.Windows.Forms.Button
		Me.btnFile = New System.Windows.Forms.Button
		Me.btnRev = New System.Windows.Forms.Button
		Me.btnBy = New System.Windows.Forms.Button
		Me.btnTower = New System.Windows.Forms.Button
		Me.btnCase = New System.Windows.Forms.Button
		Me.btnCreated = New System.Windows.Forms.Button
		Me.btnModified = New System.Windows.Forms.Button
		Me.VScroll1 = New System.Windows.Forms.VScrollBar
		Me.lblCustomer0 = New System.Windows.Forms.Label
		Me.lblCustomer1 = New System.Windows.Forms.Label
		Me.lblCustomer2 = New System.Windows.Forms.Label
		Me.lblCustomer3 = New System.Windows.Forms.Label
		Me.lblCustomer4 = New System.Windows.Forms.Label
		Me.lblCustomer5 = New System.Windows.Forms.Label
		Me.lblCustomer6 = New System.Windows.Forms.Label
		Me.lblCustomer7 = New System.Windows.Forms.Label
		Me.lblCustomer8 = New System.Windows.Forms.Label
		Me.lblCustomer9 = New System.Windows.Forms.Label
		Me.lblCustomer10 = New System.Windows.Forms.Label
		Me.lblCustomer11 = New System.Windows.Forms.Label
		Me.lblCustomer12 = New System.Windows.Forms.Label
		Me.lblCustomer13 = New System.Windows.Forms.Label
		Me.lblCustomer14 = New System.Windows.Forms.Label
		Me.lblCustomer15 = New System.Windows.Forms.Label
		Me.lblCustomer16 = New System.Windows.Forms.Label
		Me.lblCustomer17 = New System.Windows.Forms.Label
		Me.lblCustomer18 = New System.Windows.Forms.Label
		Me.lblCustomer19 = New System.Windows.Forms.Label
		Me.lblCustomer20 = New System.Windows.Forms.Label
		Me.lblCustomer21 = New System.Windows.Forms.Label
		Me.lblCustomer22 = New System.Windows.Forms.Label
		Me.lblCustomer23 = New System.Windows.Forms.Label
		Me.lblCustomer24 = New System.Windows.Forms.Label
		Me.lblCustomer25 = New System.Windows.Forms.Label
		Me.lblCustomer26 = New System.Windows.Forms.Label
		Me.lblFile0 = New System.Windows.Forms.Label
		Me.lblFile1 = New System.Windows.Forms.Label
		Me.lblRevision0 = New System.Windows.Forms.Label
		Me.lblRevision1 = New System.Windows.Forms.Label
		Me.lblRevision2 = New System.Windows.Forms.Label
		Me.lblRevision3 = New System.Windows.Forms.Label
		Me.lblRevision4 = New System.Windows.Forms.Label
		Me.lblRevision5 = New System.Windows.Forms.Label
		Me.lblRevision6 = New System.Windows.Forms.Label
		Me.lblRevision7 = New System.Windows.Forms.Label
		Me.lblRevision8 = New System.Windows.Forms.Label
		Me.lblRevision9 = New System.Windows.Forms.Label
		Me.lblRevision10 = New System.Windows.Forms.Label
		Me.lblRevision11 = New System.Windows.Forms.Label
		Me.lblRevision12 = New System.Windows.Forms.Label
		Me.lblRevision13 = New System.Windows.Forms.Label
		Me.lblRevision14 = New System.Windows.Forms.Label
		Me.lblRevision15 = New System.Windows.Forms.Label
		Me.lblRevision16 = New System.Windows.Forms.Label
		Me.lblRevision17 = New System.Windows.Forms.Label
		Me.lblRevision18 = New System.Windows.Forms.Label
		Me.lblRevision19 = New System.Windows.Forms.Label
		Me.lblRevision20 = New System.Windows.Forms.Label
		Me.lblRevision21 = New System.Windows.Forms.Label
		Me.lblRevision22 = New System.Windows.Forms.Label
		Me.lblRevision23 = New System.Windows.Forms.Label
		Me.lblRevision24 = New System.Windows.Forms.Label
		Me.lblRevision25 = New System.Windows.Forms.Label
		Me.lblRevision26 = New System.Windows.Forms.Label
		Me.lblTower0 = New System.Windows.Forms.Label
		Me.lblTower1 = New System.Windows.Forms.Label
		Me.lblTower2 = New System.Windows.Forms.Label
		Me.lblTower3 = New System.Windows.Forms.Label
		Me.lblTower4 = New System.Windows.Forms.Label
		Me.lblTower5 = New System.Windows.Forms.Label
		Me.lblTower6 = New System.Windows.Forms.Label
		Me.lblTower7 = New System.Windows.Forms.Label
		Me.lblTower8 = New System.Windows.Forms.Label
		Me.lblTower9 = New System.Windows.Forms.Label
		Me.lblTower10 = New System.Windows.Forms.Label
		Me.lblTower11 = New System.Windows.Forms.Label
		Me.lblTower12 = New System.Windows.Forms.Label
		Me.lblTower13 = New System.Windows.Forms.Label
		Me.lblTower14 = New System.Windows.Forms.Label
		Me.lblTower15 = New System.Windows.Forms.Label
		Me.lblTower16 = New System.Windows.Forms.Label
		Me.lblTower17 = New System.Windows.Forms.Label
		Me.lblTower18 = New System.Windows.Forms.Label
		Me.lblTower19 = New System.Windows.Forms.Label
		Me.lblTower20 = New System.Windows.Forms.Label
		Me.lblTower21 = New System.Windows.Forms.Label
		Me.lblTower22 = New System.Windows.Forms.Label
		Me.lblTower23 = New System.Windows.Forms.Label
		Me.lblTower24 = New System.Windows.Forms.Label
		Me.lblTower25 = New System.Windows.Forms.Label
		Me.lblTower26 = New System.Windows.Forms.Label
		Me.lblCase0 = New System.Windows.Forms.Label
		Me.lblCase1 = New System.Windows.Forms.Label
		Me.lblCase2 = New System.Windows.Forms.Label
		Me.lblCase3 = New System.Windows.Forms.Label
		Me.lblCase4 = New System.Windows.Forms.Label
		Me.lblCase5 = New System.Windows.Forms.Label
		Me.lblCase6 = New System.Windows.Forms.Label
		Me.lblCase7 = New System.Windows.Forms.Label
		Me.lblCase8 = New System.Windows.Forms.Label
		Me.lblCase9 = New System.Windows.Forms.Label
		Me.lblCase10 = New System.Windows.Forms.Label
		Me.lblCase11 = New System.Windows.Forms.Label
		Me.lblCase12 = New System.Windows.Forms.Label
		Me.lblCase13 = New System.Windows.Forms.Label
		Me.lblCase14 = New System.Windows.Forms.Label
		Me.lblCase15 = New System.Windows.Forms.Label
		Me.lblCase16 = New System.Windows.Forms.Label
		Me.lblCase17 = New System.Windows.Forms.Label
		Me.lblCase18 = New System.Windows.Forms.Label
		Me.lblCase19 = New System.Windows.Forms.Label
		Me.lblCase20 = New System.Windows.Forms.Label
		Me.lblCase21 = New System.Windows.Forms.Label
		Me.lblCase22 = New System.Windows.Forms.Label
		Me.lblCase23 = New System.Windows.Forms.Label
		Me.lblCase24 = New System.Windows.Forms.Label
		Me.lblCase25 = New System.Windows.Forms.Label
		Me.lblCase26 = New System.Windows.Forms.Label
		Me.lblUserID0 = New System.Windows.Forms.Label
		Me.lblUserID1 = New System.Windows.Forms.Label
		Me.lblUserID2 = New System.Windows.Forms.Label
		Me.lblUserID3 = New System.Windows.Forms.Label
		Me.lblUserID4 = New System.Windows.Forms.Label
		Me.lblUserID5 = New System.Windows.Forms.Label
		Me.lblUserID6 = New System.Windows.Forms.Label
		Me.lblUserID7 = New System.Windows.Forms.Label
		Me.lblUserID8 = New System.Windows.Forms.Label
		Me.lblUserID9 = New System.Windows.Forms.Label
		Me.lblUserID10 = New System.Windows.Forms.Label
		Me.lblUserID11 = New System.Windows.Forms.Label
		Me.lblUserID12 = New System.Windows.Forms.Label
		Me.lblUserID13 = New System.Windows.Forms.Label
		Me.lblUserID14 = New System.Windows.Forms.Label
		Me.lblUserID15 = New System.Windows.Forms.Label
		Me.lblUserID16 = New System.Windows.Forms.Label
		Me.lblUserID17 = New System.Windows.Forms.Label
		Me.lblUserID18 = New System.Windows.Forms.Label
		Me.lblUserID19 = New System.Windows.Forms.Label
		Me.lblUserID20 = New System.Windows.Forms.Label
		Me.lblUserID21 = New System.Windows.Forms.Label
		Me.lblUserID22 = New System.Windows.Forms.Label
		Me.lblUserID23 = New System.Windows.Forms.Label
		Me.lblUserID24 = New System.Windows.Forms.Label
		Me.lblUserID25 = New System.Windows.Forms.Label
		Me.lblUserID26 = New System.Windows.Forms.Label
		Me.lblCreated0 = New System.Windows.Forms.Label
		Me.lblCreated1 = New System.Windows.Forms.Label
		Me.lblCreated2 = New System.Windows.Forms.Label
		Me.lblCreated3 = New System.Windows.Forms.Label
		Me.lblCreated4 = New System.Windows.Forms.Label
		Me.lblCreated5 = New System.Windows.Forms.Label
		Me.lblCreated6 = New System.Windows.Forms.Label
		Me.lblCreated7 = New System.Windows.Forms.Label
		Me.lblCreated8 = New System.Windows.Forms.Label
		Me.lblCreated9 = New System.Windows.Forms.Label
		Me.lblCreated10 = New System.Windows.Forms.Label
		Me.lblCreated11 = New System.Windows.Forms.Label
		Me.lblCreated12 = New System.Windows.Forms.Label
		Me.lblCreated13 = New System.Windows.Forms.Label
		Me.lblCreated14 = New System.Windows.Forms.Label
		Me.lblCreated15 = New System.Windows.Forms.Label
		Me.lblCreated16 = New System.Windows.Forms.Label
		Me.lblCreated17 = New System.Windows.Forms.Label
		Me.lblCreated18 = New System.Windows.Forms.Label
		Me.lblCreated19 = New System.Windows.Forms.Label
		Me.lblCreated20 = New System.Windows.Forms.Label
		Me.lblCreated21 = New System.Windows.Forms.Label
		Me.lblCreated22 = New System.Windows.Forms.Label
		Me.lblCreated23 = New System.Windows.Forms.Label
		Me.lblCreated24 = New System.Windows.Forms.Label
		Me.lblCreated25 = New System.Windows.Forms.Label
		Me.lblCreated26 = New System.Windows.Forms.Label
		Me.lblModified0 = New System.Windows.Forms.Label
		Me.lblModified1 = New System.Windows.Forms.Label
		Me.lblModified2 = New System.Windows.Forms.Label
		Me.lblModified3 = New System.Windows.Forms.Label
		Me.lblModified4 = New System.Windows.Forms.Label
		Me.lblModified5 = New System.Windows.Forms.Label
		Me.lblModified6 = New System.Windows.Forms.Label
		Me.lblModified7 = New System.Windows.Forms.Label
		Me.lblModified8 = New System.Windows.Forms.Label
		Me.lblModified9 = New System.Windows.Forms.Label
		Me.lblModified10 = New System.Windows.Forms.Label
		Me.lblModified11 = New System.Windows.Forms.Label
		Me.lblModified12 = New System.Windows.Forms.Label
		Me.lblModified13 = New System.Windows.Forms.Label
		Me.lblModified14 = New System.Windows.Forms.Label
		Me.lblModified15 = New System.Windows.Forms.Label
		Me.lblModified16 = New System.Windows.Forms.Label
		Me.lblModified17 = New System.Windows.Forms.Label
		Me.lblModified18 = New System.Windows.Forms.Label
		Me.lblModified19 = New System.Windows.Forms.Label
		Me.lblModified20 = New System.Windows.Forms.Label
		Me.lblModified21 = New System.Windows.Forms.Label
		Me.lblModified22 = New System.Windows.Forms.Label
		Me.lblModified23 = New System.Windows.Forms.Label
		Me.lblModified24 = New System.Windows.Forms.Label
		Me.lblModified25 = New System.Windows.Forms.Label
		Me.lblModified26 = New System.Windows.Forms.Label
		Me.fraNoQuote = New System.Windows.Forms.Panel
		Me.lblNoQuote = New System.Windows.Forms.Label
		Me.lblFile2 = New System.Windows.Forms.Label
		Me.lblFile3 = New System.Windows.Forms.Label
		Me.lblFile4 = New System.Windows.Forms.Label
		Me.lblFile5 = New System.Windows.Forms.Label
		Me.lblFile6 = New System.Windows.Forms.Label
		Me.lblFile7 = New System.Windows.Forms.Label
		Me.lblFile8 = New System.Windows.Forms.Label
		Me.lblFile9 = New System.Windows.Forms.Label
		Me.lblFile10 = New System.Windows.Forms.Label
		Me.lblFile11 = New System.Windows.Forms.Label
		Me.lblFile12 = New System.Windows.Forms.Label
		Me.lblFile13 = New System.Windows.Forms.Label
		Me.lblFile14 = New System.Windows.Forms.Label
		Me.lblFile15 = New System.Windows.Forms.Label
		Me.lblFile16 = New System.Windows.Forms.Label
		Me.lblFile17 = New System.Windows.Forms.Label
		Me.lblFile18 = New System.Windows.Forms.Label
		Me.lblFile19 = New System.Windows.Forms.Label
		Me.lblFile20 = New System.Windows.Forms.Label
		Me.lblFile21 = New System.Windows.Forms.Label
		Me.lblFile22 = New System.Windows.Forms.Label
		Me.lblFile23 = New System.Windows.Forms.Label
		Me.lblFile24 = New System.Windows.Forms.Label
		Me.lblFile25 = New System.Windows.Forms.Label
		Me.lblFile26 = New System.Windows.Forms.Label
		Me.txtOptions = New System.Windows.Forms.Label
		Me.mnuNewCase = New System.Windows.Forms.MenuItem
		Me._mnuFile_2 = New System.Windows.Forms.MenuItem
		Me.mnuImport = New System.Windows.Forms.MenuItem
		Me._mnuFile_4 = New System.Windows.Forms.MenuItem
		Me.mnuProperty = New System.Windows.Forms.MenuItem
		Me.mnuExit = New System.Windows.Forms.MenuItem
		Me.mnuHelpContents = New System.Windows.Forms.MenuItem
		Me._mnuHelp_2 = New System.Windows.Forms.MenuItem
		Me.mnuOffices = New System.Windows.Forms.MenuItem
		Me.mnuAssistance = New System.Windows.Forms.MenuItem
		Me._mnuHelp_5 = New System.Windows.Forms.MenuItem
		Me.mnuAbout = New System.Windows.Forms.MenuItem
		Me.MainMenu1 = New System.Windows.Forms.MainMenu(Me.components)
		Me.mnuFileMain = New System.Windows.Forms.MenuItem
		Me.mnuImportGenericFile = New System.Windows.Forms.MenuItem
		Me.mnuImportSimFile = New System.Windows.Forms.MenuItem
		Me.mnuPROII = New System.Windows.Forms.MenuItem
		Me.mnuAspen = New System.Windows.Forms.MenuItem
		Me.mnuPreferences = New System.Windows.Forms.MenuItem
		Me.mnuOptionMain = New System.Windows.Forms.MenuItem
		Me.mnuHelpMain = New System.Windows.Forms.MenuItem
		Me.mnuKGWebSite = New System.Windows.Forms.MenuItem
		Me.mnuSchool = New System.Windows.Forms.MenuItem
		Me.MenuItem1 = New System.Windows.Forms.MenuItem
		Me.mnuLicense = New System.Windows.Forms.MenuItem
		Me.cmnuOption = New System.Windows.Forms.ContextMenu
		Me.cmnuLoad = New System.Windows.Forms.MenuItem
		Me.MenuItem2 = New System.Windows.Forms.MenuItem
		Me.cmnuDelete = New System.Windows.Forms.MenuItem
		Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog
		Me.cmnuSimTwr = New System.Windows.Forms.ContextMenu
		Me.MenuItem3 = New System.Windows.Forms.MenuItem
		Me.MenuItem4 = New System.Windows.Forms.MenuItem
		Me.MenuItem5 = New System.Windows.Forms.MenuItem
		Me.MenuItem6 = New System.Windows.Forms.MenuItem
		Me.MenuItem7 = New System.Windows.Forms.MenuItem
		Me.MenuItem8 = New System.Windows.Forms.MenuItem
		Me.MenuItem9 = New System.Windows.Forms.MenuItem
		Me.MenuItem10 = New System.Windows.Forms.MenuItem
		Me.MenuItem11 = New System.Windows.Forms.MenuItem
		Me.MenuItem12 = New System.Windows.Forms.MenuItem
		Me.MenuItem13 = New System.Windows.Forms.MenuItem
		Me.MenuItem14 = New System.Windows.Forms.MenuItem
		Me.MenuItem15 = New System.Windows.Forms.MenuItem
		Me.MenuItem16 = New System.Windows.Forms.MenuItem
		Me.MenuItem17 = New System.Windows.Forms.MenuItem
		Me.MenuItem18 = New System.Windows.Forms.MenuItem
		Me.MenuItem19 = New System.Windows.Forms.MenuItem
		Me.MenuItem20 = New System.Windows.Forms.MenuItem
		Me.MenuItem21 = New System.Windows.Forms.MenuItem
		Me.MenuItem22 = New System.Windows.Forms.MenuItem
		Me.cmnuSimSections = New System.Windows.Forms.ContextMenu
		Me.MenuItem23 = New System.Windows.Forms.MenuItem
		Me.MenuItem24 = New System.Windows.Forms.MenuItem
		Me.MenuItem25 = New System.Windows.Forms.MenuItem
		Me.MenuItem26 = New System.Windows.Forms.MenuItem
		Me.MenuItem27 = New System.Windows.Forms.MenuItem
		Me.MenuItem28 = New System.Windows.Forms.MenuItem
		Me.MenuItem29 = New System.Windows.Forms.MenuItem
		Me.MenuItem30 = New System.Windows.Forms.MenuItem
		Me.MenuItem31 = New System.Windows.Forms.MenuItem
		Me.MenuItem32 = New System.Windows.Forms.MenuItem
		Me.MenuItem33 = New System.Windows.Forms.MenuItem
		Me.MenuItem34 = New System.Windows.Forms.MenuItem
		Me.MenuItem35 = New System.Windows.Forms.MenuItem
		Me.MenuItem36 = New System.Windows.Forms.MenuItem
		Me.MenuItem37 = New System.Windows.Forms.MenuItem
		Me.MenuItem38 = New System.Windows.Forms.MenuItem
		Me.MenuItem39 = New System.Windows.Forms.MenuItem
		Me.MenuItem40 = New System.Windows.Forms.MenuItem
		Me.MenuItem41 = New System.Windows.Forms.MenuItem
		Me.MenuItem42 = New System.Windows.Forms.MenuItem
		Me.MenuItem43 = New System.Windows.Forms.MenuItem
		Me.MenuItem44 = New System.Windows.Forms.MenuItem
		Me.MenuItem45 = New System.Windows.Forms.MenuItem
		Me.MenuItem46 = New System.Windows.Forms.MenuItem
		Me.MenuItem47 = New System.Windows.Forms.MenuItem
		Me.MenuItem48 = New System.Windows.Forms.MenuItem
		Me.MenuItem49 = New System.Windows.Forms.MenuItem
		Me.MenuItem50 = New System.Windows.Forms.MenuItem
		Me.MenuItem51 = New System.Windows.Forms.MenuItem
		Me.MenuItem52 = New System.Windows.Forms.MenuItem
		Me.PrintDialog1 = New System.Windows.Forms.PrintDialog
		Me.Frame1.SuspendLayout()
		Me.fraNoQuote.SuspendLayout()
		Me.SuspendLayout()
		'
		'Frame1
		'
		Me.Frame1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.Frame1.Controls.Add(Me.Tab34)
		Me.Frame1.Controls.Add(Me.Tab18)
		Me.Frame1.Controls.Add(Me.cmdChangeDir)
		Me.Frame1.Controls.Add(Me.btnProject)
		Me.Frame1.Controls.Add(Me.cmdExit)
		Me.Frame1.Controls.Add(Me.cmdNewQuote)
		Me.Frame1.Controls.Add(Me.btnFile)
		Me.Frame1.Controls.Add(Me.btnRev)
		Me.Frame1.Controls.Add(Me.btnBy)
		Me.Frame1.Controls.Add(Me.btnTower)
		Me.Frame1.Controls.Add(Me.btnCase)
		Me.Frame1.Controls.Add(Me.btnCreated)
		Me.Frame1.Controls.Add(Me.btnModified)
		Me.Frame1.Controls.Add(Me.VScroll1)
		Me.Frame1.Controls.Add(Me.lblCustomer0)
		Me.Frame1.Controls.Add(Me.lblCustomer1)
		Me.Frame1.Controls.Add(Me.lblCustomer2)
		Me.Frame1.Controls.Add(Me.lblCustomer3)
		Me.Frame1.Controls.Add(Me.lblCustomer4)
		Me.Frame1.Controls.Add(Me.lblCustomer5)
		Me.Frame1.Controls.Add(Me.lblCustomer6)
		Me.Frame1.Controls.Add(Me.lblCustomer7)
		Me.Frame1.Controls.Add(Me.lblCustomer8)
		Me.Frame1.Controls.Add(Me.lblCustomer9)
		Me.Frame1.Controls.Add(Me.lblCustomer10)
		Me.Frame1.Controls.Add(Me.lblCustomer11)
		Me.Frame1.Controls.Add(Me.lblCustomer12)
		Me.Frame1.Controls.Add(Me.lblCustomer13)
		Me.Frame1.Controls.Add(Me.lblCustomer14)
		Me.Frame1.Controls.Add(Me.lblCustomer15)
		Me.Frame1.Controls.Add(Me.lblCustomer16)
		Me.Frame1.Controls.Add(Me.lblCustomer17)
		Me.Frame1.Controls.Add(Me.lblCustomer18)
		Me.Frame1.Controls.Add(Me.lblCustomer19)
		Me.Frame1.Controls.Add(Me.lblCustomer20)
		Me.Frame1.Controls.Add(Me.lblCustomer21)
		Me.Frame1.Controls.Add(Me.lblCustomer22)
		Me.Frame1.Controls.Add(Me.lblCustomer23)
		Me.Frame1.Controls.Add(Me.lblCustomer24)
		Me.Frame1.Controls.Add(Me.lblCustomer25)
		Me.Frame1.Controls.Add(Me.lblCustomer26)
		Me.Frame1.Controls.Add(Me.lblFile0)
		Me.Frame1.Controls.Add(Me.lblFile1)
		Me.Frame1.Controls.Add(Me.lblRevision0)
		Me.Frame1.Controls.Add(Me.lblRevision1)
		Me.Frame1.Controls.Add(Me.lblRevision2)
		Me.Frame1.Controls.Add(Me.lblRevision3)
		Me.Frame1.Controls.Add(Me.lblRevision4)
		Me.Frame1.Controls.Add(Me.lblRevision5)
		Me.Frame1.Controls.Add(Me.lblRevision6)
		Me.Frame1.Controls.Add(Me.lblRevision7)
		Me.Frame1.Controls.Add(Me.lblRevision8)
		Me.Frame1.Controls.Add(Me.lblRevision9)
		Me.Frame1.Controls.Add(Me.lblRevision10)
		Me.Frame1.Controls.Add(Me.lblRevision11)
		Me.Frame1.Controls.Add(Me.lblRevision12)
		Me.Frame1.Controls.Add(Me.lblRevision13)
		Me.Frame1.Controls.Add(Me.lblRevision14)
		Me.Frame1.Controls.Add(Me.lblRevision15)
		Me.Frame1.Controls.Add(Me.lblRevision16)
		Me.Frame1.Controls.Add(Me.lblRevision17)
		Me.Frame1.Controls.Add(Me.lblRevision18)
		Me.Frame1.Controls.Add(Me.lblRevision19)
		Me.Frame1.Controls.Add(Me.lblRevision20)
		Me.Frame1.Controls.Add(Me.lblRevision21)
		Me.Frame1.Controls.Add(Me.lblRevision22)
		Me.Frame1.Controls.Add(Me.lblRevision23)
		Me.Frame1.Controls.Add(Me.lblRevision24)
		Me.Frame1.Controls.Add(Me.lblRevision25)
		Me.Frame1.Controls.Add(Me.lblRevision26)
		Me.Frame1.Controls.Add(Me.lblTower0)
		Me.Frame1.Controls.Add(Me.lblTower1)
		Me.Frame1.Controls.Add(Me.lblTower2)
		Me.Frame1.Controls.Add(Me.lblTower3)
		Me.Frame1.Controls.Add(Me.lblTower4)
		Me.Frame1.Controls.Add(Me.lblTower5)
		Me.Frame1.Controls.Add(Me.lblTower6)
		Me.Frame1.Controls.Add(Me.lblTower7)
		Me.Frame1.Controls.Add(Me.lblTower8)
		Me.Frame1.Controls.Add(Me.lblTower9)
		Me.Frame1.Controls.Add(Me.lblTower10)
		Me.Frame1.Controls.Add(Me.lblTower11)
		Me.Frame1.Controls.Add(Me.lblTower12)
		Me.Frame1.Controls.Add(Me.lblTower13)
		Me.Frame1.Controls.Add(Me.lblTower14)
		Me.Frame1.Controls.Add(Me.lblTower15)
		Me.Frame1.Controls.Add(Me.lblTower16)
		Me.Frame1.Controls.Add(Me.lblTower17)
		Me.Frame1.Controls.Add(Me.lblTower18)
		Me.Frame1.Controls.Add(Me.lblTower19)
		Me.Frame1.Controls.Add(Me.lblTower20)
		Me.Frame1.Controls.Add(Me.lblTower21)
		Me.Frame1.Controls.Add(Me.lblTower22)
		Me.Frame1.Controls.Add(Me.lblTower23)
		Me.Frame1.Controls.Add(Me.lblTower24)
		Me.Frame1.Controls.Add(Me.lblTower25)
		Me.Frame1.Controls.Add(Me.lblTower26)
		Me.Frame1.Controls.Add(Me.lblCase0)
		Me.Frame1.Controls.Add(Me.lblCase1)
		Me.Frame1.Controls.Add(Me.lblCase2)
		Me.Frame1.Controls.Add(Me.lblCase3)
		Me.Frame1.Controls.Add(Me.lblCase4)
		Me.Frame1.Controls.Add(Me.lblCase5)
		Me.Frame1.Controls.Add(Me.lblCase6)
		Me.Frame1.Controls.Add(Me.lblCase7)
		Me.Frame1.Controls.Add(Me.lblCase8)
		Me.Frame1.Controls.Add(Me.lblCase9)
		Me.Frame1.Controls.Add(Me.lblCase10)
		Me.Frame1.Controls.Add(Me.lblCase11)
		Me.Frame1.Controls.Add(Me.lblCase12)
		Me.Frame1.Controls.Add(Me.lblCase13)
		Me.Frame1.Controls.Add(Me.lblCase14)
		Me.Frame1.Controls.Add(Me.lblCase15)
		Me.Frame1.Controls.Add(Me.lblCase16)
		Me.Frame1.Controls.Add(Me.lblCase17)
		Me.Frame1.Controls.Add(Me.lblCase18)
		Me.Frame1.Controls.Add(Me.lblCase19)
		Me.Frame1.Controls.Add(Me.lblCase20)
		Me.Frame1.Controls.Add(Me.lblCase21)
		Me.Frame1.Controls.Add(Me.lblCase22)
		Me.Frame1.Controls.Add(Me.lblCase23)
		Me.Frame1.Controls.Add(Me.lblCase24)
		Me.Frame1.Controls.Add(Me.lblCase25)
		Me.Frame1.Controls.Add(Me.lblCase26)
		Me.Frame1.Controls.Add(Me.lblUserID0)
		Me.Frame1.Controls.Add(Me.lblUserID1)
		Me.Frame1.Controls.Add(Me.lblUserID2)
		Me.Frame1.Controls.Add(Me.lblUserID3)
		Me.Frame1.Controls.Add(Me.lblUserID4)
		Me.Frame1.Controls.Add(Me.lblUserID5)
		Me.Frame1.Controls.Add(Me.lblUserID6)
		Me.Frame1.Controls.Add(Me.lblUserID7)
		Me.Frame1.Controls.Add(Me.lblUserID8)
		Me.Frame1.Controls.Add(Me.lblUserID9)
		Me.Frame1.Controls.Add(Me.lblUserID10)
		Me.Frame1.Controls.Add(Me.lblUserID11)
		Me.Frame1.Controls.Add(Me.lblUserID12)
		Me.Frame1.Controls.Add(Me.lblUserID13)
		Me.Frame1.Controls.Add(Me.lblUserID14)
		Me.Frame1.Controls.Add(Me.lblUserID15)
		Me.Frame1.Controls.Add(Me.lblUserID16)
		Me.Frame1.Controls.Add(Me.lblUserID17)
		Me.Frame1.Controls.Add(Me.lblUserID18)
		Me.Frame1.Controls.Add(Me.lblUserID19)
		Me.Frame1.Controls.Add(Me.lblUserID20)
		Me.Frame1.Controls.Add(Me.lblUserID21)
		Me.Frame1.Controls.Add(Me.lblUserID22)
		Me.Frame1.Controls.Add(Me.lblUserID23)
		Me.Frame1.Controls.Add(Me.lblUserID24)
		Me.Frame1.Controls.Add(Me.lblUserID25)
		Me.Frame1.Controls.Add(Me.lblUserID26)
		Me.Frame1.Controls.Add(Me.lblCreated0)
		Me.Frame1.Controls.Add(Me.lblCreated1)
		Me.Frame1.Controls.Add(Me.lblCreated2)
		Me.Frame1.Controls.Add(Me.lblCreated3)
		Me.Frame1.Controls.Add(Me.lblCreated4)
		Me.Frame1.Controls.Add(Me.lblCreated5)
		Me.Frame1.Controls.Add(Me.lblCreated6)
		Me.Frame1.Controls.Add(Me.lblCreated7)
		Me.Frame1.Controls.Add(Me.lblCreated8)
		Me.Frame1.Controls.Add(Me.lblCreated9)
		Me.Frame1.Controls.Add(Me.lblCreated10)
		Me.Frame1.Controls.Add(Me.lblCreated11)
		Me.Frame1.Controls.Add(Me.lblCreated12)
		Me.Frame1.Controls.Add(Me.lblCreated13)
		Me.Frame1.Controls.Add(Me.lblCreated14)
		Me.Frame1.Controls.Add(Me.lblCreated15)
		Me.Frame1.Controls.Add(Me.lblCreated16)
		Me.Frame1.Controls.Add(Me.lblCreated17)
		Me.Frame1.Controls.Add(Me.lblCreated18)
		Me.Frame1.Controls.Add(Me.lblCreated19)
		Me.Frame1.Controls.Add(Me.lblCreated20)
		Me.Frame1.Controls.Add(Me.lblCreated21)
		Me.Frame1.Controls.Add(Me.lblCreated22)
		Me.Frame1.Controls.Add(Me.lblCreated23)
		Me.Frame1.Controls.Add(Me.lblCreated24)
		Me.Frame1.Controls.Add(Me.lblCreated25)
		Me.Frame1.Controls.Add(Me.lblCreated26)
		Me.Frame1.Controls.Add(Me.lblModified0)
		Me.Frame1.Controls.Add(Me.lblModified1)
		Me.Frame1.Controls.Add(Me.lblModified2)
		Me.Frame1.Controls.Add(Me.lblModified3)
		Me.Frame1.Controls.Add(Me.lblModified4)
		Me.Frame1.Controls.Add(Me.lblModified5)
		Me.Frame1.Controls.Add(Me.lblModified6)
		Me.Frame1.Controls.Add(Me.lblModified7)
		Me.Frame1.Controls.Add(Me.lblModified8)
		Me.Frame1.Controls.Add(Me.lblModified9)
		Me.Frame1.Controls.Add(Me.lblModified10)
		Me.Frame1.Controls.Add(Me.lblModified11)
		Me.Frame1.Controls.Add(Me.lblModified12)
		Me.Frame1.Controls.Add(Me.lblModified13)
		Me.Frame1.Controls.Add(Me.lblModified14)
		Me.Frame1.Controls.Add(Me.lblModified15)
		Me.Frame1.Controls.Add(Me.lblModified16)
		Me.Frame1.Controls.Add(Me.lblModified17)
		Me.Frame1.Controls.Add(Me.lblModified18)
		Me.Frame1.Controls.Add(Me.lblModified19)
		Me.Frame1.Controls.Add(Me.lblModified20)
		Me.Frame1.Controls.Add(Me.lblModified21)
		Me.Frame1.Controls.Add(Me.lblModified22)
		Me.Frame1.Controls.Add(Me.lblModified23)
		Me.Frame1.Controls.Add(Me.lblModified24)
		Me.Frame1.Controls.Add(Me.lblModified25)
		Me.Frame1.Controls.Add(Me.lblModified26)
		Me.Frame1.Controls.Add(Me.fraNoQuote)
		Me.Frame1.Controls.Add(Me.lblFile2)
		Me.Frame1.Controls.Add(Me.lblFile3)
		Me.Frame1.Controls.Add(Me.lblFile4)
		Me.Frame1.Controls.Add(Me.lblFile5)
		Me.Frame1.Controls.Add(Me.lblFile6)
		Me.Frame1.Controls.Add(Me.lblFile7)
		Me.Frame1.Controls.Add(Me.lblFile8)
		Me.Frame1.Controls.Add(Me.lblFile9)
		Me.Frame1.Controls.Add(Me.lblFile10)
		Me.Frame1.Controls.Add(Me.lblFile11)
		Me.Frame1.Controls.Add(Me.lblFile12)
		Me.Frame1.Controls.Add(Me.lblFile13)
		Me.Frame1.Controls.Add(Me.lblFile14)
		Me.Frame1.Controls.Add(Me.lblFile15)
		Me.Frame1.Controls.Add(Me.lblFile16)
		Me.Frame1.Controls.Add(Me.lblFile17)
		Me.Frame1.Controls.Add(Me.lblFile18)
		Me.Frame1.Controls.Add(Me.lblFile19)
		Me.Frame1.Controls.Add(Me.lblFile20)
		Me.Frame1.Controls.Add(Me.lblFile21)
		Me.Frame1.Controls.Add(Me.lblFile22)
		Me.Frame1.Controls.Add(Me.lblFile23)
		Me.Frame1.Controls.Add(Me.lblFile24)
		Me.Frame1.Controls.Add(Me.lblFile25)
		Me.Frame1.Controls.Add(Me.lblFile26)
		Me.Frame1.Controls.Add(Me.txtOptions)
		Me.Frame1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame1.Location = New System.Drawing.Point(0, 0)
		Me.Frame1.Name = "Frame1"
		Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame1.Size = New System.Drawing.Size(1121, 646)
		Me.Frame1.TabIndex = 0
		Me.Frame1.TabStop = False
		'
		'Tab34
		'
		Me.Tab34.Location = New System.Drawing.Point(55, 581)
		Me.Tab34.Name = "Tab34"
		Me.Tab34.Size = New System.Drawing.Size(47, 42)
		Me.Tab34.TabIndex = 233
		Me.Tab34.Text = "34"
		Me.Tab34.Visible = False
		'
		'Tab18
		'
		Me.Tab18.Location = New System.Drawing.Point(21, 581)
		Me.Tab18.Name = "Tab18"
		Me.Tab18.Size = New System.Drawing.Size(25, 22)
		Me.Tab18.TabIndex = 232
		Me.Tab18.Text = "18"
		Me.Tab18.Visible = False
		'
		'cmdChangeDir
		'
		Me.cmdChangeDir.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.cmdChangeDir.Cursor = System.Windows.Forms.Cursors.Hand
		Me.cmdChangeDir.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdChangeDir.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdChangeDir.Location = New System.Drawing.Point(659, 596)
		Me.cmdChangeDir.Name = "cmdChangeDir"
		Me.cmdChangeDir.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdChangeDir.Size = New System.Drawing.Size(180, 27)
		Me.cmdChangeDir.TabIndex = 230
		Me.cmdChangeDir.Text = "&Change Directory"
		Me.cmdChangeDir.UseVisualStyleBackColor = False
		'
		'btnProject
		'
		Me.btnProject.BackColor = System.Drawing.SystemColors.Control
		Me.btnProject.Cursor = System.Windows.Forms.Cursors.Default
		Me.btnProject.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.btnProject.ForeColor = System.Drawing.SystemColors.ControlText
		Me.btnProject.Location = New System.Drawing.Point(224, 17)
		Me.btnProject.Name = "btnProject"
		Me.btnProject.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.btnProject.Size = New System.Drawing.Size(181, 25)
		Me.btnProject.TabIndex = 202
		Me.btnProject.TabStop = False
		Me.btnProject.Text = "Project"
		Me.btnProject.UseVisualStyleBackColor = False
		'
		'cmdExit
		'
		Me.cmdExit.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.cmdExit.Cursor = System.Windows.Forms.Cursors.Hand
		Me.cmdExit.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdExit.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdExit.Location = New System.Drawing.Point(973, 596)
		Me.cmdExit.Name = "cmdExit"
		Me.cmdExit.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdExit.Size = New System.Drawing.Size(112, 27)
		Me.cmdExit.TabIndex = 199
		Me.cmdExit.Text = "E&xit"
		Me.cmdExit.UseVisualStyleBackColor = False
		'
		'cmdNewQuote
		'
		Me.cmdNewQuote.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.cmdNewQuote.Cursor = System.Windows.Forms.Cursors.Hand
		Me.cmdNewQuote.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdNewQuote.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdNewQuote.Location = New System.Drawing.Point(850, 596)
		Me.cmdNewQuote.Name = "cmdNewQuote"
		Me.cmdNewQuote.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdNewQuote.Size = New System.Drawing.Size(112, 27)
		Me.cmdNewQuote.TabIndex = 9
		Me.cmdNewQuote.Text = "&New Case"
		Me.cmdNewQuote.UseVisualStyleBackColor = False
		'
		'btnFile
		'
		Me.btnFile.BackColor = System.Drawing.SystemColors.Control
		Me.btnFile.Cursor = System.Windows.Forms.Cursors.Default
		Me.btnFile.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.btnFile.ForeColor = System.Drawing.SystemColors.ControlText
		Me.btnFile.Location = New System.Drawing.Point(11, 17)
		Me.btnFile.Name = "btnFile"
		Me.btnFile.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.btnFile.Size = New System.Drawing.Size(214, 25)
		Me.btnFile.TabIndex = 8
		Me.btnFile.TabStop = False
		Me.btnFile.Text = "File"
		Me.btnFile.UseVisualStyleBackColor = False
		'
		'btnRev
		'
		Me.btnRev.BackColor = System.Drawing.SystemColors.Control
		Me.btnRev.Cursor = System.Windows.Forms.Cursors.Default
		Me.btnRev.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.btnRev.ForeColor = System.Drawing.SystemColors.ControlText
		Me.btnRev.Location = New System.Drawing.Point(762, 17)
		Me.btnRev.Name = "btnRev"
		Me.btnRev.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.btnRev.Size = New System.Drawing.Size(47, 25)
		Me.btnRev.TabIndex = 7
		Me.btnRev.TabStop = False
		Me.btnRev.Text = "Rev."
		Me.btnRev.UseVisualStyleBackColor = False
		'
		'btnBy
		'
		Me.btnBy.BackColor = System.Drawing.SystemColors.Control
		Me.btnBy.Cursor = System.Windows.Forms.Cursors.Default
		Me.btnBy.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.btnBy.ForeColor = System.Drawing.SystemColors.ControlText
		Me.btnBy.Location = New System.Drawing.Point(806, 17)
		Me.btnBy.Name = "btnBy"
		Me.btnBy.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.btnBy.Size = New System.Drawing.Size(80, 25)
		Me.btnBy.TabIndex = 6
		Me.btnBy.TabStop = False
		Me.btnBy.Text = "By"
		Me.btnBy.UseVisualStyleBackColor = False
		'
		'btnTower
		'
		Me.btnTower.BackColor = System.Drawing.SystemColors.Control
		Me.btnTower.Cursor = System.Windows.Forms.Cursors.Default
		Me.btnTower.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.btnTower.ForeColor = System.Drawing.SystemColors.ControlText
		Me.btnTower.Location = New System.Drawing.Point(403, 17)
		Me.btnTower.Name = "btnTower"
		Me.btnTower.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.btnTower.Size = New System.Drawing.Size(181, 25)
		Me.btnTower.TabIndex = 5
		Me.btnTower.TabStop = False
		Me.btnTower.Text = "Tower"
		Me.btnTower.UseVisualStyleBackColor = False
		'
		'btnCase
		'
		Me.btnCase.BackColor = System.Drawing.SystemColors.Control
		Me.btnCase.Cursor = System.Windows.Forms.Cursors.Default
		Me.btnCase.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.btnCase.ForeColor = System.Drawing.SystemColors.ControlText
		Me.btnCase.Location = New System.Drawing.Point(582, 17)
		Me.btnCase.Name = "btnCase"
		Me.btnCase.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.btnCase.Size = New System.Drawing.Size(181, 25)
		Me.btnCase.TabIndex = 4
		Me.btnCase.TabStop = False
		Me.btnCase.Text = "Case"
		Me.btnCase.UseVisualStyleBackColor = False
		'
		'btnCreated
		'
		Me.btnCreated.BackColor = System.Drawing.SystemColors.Control
		Me.btnCreated.Cursor = System.Windows.Forms.Cursors.Default
		Me.btnCreated.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.btnCreated.ForeColor = System.Drawing.SystemColors.ControlText
		Me.btnCreated.Location = New System.Drawing.Point(885, 17)
		Me.btnCreated.Name = "btnCreated"
		Me.btnCreated.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.btnCreated.Size = New System.Drawing.Size(102, 25)
		Me.btnCreated.TabIndex = 3
		Me.btnCreated.TabStop = False
		Me.btnCreated.Text = "Created"
		Me.btnCreated.UseVisualStyleBackColor = False
		'
		'btnModified
		'
		Me.btnModified.BackColor = System.Drawing.SystemColors.Control
		Me.btnModified.Cursor = System.Windows.Forms.Cursors.Default
		Me.btnModified.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.btnModified.ForeColor = System.Drawing.SystemColors.ControlText
		Me.btnModified.Location = New System.Drawing.Point(986, 17)
		Me.btnModified.Name = "btnModified"
		Me.btnModified.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.btnModified.Size = New System.Drawing.Size(102, 25)
		Me.btnModified.TabIndex = 2
		Me.btnModified.TabStop = False
		Me.btnModified.Text = "Modified"
		Me.btnModified.UseVisualStyleBackColor = False
		'
		'VScroll1
		'
		Me.VScroll1.Cursor = System.Windows.Forms.Cursors.Default
		Me.VScroll1.LargeChange = 20
		Me.VScroll1.Location = New System.Drawing.Point(1086, 20)
		Me.VScroll1.Maximum = 1019
		Me.VScroll1.Name = "VScroll1"
		Me.VScroll1.Size = New System.Drawing.Size(24, 556)
		Me.VScroll1.TabIndex = 1
		Me.VScroll1.TabStop = True
		Me.VScroll1.Visible = False
		'
		'lblCustomer0
		'
		Me.lblCustomer0.BackColor = System.Drawing.Color.White
		Me.lblCustomer0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblCustomer0.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblCustomer0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblCustomer0.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lblCustomer0.Location = New System.Drawing.Point(224, 39)
		Me.lblCustomer0.Name = "lblCustomer0"
		Me.lblCustomer0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblCustomer0.Size = New System.Drawing.Size(181, 23)
		Me.lblCustomer0.TabIndex = 203
		Me.lblCustomer0.Tag = "0"
		Me.lblCustomer0.Text = "Customer"
		Me.lblCustomer0.Visible = False
		'
		'lblCustomer1
		'
		Me.lblCustomer1.BackColor = System.Drawing.Color.White
		Me.lblCustomer1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblCustomer1.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblCustomer1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblCustomer1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lblCustomer1.Location = New System.Drawing.Point(224, 59)
		Me.lblCustomer1.Name = "lblCustomer1"
		Me.lblCustomer1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblCustomer1.Size = New System.Drawing.Size(181, 22)
		Me.lblCustomer1.TabIndex = 204
		Me.lblCustomer1.Tag = "1"
		Me.lblCustomer1.Text = "Customer"
		Me.lblCustomer1.Visible = False
		'
		'lblCustomer2
		'
		Me.lblCustomer2.BackColor = System.Drawing.Color.White
		Me.lblCustomer2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblCustomer2.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblCustomer2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblCustomer2.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lblCustomer2.Location = New System.Drawing.Point(224, 79)
		Me.lblCustomer2.Name = "lblCustomer2"
		Me.lblCustomer2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblCustomer2.Size = New System.Drawing.Size(181, 22)
		Me.lblCustomer2.TabIndex = 205
		Me.lblCustomer2.Tag = "2"
		Me.lblCustomer2.Text = "Customer"
		Me.lblCustomer2.Visible = False
		'
		'lblCustomer3
		'
		Me.lblCustomer3.BackColor = System.Drawing.Color.White
		Me.lblCustomer3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblCustomer3.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblCustomer3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblCustomer3.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lblCustomer3.Location = New System.Drawing.Point(224, 98)
		Me.lblCustomer3.Name = "lblCustomer3"
		Me.lblCustomer3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblCustomer3.Size = New System.Drawing.Size(181, 23)
		Me.lblCustomer3.TabIndex = 206
		Me.lblCustomer3.Tag = "3"
		Me.lblCustomer3.Text = "Customer"
		Me.lblCustomer3.Visible = False
		'
		'lblCustomer4
		'
		Me.lblCustomer4.BackColor = System.Drawing.Color.White
		Me.lblCustomer4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblCustomer4.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblCustomer4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblCustomer4.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lblCustomer4.Location = New System.Drawing.Point(224, 118)
		Me.lblCustomer4.Name = "lblCustomer4"
		Me.lblCustomer4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblCustomer4.Size = New System.Drawing.Size(181, 22)
		Me.lblCustomer4.TabIndex = 207
		Me.lblCustomer4.Tag = "4"
		Me.lblCustomer4.Text = "Customer"
		Me.lblCustomer4.Visible = False
		'
		'lblCustomer5
		'
		Me.lblCustomer5.BackColor = System.Drawing.Color.White
		Me.lblCustomer5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblCustomer5.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblCustomer5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblCustomer5.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lblCustomer5.Location = New System.Drawing.Point(224, 138)
		Me.lblCustomer5.Name = "lblCustomer5"
		Me.lblCustomer5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblCustomer5.Size = New System.Drawing.Size(181, 22)
		Me.lblCustomer5.TabIndex = 208
		Me.lblCustomer5.Tag = "5"
		Me.lblCustomer5.Text = "Customer"
		Me.lblCustomer5.Visible = False
		'
		'lblCustomer6
		'
		Me.lblCustomer6.BackColor = System.Drawing.Color.White
		Me.lblCustomer6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblCustomer6.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblCustomer6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblCustomer6.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lblCustomer6.Location = New System.Drawing.Point(224, 158)
		Me.lblCustomer6.Name = "lblCustomer6"
		Me.lblCustomer6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblCustomer6.Size = New System.Drawing.Size(181, 22)
		Me.lblCustomer6.TabIndex = 209
		Me.lblCustomer6.Tag = "6"
		Me.lblCustomer6.Text = "Customer"
		Me.lblCustomer6.Visible = False
		'
		'lblCustomer7
		'
		Me.lblCustomer7.BackColor = System.Drawing.Color.White
		Me.lblCustomer7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblCustomer7.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblCustomer7.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblCustomer7.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lblCustomer7.Location = New System.Drawing.Point(224, 177)
		Me.lblCustomer7.Name = "lblCustomer7"
		Me.lblCustomer7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblCustomer7.Size = New System.Drawing.Size(181, 22)
		Me.lblCustomer7.TabIndex = 210
		Me.lblCustomer7.Tag = "7"
		Me.lblCustomer7.Text = "Customer"
		Me.lblCustomer7.Visible = False
		'
		'lblCustomer8
		'
		Me.lblCustomer8.BackColor = System.Drawing.Color.White
		Me.lblCustomer8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblCustomer8.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblCustomer8.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblCustomer8.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lblCustomer8.Location = New System.Drawing.Point(224, 197)
		Me.lblCustomer8.Name = "lblCustomer8"
		Me.lblCustomer8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblCustomer8.Size = New System.Drawing.Size(181, 22)
		Me.lblCustomer8.TabIndex = 211
		Me.lblCustomer8.Tag = "8"
		Me.lblCustomer8.Text = "Customer"
		Me.lblCustomer8.Visible = False
		'
		'lblCustomer9
		'
		Me.lblCustomer9.BackColor = System.Drawing.Color.White
		Me.lblCustomer9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblCustomer9.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblCustomer9.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblCustomer9.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lblCustomer9.Location = New System.Drawing.Point(224, 217)
		Me.lblCustomer9.Name = "lblCustomer9"
		Me.lblCustomer9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblCustomer9.Size = New System.Drawing.Size(181, 22)
		Me.lblCustomer9.TabIndex = 212
		Me.lblCustomer9.Tag = "9"
		Me.lblCustomer9.Text = "Customer"
		Me.lblCustomer9.Visible = False
		'
		'lblCustomer10
		'
		Me.lblCustomer10.BackColor = System.Drawing.Color.White
		Me.lblCustomer10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblCustomer10.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblCustomer10.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblCustomer10.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lblCustomer10.Location = New System.Drawing.Point(224, 236)
		Me.lblCustomer10.Name = "lblCustomer10"
		Me.lblCustomer10.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblCustomer10.Size = New System.Drawing.Size(181, 22)
		Me.lblCustomer10.TabIndex = 213
		Me.lblCustomer10.Tag = "10"
		Me.lblCustomer10.Text = "Customer"
		Me.lblCustomer10.Visible = False
		'
		'lblCustomer11
		'
		Me.lblCustomer11.BackColor = System.Drawing.Color.White
		Me.lblCustomer11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblCustomer11.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblCustomer11.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblCustomer11.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lblCustomer11.Location = New System.Drawing.Point(224, 256)
		Me.lblCustomer11.Name = "lblCustomer11"
		Me.lblCustomer11.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblCustomer11.Size = New System.Drawing.Size(181, 22)
		Me.lblCustomer11.TabIndex = 214
		Me.lblCustomer11.Tag = "11"
		Me.lblCustomer11.Text = "Customer"
		Me.lblCustomer11.Visible = False
		'
		'lblCustomer12
		'
		Me.lblCustomer12.BackColor = System.Drawing.Color.White
		Me.lblCustomer12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblCustomer12.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblCustomer12.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblCustomer12.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lblCustomer12.Location = New System.Drawing.Point(224, 276)
		Me.lblCustomer12.Name = "lblCustomer12"
		Me.lblCustomer12.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblCustomer12.Size = New System.Drawing.Size(181, 22)
		Me.lblCustomer12.TabIndex = 215
		Me.lblCustomer12.Tag = "12"
		Me.lblCustomer12.Text = "Customer"
		Me.lblCustomer12.Visible = False
		'
		'lblCustomer13
		'
		Me.lblCustomer13.BackColor = System.Drawing.Color.White
		Me.lblCustomer13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblCustomer13.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblCustomer13.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblCustomer13.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lblCustomer13.Location = New System.Drawing.Point(224, 295)
		Me.lblCustomer13.Name = "lblCustomer13"
		Me.lblCustomer13.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblCustomer13.Size = New System.Drawing.Size(181, 23)
		Me.lblCustomer13.TabIndex = 216
		Me.lblCustomer13.Tag = "13"
		Me.lblCustomer13.Text = "Customer"
		Me.lblCustomer13.Visible = False
		'
		'lblCustomer14
		'
		Me.lblCustomer14.BackColor = System.Drawing.Color.White
		Me.lblCustomer14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblCustomer14.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblCustomer14.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblCustomer14.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lblCustomer14.Location = New System.Drawing.Point(224, 315)
		Me.lblCustomer14.Name = "lblCustomer14"
		Me.lblCustomer14.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblCustomer14.Size = New System.Drawing.Size(181, 22)
		Me.lblCustomer14.TabIndex = 217
		Me.lblCustomer14.Tag = "14"
		Me.lblCustomer14.Text = "Customer"
		Me.lblCustomer14.Visible = False
		'
		'lblCustomer15
		'
		Me.lblCustomer15.BackColor = System.Drawing.Color.White
		Me.lblCustomer15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblCustomer15.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblCustomer15.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblCustomer15.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lblCustomer15.Location = New System.Drawing.Point(224, 335)
		Me.lblCustomer15.Name = "lblCustomer15"
		Me.lblCustomer15.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblCustomer15.Size = New System.Drawing.Size(181, 22)
		Me.lblCustomer15.TabIndex = 218
		Me.lblCustomer15.Tag = "15"
		Me.lblCustomer15.Text = "Customer"
		Me.lblCustomer15.Visible = False
		'
		'lblCustomer16
		'
		Me.lblCustomer16.BackColor = System.Drawing.Color.White
		Me.lblCustomer16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblCustomer16.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblCustomer16.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblCustomer16.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lblCustomer16.Location = New System.Drawing.Point(224, 354)
		Me.lblCustomer16.Name = "lblCustomer16"
		Me.lblCustomer16.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblCustomer16.Size = New System.Drawing.Size(181, 23)
		Me.lblCustomer16.TabIndex = 219
		Me.lblCustomer16.Tag = "16"
		Me.lblCustomer16.Text = "Customer"
		Me.lblCustomer16.Visible = False
		'
		'lblCustomer17
		'
		Me.lblCustomer17.BackColor = System.Drawing.Color.White
		Me.lblCustomer17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblCustomer17.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblCustomer17.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblCustomer17.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lblCustomer17.Location = New System.Drawing.Point(224, 374)
		Me.lblCustomer17.Name = "lblCustomer17"
		Me.lblCustomer17.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblCustomer17.Size = New System.Drawing.Size(181, 22)
		Me.lblCustomer17.TabIndex = 220
		Me.lblCustomer17.Tag = "17"
		Me.lblCustomer17.Text = "Customer"
		Me.lblCustomer17.Visible = False
		'
		'lblCustomer18
		'
		Me.lblCustomer18.BackColor = System.Drawing.Color.White
		Me.lblCustomer18.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblCustomer18.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblCustomer18.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblCustomer18.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lblCustomer18.Location = New System.Drawing.Point(224, 394)
		Me.lblCustomer18.Name = "lblCustomer18"
		Me.lblCustomer18.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblCustomer18.Size = New System.Drawing.Size(181, 22)
		Me.lblCustomer18.TabIndex = 221
		Me.lblCustomer18.Tag = "18"
		InitializeComponentPart2()
		InitializeComponentPart3()
		InitializeComponentPart4()
	End Sub
#End Region
End Class
