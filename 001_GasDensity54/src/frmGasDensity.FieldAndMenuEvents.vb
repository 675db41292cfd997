Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic

Partial Public Class frmGasDensity
    Inherits System.Windows.Forms.Form

#Region "Variable Declarations - Public Events"

	Public Delegate Sub ActivateHelpEventHandler(ByVal intCode As Short)

	''' <summary>
	''' Raised by the Close button, File Exit and Closing. The listener reads the inputs,
	''' recalculates, raises CloseGasDensity with the density and its flag, hides the form and drops
	''' its reference, so the next ActivateGasDensity reattaches handlers only after setting up the
	''' form.
	''' </summary>
	Public Delegate Sub CloseGasDensModuleEventHandler()

	''' <summary>
	''' Carries no row. The listener clears the row it stored from the last SetGasIndex, so
	''' SetGasIndex must come first. The row's name, weight, fractions and dry rate all go to empty
	''' or 0.
	''' </summary>
	Public Delegate Sub DeleteGasEventHandler()

	''' <summary>
	''' intIndex is the row, 0 to 18, for the per-row boxes and 0 for the single boxes. KeyCode
	''' holds a key code for action 73, a character value for 72 and 0 for 71. The listener
	''' recalculates on 71, and on 73 only when the key is Return.
	''' </summary>
	Public Delegate Sub InputFieldActionEventHandler(ByVal intActionCode As Short, ByVal intFieldCode As Short, ByVal intIndex As Short, ByVal KeyCode As Short)

	Public Delegate Sub MenuClickEventHandler(ByVal intCode As Short, ByVal strTxt As String)

	''' <summary>
	''' The listener ignores intNewValue and reads the Checked state of the options instead. A stray
	''' raise for an option being cleared therefore cannot set the wrong basis.
	''' </summary>
	Public Delegate Sub OptChangeEventHandler(ByVal intCode As Short, ByVal intNewValue As Short)

	''' <summary>
	''' The listener draws the form as shown into a bitmap and prints that image at the page's
	''' top-left margin. It does not recalculate first.
	''' </summary>
	Public Delegate Sub PrintGasDensReportEventHandler(ByVal isPreview As Boolean)

	''' <summary>
	''' For code 126 the listener takes the gas from lstGasNames.SelectedIndex and Text, not from
	''' intNewValue. It returns at once when nothing is selected (-1).
	''' </summary>
	Public Delegate Sub SelectionChangeEventHandler(ByVal intCode As Short, ByVal intNewValue As Short)

	''' <summary>
	''' intIndex comes from the clicked label's Tag. The listener keeps it as the current row, and
	''' the later SetUserGas or DeleteGas act on that row.
	''' </summary>
	Public Delegate Sub SetGasIndexEventHandler(ByVal intIndex As Short, ByVal isRightButton As Boolean)

	''' <summary>
	''' The listener stores txtUserGasName and Val of mskUserGasMW into the current row. An empty or
	''' non-numeric weight becomes 0, which ShowValues shows as a blank weight and which Calculate
	''' reports as a row with no molecular weight once that row has a fraction.
	''' </summary>
	Public Delegate Sub SetUserGasEventHandler()

	''' <summary>
	''' For code 9 the listener opens the custom units dialog and returns without redrawing. The
	''' redraw waits for UConv's own ChangeUnits event after OK.
	''' </summary>
	Public Delegate Sub UpdateUnitsEventHandler(ByVal intCode As Short)

#End Region

#Region "InputFieldAction Code"

	''' <summary>
	''' In the listener action 71 ignores the field code. Leaving any box, this one included, reads
	''' every input, recalculates and redraws the whole form.
	''' </summary>
	Private Sub txtPressure_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPressure.Leave
		' Field 28 is pressure. The pressure box raises only this exit action; none of its
		' keystrokes are passed on.
		RaiseEvent InputFieldAction(71, 28, 0, 0)
	End Sub

	Private Sub txtTemperature_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtTemperature.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		' KeyDown fires before KeyPress for the same key. Keys that produce no character, such as
		' arrows or function keys, raise only this 73 action. KeyCode omits Shift, Ctrl and Alt,
		' so the listener does not see modifier state.
		RaiseEvent InputFieldAction(73, 27, 0, KeyCode)
	End Sub

	''' <summary>
	''' Field 27 is not a rate field, so in the listener this 72 action changes nothing. Typing a
	''' temperature keeps whichever rate was typed last as the one the others follow.
	''' </summary>
	Private Sub txtTemperature_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtTemperature.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		' KeyAscii is passed by value and eventArgs.Handled is never set, so the listener cannot
		' cancel or change the character. The box always receives it.
		RaiseEvent InputFieldAction(72, 27, 0, KeyAscii)
	End Sub

	Private Sub txtTemperature_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTemperature.Leave
		' Field codes raised by this form: temperature 27, compressibility 72, mass rate 20,
		' standard rate 24, volume rate 22, total dry rate 29. The per-row fields are dry rate 73,
		' mole fraction 74 and weight fraction 75.
		RaiseEvent InputFieldAction(71, 27, 0, 0)
	End Sub

	''' <summary>
	''' The listener reads this box only under calculation model 0, and replaces a value of 0 or
	''' less by 1. Under the natural gas models Z is computed from the density and written back here
	''' on the next redraw, so any value typed there is lost.
	''' </summary>
	Private Sub txtCompressFact_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtCompressFact.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		RaiseEvent InputFieldAction(73, 72, 0, KeyCode)
	End Sub

	Private Sub txtCompressFact_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtCompressFact.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		RaiseEvent InputFieldAction(72, 72, 0, KeyAscii)
	End Sub

	Private Sub txtCompressFact_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCompressFact.Leave
		RaiseEvent InputFieldAction(71, 72, 0, 0)
	End Sub

	''' <summary>
	''' A keystroke here makes mass rate the driving rate. Example: 110 kg/h with 0.1 kg water per
	''' kg dry gas gives a total dry rate of 110 / 1.1 = 100 kg/h. On the water-rate basis it is
	''' instead mass minus water rate.
	''' </summary>
	Private Sub txtMassRate_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtMassRate.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		RaiseEvent InputFieldAction(73, 20, 0, KeyCode)
	End Sub

	Private Sub txtMassRate_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtMassRate.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		RaiseEvent InputFieldAction(72, 20, 0, KeyAscii)
	End Sub

	Private Sub txtMassRate_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtMassRate.Leave
		RaiseEvent InputFieldAction(71, 20, 0, 0)
	End Sub

	''' <summary>
	''' Example: 22.414 Nm3/h is 1 kmol/h. At a wet molecular weight of 20 and no water this gives 1
	''' × 20 / 1 = 20 kg/h of dry gas, from which the mass and volume rates follow.
	''' </summary>
	Private Sub txtStandardRate_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtStandardRate.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		RaiseEvent InputFieldAction(73, 24, 0, KeyCode)
	End Sub

	Private Sub txtStandardRate_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtStandardRate.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		RaiseEvent InputFieldAction(72, 24, 0, KeyAscii)
	End Sub

	Private Sub txtStandardRate_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtStandardRate.Leave
		RaiseEvent InputFieldAction(71, 24, 0, 0)
	End Sub

	''' <summary>
	''' Example: 10 m3/h at 1.2 kg/m3 with no water gives 12 kg/h of dry gas. When the density is
	''' undefined (0), the dry rate becomes 0.
	''' </summary>
	Private Sub txtVolumeRate_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtVolumeRate.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		RaiseEvent InputFieldAction(73, 22, 0, KeyCode)
	End Sub

	Private Sub txtVolumeRate_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtVolumeRate.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		RaiseEvent InputFieldAction(72, 22, 0, KeyAscii)
	End Sub

	Private Sub txtVolumeRate_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtVolumeRate.Leave
		RaiseEvent InputFieldAction(71, 22, 0, 0)
	End Sub

	''' <summary>
	''' With the dry-rate composition basis the listener does not read this box. The total there is
	''' the sum of the row dry rates, so a typed total is overwritten on the next redraw.
	''' </summary>
	Private Sub txtTotalDryRate_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtTotalDryRate.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		RaiseEvent InputFieldAction(73, 29, 0, KeyCode)
	End Sub

	Private Sub txtTotalDryRate_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtTotalDryRate.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		RaiseEvent InputFieldAction(72, 29, 0, KeyAscii)
	End Sub

	Private Sub txtTotalDryRate_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTotalDryRate.Leave
		RaiseEvent InputFieldAction(71, 29, 0, 0)
	End Sub

	''' <summary>
	''' Field codes 73, 74 and 75 are not rate fields. Keystrokes in the row boxes therefore never
	''' change the driving rate. Here 73 as a field code is separate from 73 as the KeyDown action
	''' code, because they sit in different arguments.
	''' </summary>
	Private Sub txtDryRate_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtDryRate0.KeyDown, txtDryRate1.KeyDown, txtDryRate2.KeyDown, txtDryRate3.KeyDown, txtDryRate4.KeyDown, txtDryRate5.KeyDown, txtDryRate6.KeyDown, txtDryRate7.KeyDown, txtDryRate8.KeyDown, txtDryRate9.KeyDown, txtDryRate10.KeyDown, txtDryRate11.KeyDown, txtDryRate12.KeyDown, txtDryRate13.KeyDown, txtDryRate14.KeyDown, txtDryRate15.KeyDown, txtDryRate16.KeyDown, txtDryRate17.KeyDown, txtDryRate18.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		' Nineteen boxes share this handler, so the row comes from each box's Tag, not its name. A
		' Tag that CShort cannot convert throws here, and two boxes with the same Tag report the
		' same row.
		RaiseEvent InputFieldAction(73, 73, CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag), KeyCode)
	End Sub

	Private Sub txtDryRate_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtDryRate0.KeyPress, txtDryRate1.KeyPress, txtDryRate2.KeyPress, txtDryRate3.KeyPress, txtDryRate4.KeyPress, txtDryRate5.KeyPress, txtDryRate6.KeyPress, txtDryRate7.KeyPress, txtDryRate8.KeyPress, txtDryRate9.KeyPress, txtDryRate10.KeyPress, txtDryRate11.KeyPress, txtDryRate12.KeyPress, txtDryRate13.KeyPress, txtDryRate14.KeyPress, txtDryRate15.KeyPress, txtDryRate16.KeyPress, txtDryRate17.KeyPress, txtDryRate18.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		RaiseEvent InputFieldAction(72, 73, CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag), KeyAscii)
	End Sub

	Private Sub txtDryRate_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtDryRate0.Leave, txtDryRate1.Leave, txtDryRate2.Leave, txtDryRate3.Leave, txtDryRate4.Leave, txtDryRate5.Leave, txtDryRate6.Leave, txtDryRate7.Leave, txtDryRate8.Leave, txtDryRate9.Leave, txtDryRate10.Leave, txtDryRate11.Leave, txtDryRate12.Leave, txtDryRate13.Leave, txtDryRate14.Leave, txtDryRate15.Leave, txtDryRate16.Leave, txtDryRate17.Leave, txtDryRate18.Leave
		' Leave fires after focus has already moved away, so the row reported is the box being
		' left, not the box being entered.
		RaiseEvent InputFieldAction(71, 73, CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag), 0)
	End Sub

	''' <summary>
	''' The listener reads only the column that matches the composition basis. Edits in the other
	''' two columns are recomputed from that column and overwritten on the next redraw.
	''' </summary>
	Private Sub txtMoleFrac_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtMoleFrac0.KeyDown, txtMoleFrac1.KeyDown, txtMoleFrac2.KeyDown, txtMoleFrac3.KeyDown, txtMoleFrac4.KeyDown, txtMoleFrac5.KeyDown, txtMoleFrac6.KeyDown, txtMoleFrac7.KeyDown, txtMoleFrac8.KeyDown, txtMoleFrac9.KeyDown, txtMoleFrac10.KeyDown, txtMoleFrac11.KeyDown, txtMoleFrac12.KeyDown, txtMoleFrac13.KeyDown, txtMoleFrac14.KeyDown, txtMoleFrac15.KeyDown, txtMoleFrac16.KeyDown, txtMoleFrac17.KeyDown, txtMoleFrac18.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		RaiseEvent InputFieldAction(73, 74, CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag), KeyCode)
	End Sub

	Private Sub txtMoleFrac_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtMoleFrac0.KeyPress, txtMoleFrac1.KeyPress, txtMoleFrac2.KeyPress, txtMoleFrac3.KeyPress, txtMoleFrac4.KeyPress, txtMoleFrac5.KeyPress, txtMoleFrac6.KeyPress, txtMoleFrac7.KeyPress, txtMoleFrac8.KeyPress, txtMoleFrac9.KeyPress, txtMoleFrac10.KeyPress, txtMoleFrac11.KeyPress, txtMoleFrac12.KeyPress, txtMoleFrac13.KeyPress, txtMoleFrac14.KeyPress, txtMoleFrac15.KeyPress, txtMoleFrac16.KeyPress, txtMoleFrac17.KeyPress, txtMoleFrac18.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		RaiseEvent InputFieldAction(72, 74, CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag), KeyAscii)
	End Sub

	''' <summary>
	''' Example: mole fractions 0.5 and 0.4 add up to 0.9. That is off by more than 0.001, so under
	''' model 0 the message reports 0.9000 and the density is left undefined. The natural gas models
	''' clear that message.
	''' </summary>
	Private Sub txtMoleFrac_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtMoleFrac0.Leave, txtMoleFrac1.Leave, txtMoleFrac2.Leave, txtMoleFrac3.Leave, txtMoleFrac4.Leave, txtMoleFrac5.Leave, txtMoleFrac6.Leave, txtMoleFrac7.Leave, txtMoleFrac8.Leave, txtMoleFrac9.Leave, txtMoleFrac10.Leave, txtMoleFrac11.Leave, txtMoleFrac12.Leave, txtMoleFrac13.Leave, txtMoleFrac14.Leave, txtMoleFrac15.Leave, txtMoleFrac16.Leave, txtMoleFrac17.Leave, txtMoleFrac18.Leave
		RaiseEvent InputFieldAction(71, 74, CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag), 0)
	End Sub

	''' <summary>
	''' From weight fractions the listener sums w/M. Example: 0.5 at M 16 and 0.5 at M 32 give
	''' 0.046875. The dry molecular weight is 1 / 0.046875 = 21.333, and the mole fractions are
	''' 0.6667 and 0.3333.
	''' </summary>
	Private Sub txtWeightFrac_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtWeightFrac0.KeyDown, txtWeightFrac1.KeyDown, txtWeightFrac2.KeyDown, txtWeightFrac3.KeyDown, txtWeightFrac4.KeyDown, txtWeightFrac5.KeyDown, txtWeightFrac6.KeyDown, txtWeightFrac7.KeyDown, txtWeightFrac8.KeyDown, txtWeightFrac9.KeyDown, txtWeightFrac10.KeyDown, txtWeightFrac11.KeyDown, txtWeightFrac12.KeyDown, txtWeightFrac13.KeyDown, txtWeightFrac14.KeyDown, txtWeightFrac15.KeyDown, txtWeightFrac16.KeyDown, txtWeightFrac17.KeyDown, txtWeightFrac18.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		RaiseEvent InputFieldAction(73, 75, CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag), KeyCode)
	End Sub

	Private Sub txtWeightFrac_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtWeightFrac0.KeyPress, txtWeightFrac1.KeyPress, txtWeightFrac2.KeyPress, txtWeightFrac3.KeyPress, txtWeightFrac4.KeyPress, txtWeightFrac5.KeyPress, txtWeightFrac6.KeyPress, txtWeightFrac7.KeyPress, txtWeightFrac8.KeyPress, txtWeightFrac9.KeyPress, txtWeightFrac10.KeyPress, txtWeightFrac11.KeyPress, txtWeightFrac12.KeyPress, txtWeightFrac13.KeyPress, txtWeightFrac14.KeyPress, txtWeightFrac15.KeyPress, txtWeightFrac16.KeyPress, txtWeightFrac17.KeyPress, txtWeightFrac18.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		RaiseEvent InputFieldAction(72, 75, CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag), KeyAscii)
	End Sub

	Private Sub txtWeightFrac_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtWeightFrac0.Leave, txtWeightFrac1.Leave, txtWeightFrac2.Leave, txtWeightFrac3.Leave, txtWeightFrac4.Leave, txtWeightFrac5.Leave, txtWeightFrac6.Leave, txtWeightFrac7.Leave, txtWeightFrac8.Leave, txtWeightFrac9.Leave, txtWeightFrac10.Leave, txtWeightFrac11.Leave, txtWeightFrac12.Leave, txtWeightFrac13.Leave, txtWeightFrac14.Leave, txtWeightFrac15.Leave, txtWeightFrac16.Leave, txtWeightFrac17.Leave, txtWeightFrac18.Leave
		RaiseEvent InputFieldAction(71, 75, CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag), 0)
	End Sub


	Private Sub txtUserGasName_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtUserGasName.Leave
		' Focus moves to the molecular-weight box on every exit from the name box, including
		' Shift+Tab or a mouse click elsewhere. That overrides where the user tried to go.
		mskUserGasMW.Focus()
	End Sub

#End Region

#Region "Option Change Code"

	Private Sub optMoleFrac_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optMoleFrac.CheckedChanged
		' CheckedChanged fires whenever Checked changes, in either direction, and Checked is not
		' read here. Moving between two options therefore raises OptChange for both the option
		' being cleared and the one being set.
		RaiseEvent OptChange(127, 1)
	End Sub

	Private Sub optWeightFrac_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optWeightFrac.CheckedChanged
		' Composition basis codes under option 127: mole fraction 1, weight fraction 2, dry rate
		' 3.
		RaiseEvent OptChange(127, 2)
	End Sub

	Private Sub optDryRate_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optDryRate.CheckedChanged
		' Moving between two basis options changes Checked on both, so the listener may receive
		' two OptChange calls. Each call runs a full read, calculate and redraw.
		RaiseEvent OptChange(127, 3)
	End Sub

#End Region

#Region "Menu Events"

	''' <summary>
	''' The listener ends with Hide, which does not raise Closing. Leaving through this menu
	''' therefore sends CloseGasDensity once and leaves the form undisposed for DefInstance to
	''' return.
	''' </summary>
	Private Sub mnuFileExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFileExit.Click
		' Closing is left to the listener. This handler does not close the form itself.
		RaiseEvent CloseGasDensModule()
	End Sub

	''' <summary>
	''' The preview runs as a modal dialog. It holds the bitmap captured when the event was handled,
	''' so later edits do not reach an open preview.
	''' </summary>
	Private Sub mnuFileItem0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileItem0.Click
		' True requests a preview and False requests a print; mnuFileItem1 sends False.
		RaiseEvent PrintGasDensReport(True)
	End Sub

	Private Sub mnuFileItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileItem1.Click
		RaiseEvent PrintGasDensReport(False)
	End Sub

	''' <summary>
	''' The listener calls ReadValues before switching units, so text typed in the old units is
	''' stored in bar, °C and kg/h first. Without that, the boxes would be read again under the new
	''' factors.
	''' </summary>
	Private Sub mnuUnitsItem0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUnitsItem0.Click
		' Unit menu items 0 to 3 send these codes: 8, 7, 9, 10.
		RaiseEvent UpdateUnits(8)
	End Sub

	Private Sub mnuUnitsItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUnitsItem1.Click
		RaiseEvent UpdateUnits(7)
	End Sub

	Private Sub mnuUnitsItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUnitsItem2.Click
		' The listener returns right after opening the dialog. Cancel leaves the stored values and
		' the display untouched.
		RaiseEvent UpdateUnits(9)
	End Sub

	Private Sub mnuUnitsItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUnitsItem3.Click
		RaiseEvent UpdateUnits(10)
	End Sub

	''' <summary>
	''' On the water-rate basis the humidity follows from the rates. Example: 5 kg/h of water over
	''' 100 kg/h of dry gas is 0.05. At a saturated humidity of 0.1 that gives 50 %. When a rate
	''' other than the total dry rate drives, this repeats up to 20 passes until the water rate
	''' agrees.
	''' </summary>
	Private Sub optSelection1_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optSelection1.CheckedChanged
		' Both optSelection1 and optSelection0 send option 104, with 1 and 0. Because these are change
		' events, each fires on clearing as well as setting.
		RaiseEvent OptChange(104, 1)
	End Sub

	Private Sub optSelection0_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optSelection0.CheckedChanged
		RaiseEvent OptChange(104, 0)
	End Sub

	''' <summary>
	''' The listener passes each topic code unchanged to the host through its own ActivateHelp
	''' event. A new help item needs no change there.
	''' </summary>
	Private Sub mnuHelpItem0_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuHelpItem0.Click
		' Each help item sends its own topic code: item 0 115, item 7 116, item 3 117, item 4 118,
		' item 9 162, item 2 241, item 5 242.
		RaiseEvent ActivateHelp(115)
	End Sub

	Private Sub mnuHelpItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpItem3.Click
		RaiseEvent ActivateHelp(117)
	End Sub

	Private Sub mnuHelpItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpItem4.Click
		RaiseEvent ActivateHelp(118)
	End Sub

	Private Sub mnuHelpItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpItem7.Click
		RaiseEvent ActivateHelp(116)
	End Sub

	Private Sub mnuHelpItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpItem5.Click
		RaiseEvent ActivateHelp(242)
	End Sub

	Private Sub mnuHelpItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpItem2.Click
		RaiseEvent ActivateHelp(241)
	End Sub

	Private Sub mnuHelpItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpItem9.Click
		RaiseEvent ActivateHelp(162)
	End Sub

#End Region

End Class
