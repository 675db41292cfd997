' Turns control events on the tray design form into the form's own events, so a listener outside
' the form does the real work and the handlers here mostly forward numbers. Text boxes for trays
' and for the three downcomer groups each report Leave, KeyDown and KeyPress, tagged with a
' field-group code and the box's Tag as its index. Combo boxes report their selection through
' OptChange with a code per combo. Picture buttons turn their Tag into a picture number. The
' warning frame and the net rise combo are the only state handled locally. Option Strict Off is
' what lets these handlers add numbers to Tag (an Object), hand Tag straight to Short parameters
' and pass CInt results where Short is expected.
Option Strict Off
Option Explicit On
Partial Public Class frmTrayDesign
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' Declared WithEvents so that cmdWarning_Click can bind to it with Handles. It forms a toggle
	''' pair with fraWarn: at most one of the two is shown by the handlers below.
	''' </summary>
	Public WithEvents cmdWarning As System.Windows.Forms.Button
	
	''' <summary>
	''' Event signatures pass their codes as Short. Callers below often give Integer or Object
	''' values, which are narrowed implicitly.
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
	''' <summary>
	''' The picture index is computed from a button's Tag plus a fixed offset, 8 for tray type
	''' buttons and 11 for valve type buttons.
	''' </summary>
	Public Delegate Sub DisplayPictureEventHandler(ByVal intPictureIndex As Short)
	Public Delegate Sub EraseTraysEventHandler()
	Public Delegate Sub InputFromDcmEventHandler(ByVal intDCType As Short, ByVal intFieldIndex As Short)
	Public Delegate Sub InputFromTrayEventHandler(ByVal intFieldIndex As Short)
	''' <summary>
	''' In this file the action code is 73 for KeyDown and 72 for KeyPress. The load field code is 7
	''' for tray boxes, 8 for downcomer side, 9 for center and 10 for offcenter boxes. The index is
	''' the box's Tag, and the last value is a key code or a character code.
	''' </summary>
	Public Delegate Sub LoadFieldActionEventHandler(ByVal intActionCode As Short, ByVal intLoadFieldCode As Short, ByVal intIndex As Short, ByVal KeyCode As Short)
	Public Delegate Sub MenuClickEventHandler(ByVal intCode As Short, ByVal strTxt As String)
	''' <summary>
	''' The code names the combo that changed: 107 tray type, 108 valve type, 110 passes, 119 net
	''' rise.
	''' </summary>
	Public Delegate Sub OptChangeEventHandler(ByVal intCode As Short, ByVal intNewValue As Short)
	Public Delegate Sub PrintReportEventHandler(ByVal intModuleID As Short, ByVal isPreview As Boolean)
	Public Delegate Sub SetCursorEventHandler(ByVal intIndex As Short)
	Public Delegate Sub TestDLLEventHandler()
	Public Delegate Sub UpdatePropertyEventHandler(ByVal intCode As Short, ByVal isValue As Boolean)
	Public Delegate Sub UpdateUnitsEventHandler(ByVal intCode As Short, ByVal strEqType As String)
	
    ''' <summary>
    ''' The Tag is late-bound, so a Tag of 2 (number or numeric string) gives picture 10. Tags 0 to
    ''' 2 would map to 8 to 10, below the first valve picture at 11.
    ''' </summary>
    Private Sub btnTrayType_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTrayType0.Click, btnTrayType1.Click, btnTrayType2.Click
        RaiseEvent DisplayPicture(CShort(CType(sender, Button).Tag + 8))
    End Sub
	
    ''' <summary>
    ''' Same scheme with offset 11, so a valve button tagged 3 shows picture 14.
    ''' </summary>
    Private Sub btnValveType_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnValveType0.Click, btnValveType1.Click, btnValveType2.Click, btnValveType3.Click, btnValveType4.Click, btnValveType5.Click, btnValveType6.Click, btnValveType7.Click
        RaiseEvent DisplayPicture(CShort(CType(sender, Button).Tag + 11))
    End Sub
	
    ''' <summary>
    ''' Pins the form to the top edge of the screen, 24 pixels in from the left, whatever start
    ''' position the designer gives it.
    ''' </summary>
    Private Sub frmTrayDesign_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Top = 0
        Me.Left = 24
	End Sub
	
    ''' <summary>
    ''' Fires for every close, including one started by the exit menu's listener. The order matters:
    ''' CloseApplication(True) goes first and EraseTrays second. The CancelEventArgs is not passed
    ''' on, so no listener can stop the close from here.
    ''' </summary>
    Private Sub Form_QueryUnload(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        RaiseEvent CloseApplication(True)
        RaiseEvent EraseTrays()
    End Sub
	
    ''' <summary>
    ''' SelectedIndex is -1 when the selection is cleared. Programmatic changes to the index also
    ''' raise this event, so listeners see those too.
    ''' </summary>
    Private Sub cboTrayType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTrayType.SelectedIndexChanged
        RaiseEvent OptChange(107, cboTrayType.SelectedIndex)
    End Sub
	
    Private Sub cboValveType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboValveType.SelectedIndexChanged
        RaiseEvent OptChange(108, cboValveType.SelectedIndex)
    End Sub
	
    ''' <summary>
    ''' Passes the raw zero-based index with code 119.
    ''' </summary>
    Private Sub cboNetRise_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboNetRise.SelectedIndexChanged
        RaiseEvent OptChange(119, cboNetRise.SelectedIndex)
    End Sub
    ''' <summary>
    ''' When focus moves away, the combo hides and cmdNetRise reappears in its place, so the two
    ''' controls swap back.
    ''' </summary>
    Private Sub cboNetRise_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboNetRise.Leave
        cboNetRise.Visible = False
        cmdNetRise.Visible = True
    End Sub
    ''' <summary>
    ''' Only forwards the click; the listener decides what to show.
    ''' </summary>
    Private Sub cmdOCPos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOCPos.Click
        RaiseEvent ActivateOCPosition()
    End Sub
	
    ''' <summary>
    ''' The index is shifted to a count: the first entry (index 0) sends 1 pass and the third sends
    ''' 3. A cleared selection (-1) sends 0.
    ''' </summary>
    Private Sub cboPasses_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPasses.SelectedIndexChanged
        RaiseEvent OptChange(110, cboPasses.SelectedIndex + 1)
    End Sub
	
    ''' <summary>
    ''' The Do ... Loop Until True body runs exactly once, so it acts as a plain block. Bringing
    ''' fraWarn to the front keeps it above the other controls it overlaps before the button hides.
    ''' </summary>
    Private Sub cmdWarning_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdWarning.Click
        Do
            With fraWarn
                .BringToFront()
                .Visible = True
            End With
            cmdWarning.Visible = False
        Loop Until True
	End Sub
	
    ''' <summary>
    ''' Reverses cmdWarning_Click and returns focus to the first tray box, so the user is back in
    ''' the tray input.
    ''' </summary>
    Private Sub cmdWClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdWClose.Click
        fraWarn.Visible = False
        cmdWarning.Visible = True
        txtTray0.Focus()
    End Sub
	
    Private Sub cmdTrayDet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTrayDet.Click
        RaiseEvent ActivateTrayDetails()
    End Sub
	
    ''' <summary>
    ''' Group code 1 marks side downcomer boxes, and the Tag becomes the field index. Only the box
    ''' numbers listed in Handles are wired.
    ''' </summary>
    Private Sub txtDcmSide0_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDcmSide0.Leave, txtDcmSide1.Leave, txtDcmSide2.Leave, txtDcmSide3.Leave, txtDcmSide5.Leave, txtDcmSide6.Leave, txtDcmSide7.Leave, txtDcmSide8.Leave, txtDcmSide9.Leave, txtDcmSide16.Leave, txtDcmSide17.Leave, txtDcmSide19.Leave, txtDcmSide20.Leave, txtDcmSide21.Leave, txtDcmSide22.Leave
        RaiseEvent InputFromDcm(1, CType(sender, TextBox).Tag)
    End Sub
	
    Private Sub txtDcmSide0_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDcmSide0.KeyDown, txtDcmSide1.KeyDown, txtDcmSide2.KeyDown, txtDcmSide3.KeyDown, txtDcmSide5.KeyDown, txtDcmSide6.KeyDown, txtDcmSide7.KeyDown, txtDcmSide8.KeyDown, txtDcmSide9.KeyDown, txtDcmSide16.KeyDown, txtDcmSide17.KeyDown, txtDcmSide19.KeyDown, txtDcmSide20.KeyDown, txtDcmSide21.KeyDown, txtDcmSide22.KeyDown
        ' e.KeyCode has the modifier bits stripped, so its value fits in a Short.
        Dim KeyCode As Short = CShort(e.KeyCode)
        ' KeyDown is raised before KeyPress, so for a printable key the listener gets 73 and then
        ' 72 for the same box. Since e is not passed, e.Handled is never set and the key reaches
        ' the text box anyway.
        RaiseEvent LoadFieldAction(CInt(73), CInt(8), CType(sender, TextBox).Tag, KeyCode)
	End Sub
	
	Private Sub txtDcmSide_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDcmSide0.KeyPress, txtDcmSide1.KeyPress, txtDcmSide2.KeyPress, txtDcmSide3.KeyPress, txtDcmSide5.KeyPress, txtDcmSide6.KeyPress, txtDcmSide7.KeyPress, txtDcmSide8.KeyPress, txtDcmSide9.KeyPress, txtDcmSide16.KeyPress, txtDcmSide17.KeyPress, txtDcmSide19.KeyPress, txtDcmSide20.KeyPress, txtDcmSide21.KeyPress, txtDcmSide22.KeyPress
        ' Asc converts the typed character to its character code, so Enter arrives as 13 and
        ' Backspace as 8.
        Dim KeyAscii As Short = CShort(Asc(e.KeyChar))
        RaiseEvent LoadFieldAction(CInt(72), 8, CType(sender, TextBox).Tag, KeyAscii)
    End Sub
	
    ''' <summary>
    ''' Group code 2 covers the center downcomer boxes; the index again comes from the Tag.
    ''' </summary>
    Private Sub txtDcmCenterSpaces_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDcmCenter0.Leave, txtDcmCenter1.Leave, txtDcmCenter2.Leave, txtDcmCenter3.Leave, txtDcmCenter5.Leave, txtDcmCenter6.Leave, txtDcmCenter7.Leave, txtDcmCenter8.Leave, txtDcmCenter9.Leave, txtDcmCenter16.Leave, txtDcmCenter17.Leave, txtDcmCenter19.Leave, txtDcmCenter20.Leave, txtDcmCenter21.Leave, txtDcmCenter22.Leave
        RaiseEvent InputFromDcm(2, CType(sender, TextBox).Tag)
    End Sub
	
    ''' <summary>
    ''' Same as the side KeyDown handler, but with load field code 9.
    ''' </summary>
    Private Sub txtDcmCenterSpaces_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDcmCenter0.KeyDown, txtDcmCenter1.KeyDown, txtDcmCenter2.KeyDown, txtDcmCenter3.KeyDown, txtDcmCenter5.KeyDown, txtDcmCenter6.KeyDown, txtDcmCenter7.KeyDown, txtDcmCenter8.KeyDown, txtDcmCenter9.KeyDown, txtDcmCenter16.KeyDown, txtDcmCenter17.KeyDown, txtDcmCenter19.KeyDown, txtDcmCenter20.KeyDown, txtDcmCenter21.KeyDown, txtDcmCenter22.KeyDown
        Dim KeyCode As Short = CShort(e.KeyCode)
        RaiseEvent LoadFieldAction(CInt(73), CInt(9), CType(sender, TextBox).Tag, KeyCode)
	End Sub
	
    ''' <summary>
    ''' Same as the side KeyPress handler, but with load field code 9.
    ''' </summary>
    Private Sub txtDcmCenterSpaces_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDcmCenter0.KeyPress, txtDcmCenter1.KeyPress, txtDcmCenter2.KeyPress, txtDcmCenter3.KeyPress, txtDcmCenter5.KeyPress, txtDcmCenter6.KeyPress, txtDcmCenter7.KeyPress, txtDcmCenter8.KeyPress, txtDcmCenter9.KeyPress, txtDcmCenter16.KeyPress, txtDcmCenter17.KeyPress, txtDcmCenter19.KeyPress, txtDcmCenter20.KeyPress, txtDcmCenter21.KeyPress, txtDcmCenter22.KeyPress
        Dim KeyAscii As Short = CShort(Asc(e.KeyChar))
        RaiseEvent LoadFieldAction(CInt(72), 9, CType(sender, TextBox).Tag, KeyAscii)
	End Sub
	
    ''' <summary>
    ''' Group code 3 covers the offcenter boxes. This group also wires boxes 33 to 43 in addition to
    ''' the numbers the other two groups share.
    ''' </summary>
    Private Sub txtDcmOffcenterSpaces_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDcmOffcenter0.Leave, txtDcmOffcenter1.Leave, txtDcmOffcenter2.Leave, txtDcmOffcenter3.Leave, txtDcmOffcenter5.Leave, txtDcmOffcenter6.Leave, txtDcmOffcenter7.Leave, txtDcmOffcenter8.Leave, txtDcmOffcenter9.Leave, txtDcmOffcenter16.Leave, txtDcmOffcenter17.Leave, txtDcmOffcenter19.Leave, txtDcmOffcenter20.Leave, txtDcmOffcenter21.Leave, txtDcmOffcenter22.Leave, txtDcmOffcenter33.Leave, txtDcmOffcenter34.Leave, txtDcmOffcenter35.Leave, txtDcmOffcenter38.Leave, txtDcmOffcenter39.Leave, txtDcmOffcenter41.Leave, txtDcmOffcenter42.Leave, txtDcmOffcenter43.Leave
        RaiseEvent InputFromDcm(3, CType(sender, TextBox).Tag)
    End Sub
	
    ''' <summary>
    ''' Same as the side KeyDown handler, but with load field code 10.
    ''' </summary>
    Private Sub txtDcmOffcenterSpaces_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDcmOffcenter0.KeyDown, txtDcmOffcenter1.KeyDown, txtDcmOffcenter2.KeyDown, txtDcmOffcenter3.KeyDown, txtDcmOffcenter5.KeyDown, txtDcmOffcenter6.KeyDown, txtDcmOffcenter7.KeyDown, txtDcmOffcenter8.KeyDown, txtDcmOffcenter9.KeyDown, txtDcmOffcenter16.KeyDown, txtDcmOffcenter17.KeyDown, txtDcmOffcenter19.KeyDown, txtDcmOffcenter20.KeyDown, txtDcmOffcenter21.KeyDown, txtDcmOffcenter22.KeyDown, txtDcmOffcenter33.KeyDown, txtDcmOffcenter34.KeyDown, txtDcmOffcenter35.KeyDown, txtDcmOffcenter38.KeyDown, txtDcmOffcenter39.KeyDown, txtDcmOffcenter41.KeyDown, txtDcmOffcenter42.KeyDown, txtDcmOffcenter43.KeyDown
        Dim KeyCode As Short = CShort(e.KeyCode)
        RaiseEvent LoadFieldAction(CInt(73), CInt(10), CType(sender, TextBox).Tag, KeyCode)
	End Sub
	
    ''' <summary>
    ''' Same as the side KeyPress handler, but with load field code 10.
    ''' </summary>
    Private Sub txtDcmOffcenterSpaces_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDcmOffcenter0.KeyPress, txtDcmOffcenter1.KeyPress, txtDcmOffcenter2.KeyPress, txtDcmOffcenter3.KeyPress, txtDcmOffcenter5.KeyPress, txtDcmOffcenter6.KeyPress, txtDcmOffcenter7.KeyPress, txtDcmOffcenter8.KeyPress, txtDcmOffcenter9.KeyPress, txtDcmOffcenter16.KeyPress, txtDcmOffcenter17.KeyPress, txtDcmOffcenter19.KeyPress, txtDcmOffcenter20.KeyPress, txtDcmOffcenter21.KeyPress, txtDcmOffcenter22.KeyPress, txtDcmOffcenter33.KeyPress, txtDcmOffcenter34.KeyPress, txtDcmOffcenter35.KeyPress, txtDcmOffcenter38.KeyPress, txtDcmOffcenter39.KeyPress, txtDcmOffcenter41.KeyPress, txtDcmOffcenter42.KeyPress, txtDcmOffcenter43.KeyPress
        Dim KeyAscii As Short = CShort(Asc(e.KeyChar))
        RaiseEvent LoadFieldAction(CInt(72), 10, CType(sender, TextBox).Tag, KeyAscii)
	End Sub
	
    ''' <summary>
    ''' Tray boxes carry no group code; InputFromTray gets only the Tag as the field index.
    ''' </summary>
    Private Sub txtTray_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTray0.Leave, txtTray1.Leave, txtTray2.Leave, txtTray3.Leave, txtTray4.Leave, txtTray5.Leave, txtTray6.Leave, txtTray7.Leave, txtTray8.Leave, txtTray9.Leave, txtTray10.Leave, txtTray11.Leave
        RaiseEvent InputFromTray(CType(sender, TextBox).Tag)
    End Sub
	
    ''' <summary>
    ''' Load field code 7 marks tray boxes for the listener.
    ''' </summary>
    Private Sub txtTray_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTray0.KeyDown, txtTray1.KeyDown, txtTray2.KeyDown, txtTray3.KeyDown, txtTray4.KeyDown, txtTray5.KeyDown, txtTray6.KeyDown, txtTray7.KeyDown, txtTray8.KeyDown, txtTray9.KeyDown, txtTray10.KeyDown, txtTray11.KeyDown
        Dim KeyCode As Short = CShort(e.KeyCode)
        RaiseEvent LoadFieldAction(CInt(73), CInt(7), CType(sender, TextBox).Tag, KeyCode)
	End Sub
	
    ''' <summary>
    ''' Same pattern as the downcomer KeyPress handlers, with code 7.
    ''' </summary>
    Private Sub txtTray_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTray0.KeyPress, txtTray1.KeyPress, txtTray2.KeyPress, txtTray3.KeyPress, txtTray4.KeyPress, txtTray5.KeyPress, txtTray6.KeyPress, txtTray7.KeyPress, txtTray8.KeyPress, txtTray9.KeyPress, txtTray10.KeyPress, txtTray11.KeyPress
        Dim KeyAscii As Short = CShort(Asc(e.KeyChar))
        RaiseEvent LoadFieldAction(CInt(72), CInt(7), CType(sender, TextBox).Tag, KeyAscii)
	End Sub
	
    ''' <summary>
    ''' Menu code 40 with empty text. The listener tells the two estimate menu items apart by code
    ''' alone.
    ''' </summary>
    Private Sub mnuEstimateDiameter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEstimateDiameter.Click
        RaiseEvent MenuClick(CInt(40), "")
	End Sub
	
    ''' <summary>
    ''' Menu code 41, the partner of code 40 above.
    ''' </summary>
    Private Sub mnuEstimateDowncomers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEstimateDowncomers.Click
        RaiseEvent MenuClick(CInt(41), "")
    End Sub
	
    ''' <summary>
    ''' Converting CheckState to Boolean maps Unchecked (0) to False and maps both Checked (1) and
    ''' Indeterminate (2) to True.
    ''' </summary>
    Private Sub chkPunch_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkPunch.CheckStateChanged
        RaiseEvent UpdateProperty(CInt(21), CType(chkPunch.CheckState, Boolean))
    End Sub
	
	Private Sub cmdTestDLL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTestDll.Click
		RaiseEvent TestDLL()
	End Sub
	
	''' <summary>
	''' Help request with code 162 and module 11.
	''' </summary>
	Private Sub mnuPopupItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPopupItem2.Click
		RaiseEvent ActivateHelp(162, 11)
	End Sub
	
    ''' <summary>
    ''' Passes False, while the Closing handler passes True. Unlike Closing, this handler does not
    ''' raise EraseTrays; closing is left to the listener.
    ''' </summary>
    Private Sub mnuExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExit.Click
        RaiseEvent CloseApplication(False)
    End Sub

End Class
