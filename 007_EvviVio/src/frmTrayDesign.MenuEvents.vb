' Forwards every menu choice, button click and header text-box keystroke on the tray design form
' to the class's own events, so whatever subscribes to those events does the work and these
' handlers keep no state of their own. Each handler is a single RaiseEvent with fixed numeric
' codes that tell the listener which item fired. Items that share a code are told apart by a
' second argument such as a file name, a preview flag or the sending control's Tag. Option Strict
' Off lets the handlers narrow values such as the key code to Short without an explicit
' conversion.
Option Strict Off
Option Explicit On
Partial Public Class frmTrayDesign
	Inherits System.Windows.Forms.Form
	
	'************************************************************************************************
	'* This subroutine is called whenever a menu item is selected from the program's menu interface *
	'* Event is handled forwarded to the appropriate form                                                 *
	'************************************************************************************************
	Private Sub mnuNewCase_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuNewCase.Click
		' Sends code 12 with an empty string. The four saved-file items below send the same code
		' 12 with their menu text, so in this file the string is what separates a new case from a
		' saved one.
		RaiseEvent MenuClick(12, "")
	End Sub
	Private Sub mnuSaveCaseAs_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSaveCaseAs.Click
		RaiseEvent MenuClick(15, "")
	End Sub
	Private Sub mnuOpenCase_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuOpenCase.Click
		RaiseEvent CloseApplication(False)
	End Sub
	Private Sub mnuSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSave.Click
		RaiseEvent MenuClick(17, "")
	End Sub
	Private Sub mnuSelectPrinter_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSelectPrinter.Click
		RaiseEvent MenuClick(18, "")
	End Sub
	Private Sub mnuSavedFile1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSavedFile1.Click
		' The caption of the saved-file item is passed as the second argument, so whatever text
		' the item shows is what the listener receives. The four saved-file handlers differ only
		' in which item's Text they read.
		RaiseEvent MenuClick(12, Me.mnuSavedFile1.Text)
	End Sub
	Private Sub mnuSavedFile2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSavedFile2.Click
		RaiseEvent MenuClick(12, Me.mnuSavedFile2.Text)
	End Sub
	Private Sub mnuSavedFile3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSavedFile3.Click
		RaiseEvent MenuClick(12, Me.mnuSavedFile3.Text)
	End Sub
	Private Sub mnuSavedFile4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSavedFile4.Click
		RaiseEvent MenuClick(12, Me.mnuSavedFile4.Text)
	End Sub
	Private Sub mnuPreviewTrayDesign_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPreviewTrayDesign.Click
		' Report items pair a report number with a preview flag. The tray design items send 11 and
		' the tray results items send 26, with True from each Preview item and False from each
		' Print item.
		RaiseEvent ActivateReport(11, True)
	End Sub
	Private Sub mnuPrintTrayDesign_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPrintTrayDesign.Click
		RaiseEvent ActivateReport(11, False)
	End Sub
	Private Sub mnuPreviewTrayResults_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPreviewTrayResults.Click
		RaiseEvent ActivateReport(26, True)
	End Sub
	Private Sub mnuPrintTrayResults_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPrintTrayResults.Click
		RaiseEvent ActivateReport(26, False)
	End Sub
	Private Sub mnuWindowPacking_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuWindowPacking.Click
		RaiseEvent ActivatePackings()
	End Sub
	Private Sub mnuPopupItem6_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPopupItem6.Click
		RaiseEvent ActivateMeshpad()
	End Sub
	Private Sub mnuWindowTrayResults_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuWindowTrayResults.Click
		RaiseEvent ActivateTrays(True)
	End Sub
	Private Sub mnuWindowLoadings_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuWindowLoadings.Click
		RaiseEvent ActivateLoadings()
	End Sub
	Private Sub mnuWindowMain_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuWindowMain.Click
		RaiseEvent CloseApplication(False)
	End Sub
	''' <summary>
	''' One handler serves all five header boxes. The box is identified by converting its Tag with
	''' CShort, so each box's Tag must hold text that converts to a Short or the conversion throws
	''' before the event is raised.
	''' </summary>
	Private Sub txtHeader0_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtHeader0.KeyDown, txtHeader1.KeyDown, txtHeader2.KeyDown, txtHeader3.KeyDown, txtHeader4.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		' The first argument marks the kind of action: &H49 here for key-down, &H48 for key-press
		' and &H47 for leave. The 93 that follows is the same in all three handlers.
		RaiseEvent LoadFieldAction(&H49, 93, CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag), KeyCode)
	End Sub
	Private Sub txtHeader0_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtHeader0.KeyPress, txtHeader1.KeyPress, txtHeader2.KeyPress, txtHeader3.KeyPress, txtHeader4.KeyPress
		' Asc turns the typed character into its character code, which is sent where the key-down
		' handler sends the KeyCode.
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		RaiseEvent LoadFieldAction(&H48, 93, CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag), KeyAscii)
	End Sub
	Private Sub txtHeader0_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtHeader0.Leave, txtHeader1.Leave, txtHeader2.Leave, txtHeader3.Leave, txtHeader4.Leave
		' Leaving a box involves no key, so 0 is sent in the key position.
		RaiseEvent LoadFieldAction(&H47, 93, CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag), 0)
	End Sub
	Private Sub cmdComment_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdComment.Click
		RaiseEvent DisplayComment()
	End Sub
	Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click
		RaiseEvent CloseApplication(False)
	End Sub
	Private Sub mnuUnitsEnglish_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuUnitsEnglish.Click
		' Each units item sends its own code plus Chr of a UnitSystemCode constant. Chr maps values
		' above 127 through the current code page.
		RaiseEvent UpdateUnits(7, Chr(UnitSystemCode.DSN_System))
	End Sub
	Private Sub mnuUnitsMetric_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuUnitsMetric.Click
		RaiseEvent UpdateUnits(8, Chr(UnitSystemCode.DSN_Metric))
	End Sub
	Private Sub mnuUnitsDefault_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuUnitsDefault.Click
		' The first argument differs for each units item: 7 for English, 8 for Metric, 10 for
		' Default and 9 for Custom.
		RaiseEvent UpdateUnits(10, Chr(UnitSystemCode.DSN_DEFAULT))
	End Sub
	Private Sub mnuUnitsCustom_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuUnitsCustom.Click
		RaiseEvent UpdateUnits(9, Chr(UnitSystemCode.DSN_Custom))
	End Sub
	Private Sub mnuHelpContents_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuHelpContents.Click
		' Every help item, including the two popup items, sends 11 as the second argument. Only
		' the first, hex code differs from item to item.
		RaiseEvent ActivateHelp(&H73, 11)
	End Sub
	Private Sub mnuHelpOffices_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuHelpOffices.Click
		RaiseEvent ActivateHelp(&H75, 11)
	End Sub
	Private Sub mnuHelpAssistance_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuHelpAssistance.Click
		RaiseEvent ActivateHelp(&H76, 11)
	End Sub
	Private Sub mnuPopupItem3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPopupItem3.Click
		RaiseEvent ActivateHelp(&HF2, 11)
	End Sub
	Private Sub mnuPopupItem4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPopupItem4.Click
		RaiseEvent ActivateHelp(&HF1, 11)
	End Sub
	Private Sub mnuHelpAbout_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuHelpAbout.Click
		RaiseEvent ActivateHelp(&H74, 11)
	End Sub
	Private Sub cmdNetRise_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdNetRise.Click
		RaiseEvent ActivateNetRiseField()
	End Sub
	''' <summary>
	''' This handler is Public, unlike the others, so other code can call it directly. It raises the
	''' same ActivateTrays(True) as the Window menu's tray results item, so both paths reach the
	''' listener identically.
	''' </summary>
	Public Sub cmdResults_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles cmdResults.Click
		RaiseEvent ActivateTrays(True)
	End Sub
	Private Sub cmdSketch_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSketch.Click
		' The sketch button sends the fixed value 4 to DisplayPicture. It is the only handler here
		' that raises that event.
		RaiseEvent DisplayPicture(4)
	End Sub
End Class
