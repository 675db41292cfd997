' Holds the form's control event handlers, which do no calculation themselves and only turn
' clicks, key strokes, focus loss and selection changes into raised events carrying numeric codes
' for whatever object listens to the form. Many text boxes share one handler per group, and each
' box's Tag supplies the field index, so the listener reads the group from a fixed code and the
' field from the Tag. For every entry group, Leave reports a finished value, while KeyDown and
' KeyPress both raise LoadFieldAction with action code 73 or 72, so the listener sees each key
' twice. Only the warning frame, the net-rise combo and the form position are changed locally,
' without raising events.
Partial Public Class frmTrayDesignXL
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' These delegate types fix the parameter lists of the form's events; RaiseEvent calls below
    ''' must pass arguments matching them, narrowed to Short where the handlers compute Integer
    ''' values.
    ''' </summary>
    Public Delegate Sub ActivateHelpEventHandler(ByVal intCode As Short, ByVal intModuleID As Short)
    Public Delegate Sub ActivateLoadingsEventHandler()
    Public Delegate Sub ActivateMeshpadEventHandler()
    Public Delegate Sub ActivateNetRiseFieldEventHandler()
    Public Delegate Sub ActivateOCPositionEventHandler()
    Public Delegate Sub ActivatePackingsEventHandler()
    Public Delegate Sub ActivateReportEventHandler(ByVal intModuleID As Short, ByVal isPreview As Boolean)
    Public Delegate Sub ActivateTrayDetailsEventHandler()
    Public Delegate Sub ActivateTraysEventHandler(ByVal isResultWindow As Boolean)
    Public Delegate Sub CloseApplicationEventHandler(ByVal isExit As Boolean)
    Public Delegate Sub DisplayCommentEventHandler()
    Public Delegate Sub DisplayPictureEventHandler(ByVal intPictureIndex As Short)
    Public Delegate Sub EraseTraysEventHandler()
    Public Delegate Sub InputFromDcmEventHandler(ByVal intDCType As Short, ByVal intFieldIndex As Short)
    Public Delegate Sub InputFromTrayEventHandler(ByVal intFieldIndex As Short)
    ''' <summary>
    ''' The last argument carries a virtual key code when the action code is 73 and a character code
    ''' when it is 72, so its meaning depends on the first argument.
    ''' </summary>
    Public Delegate Sub LoadFieldActionEventHandler(ByVal intActionCode As Short, ByVal intLoadFieldCode As Short, ByVal intIndex As Short, ByVal KeyCode As Short)
    Public Delegate Sub MenuClickEventHandler(ByVal intCode As Short, ByVal strTxt As String)
    Public Delegate Sub OptChangeEventHandler(ByVal intCode As Short, ByVal intNewValue As Short)
    Public Delegate Sub PrintReportEventHandler(ByVal intModuleID As Short, ByVal isPreview As Boolean)
    Public Delegate Sub SetCursorEventHandler(ByVal intIndex As Short)
    Public Delegate Sub UpdatePropertyEventHandler(ByVal intCode As Short, ByVal isValue As Boolean)
    Public Delegate Sub UpdateUnitsEventHandler(ByVal intCode As Short, ByVal strEqType As String)

    'This event is raised on system prompt to enter any data


    Private Sub cmdSketch_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSketch.Click
        ' The sketch button uses the fixed picture index 4, apart from the tray-type and
        ' valve-type picture ranges that the Tag offsets below produce.
        RaiseEvent DisplayPicture(4)
    End Sub

    Private Sub btnTrayType1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnTrayType1.Click, btnTrayType0.Click, btnTrayType2.Click
        ' Three buttons share this handler; the Tag is offset by 8 to get the picture index, so a
        ' button whose Tag is 2 asks for picture 10. A Tag that cannot be read as a number makes
        ' the addition throw.
        RaiseEvent DisplayPicture(CShort(CType(eventSender, System.Windows.Forms.Button).Tag + 8))
    End Sub

    Private Sub btnValveType0_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnValveType4.Click, btnValveType5.Click, btnValveType7.Click, btnValveType6.Click, btnValveType3.Click, btnValveType2.Click, btnValveType1.Click, btnValveType0.Click
        ' Eight valve buttons share this handler with an offset of 11, so Tag 0 gives picture 11
        ' and Tag 7 gives picture 18.
        RaiseEvent DisplayPicture(CShort(CType(eventSender, System.Windows.Forms.Button).Tag + 11))
    End Sub

    Private Sub frmTrayDesignXL_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' On load the form is pinned to the top of the screen and 24 pixels from the left,
        ' whatever start position the designer set.
        Me.Top = 0
        Me.Left = 24
    End Sub

    ''' <summary>
    ''' Handles the Closing event with CancelEventArgs and never sets Cancel, so closing always
    ''' proceeds. The listener is told about closing with True before trays are erased; menu exit
    ''' instead passes False and does not erase trays here.
    ''' </summary>
    Private Sub frmTrayDesignXL_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        RaiseEvent CloseApplication(True)
        RaiseEvent EraseTrays()
    End Sub

    Private Sub cboTrayType_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboTrayType.SelectedIndexChanged
        ' SelectedIndex is sent unchanged and zero-based, so it is -1 when the list has no
        ' selection; 107 and 108 tell the listener which combo changed.
        RaiseEvent OptChange(107, cboTrayType.SelectedIndex)
    End Sub

    Private Sub cboValveType_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboValveType.SelectedIndexChanged
        RaiseEvent OptChange(108, cboValveType.SelectedIndex)
    End Sub

    Private Sub cboNetRise_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboNetRise.SelectedIndexChanged
        RaiseEvent OptChange(119, cboNetRise.SelectedIndex)
    End Sub
    ''' <summary>
    ''' The net-rise combo and cmdNetRise take turns in one spot: when focus leaves the combo it is
    ''' hidden and the button is shown again.
    ''' </summary>
    Private Sub cboNetRise_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboNetRise.Leave
        cboNetRise.Visible = False
        cmdNetRise.Visible = True

    End Sub

    Private Sub cmdOCPos_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOCPos.Click
        RaiseEvent ActivateOCPosition()
    End Sub
    Private Sub cboPasses_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboPasses.SelectedIndexChanged
        ' Unlike the other combos, the index is shifted by one, so the first entry sends 1; an
        ' empty selection (-1) sends 0.
        RaiseEvent OptChange(110, cboPasses.SelectedIndex + 1)
    End Sub

    Private Sub cmdWarning_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdWarning.Click
        ' The frame is brought to the front before it is shown so that no overlapping control
        ' hides it.
        With Me.fraWarn
            .BringToFront()
            .Visible = True
        End With
        ' Hiding the button while the frame is open stops a second open; cmdWClose_Click restores
        ' it.
        Me.cmdWarning.Visible = False

    End Sub
    Private Sub cmdWClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdWClose.Click
        ' Closing the frame reverses cmdWarning_Click and moves focus to txtTray0 so keyboard
        ' entry carries on in the tray fields.
        fraWarn.Visible = False
        Me.cmdWarning.Visible = True
        Me.txtTray0.Focus()
    End Sub
    Private Sub cmdTrayDet_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdTrayDet.Click
        RaiseEvent ActivateTrayDetails()
    End Sub

    Private Sub TxtDcmScreen_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtDcmSide22.Leave, txtDcmSide21.Leave, txtDcmSide20.Leave, txtDcmSide19.Leave, txtDcmSide17.Leave, txtDcmSide16.Leave, txtDcmSide9.Leave, txtDcmSide8.Leave, txtDcmSide7.Leave, txtDcmSide6.Leave, txtDcmSide5.Leave, txtDcmSide3.Leave, txtDcmSide2.Leave, txtDcmSide1.Leave, txtDcmSide0.Leave
        ' Leave fires when focus moves away, so the value is reported only after editing ends. The
        ' first argument, 1 here, 2 for the center boxes and 3 for the off-center boxes, names the
        ' box group, and the Tag gives the field index; a Tag of Nothing becomes 0.
        RaiseEvent InputFromDcm(1, CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag))
    End Sub

    Private Sub TxtDcmScreen_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtDcmSide22.KeyDown, txtDcmSide21.KeyDown, txtDcmSide20.KeyDown, txtDcmSide19.KeyDown, txtDcmSide17.KeyDown, txtDcmSide16.KeyDown, txtDcmSide9.KeyDown, txtDcmSide8.KeyDown, txtDcmSide7.KeyDown, txtDcmSide6.KeyDown, txtDcmSide5.KeyDown, txtDcmSide3.KeyDown, txtDcmSide2.KeyDown, txtDcmSide1.KeyDown, txtDcmSide0.KeyDown
        ' KeyCode has the modifier flags removed, so the key value fits in a Short even when Shift
        ' or Ctrl is held.
        Dim KeyCode As Short = eventArgs.KeyCode

        ' Code 73 marks a key-down report; 8 identifies the side boxes in LoadFieldAction, as 9,
        ' 10 and 7 do for the center, off-center and tray boxes.
        RaiseEvent LoadFieldAction(73, 8, CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag), KeyCode)
    End Sub

    Private Sub TxtDcmScreen_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtDcmSide22.KeyPress, txtDcmSide21.KeyPress, txtDcmSide20.KeyPress, txtDcmSide19.KeyPress, txtDcmSide17.KeyPress, txtDcmSide16.KeyPress, txtDcmSide9.KeyPress, txtDcmSide8.KeyPress, txtDcmSide7.KeyPress, txtDcmSide6.KeyPress, txtDcmSide5.KeyPress, txtDcmSide3.KeyPress, txtDcmSide2.KeyPress, txtDcmSide1.KeyPress, txtDcmSide0.KeyPress
        ' Asc gives the character code in the current code page, so a typed "5" is sent as 53.
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

        ' Code 72 marks a key-press report with a character code; it follows the key-down report
        ' for the same key.
        RaiseEvent LoadFieldAction(72, 8, CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag), KeyAscii)
    End Sub

    Private Sub txtDcmCenter_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtDcmCenter22.Leave, txtDcmCenter21.Leave, txtDcmCenter20.Leave, txtDcmCenter19.Leave, txtDcmCenter17.Leave, txtDcmCenter16.Leave, txtDcmCenter9.Leave, txtDcmCenter8.Leave, txtDcmCenter7.Leave, txtDcmCenter6.Leave, txtDcmCenter5.Leave, txtDcmCenter3.Leave, txtDcmCenter0.Leave, txtDcmCenter1.Leave, txtDcmCenter2.Leave
        RaiseEvent InputFromDcm(2, CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag))
    End Sub

    Private Sub txtDcmCenter_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtDcmCenter22.KeyDown, txtDcmCenter21.KeyDown, txtDcmCenter20.KeyDown, txtDcmCenter19.KeyDown, txtDcmCenter17.KeyDown, txtDcmCenter16.KeyDown, txtDcmCenter9.KeyDown, txtDcmCenter8.KeyDown, txtDcmCenter7.KeyDown, txtDcmCenter6.KeyDown, txtDcmCenter5.KeyDown, txtDcmCenter3.KeyDown, txtDcmCenter0.KeyDown, txtDcmCenter1.KeyDown, txtDcmCenter2.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode

        ' Same key-down path as the side boxes, with group code 9 so the listener can tell the two
        ' groups apart even when their Tags match.
        RaiseEvent LoadFieldAction(73, 9, CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag), KeyCode)
    End Sub

    Private Sub txtDcmCenter_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtDcmCenter22.KeyPress, txtDcmCenter21.KeyPress, txtDcmCenter20.KeyPress, txtDcmCenter19.KeyPress, txtDcmCenter17.KeyPress, txtDcmCenter16.KeyPress, txtDcmCenter9.KeyPress, txtDcmCenter8.KeyPress, txtDcmCenter7.KeyPress, txtDcmCenter6.KeyPress, txtDcmCenter5.KeyPress, txtDcmCenter3.KeyPress, txtDcmCenter0.KeyPress, txtDcmCenter1.KeyPress, txtDcmCenter2.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

        RaiseEvent LoadFieldAction(72, 9, CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag), KeyAscii)
    End Sub

    Private Sub txtDcmOffcenter_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtDcmOffcenter22.Leave, txtDcmOffcenter21.Leave, txtDcmOffcenter20.Leave, txtDcmOffcenter19.Leave, txtDcmOffcenter17.Leave, txtDcmOffcenter16.Leave, txtDcmOffcenter9.Leave, txtDcmOffcenter8.Leave, txtDcmOffcenter7.Leave, txtDcmOffcenter6.Leave, txtDcmOffcenter5.Leave, txtDcmOffcenter2.Leave, txtDcmOffcenter1.Leave, txtDcmOffcenter3.Leave, txtDcmOffcenter0.Leave, txtDcmOffcenter43.Leave, txtDcmOffcenter42.Leave, txtDcmOffcenter41.Leave, txtDcmOffcenter39.Leave, txtDcmOffcenter38.Leave, txtDcmOffcenter35.Leave, txtDcmOffcenter34.Leave, txtDcmOffcenter33.Leave
        ' This group also covers boxes numbered 33 to 43, so its Tag values span a wider range
        ' than those of the side and center groups.
        RaiseEvent InputFromDcm(3, CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag))
    End Sub

    Private Sub TxtDcmOffcenter_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtDcmOffcenter22.KeyDown, txtDcmOffcenter21.KeyDown, txtDcmOffcenter20.KeyDown, txtDcmOffcenter19.KeyDown, txtDcmOffcenter17.KeyDown, txtDcmOffcenter16.KeyDown, txtDcmOffcenter9.KeyDown, txtDcmOffcenter8.KeyDown, txtDcmOffcenter7.KeyDown, txtDcmOffcenter6.KeyDown, txtDcmOffcenter5.KeyDown, txtDcmOffcenter2.KeyDown, txtDcmOffcenter1.KeyDown, txtDcmOffcenter3.KeyDown, txtDcmOffcenter0.KeyDown, txtDcmOffcenter43.KeyDown, txtDcmOffcenter42.KeyDown, txtDcmOffcenter41.KeyDown, txtDcmOffcenter39.KeyDown, txtDcmOffcenter38.KeyDown, txtDcmOffcenter35.KeyDown, txtDcmOffcenter34.KeyDown, txtDcmOffcenter33.KeyDown

        Dim KeyCode As Short = eventArgs.KeyCode

        RaiseEvent LoadFieldAction(73, 10, CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag), KeyCode)
    End Sub

    Private Sub TxtDcmOffcenter_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtDcmOffcenter22.KeyPress, txtDcmOffcenter21.KeyPress, txtDcmOffcenter20.KeyPress, txtDcmOffcenter19.KeyPress, txtDcmOffcenter17.KeyPress, txtDcmOffcenter16.KeyPress, txtDcmOffcenter9.KeyPress, txtDcmOffcenter8.KeyPress, txtDcmOffcenter7.KeyPress, txtDcmOffcenter6.KeyPress, txtDcmOffcenter5.KeyPress, txtDcmOffcenter2.KeyPress, txtDcmOffcenter1.KeyPress, txtDcmOffcenter3.KeyPress, txtDcmOffcenter0.KeyPress, txtDcmOffcenter43.KeyPress, txtDcmOffcenter42.KeyPress, txtDcmOffcenter41.KeyPress, txtDcmOffcenter39.KeyPress, txtDcmOffcenter38.KeyPress, txtDcmOffcenter35.KeyPress, txtDcmOffcenter34.KeyPress, txtDcmOffcenter33.KeyPress

        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        RaiseEvent LoadFieldAction(72, 10, CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag), KeyAscii)
    End Sub


    'Input data through keyboard for trays

    Private Sub TxtTrayProp_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTray9.Leave, txtTray8.Leave, txtTray7.Leave, txtTray6.Leave, txtTray5.Leave, txtTray4.Leave, txtTray3.Leave, txtTray2.Leave, txtTray1.Leave, txtTray0.Leave, txtTray10.Leave, txtTray11.Leave
        ' Tray boxes report only their Tag, because InputFromTray has no box-group argument,
        ' unlike InputFromDcm.
        RaiseEvent InputFromTray(CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag))
    End Sub

    Private Sub TxtTrayProp_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtTray9.KeyDown, txtTray8.KeyDown, txtTray7.KeyDown, txtTray6.KeyDown, txtTray5.KeyDown, txtTray4.KeyDown, txtTray3.KeyDown, txtTray2.KeyDown, txtTray1.KeyDown, txtTray0.KeyDown, txtTray10.KeyDown, txtTray11.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode

        ' Group code 7 selects the tray boxes; the Tag again gives the field index.
        RaiseEvent LoadFieldAction(73, 7, CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag), KeyCode)
    End Sub

    Private Sub TxtTrayProp_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtTray9.KeyPress, txtTray8.KeyPress, txtTray7.KeyPress, txtTray6.KeyPress, txtTray5.KeyPress, txtTray4.KeyPress, txtTray3.KeyPress, txtTray2.KeyPress, txtTray1.KeyPress, txtTray0.KeyPress, txtTray10.KeyPress, txtTray11.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

        RaiseEvent LoadFieldAction(72, 7, CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag), KeyAscii)
    End Sub

    'UPgrade_WARNING: Event mnuEstimateDiameter.Click may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
    Private Sub mnuEstimateDiameter_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuEstimateDiameter.Click
        ' Menu commands pass a fixed code and empty text; 40 and 41 tell the two estimate items
        ' apart.
        RaiseEvent MenuClick(40, "")
    End Sub

    'UPgrade_WARNING: Event mnuEstimateDowncomers.Click may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
    Private Sub mnuEstimateDowncomers_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuEstimateDowncomers.Click
        RaiseEvent MenuClick(41, "")
    End Sub

    'UPgrade_WARNING: Event chkPunch.CheckStateChanged may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
    Private Sub chkPunch_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkPunch.CheckStateChanged
        ' CheckState is turned into the Boolean parameter, so Unchecked (0) sends False while both
        ' Checked (1) and Indeterminate (2) send True.
        RaiseEvent UpdateProperty(21, chkPunch.CheckState)
    End Sub


    Private Sub cej_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cej.Click
        ' All help requests pass module 11. Only the first code picks the topic: 162 licence
        ' agreement, 242 school, 241 web site.
        RaiseEvent ActivateHelp(162, 11)
    End Sub


    Private Sub mnuExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuExit.Click
        ' Menu exit sends False, unlike the Closing handler, which sends True and then raises
        ' EraseTrays.
        RaiseEvent CloseApplication(False)
    End Sub


    ''' <summary>
    ''' Despite its name, this handler is wired to the cek control's Click, not to a menu item.
    ''' </summary>
    Private Sub mnuHelpSearchFor_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cek.Click
        RaiseEvent ActivateHelp(242, 11)
    End Sub

    Private Sub cel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cel.Click
        RaiseEvent ActivateHelp(241, 11)
    End Sub
End Class
