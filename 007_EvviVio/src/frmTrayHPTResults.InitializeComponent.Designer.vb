Option Strict Off
Option Explicit On
Partial Public Class frmTrayHPTResults
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTrayHPTResults))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip()
		Me.btnTriton = New System.Windows.Forms.Button
		Me.btnUltrafrac = New System.Windows.Forms.Button
		Me.btnSuperfrac = New System.Windows.Forms.Button
		Me.fraWarn = New System.Windows.Forms.GroupBox
		Me.lblHPTWarning = New System.Windows.Forms.Label
		Me.cmdWClose = New System.Windows.Forms.Button
		Me.txtTitleBar = New System.Windows.Forms.TextBox
		Me.fraHPT = New System.Windows.Forms.Panel
		Me.lblHPT5 = New System.Windows.Forms.Label
		Me.lblHPT4 = New System.Windows.Forms.Label
		Me.lblHPT3 = New System.Windows.Forms.Label
		Me.lblHPT2 = New System.Windows.Forms.Label
		Me.lblHPT1 = New System.Windows.Forms.Label
		Me.lblHPT0 = New System.Windows.Forms.Label
		Me.fraHiCapResults = New System.Windows.Forms.GroupBox
		Me.txtPressureDropAbs4 = New System.Windows.Forms.TextBox
		Me.txtPressureDropAbs3 = New System.Windows.Forms.TextBox
		Me.txtPressureDropAbs2 = New System.Windows.Forms.TextBox
		Me.txtPressureDropAbs1 = New System.Windows.Forms.TextBox
		Me.txtPressureDropAbs0 = New System.Windows.Forms.TextBox
		Me.txtPressureDrop4 = New System.Windows.Forms.TextBox
		Me.txtPressureDrop3 = New System.Windows.Forms.TextBox
		Me.txtPressureDrop2 = New System.Windows.Forms.TextBox
		Me.txtPressureDrop1 = New System.Windows.Forms.TextBox
		Me.txtPressureDrop0 = New System.Windows.Forms.TextBox
		Me.txtCapacity4 = New System.Windows.Forms.TextBox
		Me.txtCapacity3 = New System.Windows.Forms.TextBox
		Me.txtCapacity1 = New System.Windows.Forms.TextBox
		Me.lblHDPUnit2 = New System.Windows.Forms.Label
		Me.lblHDPUnit1 = New System.Windows.Forms.Label
		Me._lblLineName_27 = New System.Windows.Forms.Label
		Me._lblLineName_26 = New System.Windows.Forms.Label
		Me.lblMinRates = New System.Windows.Forms.Label
		Me._lblUnits_21 = New System.Windows.Forms.Label
		Me._lblLineName_25 = New System.Windows.Forms.Label
		Me._lblUnits_20 = New System.Windows.Forms.Label
		Me._lblLineName_24 = New System.Windows.Forms.Label
		Me.txtCapacity0 = New System.Windows.Forms.TextBox
		Me.txtCapacity2 = New System.Windows.Forms.TextBox
		Me.btnRegimes = New System.Windows.Forms.Button
		Me.cmdPrintRep = New System.Windows.Forms.Button
		Me.cmdClose = New System.Windows.Forms.Button
		Me.pnlLoad0 = New System.Windows.Forms.Panel
		Me.txtTrayNumber0 = New System.Windows.Forms.TextBox
		Me.txtDescription0 = New System.Windows.Forms.TextBox
		Me.txtZoneName0 = New System.Windows.Forms.TextBox
		Me.btnWarning0 = New System.Windows.Forms.Button
		Me.lblColumnID0 = New System.Windows.Forms.Label
		Me.pnlLoad1 = New System.Windows.Forms.Panel
		Me.txtTrayNumber1 = New System.Windows.Forms.TextBox
		Me.txtDescription1 = New System.Windows.Forms.TextBox
		Me.txtZoneName1 = New System.Windows.Forms.TextBox
		Me.btnWarning1 = New System.Windows.Forms.Button
		Me.lblColumnID1 = New System.Windows.Forms.Label
		Me.pnlLoad2 = New System.Windows.Forms.Panel
		Me.txtTrayNumber2 = New System.Windows.Forms.TextBox
		Me.txtDescription2 = New System.Windows.Forms.TextBox
		Me.txtZoneName2 = New System.Windows.Forms.TextBox
		Me.btnWarning2 = New System.Windows.Forms.Button
		Me.lblColumnID2 = New System.Windows.Forms.Label
		Me.pnlLoad3 = New System.Windows.Forms.Panel
		Me.txtTrayNumber3 = New System.Windows.Forms.TextBox
		Me.txtDescription3 = New System.Windows.Forms.TextBox
		Me.txtZoneName3 = New System.Windows.Forms.TextBox
		Me.btnWarning3 = New System.Windows.Forms.Button
		Me.lblColumnID3 = New System.Windows.Forms.Label
		Me.pnlLoad4 = New System.Windows.Forms.Panel
		Me.txtTrayNumber4 = New System.Windows.Forms.TextBox
		Me.txtDescription4 = New System.Windows.Forms.TextBox
		Me.txtZoneName4 = New System.Windows.Forms.TextBox
		Me.btnWarning4 = New System.Windows.Forms.Button
		Me.lblColumnID4 = New System.Windows.Forms.Label
		Me.fraMaxFrac = New System.Windows.Forms.Panel
		Me.optTriton = New System.Windows.Forms.RadioButton
		Me.optUltrafrac = New System.Windows.Forms.RadioButton
		Me.optSuperfrac = New System.Windows.Forms.RadioButton
		Me._lblLineName_23 = New System.Windows.Forms.Label
		Me._lblLineName_2 = New System.Windows.Forms.Label
		Me._lblLineName_1 = New System.Windows.Forms.Label
		Me._lblLineName_0 = New System.Windows.Forms.Label
		Me.mnuSelectPrinter = New System.Windows.Forms.MenuItem
		Me.mnuPreviewTrayResults = New System.Windows.Forms.MenuItem
		Me.mnuPrintTrayResults = New System.Windows.Forms.MenuItem
		Me._mnuFile_11 = New System.Windows.Forms.MenuItem
		Me.mnuExit = New System.Windows.Forms.MenuItem
		Me.mnuHelpContents = New System.Windows.Forms.MenuItem
		Me._mnuHelp_2 = New System.Windows.Forms.MenuItem
		Me.mnuHelpOffices = New System.Windows.Forms.MenuItem
		Me.mnuHelpAssistance = New System.Windows.Forms.MenuItem
		Me._mnuHelp_5 = New System.Windows.Forms.MenuItem
		Me.mnuHelpAbout = New System.Windows.Forms.MenuItem
		Me.mnuUnitsEnglish = New System.Windows.Forms.MenuItem
		Me.mnuUnitsMetric = New System.Windows.Forms.MenuItem
		Me.mnuUnitsDefault = New System.Windows.Forms.MenuItem
		Me._mnuUnits_4 = New System.Windows.Forms.MenuItem
		Me.mnuUnitsCustom = New System.Windows.Forms.MenuItem
		Me.mnuWindowMain = New System.Windows.Forms.MenuItem
		Me._mnuWindow_2 = New System.Windows.Forms.MenuItem
		Me.mnuWindowLoadings = New System.Windows.Forms.MenuItem
		Me._mnuWindow_4 = New System.Windows.Forms.MenuItem
		Me.mnuWindowTrayDesign = New System.Windows.Forms.MenuItem
		Me.mnuWindow = New System.Windows.Forms.MenuItem
		Me.MainMenu1 = New System.Windows.Forms.MainMenu
		Me.mnuFileMain = New System.Windows.Forms.MenuItem
		Me.mnuUnitsMain = New System.Windows.Forms.MenuItem
		Me.mnuHelpMain = New System.Windows.Forms.MenuItem
		Me.mnuHelpItem5 = New System.Windows.Forms.MenuItem
		Me.mnuHelpSeparator8 = New System.Windows.Forms.MenuItem
		Me.mnuHelpItem9 = New System.Windows.Forms.MenuItem
		Me.lblMinMax = New System.Windows.Forms.Label
		Me.fraWarnUF = New System.Windows.Forms.Panel
		Me.lblWarnUF0 = New System.Windows.Forms.Label
		Me.lblWarnUF1 = New System.Windows.Forms.Label
		Me.fraMinMax = New System.Windows.Forms.GroupBox
		Me.btnMax = New System.Windows.Forms.Button
		Me.btnDes = New System.Windows.Forms.Button
		Me.btnMin = New System.Windows.Forms.Button
		Me.Label1 = New System.Windows.Forms.Label
		Me.Label2 = New System.Windows.Forms.Label
		Me.mnuHelpItem2 = New System.Windows.Forms.MenuItem
		Me.fraWarn.SuspendLayout()
		Me.fraHPT.SuspendLayout()
		Me.fraHiCapResults.SuspendLayout()
		Me.pnlLoad0.SuspendLayout()
		Me.pnlLoad1.SuspendLayout()
		Me.pnlLoad2.SuspendLayout()
		Me.pnlLoad3.SuspendLayout()
		Me.pnlLoad4.SuspendLayout()
		Me.fraMaxFrac.SuspendLayout()
		Me.fraWarnUF.SuspendLayout()
		Me.fraMinMax.SuspendLayout()
		Me.SuspendLayout()
		'
		'btnTriton
		'
		Me.btnTriton.BackColor = System.Drawing.SystemColors.Control
		Me.btnTriton.Cursor = System.Windows.Forms.Cursors.Hand
		Me.btnTriton.Font = New System.Drawing.Font(EvsaVo.f.caj(15763), 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.btnTriton.ForeColor = System.Drawing.SystemColors.ControlText
		Me.btnTriton.Image = CType(resources.GetObject(EvsaVo.f.caj(15964)), System.Drawing.Image)
		Me.btnTriton.Location = New System.Drawing.Point(248, 14)
		Me.btnTriton.Name = EvsaVo.f.caj(15987)
		Me.btnTriton.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.btnTriton.Size = New System.Drawing.Size(33, 33)
		Me.btnTriton.TabIndex = 171
		Me.btnTriton.Tag = EvsaVo.f.caj(14597)
		Me.btnTriton.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.ToolTip1.SetToolTip(Me.btnTriton, EvsaVo.f.caj(14617))
		Me.btnTriton.UseVisualStyleBackColor = False
		'
		'btnUltrafrac
		'
		Me.btnUltrafrac.BackColor = System.Drawing.SystemColors.Control
		Me.btnUltrafrac.Cursor = System.Windows.Forms.Cursors.Hand
		Me.btnUltrafrac.Font = New System.Drawing.Font(EvsaVo.f.caj(15763), 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.btnUltrafrac.ForeColor = System.Drawing.SystemColors.ControlText
		Me.btnUltrafrac.Image = CType(resources.GetObject(EvsaVo.f.caj(14789)), System.Drawing.Image)
		Me.btnUltrafrac.Location = New System.Drawing.Point(544, 14)
		Me.btnUltrafrac.Name = EvsaVo.f.caj(14806)
		Me.btnUltrafrac.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.btnUltrafrac.Size = New System.Drawing.Size(33, 33)
		Me.btnUltrafrac.TabIndex = 32
		Me.btnUltrafrac.Tag = EvsaVo.f.caj(14723)
		Me.btnUltrafrac.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.ToolTip1.SetToolTip(Me.btnUltrafrac, EvsaVo.f.caj(14617))
		Me.btnUltrafrac.UseVisualStyleBackColor = False
		'
		'btnSuperfrac
		'
		Me.btnSuperfrac.BackColor = System.Drawing.SystemColors.Control
		Me.btnSuperfrac.Cursor = System.Windows.Forms.Cursors.Hand
		Me.btnSuperfrac.Font = New System.Drawing.Font(EvsaVo.f.caj(15763), 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.btnSuperfrac.ForeColor = System.Drawing.SystemColors.ControlText
		Me.btnSuperfrac.Image = CType(resources.GetObject(EvsaVo.f.caj(14870)), System.Drawing.Image)
		Me.btnSuperfrac.Location = New System.Drawing.Point(392, 14)
		Me.btnSuperfrac.Name = EvsaVo.f.caj(13826)
		Me.btnSuperfrac.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.btnSuperfrac.Size = New System.Drawing.Size(33, 33)
		Me.btnSuperfrac.TabIndex = 31
		Me.btnSuperfrac.Tag = EvsaVo.f.caj(13844)
		Me.btnSuperfrac.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.ToolTip1.SetToolTip(Me.btnSuperfrac, EvsaVo.f.caj(14617))
		Me.btnSuperfrac.UseVisualStyleBackColor = False
		'
		'fraWarn
		'
		Me.fraWarn.BackColor = System.Drawing.Color.White
		Me.fraWarn.Controls.Add(Me.lblHPTWarning)
		Me.fraWarn.Controls.Add(Me.cmdWClose)
		Me.fraWarn.Controls.Add(Me.txtTitleBar)
		Me.fraWarn.Font = New System.Drawing.Font(EvsaVo.f.caj(15763), 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fraWarn.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraWarn.Location = New System.Drawing.Point(220, 224)
		Me.fraWarn.Name = EvsaVo.f.caj(14030)
		Me.fraWarn.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraWarn.Size = New System.Drawing.Size(284, 64)
		Me.fraWarn.TabIndex = 97
		Me.fraWarn.TabStop = False
		Me.fraWarn.Visible = False
		'
		'lblHPTWarning
		'
		Me.lblHPTWarning.BackColor = System.Drawing.Color.White
		Me.lblHPTWarning.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblHPTWarning.Font = New System.Drawing.Font(EvsaVo.f.caj(15763), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblHPTWarning.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblHPTWarning.Location = New System.Drawing.Point(8, 24)
		Me.lblHPTWarning.Name = EvsaVo.f.caj(14046)
		Me.lblHPTWarning.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblHPTWarning.Size = New System.Drawing.Size(253, 17)
		Me.lblHPTWarning.TabIndex = 102
		Me.lblHPTWarning.Text = EvsaVo.f.caj(14054)
		'
		'cmdWClose
		'
		Me.cmdWClose.BackColor = System.Drawing.SystemColors.Control
		Me.cmdWClose.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdWClose.Font = New System.Drawing.Font(EvsaVo.f.caj(15763), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdWClose.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdWClose.Location = New System.Drawing.Point(264, 0)
		Me.cmdWClose.Name = EvsaVo.f.caj(13968)
		Me.cmdWClose.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdWClose.Size = New System.Drawing.Size(20, 20)
		Me.cmdWClose.TabIndex = 98
		Me.cmdWClose.Text = EvsaVo.f.caj(13994)
		Me.cmdWClose.UseVisualStyleBackColor = False
		'
		'txtTitleBar
		'
		Me.txtTitleBar.AcceptsReturn = True
		Me.txtTitleBar.BackColor = System.Drawing.SystemColors.ActiveCaption
		Me.txtTitleBar.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtTitleBar.Font = New System.Drawing.Font(EvsaVo.f.caj(15763), 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtTitleBar.ForeColor = System.Drawing.Color.White
		Me.txtTitleBar.Location = New System.Drawing.Point(0, 0)
		Me.txtTitleBar.MaxLength = 0
		Me.txtTitleBar.Name = EvsaVo.f.caj(14174)
		Me.txtTitleBar.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtTitleBar.Size = New System.Drawing.Size(513, 22)
		Me.txtTitleBar.TabIndex = 99
		Me.txtTitleBar.Text = EvsaVo.f.caj(14186)
		'
		'fraHPT
		'
		Me.fraHPT.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.fraHPT.Controls.Add(Me.lblHPT5)
		Me.fraHPT.Controls.Add(Me.lblHPT4)
		Me.fraHPT.Controls.Add(Me.lblHPT3)
		Me.fraHPT.Controls.Add(Me.lblHPT2)
		Me.fraHPT.Controls.Add(Me.lblHPT1)
		Me.fraHPT.Controls.Add(Me.lblHPT0)
		Me.fraHPT.Cursor = System.Windows.Forms.Cursors.Default
		Me.fraHPT.Font = New System.Drawing.Font(EvsaVo.f.caj(15763), 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fraHPT.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraHPT.Location = New System.Drawing.Point(8, 284)
		Me.fraHPT.Name = EvsaVo.f.caj(14087)
		Me.fraHPT.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraHPT.Size = New System.Drawing.Size(625, 104)
		Me.fraHPT.TabIndex = 163
		'
		'lblHPT5
		'
		Me.lblHPT5.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.lblHPT5.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblHPT5.Font = New System.Drawing.Font(EvsaVo.f.caj(15763), 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblHPT5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblHPT5.Location = New System.Drawing.Point(8, 82)
		Me.lblHPT5.Name = EvsaVo.f.caj(14108)
		Me.lblHPT5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblHPT5.Size = New System.Drawing.Size(612, 17)
		Me.lblHPT5.TabIndex = 169
		Me.lblHPT5.Text = EvsaVo.f.caj(14117)
		'
		'lblHPT4
		'
		Me.lblHPT4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.lblHPT4.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblHPT4.Font = New System.Drawing.Font(EvsaVo.f.caj(15763), 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblHPT4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblHPT4.Location = New System.Drawing.Point(8, 66)
		Me.lblHPT4.Name = EvsaVo.f.caj(14119)
		Me.lblHPT4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblHPT4.Size = New System.Drawing.Size(612, 17)
		Me.lblHPT4.TabIndex = 168
		Me.lblHPT4.Text = EvsaVo.f.caj(14272)
		'
		'lblHPT3
		'
		Me.lblHPT3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.lblHPT3.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblHPT3.Font = New System.Drawing.Font(EvsaVo.f.caj(15763), 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblHPT3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblHPT3.Location = New System.Drawing.Point(8, 50)
		Me.lblHPT3.Name = EvsaVo.f.caj(14295)
		Me.lblHPT3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblHPT3.Size = New System.Drawing.Size(608, 17)
		Me.lblHPT3.TabIndex = 167
		Me.lblHPT3.Text = EvsaVo.f.caj(14319)
		'
		'lblHPT2
		'
		Me.lblHPT2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.lblHPT2.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblHPT2.Font = New System.Drawing.Font(EvsaVo.f.caj(15763), 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblHPT2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblHPT2.Location = New System.Drawing.Point(8, 34)
		Me.lblHPT2.Name = EvsaVo.f.caj(14217)
		Me.lblHPT2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblHPT2.Size = New System.Drawing.Size(612, 17)
		Me.lblHPT2.TabIndex = 166
		Me.lblHPT2.Text = EvsaVo.f.caj(14597)
		'
		'lblHPT1
		'
		Me.lblHPT1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.lblHPT1.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblHPT1.Font = New System.Drawing.Font(EvsaVo.f.caj(15763), 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblHPT1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblHPT1.Location = New System.Drawing.Point(8, 18)
		Me.lblHPT1.Name = EvsaVo.f.caj(12331)
		Me.lblHPT1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblHPT1.Size = New System.Drawing.Size(612, 17)
		Me.lblHPT1.TabIndex = 165
		'
		'lblHPT0
		'
		Me.lblHPT0.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.lblHPT0.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblHPT0.Font = New System.Drawing.Font(EvsaVo.f.caj(15763), 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblHPT0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblHPT0.Location = New System.Drawing.Point(8, 2)
		Me.lblHPT0.Name = EvsaVo.f.caj(12338)
		Me.lblHPT0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblHPT0.Size = New System.Drawing.Size(612, 17)
		Me.lblHPT0.TabIndex = 164
		'
		'fraHiCapResults
		'
		Me.fraHiCapResults.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.fraHiCapResults.Controls.Add(Me.txtPressureDropAbs4)
		Me.fraHiCapResults.Controls.Add(Me.txtPressureDropAbs3)
		Me.fraHiCapResults.Controls.Add(Me.txtPressureDropAbs2)
		Me.fraHiCapResults.Controls.Add(Me.txtPressureDropAbs1)
		Me.fraHiCapResults.Controls.Add(Me.txtPressureDropAbs0)
		Me.fraHiCapResults.Controls.Add(Me.txtPressureDrop4)
		Me.fraHiCapResults.Controls.Add(Me.txtPressureDrop3)
		Me.fraHiCapResults.Controls.Add(Me.txtPressureDrop2)
		Me.fraHiCapResults.Controls.Add(Me.txtPressureDrop1)
		Me.fraHiCapResults.Controls.Add(Me.txtPressureDrop0)
		Me.fraHiCapResults.Controls.Add(Me.txtCapacity4)
		Me.fraHiCapResults.Controls.Add(Me.txtCapacity3)
		Me.fraHiCapResults.Controls.Add(Me.txtCapacity1)
		Me.fraHiCapResults.Controls.Add(Me.lblHDPUnit2)
		Me.fraHiCapResults.Controls.Add(Me.lblHDPUnit1)
		Me.fraHiCapResults.Controls.Add(Me._lblLineName_27)
		Me.fraHiCapResults.Controls.Add(Me._lblLineName_26)
		Me.fraHiCapResults.Controls.Add(Me.lblMinRates)
		Me.fraHiCapResults.Controls.Add(Me._lblUnits_21)
		Me.fraHiCapResults.Controls.Add(Me._lblLineName_25)
		Me.fraHiCapResults.Controls.Add(Me._lblUnits_20)
		Me.fraHiCapResults.Controls.Add(Me._lblLineName_24)
		Me.fraHiCapResults.Controls.Add(Me.txtCapacity0)
		Me.fraHiCapResults.Controls.Add(Me.txtCapacity2)
		Me.fraHiCapResults.Font = New System.Drawing.Font(EvsaVo.f.caj(15763), 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fraHiCapResults.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraHiCapResults.Location = New System.Drawing.Point(24, 88)
		Me.fraHiCapResults.Name = EvsaVo.f.caj(12541)
		Me.fraHiCapResults.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraHiCapResults.Size = New System.Drawing.Size(601, 136)
		Me.fraHiCapResults.TabIndex = 79
		Me.fraHiCapResults.TabStop = False
		Me.fraHiCapResults.Text = EvsaVo.f.caj(12429)
		'
		'txtPressureDropAbs4
		'
		Me.txtPressureDropAbs4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.txtPressureDropAbs4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtPressureDropAbs4.Cursor = System.Windows.Forms.Cursors.Default
		Me.txtPressureDropAbs4.Font = New System.Drawing.Font(EvsaVo.f.caj(12643), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtPressureDropAbs4.ForeColor = System.Drawing.Color.Black
		Me.txtPressureDropAbs4.Location = New System.Drawing.Point(512, 104)
		Me.txtPressureDropAbs4.Name = EvsaVo.f.caj(12552)
		Me.txtPressureDropAbs4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtPressureDropAbs4.Size = New System.Drawing.Size(81, 20)
		Me.txtPressureDropAbs4.TabIndex = 180
		'
		'txtPressureDropAbs3
		'
		Me.txtPressureDropAbs3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.txtPressureDropAbs3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtPressureDropAbs3.Cursor = System.Windows.Forms.Cursors.Default
		Me.txtPressureDropAbs3.Font = New System.Drawing.Font(EvsaVo.f.caj(12643), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtPressureDropAbs3.ForeColor = System.Drawing.Color.Black
		Me.txtPressureDropAbs3.Location = New System.Drawing.Point(432, 104)
		Me.txtPressureDropAbs3.Name = EvsaVo.f.caj(12572)
		Me.txtPressureDropAbs3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtPressureDropAbs3.Size = New System.Drawing.Size(81, 20)
		Me.txtPressureDropAbs3.TabIndex = 181
		'
		'txtPressureDropAbs2
		'
		Me.txtPressureDropAbs2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.txtPressureDropAbs2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtPressureDropAbs2.Cursor = System.Windows.Forms.Cursors.Default
		Me.txtPressureDropAbs2.Font = New System.Drawing.Font(EvsaVo.f.caj(12643), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtPressureDropAbs2.ForeColor = System.Drawing.Color.Black
		Me.txtPressureDropAbs2.Location = New System.Drawing.Point(352, 104)
		Me.txtPressureDropAbs2.Name = EvsaVo.f.caj(12595)
		Me.txtPressureDropAbs2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtPressureDropAbs2.Size = New System.Drawing.Size(81, 20)
		Me.txtPressureDropAbs2.TabIndex = 284
		'
		'txtPressureDropAbs1
		'
		Me.txtPressureDropAbs1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.txtPressureDropAbs1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtPressureDropAbs1.Cursor = System.Windows.Forms.Cursors.Default
		Me.txtPressureDropAbs1.Font = New System.Drawing.Font(EvsaVo.f.caj(12643), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtPressureDropAbs1.ForeColor = System.Drawing.Color.Black
		Me.txtPressureDropAbs1.Location = New System.Drawing.Point(272, 104)
		Me.txtPressureDropAbs1.Name = EvsaVo.f.caj(12794)
		Me.txtPressureDropAbs1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtPressureDropAbs1.Size = New System.Drawing.Size(81, 20)
		Me.txtPressureDropAbs1.TabIndex = 283
		'
		'txtPressureDropAbs0
		'
		Me.txtPressureDropAbs0.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.txtPressureDropAbs0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtPressureDropAbs0.Cursor = System.Windows.Forms.Cursors.Default
		Me.txtPressureDropAbs0.Font = New System.Drawing.Font(EvsaVo.f.caj(12643), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtPressureDropAbs0.ForeColor = System.Drawing.Color.Black
		Me.txtPressureDropAbs0.Location = New System.Drawing.Point(192, 104)
		Me.txtPressureDropAbs0.Name = EvsaVo.f.caj(12877)
		Me.txtPressureDropAbs0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtPressureDropAbs0.Size = New System.Drawing.Size(81, 20)
		Me.txtPressureDropAbs0.TabIndex = 282
		'
		'txtPressureDrop4
		'
		Me.txtPressureDrop4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.txtPressureDrop4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtPressureDrop4.Cursor = System.Windows.Forms.Cursors.Default
		Me.txtPressureDrop4.Font = New System.Drawing.Font(EvsaVo.f.caj(12643), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtPressureDrop4.ForeColor = System.Drawing.Color.Black
		Me.txtPressureDrop4.Location = New System.Drawing.Point(512, 88)
		Me.txtPressureDrop4.Name = EvsaVo.f.caj(12913)
		Me.txtPressureDrop4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtPressureDrop4.Size = New System.Drawing.Size(81, 20)
		Me.txtPressureDrop4.TabIndex = 281
		'
		'txtPressureDrop3
		'
		Me.txtPressureDrop3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.txtPressureDrop3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtPressureDrop3.Cursor = System.Windows.Forms.Cursors.Default
		Me.txtPressureDrop3.Font = New System.Drawing.Font(EvsaVo.f.caj(12643), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtPressureDrop3.ForeColor = System.Drawing.Color.Black
		Me.txtPressureDrop3.Location = New System.Drawing.Point(432, 88)
		Me.txtPressureDrop3.Name = EvsaVo.f.caj(12842)
		Me.txtPressureDrop3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtPressureDrop3.Size = New System.Drawing.Size(81, 20)
		Me.txtPressureDrop3.TabIndex = 280
		'
		'txtPressureDrop2
		'
		Me.txtPressureDrop2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.txtPressureDrop2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtPressureDrop2.Cursor = System.Windows.Forms.Cursors.Default
		Me.txtPressureDrop2.Font = New System.Drawing.Font(EvsaVo.f.caj(12643), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtPressureDrop2.ForeColor = System.Drawing.Color.Black
		Me.txtPressureDrop2.Location = New System.Drawing.Point(352, 88)
		Me.txtPressureDrop2.Name = EvsaVo.f.caj(13001)
		Me.txtPressureDrop2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtPressureDrop2.Size = New System.Drawing.Size(81, 20)
		Me.txtPressureDrop2.TabIndex = 279
		'
		'txtPressureDrop1
		'
		Me.txtPressureDrop1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.txtPressureDrop1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtPressureDrop1.Cursor = System.Windows.Forms.Cursors.Default
		Me.txtPressureDrop1.Font = New System.Drawing.Font(EvsaVo.f.caj(12643), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtPressureDrop1.ForeColor = System.Drawing.Color.Black
		Me.txtPressureDrop1.Location = New System.Drawing.Point(272, 88)
		Me.txtPressureDrop1.Name = EvsaVo.f.caj(13022)
		Me.txtPressureDrop1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtPressureDrop1.Size = New System.Drawing.Size(81, 20)
		Me.txtPressureDrop1.TabIndex = 278
		'
		'txtPressureDrop0
		'
		Me.txtPressureDrop0.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.txtPressureDrop0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtPressureDrop0.Cursor = System.Windows.Forms.Cursors.Default
		Me.txtPressureDrop0.Font = New System.Drawing.Font(EvsaVo.f.caj(12643), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtPressureDrop0.ForeColor = System.Drawing.Color.Black
		Me.txtPressureDrop0.Location = New System.Drawing.Point(192, 88)
		Me.txtPressureDrop0.Name = EvsaVo.f.caj(13025)
		Me.txtPressureDrop0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtPressureDrop0.Size = New System.Drawing.Size(81, 20)
		Me.txtPressureDrop0.TabIndex = 277
		'
		'txtCapacity4
		'
		Me.txtCapacity4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.txtCapacity4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtCapacity4.Cursor = System.Windows.Forms.Cursors.Default
		Me.txtCapacity4.Font = New System.Drawing.Font(EvsaVo.f.caj(12643), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtCapacity4.ForeColor = System.Drawing.Color.Black
		Me.txtCapacity4.Location = New System.Drawing.Point(512, 24)
		Me.txtCapacity4.Name = EvsaVo.f.caj(12932)
		Me.txtCapacity4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtCapacity4.Size = New System.Drawing.Size(81, 20)
		Me.txtCapacity4.TabIndex = 276
		'
		'txtCapacity3
		'
		Me.txtCapacity3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.txtCapacity3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtCapacity3.Cursor = System.Windows.Forms.Cursors.Default
		Me.txtCapacity3.Font = New System.Drawing.Font(EvsaVo.f.caj(12643), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtCapacity3.ForeColor = System.Drawing.Color.Black
		Me.txtCapacity3.Location = New System.Drawing.Point(432, 24)
		Me.txtCapacity3.Name = EvsaVo.f.caj(12960)
		Me.txtCapacity3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtCapacity3.Size = New System.Drawing.Size(81, 20)
		Me.txtCapacity3.TabIndex = 275
		'
		'txtCapacity1
		'
		Me.txtCapacity1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.txtCapacity1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtCapacity1.Cursor = System.Windows.Forms.Cursors.Default
		Me.txtCapacity1.Font = New System.Drawing.Font(EvsaVo.f.caj(12643), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtCapacity1.ForeColor = System.Drawing.Color.Black
		Me.txtCapacity1.Location = New System.Drawing.Point(272, 24)
		Me.txtCapacity1.Name = EvsaVo.f.caj(12977)
		Me.txtCapacity1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtCapacity1.Size = New System.Drawing.Size(81, 20)
		Me.txtCapacity1.TabIndex = 273
		'
		'lblHDPUnit2
		'
		Me.lblHDPUnit2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.lblHDPUnit2.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblHDPUnit2.Font = New System.Drawing.Font(EvsaVo.f.caj(15763), 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblHDPUnit2.ForeColor = System.Drawing.Color.DarkSlateGray
		Me.lblHDPUnit2.Location = New System.Drawing.Point(128, 104)
		Me.lblHDPUnit2.Name = EvsaVo.f.caj(13174)
		Me.lblHDPUnit2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblHDPUnit2.Size = New System.Drawing.Size(57, 17)
		Me.lblHDPUnit2.TabIndex = 88
		Me.lblHDPUnit2.Text = EvsaVo.f.caj(13085)
		Me.lblHDPUnit2.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'lblHDPUnit1
		'
		Me.lblHDPUnit1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.lblHDPUnit1.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblHDPUnit1.Font = New System.Drawing.Font(EvsaVo.f.caj(15763), 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblHDPUnit1.ForeColor = System.Drawing.Color.DarkSlateGray
		Me.lblHDPUnit1.Location = New System.Drawing.Point(128, 88)
		Me.lblHDPUnit1.Name = EvsaVo.f.caj(13100)
		Me.lblHDPUnit1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblHDPUnit1.Size = New System.Drawing.Size(57, 17)
		Me.lblHDPUnit1.TabIndex = 87
		Me.lblHDPUnit1.Text = EvsaVo.f.caj(13110)
		Me.lblHDPUnit1.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'_lblLineName_27
		'
		Me._lblLineName_27.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me._lblLineName_27.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblLineName_27.Font = New System.Drawing.Font(EvsaVo.f.caj(15763), 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblLineName_27.ForeColor = System.Drawing.Color.Black
		Me._lblLineName_27.Location = New System.Drawing.Point(16, 104)
		Me._lblLineName_27.Name = EvsaVo.f.caj(13266)
		Me._lblLineName_27.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblLineName_27.Size = New System.Drawing.Size(97, 17)
		Me._lblLineName_27.TabIndex = 86
		Me._lblLineName_27.Text = EvsaVo.f.caj(13308)
		Me._lblLineName_27.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'_lblLineName_26
		'
		Me._lblLineName_26.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me._lblLineName_26.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblLineName_26.Font = New System.Drawing.Font(EvsaVo.f.caj(15763), 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblLineName_26.ForeColor = System.Drawing.Color.Black
		Me._lblLineName_26.Location = New System.Drawing.Point(16, 88)
		Me._lblLineName_26.Name = EvsaVo.f.caj(13213)
		Me._lblLineName_26.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblLineName_26.Size = New System.Drawing.Size(97, 17)
		Me._lblLineName_26.TabIndex = 85
		Me._lblLineName_26.Text = EvsaVo.f.caj(13308)
		Me._lblLineName_26.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'lblMinRates
		'
		Me.lblMinRates.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.lblMinRates.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblMinRates.Font = New System.Drawing.Font(EvsaVo.f.caj(15763), 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblMinRates.ForeColor = System.Drawing.Color.Black
		Me.lblMinRates.Location = New System.Drawing.Point(200, 56)
		Me.lblMinRates.Name = EvsaVo.f.caj(11344)
		Me.lblMinRates.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblMinRates.Size = New System.Drawing.Size(385, 17)
		Me.lblMinRates.TabIndex = 84
		Me.lblMinRates.Text = EvsaVo.f.caj(11475)
		'
		'_lblUnits_21
		'
		Me._lblUnits_21.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me._lblUnits_21.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblUnits_21.Font = New System.Drawing.Font(EvsaVo.f.caj(15763), 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblUnits_21.ForeColor = System.Drawing.Color.DarkSlateGray
		Me._lblUnits_21.Location = New System.Drawing.Point(112, 56)
		Me._lblUnits_21.Name = EvsaVo.f.caj(11425)
		Me._lblUnits_21.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblUnits_21.Size = New System.Drawing.Size(80, 17)
		Me._lblUnits_21.TabIndex = 83
		Me._lblUnits_21.Text = EvsaVo.f.caj(11444)
		Me._lblUnits_21.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'_lblLineName_25
		'
		Me._lblLineName_25.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me._lblLineName_25.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblLineName_25.Font = New System.Drawing.Font(EvsaVo.f.caj(15763), 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblLineName_25.ForeColor = System.Drawing.Color.Black
		Me._lblLineName_25.Location = New System.Drawing.Point(16, 56)
		Me._lblLineName_25.Name = EvsaVo.f.caj(11609)
		Me._lblLineName_25.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblLineName_25.Size = New System.Drawing.Size(97, 17)
		Me._lblLineName_25.TabIndex = 82
		Me._lblLineName_25.Text = EvsaVo.f.caj(11617)
		Me._lblLineName_25.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'_lblUnits_20
		'
		Me._lblUnits_20.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me._lblUnits_20.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblUnits_20.Font = New System.Drawing.Font(EvsaVo.f.caj(15763), 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblUnits_20.ForeColor = System.Drawing.Color.DarkSlateGray
		Me._lblUnits_20.Location = New System.Drawing.Point(136, 24)
		Me._lblUnits_20.Name = EvsaVo.f.caj(11636)
		Me._lblUnits_20.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblUnits_20.Size = New System.Drawing.Size(49, 17)
		Me._lblUnits_20.TabIndex = 81
		Me._lblUnits_20.Text = EvsaVo.f.caj(11526)
		Me._lblUnits_20.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'_lblLineName_24
		'
		Me._lblLineName_24.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me._lblLineName_24.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblLineName_24.Font = New System.Drawing.Font(EvsaVo.f.caj(15763), 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblLineName_24.ForeColor = System.Drawing.Color.Black
		Me._lblLineName_24.Location = New System.Drawing.Point(6, 24)
		Me._lblLineName_24.Name = EvsaVo.f.caj(11542)
		Me._lblLineName_24.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblLineName_24.Size = New System.Drawing.Size(107, 17)
		Me._lblLineName_24.TabIndex = 80
		Me._lblLineName_24.Text = EvsaVo.f.caj(11569)
		Me._lblLineName_24.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'txtCapacity0
		'
		Me.txtCapacity0.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.txtCapacity0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtCapacity0.Cursor = System.Windows.Forms.Cursors.Default
		Me.txtCapacity0.Font = New System.Drawing.Font(EvsaVo.f.caj(12643), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtCapacity0.ForeColor = System.Drawing.Color.Black
		Me.txtCapacity0.Location = New System.Drawing.Point(192, 24)
		Me.txtCapacity0.Name = EvsaVo.f.caj(11738)
		Me.txtCapacity0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtCapacity0.Size = New System.Drawing.Size(81, 20)
		Me.txtCapacity0.TabIndex = 272
		'
		'txtCapacity2
		'
		Me.txtCapacity2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.txtCapacity2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtCapacity2.Cursor = System.Windows.Forms.Cursors.Default
		Me.txtCapacity2.Font = New System.Drawing.Font(EvsaVo.f.caj(12643), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtCapacity2.ForeColor = System.Drawing.Color.Black
		Me.txtCapacity2.Location = New System.Drawing.Point(352, 24)
		Me.txtCapacity2.Name = EvsaVo.f.caj(11755)
		Me.txtCapacity2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtCapacity2.Size = New System.Drawing.Size(81, 20)
		Me.txtCapacity2.TabIndex = 274
		'
		'btnRegimes
		'
		Me.btnRegimes.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.btnRegimes.Cursor = System.Windows.Forms.Cursors.Hand
		Me.btnRegimes.Font = New System.Drawing.Font(EvsaVo.f.caj(15763), 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.btnRegimes.ForeColor = System.Drawing.SystemColors.ControlText
		Me.btnRegimes.Location = New System.Drawing.Point(24, 480)
		Me.btnRegimes.Name = EvsaVo.f.caj(11763)
		Me.btnRegimes.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.btnRegimes.Size = New System.Drawing.Size(153, 25)
		Me.btnRegimes.TabIndex = 15
		Me.btnRegimes.Tag = EvsaVo.f.caj(14319)
		Me.btnRegimes.Text = EvsaVo.f.caj(11674)
		Me.btnRegimes.UseVisualStyleBackColor = False
		'
		'cmdPrintRep
		'
		Me.cmdPrintRep.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.cmdPrintRep.Cursor = System.Windows.Forms.Cursors.Hand
		Me.cmdPrintRep.Font = New System.Drawing.Font(EvsaVo.f.caj(15763), 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdPrintRep.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdPrintRep.Location = New System.Drawing.Point(424, 480)
		Me.cmdPrintRep.Name = EvsaVo.f.caj(11702)
		Me.cmdPrintRep.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdPrintRep.Size = New System.Drawing.Size(97, 25)
		Me.cmdPrintRep.TabIndex = 18
		Me.cmdPrintRep.Text = EvsaVo.f.caj(10857)
		Me.cmdPrintRep.UseVisualStyleBackColor = False
		'
		'cmdClose
		'
		Me.cmdClose.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.cmdClose.Cursor = System.Windows.Forms.Cursors.Hand
		Me.cmdClose.Font = New System.Drawing.Font(EvsaVo.f.caj(15763), 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdClose.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdClose.Location = New System.Drawing.Point(528, 480)
		Me.cmdClose.Name = EvsaVo.f.caj(10785)
		Me.cmdClose.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdClose.Size = New System.Drawing.Size(89, 25)
		Me.cmdClose.TabIndex = 19
		Me.cmdClose.Text = EvsaVo.f.caj(10945)
		Me.cmdClose.UseVisualStyleBackColor = False
		'
		'pnlLoad0
		'
		Me.pnlLoad0.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.pnlLoad0.Controls.Add(Me.txtTrayNumber0)
		Me.pnlLoad0.Controls.Add(Me.txtDescription0)
		Me.pnlLoad0.Controls.Add(Me.txtZoneName0)
		Me.pnlLoad0.Controls.Add(Me.btnWarning0)
		Me.pnlLoad0.Controls.Add(Me.lblColumnID0)
		Me.pnlLoad0.Cursor = System.Windows.Forms.Cursors.Default
		Me.pnlLoad0.Font = New System.Drawing.Font(EvsaVo.f.caj(15763), 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.pnlLoad0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.pnlLoad0.Location = New System.Drawing.Point(216, 8)
		Me.pnlLoad0.Name = EvsaVo.f.caj(11020)
		Me.pnlLoad0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.pnlLoad0.Size = New System.Drawing.Size(81, 280)
		Me.pnlLoad0.TabIndex = 95
		Me.pnlLoad0.Text = EvsaVo.f.caj(11048)
		'
		'txtTrayNumber0
		'
		Me.txtTrayNumber0.AcceptsReturn = True
		Me.txtTrayNumber0.BackColor = System.Drawing.Color.White
		Me.txtTrayNumber0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtTrayNumber0.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtTrayNumber0.Font = New System.Drawing.Font(EvsaVo.f.caj(12643), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtTrayNumber0.ForeColor = System.Drawing.Color.Black
		Me.txtTrayNumber0.Location = New System.Drawing.Point(0, 48)
		Me.txtTrayNumber0.MaxLength = 15
		Me.txtTrayNumber0.Name = EvsaVo.f.caj(11200)
		Me.txtTrayNumber0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtTrayNumber0.Size = New System.Drawing.Size(81, 20)
		Me.txtTrayNumber0.TabIndex = 10
		Me.txtTrayNumber0.Tag = EvsaVo.f.caj(13844)
		'
		'txtDescription0
		'
		Me.txtDescription0.AcceptsReturn = True
		Me.txtDescription0.BackColor = System.Drawing.Color.White
		Me.txtDescription0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtDescription0.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtDescription0.Font = New System.Drawing.Font(EvsaVo.f.caj(12643), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtDescription0.ForeColor = System.Drawing.Color.Black
		Me.txtDescription0.Location = New System.Drawing.Point(0, 32)
		Me.txtDescription0.MaxLength = 15
		Me.txtDescription0.Name = EvsaVo.f.caj(11156)
		Me.txtDescription0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtDescription0.Size = New System.Drawing.Size(81, 20)
		Me.txtDescription0.TabIndex = 5
		Me.txtDescription0.Tag = EvsaVo.f.caj(13844)
		'
		'txtZoneName0
		'
		Me.txtZoneName0.AcceptsReturn = True
		Me.txtZoneName0.BackColor = System.Drawing.Color.White
		Me.txtZoneName0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtZoneName0.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtZoneName0.Font = New System.Drawing.Font(EvsaVo.f.caj(12643), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtZoneName0.ForeColor = System.Drawing.Color.Black
		Me.txtZoneName0.Location = New System.Drawing.Point(0, 16)
		Me.txtZoneName0.MaxLength = 15
		Me.txtZoneName0.Name = EvsaVo.f.caj(9298)
		Me.txtZoneName0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtZoneName0.Size = New System.Drawing.Size(81, 20)
		Me.txtZoneName0.TabIndex = 0
		Me.txtZoneName0.Tag = EvsaVo.f.caj(13844)
		'
		'btnWarning0
		'
		Me.btnWarning0.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.btnWarning0.Cursor = System.Windows.Forms.Cursors.Hand
		Me.btnWarning0.Font = New System.Drawing.Font(EvsaVo.f.caj(15763), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.btnWarning0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.btnWarning0.Image = CType(resources.GetObject(EvsaVo.f.caj(9351)), System.Drawing.Image)
		Me.btnWarning0.Location = New System.Drawing.Point(0, 216)
		Me.btnWarning0.Name = EvsaVo.f.caj(9380)
		Me.btnWarning0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.btnWarning0.Size = New System.Drawing.Size(81, 22)
		Me.btnWarning0.TabIndex = 20
		Me.btnWarning0.Tag = EvsaVo.f.caj(13844)
		Me.btnWarning0.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.btnWarning0.UseVisualStyleBackColor = False
		'
		'lblColumnID0
		'
		Me.lblColumnID0.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.lblColumnID0.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblColumnID0.Font = New System.Drawing.Font(EvsaVo.f.caj(15763), 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblColumnID0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblColumnID0.Location = New System.Drawing.Point(8, 0)
		Me.lblColumnID0.Name = EvsaVo.f.caj(9565)
		Me.lblColumnID0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblColumnID0.Size = New System.Drawing.Size(73, 17)
		Me.lblColumnID0.TabIndex = 96
		Me.lblColumnID0.Text = EvsaVo.f.caj(9574)
		Me.lblColumnID0.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'pnlLoad1
		'
		Me.pnlLoad1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.pnlLoad1.Controls.Add(Me.txtTrayNumber1)
		Me.pnlLoad1.Controls.Add(Me.txtDescription1)
		Me.pnlLoad1.Controls.Add(Me.txtZoneName1)
		Me.pnlLoad1.Controls.Add(Me.btnWarning1)
		Me.pnlLoad1.Controls.Add(Me.lblColumnID1)
		Me.pnlLoad1.Cursor = System.Windows.Forms.Cursors.Default
		Me.pnlLoad1.Font = New System.Drawing.Font(EvsaVo.f.caj(15763), 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.pnlLoad1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.pnlLoad1.Location = New System.Drawing.Point(296, 8)
		Me.pnlLoad1.Name = EvsaVo.f.caj(9477)
		Me.pnlLoad1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.pnlLoad1.Size = New System.Drawing.Size(81, 280)
		Me.pnlLoad1.TabIndex = 36
		'
		'txtTrayNumber1
		'
		Me.txtTrayNumber1.AcceptsReturn = True
		Me.txtTrayNumber1.BackColor = System.Drawing.Color.White
		Me.txtTrayNumber1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtTrayNumber1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtTrayNumber1.Font = New System.Drawing.Font(EvsaVo.f.caj(12643), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtTrayNumber1.ForeColor = System.Drawing.Color.Black
		Me.txtTrayNumber1.Location = New System.Drawing.Point(0, 48)
		Me.txtTrayNumber1.MaxLength = 15
		Me.txtTrayNumber1.Name = EvsaVo.f.caj(9502)
		Me.txtTrayNumber1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtTrayNumber1.Size = New System.Drawing.Size(81, 20)
		Me.txtTrayNumber1.TabIndex = 11
		Me.txtTrayNumber1.Tag = EvsaVo.f.caj(14723)
		'
		'txtDescription1
		'
		Me.txtDescription1.AcceptsReturn = True
		Me.txtDescription1.BackColor = System.Drawing.Color.White
		Me.txtDescription1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtDescription1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtDescription1.Font = New System.Drawing.Font(EvsaVo.f.caj(12643), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtDescription1.ForeColor = System.Drawing.Color.Black
		Me.txtDescription1.Location = New System.Drawing.Point(0, 32)
		Me.txtDescription1.MaxLength = 15
		Me.txtDescription1.Name = EvsaVo.f.caj(9505)
		Me.txtDescription1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtDescription1.Size = New System.Drawing.Size(81, 20)
		Me.txtDescription1.TabIndex = 6
		Me.txtDescription1.Tag = EvsaVo.f.caj(14723)
		'
		'txtZoneName1
		'
		Me.txtZoneName1.AcceptsReturn = True
		Me.txtZoneName1.BackColor = System.Drawing.Color.White
		Me.txtZoneName1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtZoneName1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtZoneName1.Font = New System.Drawing.Font(EvsaVo.f.caj(12643), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtZoneName1.ForeColor = System.Drawing.Color.Black
		Me.txtZoneName1.Location = New System.Drawing.Point(0, 16)
		Me.txtZoneName1.MaxLength = 15
		Me.txtZoneName1.Name = EvsaVo.f.caj(9707)
		Me.txtZoneName1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtZoneName1.Size = New System.Drawing.Size(81, 20)
		Me.txtZoneName1.TabIndex = 1
		Me.txtZoneName1.Tag = EvsaVo.f.caj(14723)
		'
		'btnWarning1
		'
		Me.btnWarning1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.btnWarning1.Cursor = System.Windows.Forms.Cursors.Hand
		Me.btnWarning1.Font = New System.Drawing.Font(EvsaVo.f.caj(15763), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.btnWarning1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.btnWarning1.Image = CType(resources.GetObject(EvsaVo.f.caj(9633)), System.Drawing.Image)
		Me.btnWarning1.Location = New System.Drawing.Point(0, 216)
		Me.btnWarning1.Name = EvsaVo.f.caj(9806)
		Me.btnWarning1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.btnWarning1.Size = New System.Drawing.Size(81, 22)
		Me.btnWarning1.TabIndex = 21
		Me.btnWarning1.Tag = EvsaVo.f.caj(14723)
		Me.btnWarning1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.btnWarning1.UseVisualStyleBackColor = False
		'
		'lblColumnID1
		'
		Me.lblColumnID1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.lblColumnID1.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblColumnID1.Font = New System.Drawing.Font(EvsaVo.f.caj(15763), 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblColumnID1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblColumnID1.Location = New System.Drawing.Point(0, 0)
		Me.lblColumnID1.Name = EvsaVo.f.caj(9750)
		Me.lblColumnID1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblColumnID1.Size = New System.Drawing.Size(73, 17)
		Me.lblColumnID1.TabIndex = 37
		Me.lblColumnID1.Text = EvsaVo.f.caj(9783)
		Me.lblColumnID1.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'pnlLoad2
		'
		Me.pnlLoad2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.pnlLoad2.Controls.Add(Me.txtTrayNumber2)
		Me.pnlLoad2.Controls.Add(Me.txtDescription2)
		Me.pnlLoad2.Controls.Add(Me.txtZoneName2)
		Me.pnlLoad2.Controls.Add(Me.btnWarning2)
		Me.pnlLoad2.Controls.Add(Me.lblColumnID2)
		Me.pnlLoad2.Cursor = System.Windows.Forms.Cursors.Default
		Me.pnlLoad2.Font = New System.Drawing.Font(EvsaVo.f.caj(15763), 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.pnlLoad2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.pnlLoad2.Location = New System.Drawing.Point(376, 8)
		Me.pnlLoad2.Name = EvsaVo.f.caj(9924)
		Me.pnlLoad2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.pnlLoad2.Size = New System.Drawing.Size(81, 280)
		Me.pnlLoad2.TabIndex = 40
		'
		'txtTrayNumber2
		'
		Me.txtTrayNumber2.AcceptsReturn = True
		Me.txtTrayNumber2.BackColor = System.Drawing.Color.White
		Me.txtTrayNumber2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtTrayNumber2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtTrayNumber2.Font = New System.Drawing.Font(EvsaVo.f.caj(12643), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtTrayNumber2.ForeColor = System.Drawing.Color.Black
		Me.txtTrayNumber2.Location = New System.Drawing.Point(0, 48)
		Me.txtTrayNumber2.MaxLength = 15
		Me.txtTrayNumber2.Name = EvsaVo.f.caj(9975)
		Me.txtTrayNumber2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtTrayNumber2.Size = New System.Drawing.Size(81, 20)
		Me.txtTrayNumber2.TabIndex = 12
		Me.txtTrayNumber2.Tag = EvsaVo.f.caj(14597)
		'
		'txtDescription2
		'
		Me.txtDescription2.AcceptsReturn = True
		Me.txtDescription2.BackColor = System.Drawing.Color.White
		Me.txtDescription2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtDescription2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtDescription2.Font = New System.Drawing.Font(EvsaVo.f.caj(12643), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtDescription2.ForeColor = System.Drawing.Color.Black
		Me.txtDescription2.Location = New System.Drawing.Point(0, 32)
		Me.txtDescription2.MaxLength = 15
		Me.txtDescription2.Name = EvsaVo.f.caj(9889)
		Me.txtDescription2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtDescription2.Size = New System.Drawing.Size(81, 20)
		Me.txtDescription2.TabIndex = 7
		Me.txtDescription2.Tag = EvsaVo.f.caj(14597)
		'
		'txtZoneName2
		'
		Me.txtZoneName2.AcceptsReturn = True
		Me.txtZoneName2.BackColor = System.Drawing.Color.White
		Me.txtZoneName2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtZoneName2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtZoneName2.Font = New System.Drawing.Font(EvsaVo.f.caj(12643), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtZoneName2.ForeColor = System.Drawing.Color.Black
		Me.txtZoneName2.Location = New System.Drawing.Point(0, 16)
		Me.txtZoneName2.MaxLength = 15
		Me.txtZoneName2.Name = EvsaVo.f.caj(10166)
		Me.txtZoneName2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtZoneName2.Size = New System.Drawing.Size(81, 20)
		Me.txtZoneName2.TabIndex = 2
		Me.txtZoneName2.Tag = EvsaVo.f.caj(14597)
		'
		'btnWarning2
		'
		Me.btnWarning2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.btnWarning2.Cursor = System.Windows.Forms.Cursors.Hand
		Me.btnWarning2.Font = New System.Drawing.Font(EvsaVo.f.caj(15763), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.btnWarning2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.btnWarning2.Image = CType(resources.GetObject(EvsaVo.f.caj(8317)), System.Drawing.Image)
		Me.btnWarning2.Location = New System.Drawing.Point(0, 216)
		Me.btnWarning2.Name = EvsaVo.f.caj(8234)
		Me.btnWarning2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.btnWarning2.Size = New System.Drawing.Size(81, 22)
		Me.btnWarning2.TabIndex = 22
		Me.btnWarning2.Tag = EvsaVo.f.caj(14597)
		Me.btnWarning2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.btnWarning2.UseVisualStyleBackColor = False
		'
		'lblColumnID2
		'
		Me.lblColumnID2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.lblColumnID2.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblColumnID2.Font = New System.Drawing.Font(EvsaVo.f.caj(15763), 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblColumnID2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblColumnID2.Location = New System.Drawing.Point(8, 0)
		Me.lblColumnID2.Name = EvsaVo.f.caj(8403)
		Me.lblColumnID2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblColumnID2.Size = New System.Drawing.Size(73, 17)
		Me.lblColumnID2.TabIndex = 41
		Me.lblColumnID2.Text = EvsaVo.f.caj(8441)
		Me.lblColumnID2.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'pnlLoad3
		'
		Me.pnlLoad3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.pnlLoad3.Controls.Add(Me.txtTrayNumber3)
		Me.pnlLoad3.Controls.Add(Me.txtDescription3)
		Me.pnlLoad3.Controls.Add(Me.txtZoneName3)
		Me.pnlLoad3.Controls.Add(Me.btnWarning3)
		Me.pnlLoad3.Controls.Add(Me.lblColumnID3)
		Me.pnlLoad3.Cursor = System.Windows.Forms.Cursors.Default
		Me.pnlLoad3.Font = New System.Drawing.Font(EvsaVo.f.caj(15763), 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.pnlLoad3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.pnlLoad3.Location = New System.Drawing.Point(456, 8)
		Me.pnlLoad3.Name = EvsaVo.f.caj(8371)
		Me.pnlLoad3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.pnlLoad3.Size = New System.Drawing.Size(81, 280)
		Me.pnlLoad3.TabIndex = 42
		'
		'txtTrayNumber3
		'
		Me.txtTrayNumber3.AcceptsReturn = True
		Me.txtTrayNumber3.BackColor = System.Drawing.Color.White
		Me.txtTrayNumber3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtTrayNumber3.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtTrayNumber3.Font = New System.Drawing.Font(EvsaVo.f.caj(12643), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtTrayNumber3.ForeColor = System.Drawing.Color.Black
		Me.txtTrayNumber3.Location = New System.Drawing.Point(0, 48)
		Me.txtTrayNumber3.MaxLength = 15
		Me.txtTrayNumber3.Name = EvsaVo.f.caj(8557)
		Me.txtTrayNumber3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtTrayNumber3.Size = New System.Drawing.Size(81, 20)
		Me.txtTrayNumber3.TabIndex = 13
		Me.txtTrayNumber3.Tag = EvsaVo.f.caj(14319)
		'
		'txtDescription3
		'
		Me.txtDescription3.AcceptsReturn = True
		Me.txtDescription3.BackColor = System.Drawing.Color.White
		Me.txtDescription3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtDescription3.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtDescription3.Font = New System.Drawing.Font(EvsaVo.f.caj(12643), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtDescription3.ForeColor = System.Drawing.Color.Black
		Me.txtDescription3.Location = New System.Drawing.Point(0, 32)
		Me.txtDescription3.MaxLength = 15
		Me.txtDescription3.Name = EvsaVo.f.caj(8493)
		Me.txtDescription3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtDescription3.Size = New System.Drawing.Size(81, 20)
		Me.txtDescription3.TabIndex = 8
		Me.txtDescription3.Tag = EvsaVo.f.caj(14319)
		'
		'txtZoneName3
		'
		Me.txtZoneName3.AcceptsReturn = True
		Me.txtZoneName3.BackColor = System.Drawing.Color.White
		Me.txtZoneName3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtZoneName3.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtZoneName3.Font = New System.Drawing.Font(EvsaVo.f.caj(12643), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtZoneName3.ForeColor = System.Drawing.Color.Black
		Me.txtZoneName3.Location = New System.Drawing.Point(0, 16)
		Me.txtZoneName3.MaxLength = 15
		Me.txtZoneName3.Name = EvsaVo.f.caj(8702)
		Me.txtZoneName3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtZoneName3.Size = New System.Drawing.Size(81, 20)
		Me.txtZoneName3.TabIndex = 3
		Me.txtZoneName3.Tag = EvsaVo.f.caj(14319)
		'
		'btnWarning3
		'
		Me.btnWarning3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.btnWarning3.Cursor = System.Windows.Forms.Cursors.Hand
		Me.btnWarning3.Font = New System.Drawing.Font(EvsaVo.f.caj(15763), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.btnWarning3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.btnWarning3.Image = CType(resources.GetObject(EvsaVo.f.caj(8783)), System.Drawing.Image)
		Me.btnWarning3.Location = New System.Drawing.Point(0, 216)
		Me.btnWarning3.Name = EvsaVo.f.caj(8828)
		Me.btnWarning3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.btnWarning3.Size = New System.Drawing.Size(81, 22)
		Me.btnWarning3.TabIndex = 23
		Me.btnWarning3.Tag = EvsaVo.f.caj(14319)
		Me.btnWarning3.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.btnWarning3.UseVisualStyleBackColor = False
		'
		'lblColumnID3
		'
		Me.lblColumnID3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.lblColumnID3.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblColumnID3.Font = New System.Drawing.Font(EvsaVo.f.caj(15763), 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblColumnID3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblColumnID3.Location = New System.Drawing.Point(8, 0)
		Me.lblColumnID3.Name = EvsaVo.f.caj(8929)
		Me.lblColumnID3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblColumnID3.Size = New System.Drawing.Size(73, 17)
		Me.lblColumnID3.TabIndex = 43
		Me.lblColumnID3.Text = EvsaVo.f.caj(8841)
		Me.lblColumnID3.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'pnlLoad4
		'
		Me.pnlLoad4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.pnlLoad4.Controls.Add(Me.txtTrayNumber4)
		Me.pnlLoad4.Controls.Add(Me.txtDescription4)
		Me.pnlLoad4.Controls.Add(Me.txtZoneName4)
		Me.pnlLoad4.Controls.Add(Me.btnWarning4)
		Me.pnlLoad4.Controls.Add(Me.lblColumnID4)
		Me.pnlLoad4.Cursor = System.Windows.Forms.Cursors.Default
		Me.pnlLoad4.Font = New System.Drawing.Font(EvsaVo.f.caj(15763), 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.pnlLoad4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.pnlLoad4.Location = New System.Drawing.Point(536, 8)
		Me.pnlLoad4.Name = EvsaVo.f.caj(8883)
		Me.pnlLoad4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.pnlLoad4.Size = New System.Drawing.Size(81, 280)
		Me.pnlLoad4.TabIndex = 44
		'
		'txtTrayNumber4
		'
		Me.txtTrayNumber4.AcceptsReturn = True
		Me.txtTrayNumber4.BackColor = System.Drawing.Color.White
		Me.txtTrayNumber4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtTrayNumber4.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtTrayNumber4.Font = New System.Drawing.Font(EvsaVo.f.caj(12643), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtTrayNumber4.ForeColor = System.Drawing.Color.Black
		Me.txtTrayNumber4.Location = New System.Drawing.Point(0, 48)
		Me.txtTrayNumber4.MaxLength = 15
		Me.txtTrayNumber4.Name = EvsaVo.f.caj(9080)
		Me.txtTrayNumber4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtTrayNumber4.Size = New System.Drawing.Size(81, 20)
		Me.txtTrayNumber4.TabIndex = 14
		Me.txtTrayNumber4.Tag = EvsaVo.f.caj(14272)
		'
		'txtDescription4
		'
		Me.txtDescription4.AcceptsReturn = True
		Me.txtDescription4.BackColor = System.Drawing.Color.White
		Me.txtDescription4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtDescription4.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtDescription4.Font = New System.Drawing.Font(EvsaVo.f.caj(12643), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtDescription4.ForeColor = System.Drawing.Color.Black
		Me.txtDescription4.Location = New System.Drawing.Point(0, 32)
		Me.txtDescription4.MaxLength = 15
		Me.txtDescription4.Name = EvsaVo.f.caj(9158)
		Me.txtDescription4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtDescription4.Size = New System.Drawing.Size(81, 20)
		Me.txtDescription4.TabIndex = 9
		Me.txtDescription4.Tag = EvsaVo.f.caj(14272)
		'
		'txtZoneName4
		'
		Me.txtZoneName4.AcceptsReturn = True
		Me.txtZoneName4.BackColor = System.Drawing.Color.White
		Me.txtZoneName4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtZoneName4.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtZoneName4.Font = New System.Drawing.Font(EvsaVo.f.caj(12643), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtZoneName4.ForeColor = System.Drawing.Color.Black
		Me.txtZoneName4.Location = New System.Drawing.Point(0, 16)
		Me.txtZoneName4.MaxLength = 15
		Me.txtZoneName4.Name = EvsaVo.f.caj(9123)
		Me.txtZoneName4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtZoneName4.Size = New System.Drawing.Size(81, 20)
		Me.txtZoneName4.TabIndex = 4
		Me.txtZoneName4.Tag = EvsaVo.f.caj(14272)
		'
		'btnWarning4
		'
		Me.btnWarning4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.btnWarning4.Cursor = System.Windows.Forms.Cursors.Hand
		Me.btnWarning4.Font = New System.Drawing.Font(EvsaVo.f.caj(15763), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.btnWarning4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.btnWarning4.Image = CType(resources.GetObject(EvsaVo.f.caj(7363)), System.Drawing.Image)
		Me.btnWarning4.Location = New System.Drawing.Point(0, 216)
		Me.btnWarning4.Name = EvsaVo.f.caj(7308)
		Me.btnWarning4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.btnWarning4.Size = New System.Drawing.Size(81, 22)
		Me.btnWarning4.TabIndex = 24
		Me.btnWarning4.Tag = EvsaVo.f.caj(14272)
		Me.btnWarning4.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.btnWarning4.UseVisualStyleBackColor = False
		'
		'lblColumnID4
		'
		Me.lblColumnID4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.lblColumnID4.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblColumnID4.Font = New System.Drawing.Font(EvsaVo.f.caj(15763), 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblColumnID4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblColumnID4.Location = New System.Drawing.Point(8, 0)
		Me.lblColumnID4.Name = EvsaVo.f.caj(7359)
		Me.lblColumnID4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblColumnID4.Size = New System.Drawing.Size(73, 17)
		Me.lblColumnID4.TabIndex = 45
		Me.lblColumnID4.Text = EvsaVo.f.caj(7516)
		Me.lblColumnID4.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'fraMaxFrac
		'
		Me.fraMaxFrac.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.fraMaxFrac.Controls.Add(Me.btnTriton)
		Me.fraMaxFrac.Controls.Add(Me.optTriton)
		Me.fraMaxFrac.Controls.Add(Me.btnUltrafrac)
		Me.fraMaxFrac.Controls.Add(Me.btnSuperfrac)
		Me.fraMaxFrac.Controls.Add(Me.optUltrafrac)
		Me.fraMaxFrac.Controls.Add(Me.optSuperfrac)
		Me.fraMaxFrac.Controls.Add(Me._lblLineName_23)
		Me.fraMaxFrac.Cursor = System.Windows.Forms.Cursors.Default
		Me.fraMaxFrac.Font = New System.Drawing.Font(EvsaVo.f.caj(15763), 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fraMaxFrac.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraMaxFrac.Location = New System.Drawing.Point(8, 430)
		Me.fraMaxFrac.Name = EvsaVo.f.caj(7534)
		Me.fraMaxFrac.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraMaxFrac.Size = New System.Drawing.Size(625, 49)
		Me.fraMaxFrac.TabIndex = 38
		'
		'optTriton
		'
		Me.optTriton.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.optTriton.Cursor = System.Windows.Forms.Cursors.Default
		Me.optTriton.Font = New System.Drawing.Font(EvsaVo.f.caj(15763), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.optTriton.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optTriton.Location = New System.Drawing.Point(216, -2)
		Me.optTriton.Name = EvsaVo.f.caj(8071)
		Me.optTriton.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optTriton.Size = New System.Drawing.Size(89, 16)
		Me.optTriton.TabIndex = 170
		Me.optTriton.TabStop = True
		Me.optTriton.Tag = EvsaVo.f.caj(14597)
		Me.optTriton.Text = EvsaVo.f.caj(8097)
		Me.optTriton.UseVisualStyleBackColor = False
		'
		'optUltrafrac
		'
		Me.optUltrafrac.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.optUltrafrac.Cursor = System.Windows.Forms.Cursors.Default
		Me.optUltrafrac.Font = New System.Drawing.Font(EvsaVo.f.caj(15763), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.optUltrafrac.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optUltrafrac.Location = New System.Drawing.Point(504, -2)
		Me.optUltrafrac.Name = EvsaVo.f.caj(6211)
		Me.optUltrafrac.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optUltrafrac.Size = New System.Drawing.Size(116, 16)
		Me.optUltrafrac.TabIndex = 28
		Me.optUltrafrac.TabStop = True
		Me.optUltrafrac.Tag = EvsaVo.f.caj(14723)
		Me.optUltrafrac.Text = EvsaVo.f.caj(6248)
		Me.optUltrafrac.UseVisualStyleBackColor = False
		'
		'optSuperfrac
		'
		Me.optSuperfrac.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.optSuperfrac.Cursor = System.Windows.Forms.Cursors.Default
		Me.optSuperfrac.Font = New System.Drawing.Font(EvsaVo.f.caj(15763), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.optSuperfrac.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optSuperfrac.Location = New System.Drawing.Point(352, -2)
		Me.optSuperfrac.Name = EvsaVo.f.caj(6146)
		Me.optSuperfrac.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optSuperfrac.Size = New System.Drawing.Size(104, 16)
		Me.optSuperfrac.TabIndex = 27
		Me.optSuperfrac.TabStop = True
		Me.optSuperfrac.Tag = EvsaVo.f.caj(13844)
		Me.optSuperfrac.Text = EvsaVo.f.caj(6203)
		Me.optSuperfrac.UseVisualStyleBackColor = False
		'
		'_lblLineName_23
		'
		Me._lblLineName_23.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me._lblLineName_23.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblLineName_23.Font = New System.Drawing.Font(EvsaVo.f.caj(15763), 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblLineName_23.ForeColor = System.Drawing.Color.Black
		Me._lblLineName_23.Location = New System.Drawing.Point(8, 16)
		Me._lblLineName_23.Name = EvsaVo.f.caj(6365)
		Me._lblLineName_23.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblLineName_23.Size = New System.Drawing.Size(192, 16)
		Me._lblLineName_23.TabIndex = 39
		Me._lblLineName_23.Text = EvsaVo.f.caj(6297)
		Me._lblLineName_23.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'_lblLineName_2
		'
		Me._lblLineName_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me._lblLineName_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblLineName_2.Font = New System.Drawing.Font(EvsaVo.f.caj(15763), 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblLineName_2.ForeColor = System.Drawing.Color.Black
		Me._lblLineName_2.Location = New System.Drawing.Point(80, 56)
		Me._lblLineName_2.Name = EvsaVo.f.caj(6472)
		Me._lblLineName_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblLineName_2.Size = New System.Drawing.Size(121, 17)
		Me._lblLineName_2.TabIndex = 35
		Me._lblLineName_2.Text = EvsaVo.f.caj(6489)
		Me._lblLineName_2.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'_lblLineName_1
		'
		Me._lblLineName_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me._lblLineName_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblLineName_1.Font = New System.Drawing.Font(EvsaVo.f.caj(15763), 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblLineName_1.ForeColor = System.Drawing.Color.Black
		Me._lblLineName_1.Location = New System.Drawing.Point(96, 40)
		Me._lblLineName_1.Name = EvsaVo.f.caj(6498)
		Me._lblLineName_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblLineName_1.Size = New System.Drawing.Size(105, 17)
		Me._lblLineName_1.TabIndex = 34
		Me._lblLineName_1.Text = EvsaVo.f.caj(6410)
		Me._lblLineName_1.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'_lblLineName_0
		'
		Me._lblLineName_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me._lblLineName_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblLineName_0.Font = New System.Drawing.Font(EvsaVo.f.caj(15763), 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblLineName_0.ForeColor = System.Drawing.Color.Black
		Me._lblLineName_0.Location = New System.Drawing.Point(96, 24)
		Me._lblLineName_0.Name = EvsaVo.f.caj(6433)
		Me._lblLineName_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblLineName_0.Size = New System.Drawing.Size(105, 17)
		Me._lblLineName_0.TabIndex = 33
		Me._lblLineName_0.Text = EvsaVo.f.caj(6462)
		Me._lblLineName_0.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'mnuSelectPrinter
		'
		Me.mnuSelectPrinter.Index = 0
		Me.mnuSelectPrinter.Text = EvsaVo.f.caj(6623)
		'
		'mnuPreviewTrayResults
		'
		Me.mnuPreviewTrayResults.Index = 1
		Me.mnuPreviewTrayResults.Text = EvsaVo.f.caj(6652)
		'
		'mnuPrintTrayResults
		'
		Me.mnuPrintTrayResults.Index = 2
		Me.mnuPrintTrayResults.Text = EvsaVo.f.caj(6572)
		'
		'_mnuFile_11
		'
		Me._mnuFile_11.Index = 3
		Me._mnuFile_11.Text = EvsaVo.f.caj(6720)
		'
		'mnuExit
		'
		Me.mnuExit.Index = 4
		Me.mnuExit.Text = EvsaVo.f.caj(5291)
		'
		'mnuHelpContents
		'
		Me.mnuHelpContents.Index = 0
		Me.mnuHelpContents.Shortcut = System.Windows.Forms.Shortcut.F1
		Me.mnuHelpContents.Text = EvsaVo.f.caj(5461)
		'
		'_mnuHelp_2
		'
		Me._mnuHelp_2.Index = 1
		Me._mnuHelp_2.Text = EvsaVo.f.caj(6720)
		'
		'mnuHelpOffices
		'
		Me.mnuHelpOffices.Index = 3
		Me.mnuHelpOffices.Text = EvsaVo.f.caj(5390)
		'
		'mnuHelpAssistance
		'
		Me.mnuHelpAssistance.Index = 4
		Me.mnuHelpAssistance.Text = EvsaVo.f.caj(5411)
		'
		'_mnuHelp_5
		'
		Me._mnuHelp_5.Index = 6
		Me._mnuHelp_5.Text = EvsaVo.f.caj(6720)
		'
		'mnuHelpAbout
		'
		Me.mnuHelpAbout.Index = 7
		Me.mnuHelpAbout.Text = EvsaVo.f.caj(5591)
		'
		'mnuUnitsEnglish
		'
		Me.mnuUnitsEnglish.Index = 0
		Me.mnuUnitsEnglish.Shortcut = System.Windows.Forms.Shortcut.CtrlE
		Me.mnuUnitsEnglish.Text = EvsaVo.f.caj(5530)
		'
		'mnuUnitsMetric
		'
		Me.mnuUnitsMetric.Index = 1
		Me.mnuUnitsMetric.Shortcut = System.Windows.Forms.Shortcut.CtrlM
		Me.mnuUnitsMetric.Text = EvsaVo.f.caj(5567)
		'
		'mnuUnitsDefault
		'
		Me.mnuUnitsDefault.Index = 2
		Me.mnuUnitsDefault.Text = EvsaVo.f.caj(5742)
		'
		'_mnuUnits_4
		'
		Me._mnuUnits_4.Index = 3
		Me._mnuUnits_4.Text = EvsaVo.f.caj(6720)
		'
		'mnuUnitsCustom
		'
		Me.mnuUnitsCustom.Index = 4
		Me.mnuUnitsCustom.Text = EvsaVo.f.caj(5690)
		'
		'mnuWindowMain
		'
		Me.mnuWindowMain.Index = 0
		Me.mnuWindowMain.Text = EvsaVo.f.caj(5828)
		'
		'_mnuWindow_2
		'
		Me._mnuWindow_2.Index = 1
		Me._mnuWindow_2.Text = EvsaVo.f.caj(6720)
		'
		'mnuWindowLoadings
		'
		Me.mnuWindowLoadings.Index = 2
		Me.mnuWindowLoadings.Text = EvsaVo.f.caj(5876)
		'
		'_mnuWindow_4
		'
		Me._mnuWindow_4.Index = 3
		Me._mnuWindow_4.Text = EvsaVo.f.caj(6720)
		'
		'mnuWindowTrayDesign
		'
		Me.mnuWindowTrayDesign.Index = 4
		Me.mnuWindowTrayDesign.Text = EvsaVo.f.caj(6119)
		'
		'mnuWindow
		'
		Me.mnuWindow.Index = 2
		Me.mnuWindow.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuWindowMain, Me._mnuWindow_2, Me.mnuWindowLoadings, Me._mnuWindow_4, Me.mnuWindowTrayDesign})
		Me.mnuWindow.Text = EvsaVo.f.caj(6032)
		'
		'MainMenu1
		'
		Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuFileMain, Me.mnuUnitsMain, Me.mnuWindow, Me.mnuHelpMain})
		'
		'mnuFileMain
		'
		Me.mnuFileMain.Index = 0
		Me.mnuFileMain.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuSelectPrinter, Me.mnuPreviewTrayResults, Me.mnuPrintTrayResults, Me._mnuFile_11, Me.mnuExit})
		Me.mnuFileMain.Text = EvsaVo.f.caj(6077)
		'
		'mnuUnitsMain
		'
		Me.mnuUnitsMain.Index = 1
		Me.mnuUnitsMain.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuUnitsEnglish, Me.mnuUnitsMetric, Me.mnuUnitsDefault, Me._mnuUnits_4, Me.mnuUnitsCustom})
		Me.mnuUnitsMain.Text = EvsaVo.f.caj(4173)
		'
		'mnuHelpMain
		'
		Me.mnuHelpMain.Index = 3
		Me.mnuHelpMain.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuHelpContents, Me._mnuHelp_2, Me.mnuHelpItem2, Me.mnuHelpOffices, Me.mnuHelpAssistance, Me.mnuHelpItem5, Me._mnuHelp_5, Me.mnuHelpAbout, Me.mnuHelpSeparator8, Me.mnuHelpItem9})
		Me.mnuHelpMain.Text = EvsaVo.f.caj(4179)
		'
		'mnuHelpItem5
		'
		Me.mnuHelpItem5.Index = 5
		Me.mnuHelpItem5.Text = EvsaVo.f.caj(4223)
		'
		'mnuHelpSeparator8
		'
		Me.mnuHelpSeparator8.Index = 8
		Me.mnuHelpSeparator8.Text = EvsaVo.f.caj(6720)
		'
		'mnuHelpItem9
		'
		Me.mnuHelpItem9.Index = 9
		Me.mnuHelpItem9.Text = EvsaVo.f.caj(4150)
		'
		'lblMinMax
		'
		Me.lblMinMax.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.lblMinMax.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblMinMax.Font = New System.Drawing.Font(EvsaVo.f.caj(15763), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblMinMax.ForeColor = System.Drawing.Color.Black
		Me.lblMinMax.Location = New System.Drawing.Point(12, 392)
		Me.lblMinMax.Name = EvsaVo.f.caj(4231)
		Me.lblMinMax.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblMinMax.Size = New System.Drawing.Size(44, 17)
		Me.lblMinMax.TabIndex = 1751
		Me.lblMinMax.Text = EvsaVo.f.caj(4269)
		'
		'fraWarnUF
		'
		Me.fraWarnUF.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.fraWarnUF.Controls.Add(Me.lblWarnUF0)
		Me.fraWarnUF.Controls.Add(Me.lblWarnUF1)
		Me.fraWarnUF.Cursor = System.Windows.Forms.Cursors.Default
		Me.fraWarnUF.Font = New System.Drawing.Font(EvsaVo.f.caj(15763), 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fraWarnUF.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraWarnUF.Location = New System.Drawing.Point(8, 246)
		Me.fraWarnUF.Name = EvsaVo.f.caj(4441)
		Me.fraWarnUF.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraWarnUF.Size = New System.Drawing.Size(633, 36)
		Me.fraWarnUF.TabIndex = 1752
		Me.fraWarnUF.Text = EvsaVo.f.caj(4456)
		Me.fraWarnUF.Visible = False
		'
		'lblWarnUF0
		'
		Me.lblWarnUF0.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.lblWarnUF0.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblWarnUF0.Font = New System.Drawing.Font(EvsaVo.f.caj(15763), 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblWarnUF0.ForeColor = System.Drawing.Color.Black
		Me.lblWarnUF0.Location = New System.Drawing.Point(0, 0)
		Me.lblWarnUF0.Name = EvsaVo.f.caj(4357)
		Me.lblWarnUF0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblWarnUF0.Size = New System.Drawing.Size(633, 17)
		Me.lblWarnUF0.TabIndex = 131
		Me.lblWarnUF0.Text = EvsaVo.f.caj(4389)
		'
		'lblWarnUF1
		'
		Me.lblWarnUF1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.lblWarnUF1.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblWarnUF1.Font = New System.Drawing.Font(EvsaVo.f.caj(15763), 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblWarnUF1.ForeColor = System.Drawing.Color.Black
		Me.lblWarnUF1.Location = New System.Drawing.Point(64, 16)
		Me.lblWarnUF1.Name = EvsaVo.f.caj(4838)
		Me.lblWarnUF1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblWarnUF1.Size = New System.Drawing.Size(401, 17)
		Me.lblWarnUF1.TabIndex = 132
		Me.lblWarnUF1.Text = EvsaVo.f.caj(4775)
		'
		'fraMinMax
		'
		Me.fraMinMax.Controls.Add(Me.btnMax)
		Me.fraMinMax.Controls.Add(Me.btnDes)
		Me.fraMinMax.Controls.Add(Me.btnMin)
		Me.fraMinMax.Location = New System.Drawing.Point(56, 392)
		Me.fraMinMax.Name = EvsaVo.f.caj(4949)
		Me.fraMinMax.Size = New System.Drawing.Size(126, 24)
		Me.fraMinMax.TabIndex = 1861
		Me.fraMinMax.TabStop = False
		Me.fraMinMax.Text = EvsaVo.f.caj(4982)
		'
		'btnMax
		'
		Me.btnMax.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.btnMax.Cursor = System.Windows.Forms.Cursors.Default
		Me.btnMax.Font = New System.Drawing.Font(EvsaVo.f.caj(15763), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.btnMax.ForeColor = System.Drawing.SystemColors.ControlText
		Me.btnMax.Location = New System.Drawing.Point(88, 2)
		Me.btnMax.Name = EvsaVo.f.caj(4918)
		Me.btnMax.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.btnMax.Size = New System.Drawing.Size(36, 22)
		Me.btnMax.TabIndex = 1745
		Me.btnMax.Text = EvsaVo.f.caj(5115)
		Me.btnMax.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.btnMax.UseVisualStyleBackColor = False
		'
		'btnDes
		'
		Me.btnDes.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.btnDes.Cursor = System.Windows.Forms.Cursors.Default
		Me.btnDes.Font = New System.Drawing.Font(EvsaVo.f.caj(15763), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.btnDes.ForeColor = System.Drawing.SystemColors.ControlText
		Me.btnDes.Location = New System.Drawing.Point(33, 2)
		Me.btnDes.Name = EvsaVo.f.caj(5041)
		Me.btnDes.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.btnDes.Size = New System.Drawing.Size(56, 22)
		Me.btnDes.TabIndex = 1746
		Me.btnDes.Text = EvsaVo.f.caj(3176)
		Me.btnDes.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.btnDes.UseVisualStyleBackColor = False
		'
		'btnMin
		'
		Me.btnMin.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.btnMin.Cursor = System.Windows.Forms.Cursors.Default
		Me.btnMin.Font = New System.Drawing.Font(EvsaVo.f.caj(15763), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.btnMin.ForeColor = System.Drawing.SystemColors.ControlText
		Me.btnMin.Location = New System.Drawing.Point(0, 2)
		Me.btnMin.Name = EvsaVo.f.caj(3734)
		Me.btnMin.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.btnMin.Size = New System.Drawing.Size(34, 22)
		Me.btnMin.TabIndex = 1744
		Me.btnMin.Text = EvsaVo.f.caj(3919)
		Me.btnMin.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.btnMin.UseVisualStyleBackColor = False
		'
		'Label1
		'
		Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.Font = New System.Drawing.Font(EvsaVo.f.caj(15763), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.ForeColor = System.Drawing.Color.Black
		Me.Label1.Location = New System.Drawing.Point(241, 397)
		Me.Label1.Name = EvsaVo.f.caj(3937)
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(392, 17)
		Me.Label1.TabIndex = 1862
		Me.Label1.Text = EvsaVo.f.caj(3955)
		'
		'Label2
		'
		Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label2.Font = New System.Drawing.Font(EvsaVo.f.caj(15763), 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label2.ForeColor = System.Drawing.Color.Black
		Me.Label2.Location = New System.Drawing.Point(200, 397)
		Me.Label2.Name = EvsaVo.f.caj(4076)
		Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label2.Size = New System.Drawing.Size(44, 17)
		Me.Label2.TabIndex = 1863
		Me.Label2.Text = EvsaVo.f.caj(4084)
		'
		'mnuHelpItem2
		'
		Me.mnuHelpItem2.Index = 2
		Me.mnuHelpItem2.Text = EvsaVo.f.caj(3973)
		'
		'frmTrayHPTResults
		'
		Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
		Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.ClientSize = New System.Drawing.Size(648, 513)
		Me.Controls.Add(Me.Label2)
		Me.Controls.Add(Me.Label1)
		Me.Controls.Add(Me.fraWarn)
		Me.Controls.Add(Me.fraMinMax)
		Me.Controls.Add(Me.fraHiCapResults)
		Me.Controls.Add(Me.fraHPT)
		Me.Controls.Add(Me.cmdPrintRep)
		Me.Controls.Add(Me.fraWarnUF)
		Me.Controls.Add(Me.lblMinMax)
		Me.Controls.Add(Me.pnlLoad4)
		Me.Controls.Add(Me.btnRegimes)
		Me.Controls.Add(Me.cmdClose)
		Me.Controls.Add(Me.pnlLoad1)
		Me.Controls.Add(Me.pnlLoad2)
		Me.Controls.Add(Me.pnlLoad3)
		Me.Controls.Add(Me.fraMaxFrac)
		Me.Controls.Add(Me._lblLineName_2)
		Me.Controls.Add(Me._lblLineName_1)
		Me.Controls.Add(Me._lblLineName_0)
		Me.Controls.Add(Me.pnlLoad0)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font(EvsaVo.f.caj(15763), 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Icon = CType(resources.GetObject(EvsaVo.f.caj(2212)), System.Drawing.Icon)
		Me.Location = New System.Drawing.Point(3, 39)
		Me.Menu = Me.MainMenu1
		Me.Name = EvsaVo.f.caj(2316)
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.Text = EvsaVo.f.caj(2334)
		Me.fraWarn.ResumeLayout(False)
		Me.fraWarn.PerformLayout()
		Me.fraHPT.ResumeLayout(False)
		Me.fraHiCapResults.ResumeLayout(False)
		Me.fraHiCapResults.PerformLayout()
		Me.pnlLoad0.ResumeLayout(False)
		Me.pnlLoad0.PerformLayout()
		Me.pnlLoad1.ResumeLayout(False)
		Me.pnlLoad1.PerformLayout()
		Me.pnlLoad2.ResumeLayout(False)
		Me.pnlLoad2.PerformLayout()
		Me.pnlLoad3.ResumeLayout(False)
		Me.pnlLoad3.PerformLayout()
		Me.pnlLoad4.ResumeLayout(False)
		Me.pnlLoad4.PerformLayout()
		Me.fraMaxFrac.ResumeLayout(False)
		Me.fraWarnUF.ResumeLayout(False)
		Me.fraMinMax.ResumeLayout(False)
		Me.ResumeLayout(False)

	End Sub
#End Region
End Class
