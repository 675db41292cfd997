' Turns clicks, focus changes and keystrokes on this results form into events that carry numeric
' codes, so that listeners outside the form do the work. The form itself only hides itself,
' positions itself on load, and shows or hides the warning panel. Each row-based control group
' (zone name, description, tray number, warning button) has five controls that share one handler,
' and the row comes from each control's Tag. Option Strict Off is needed because some handlers use
' late binding on Object values.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports KGTrayCalcDesign47
Partial Public Class frmTrayHPTResults
	Inherits System.Windows.Forms.Form

	Private Sub mnuSelectPrinter_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSelectPrinter.Click
		' Passes an empty string as the text argument; listeners get only the code.
		RaiseEvent MenuClick(18, "")
		
	End Sub
	
	Private Sub mnuPreviewTrayResults_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPreviewTrayResults.Click
		' Preview and print raise the same module id 27 and differ only in the Boolean flag.
		RaiseEvent ActivateReport(27, True)
		
	End Sub
	
	
	Private Sub mnuPrintTrayResults_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPrintTrayResults.Click
		RaiseEvent ActivateReport(27, False)
		
	End Sub
	
	Private Sub mnuWindowTrayDesign_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuWindowTrayDesign.Click
		' Hides this form before raising, so the form the listener brings up appears with this one
		' already gone.
		Me.Hide()
		RaiseEvent ActivateTrays()
	End Sub
	
	Private Sub mnuWindowLoadings_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuWindowLoadings.Click
		RaiseEvent ActivateLoadings()
	End Sub
	
	Private Sub mnuWindowMain_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuWindowMain.Click
		' Raises with False and does not hide or close this form itself.
		RaiseEvent CloseApplication(False)
	End Sub
	
	Private Sub txtZoneName_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtZoneName0.Enter, txtZoneName1.Enter, txtZoneName2.Enter, txtZoneName3.Enter, txtZoneName4.Enter
		' The zone name, description and tray number boxes all raise SetCursor with only the row
		' Tag, so listeners cannot tell which column received focus.
		RaiseEvent SetCursor(CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag))
	End Sub
	
	Private Sub txtZoneName_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtZoneName0.KeyDown, txtZoneName1.KeyDown, txtZoneName2.KeyDown, txtZoneName3.KeyDown, txtZoneName4.KeyDown
		' eventArgs.KeyCode has the modifier bits masked off, so the value fits in a Short; the
		' implicit narrowing compiles only because Option Strict is Off.
		Dim KeyCode As Short = eventArgs.KeyCode
		' The first argument tells the kind of event (73 KeyDown, 72 KeyPress, 71 Leave), and the
		' second tells the field (1 here). The code goes by value and Handled is never set, so the
		' key still reaches the text box whatever the listeners do.
		RaiseEvent LoadFieldAction(73, 1, CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag), KeyCode)
	End Sub
	
	Private Sub txtZoneName_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtZoneName0.KeyPress, txtZoneName1.KeyPress, txtZoneName2.KeyPress, txtZoneName3.KeyPress, txtZoneName4.KeyPress
		' Asc turns the typed character into its code in the current code page before it is passed
		' on as a Short.
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		RaiseEvent LoadFieldAction(72, 1, CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag), KeyAscii)
		
	End Sub
	
	Private Sub txtZoneName_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtZoneName0.Leave, txtZoneName1.Leave, txtZoneName2.Leave, txtZoneName3.Leave, txtZoneName4.Leave
		' Leave carries no key, so 0 fills the key argument.
		RaiseEvent LoadFieldAction(71, 1, CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag), 0)
	End Sub
	
	Private Sub txtDescription_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtDescription0.Enter, txtDescription1.Enter, txtDescription2.Enter, txtDescription3.Enter, txtDescription4.Enter
		RaiseEvent SetCursor(CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag))
	End Sub
	
	Private Sub txtDescription_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtDescription0.KeyDown, txtDescription1.KeyDown, txtDescription2.KeyDown, txtDescription3.KeyDown, txtDescription4.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		' The same action codes as the zone name handlers, with field code 2 for the description
		' boxes.
		RaiseEvent LoadFieldAction(73, 2, CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag), KeyCode)
	End Sub
	
	Private Sub txtDescription_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtDescription0.KeyPress, txtDescription1.KeyPress, txtDescription2.KeyPress, txtDescription3.KeyPress, txtDescription4.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		RaiseEvent LoadFieldAction(72, 2, CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag), KeyAscii)
		
	End Sub
	
	
	Private Sub txtDescription_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtDescription0.Leave, txtDescription1.Leave, txtDescription2.Leave, txtDescription3.Leave, txtDescription4.Leave
		RaiseEvent LoadFieldAction(71, 2, CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag), 0)
	End Sub
	
	Private Sub txtTrayNumber_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTrayNumber0.Enter, txtTrayNumber1.Enter, txtTrayNumber2.Enter, txtTrayNumber3.Enter, txtTrayNumber4.Enter
		RaiseEvent SetCursor(CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag))
	End Sub
	
	Private Sub txtTrayNumber_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtTrayNumber0.KeyDown, txtTrayNumber1.KeyDown, txtTrayNumber2.KeyDown, txtTrayNumber3.KeyDown, txtTrayNumber4.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		' The tray number boxes use field code 92, with the same 73/72/71 action codes as the
		' other two groups.
		RaiseEvent LoadFieldAction(73, 92, CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag), KeyCode)
	End Sub
	
	Private Sub txtTrayNumber_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtTrayNumber0.KeyPress, txtTrayNumber1.KeyPress, txtTrayNumber2.KeyPress, txtTrayNumber3.KeyPress, txtTrayNumber4.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		RaiseEvent LoadFieldAction(72, 92, CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag), KeyAscii)
		
	End Sub
	
	Private Sub txtTrayNumber_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTrayNumber0.Leave, txtTrayNumber1.Leave, txtTrayNumber2.Leave, txtTrayNumber3.Leave, txtTrayNumber4.Leave
		RaiseEvent LoadFieldAction(71, 92, CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag), 0)
	End Sub
	
	
	
	
	Private Sub btnDes_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnDes.Click
		' Each of the three buttons raises OptChange with its own code (104, 105, 106), and the
		' second argument is always 0.
		RaiseEvent OptChange(104, 0)
	End Sub
	
	Private Sub btnMin_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnMin.Click
		RaiseEvent OptChange(105, 0)
	End Sub
	
	Private Sub btnMax_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnMax.Click
		RaiseEvent OptChange(106, 0)
	End Sub
	
	Private Sub mnuUnitsEnglish_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuUnitsEnglish.Click
		' Each units menu passes a code together with display text that modStrings.GetText looks
		' up by numeric id, so listeners receive the text already resolved.
		RaiseEvent UpdateUnits(7, modStrings.GetText(2710))
	End Sub
	
	
	Private Sub mnuUnitsMetric_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuUnitsMetric.Click
		RaiseEvent UpdateUnits(8, modStrings.GetText(2733))
	End Sub
	
	Private Sub mnuUnitsDefault_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuUnitsDefault.Click
		RaiseEvent UpdateUnits(10, modStrings.GetText(2890))
	End Sub
	
	Private Sub mnuUnitsCustom_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuUnitsCustom.Click
		RaiseEvent UpdateUnits(9, modStrings.GetText(2907))
	End Sub
	
	Private Sub mnuHelpContents_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuHelpContents.Click
		' Every help item in this form passes 27 as the module id, the same id the report events
		' use; only the first code differs between menu items.
		RaiseEvent ActivateHelp(115, 27)
	End Sub
	
	
	Private Sub mnuHelpOffices_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuHelpOffices.Click
		RaiseEvent ActivateHelp(117, 27)
	End Sub
	
	Private Sub mnuHelpAssistance_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuHelpAssistance.Click
		RaiseEvent ActivateHelp(118, 27)
	End Sub
	
	Private Sub mnuHelpAbout_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuHelpAbout.Click
		RaiseEvent ActivateHelp(116, 27)
	End Sub
	
	Private Sub cmdPrintRep_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdPrintRep.Click
		
		' Raises the same event and arguments as the print menu item, so the button and the menu
		' behave identically.
		RaiseEvent ActivateReport(27, False)
	End Sub
	
	Private Sub btnWarning_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnWarning0.Click, btnWarning1.Click, btnWarning2.Click, btnWarning3.Click, btnWarning4.Click
		' BringToFront keeps the warning panel above the other controls before it is made visible,
		' so it is not hidden behind them.
		With fraWarn
			.BringToFront()
			.Visible = True
			' Tag + 1 is late bound under Option Strict Off, and Str puts a leading space before
			' non-negative numbers. For example, Tag 2 gives the looked-up text followed by " 3",
			' so the rows are numbered from 1 in the title.
			txtTitleBar.Text = modStrings.GetText(2941) & Str(CType(eventSender, System.Windows.Forms.Button).Tag + 1)
		End With
	End Sub
	
	Private Sub cmdWClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdWClose.Click
		' Only hides the panel; the title text stays until another warning button overwrites it.
		fraWarn.Visible = False
	End Sub
	
	
	Private Sub frmHPTendResults_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		' Places the form at the top of the screen, 72 pixels from the left, each time it loads.
		Dim MyTop As Integer = 0
		Me.Top = MyTop
		Me.Left = 72
	End Sub
	''' <summary>
	''' Handles the Closing event and never sets Cancel, so the form always closes once the
	''' EraseResults listeners return.
	''' </summary>
	Private Sub frmHPTendResults_FormClosing(ByVal eventSender As Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles Me.Closing
		RaiseEvent EraseResults()
	End Sub
	
	
	
	Public Sub optTypes_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optTriton.CheckedChanged, optUltrafrac.CheckedChanged, optSuperfrac.CheckedChanged
		' The radio button's Tag picks the result type: Tag 0 raises 3, Tag 1 raises 4 and Tag 2
		' raises 6. Any other Tag raises nothing.
		Dim Index As Short = CShort(CType(eventSender, System.Windows.Forms.RadioButton).Tag)
		' CheckedChanged fires both on the button being cleared and on the one being checked, so
		' this guard makes a single selection raise just one event. The Checked call on an Object
		' is late bound.
		If Not CBool(eventSender.Checked) Then Exit Sub
		Select Case Index
			Case 0
				RaiseEvent SelectHPTResult(3)
			Case 1
				RaiseEvent SelectHPTResult(4)
			Case 2
				RaiseEvent SelectHPTResult(6)
				
		End Select
	End Sub
	
	Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click
		' Hides the form instead of closing it, so the Closing handler and EraseResults do not run
		' and the form keeps its state for the next time it is shown.
		Me.Visible = False
		RaiseEvent ActivateTrays()
	End Sub
	
	Private Sub mnuExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuExit.Click
		' Behaves the same as the Close button.
		Me.Visible = False
		RaiseEvent ActivateTrays()
	End Sub
	
	Private Sub btnRegimes_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnRegimes.Click, btnTriton.Click, btnUltrafrac.Click, btnSuperfrac.Click
		' Four buttons share this handler, and the picture index is each button's Tag, so every
		' button needs a numeric Tag.
		RaiseEvent DisplayPicture(CShort(CType(eventSender, System.Windows.Forms.Button).Tag))
	End Sub
	
	Private Sub mnuHelpItem9_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuHelpItem9.Click
		' Like the other help items, this one differs only in its first code.
		RaiseEvent ActivateHelp(162, 27)
	End Sub


	Private Sub mnuHelpItem5_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuHelpItem5.Click
		RaiseEvent ActivateHelp(242, 27)
	End Sub


	Private Sub mnuHelpItem2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuHelpItem2.Click
		RaiseEvent ActivateHelp(241, 27)
	End Sub

	''' <summary>
	''' The signatures that define what each event's listeners receive; every parameter is passed by
	''' value, so listeners cannot send values back to the form through them.
	''' </summary>
	Public Delegate Sub ActivateHelpEventHandler(ByVal intCode As Short, ByVal intModuleID As Short)
	Public Delegate Sub ActivateLoadingsEventHandler()
	Public Delegate Sub ActivatePackingsEventHandler()
	Public Delegate Sub ActivateReportEventHandler(ByVal intModuleID As Short, ByVal isPreview As Boolean)
	Public Delegate Sub ActivateTraysEventHandler()
	Public Delegate Sub CloseApplicationEventHandler(ByVal isExit As Boolean)
	Public Delegate Sub DisplayPictureEventHandler(ByVal intPictureIndex As Short)
	Public Delegate Sub EraseResultsEventHandler()
	''' <summary>
	''' The first argument is the event kind (71, 72 or 73), the second is the field code (1, 2 or
	''' 92), the third is the row Tag, and the last is the key or character code, or 0 on Leave.
	''' </summary>
	Public Delegate Sub LoadFieldActionEventHandler(ByVal intActionCode As Short, ByVal intLoadFieldCode As Short, ByVal intIndex As Short, ByVal KeyCode As Short)
	Public Delegate Sub MenuClickEventHandler(ByVal intCode As Short, ByVal strTxt As String)
	Public Delegate Sub OptChangeEventHandler(ByVal intCode As Short, ByVal intNewValue As Short)
	Public Delegate Sub PrintReportEventHandler(ByVal intModuleID As Short, ByVal isPreview As Boolean)
	Public Delegate Sub SelectHPTResultEventHandler(ByVal intType As Short)
	Public Delegate Sub SetCursorEventHandler(ByVal intIndex As Short)
	Public Delegate Sub UpdateUnitsEventHandler(ByVal intCode As Short, ByVal strEqType As String)

End Class
