' Turns clicks, key presses and focus changes on the gas-density form into raised events with
' numeric codes, leaving the real work to whatever class handles them. The form itself only hides
' the gas-name list and the user-gas and delete panels. DefInstance gives one shared form that is
' created on first use and rebuilt after disposal. Text-field handlers all raise InputFieldAction:
' the first code tells KeyDown (73), KeyPress (72) and Leave (71) apart, and the second names the
' field.
Option Strict Off
Option Explicit On

Partial Public Class frmGasDensity
    Inherits System.Windows.Forms.Form
#Region "DefInstance"
    Public Shared Property DefInstance() As frmGasDensity
        Get
            ' A disposed form cannot be shown again, so a new one is built in that case as well as
            ' when none exists yet.
            If (m_vb6FormDefInstance Is Nothing) OrElse (m_vb6FormDefInstance.IsDisposed) Then
                ' The flag is true only while the constructor runs, and is cleared as soon as
                ' construction returns.
                m_InitializingDefInstance = True
                m_vb6FormDefInstance = New frmGasDensity
                m_InitializingDefInstance = False
            End If
            DefInstance = m_vb6FormDefInstance
        End Get
        Set(ByVal Value As frmGasDensity)
            ' Replaces the shared reference without disposing the form it held before; setting
            ' Nothing makes the next Get build a fresh form.
            m_vb6FormDefInstance = Value
        End Set
    End Property
#End Region

#Region "Upgrade Support "

#End Region

    ' Events that are raised for processing by classes that use
    ' this one.
    Public Event DeleteGas As DeleteGasEventHandler
    Public Event SetUserGas As SetUserGasEventHandler

    ' Input and output events.

    Private Sub btnPrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnPrint.Click
        RaiseEvent PrintGasDensReport(True)
    End Sub

    ''' <summary>
    ''' Forwards the new list index as a Short. A SelectedIndex of -1, meaning nothing is selected,
    ''' is passed on unchanged.
    ''' </summary>
    Private Sub cboCalcModel_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboCalcModel.SelectedIndexChanged
        RaiseEvent SelectionChange(125, CShort(Me.cboCalcModel.SelectedIndex))
    End Sub

    Private Sub btnClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnClose.Click
        RaiseEvent CloseGasDensModule()
    End Sub

    ''' <summary>
    ''' Closing by the window frame raises the same event as the Close button, so handlers see one
    ''' path for both.
    ''' </summary>
    Private Sub frmGasDensity_Closing(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        RaiseEvent CloseGasDensModule()
    End Sub

    Private Sub lstGasNames_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstGasNames.DoubleClick
        ' Double-click and the Return key in the list raise the same code, so both confirm a gas
        ' choice the same way.
        RaiseEvent SelectionChange(126, 0)
    End Sub

    Private Sub lstGasNames_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstGasNames.Leave
        ' Hiding the list when it loses focus makes it act like a drop-down that closes once the
        ' user moves elsewhere.
        lstGasNames.Visible = False
    End Sub

    Private Sub lstGasNames_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles lstGasNames.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Select Case KeyCode
            Case System.Windows.Forms.Keys.Return
                RaiseEvent SelectionChange(126, 0)
        End Select
    End Sub

    Private Sub lblGasName_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblGasName18.MouseDown, lblGasName17.MouseDown, lblGasName16.MouseDown, lblGasName15.MouseDown, lblGasName14.MouseDown, lblGasName13.MouseDown, lblGasName12.MouseDown, lblGasName11.MouseDown, lblGasName10.MouseDown, lblGasName9.MouseDown, lblGasName8.MouseDown, lblGasName7.MouseDown, lblGasName6.MouseDown, lblGasName5.MouseDown, lblGasName4.MouseDown, lblGasName3.MouseDown, lblGasName2.MouseDown, lblGasName1.MouseDown, lblGasName0.MouseDown
        ' One handler serves all nineteen name labels, so each label's Tag must hold a value
        ' CShort can convert, or the conversion throws. The second argument is True only for the
        ' right mouse button.
        RaiseEvent SetGasIndex(CShort(DirectCast(eventSender, System.Windows.Forms.Label).Tag), eventArgs.Button = System.Windows.Forms.MouseButtons.Right)
    End Sub

    Private Sub btnUserGasCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnUserGasCancel.Click
        ' Cancel only hides the panel and raises nothing, so no gas data changes.
        fraUGas.Visible = False
    End Sub

    Private Sub btnDelCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnDelCancel.Click
        fraDelete.Visible = False
    End Sub

    Private Sub btnUserGasOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnUserGasOK.Click
        RaiseEvent SetUserGas()
    End Sub

    Private Sub btnDelOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnDelOK.Click
        RaiseEvent DeleteGas()
    End Sub

    Private Sub txtHumidity_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtHumidity.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        ' KeyDown sends the key code, while KeyPress below sends the character code, so handlers
        ' can tell keys without characters, such as arrows, from typed text.
        RaiseEvent InputFieldAction(73, 71, 0, KeyCode)
    End Sub

    Private Sub txtHumidity_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtHumidity.KeyPress
        ' Asc returns the character's code in the current code page, not always its Unicode value.
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        RaiseEvent InputFieldAction(72, 71, 0, KeyAscii)
    End Sub

    Private Sub txtHumidity_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtHumidity.Leave
        ' Leave sends zero as the key value because no key is involved.
        RaiseEvent InputFieldAction(71, 71, 0, 0)
    End Sub

    Private Sub txtWaterMassRate_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtWaterMassRate.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        RaiseEvent InputFieldAction(73, 153, 0, KeyCode)
    End Sub

    Private Sub txtWaterMassRate_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtWaterMassRate.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        RaiseEvent InputFieldAction(72, 153, 0, KeyAscii)
    End Sub

    Private Sub txtWaterMassRate_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtWaterMassRate.Leave
        RaiseEvent InputFieldAction(71, 153, 0, 0)
    End Sub

    Private Sub txtPressure_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtPressure.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        RaiseEvent InputFieldAction(73, 28, 0, KeyCode)
    End Sub

    Private Sub txtPressure_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtPressure.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        RaiseEvent InputFieldAction(72, 28, 0, KeyAscii)
    End Sub
End Class
