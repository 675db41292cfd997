' Edits eight comment lines and an eight-row revision table whose columns are revision, date, by
' and description, each made of eight text boxes whose Tag holds the row number 0–7. The five
' lookup functions turn a row number back into a box, so the key handlers can move focus by index.
' Down or Return goes down the same column and drops to the top of the next column after row 7 or
' at a hidden or disabled row, while Up, Left and Right move within the grid. OK raises
' RefreshComment and then hides the form, Cancel only hides it, and New Revision raises
' NewRevision, so the shared instance and its text survive until it is disposed.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Public Class frmComments
  Inherits System.Windows.Forms.Form

  ''' <summary>
  ''' Shared instance handed out by DefInstance; it is replaced only when it is Nothing or disposed,
  ''' so a form that was merely hidden comes back with its text intact.
  ''' </summary>
  Private Shared m_vb6FormDefInstance As frmComments
  ''' <summary>
  ''' True only while the DefInstance getter is running the constructor.
  ''' </summary>
  Private Shared m_InitializingDefInstance As Boolean

  ''' <summary>
  ''' Raised only by OK, before the form hides, so handlers can read the boxes while the form is
  ''' still shown.
  ''' </summary>
  Public Event RefreshComment()
  ''' <summary>
  ''' Raised by the New Revision button; the form stays open afterwards.
  ''' </summary>
  Public Event NewRevision()

  Public Shared Property DefInstance() As frmComments
    Get
      ' Closing a shown form disposes it, so the next DefInstance call builds a fresh, empty form,
      ' whereas Hide keeps the old one.
      If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
        m_InitializingDefInstance = True
        m_vb6FormDefInstance = New frmComments()
        m_InitializingDefInstance = False
      End If
      Return m_vb6FormDefInstance
    End Get
    Set(ByVal Value As frmComments)
      m_vb6FormDefInstance = Value
    End Set
  End Property

  Private Sub frmComments_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
    ' Load runs once per instance, so this fixed position is set again only when a new instance is
    ' created.
    Me.Top = 150
    Me.Left = 20
  End Sub

  Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
    ' No event is raised here, so edits are not passed on, but they stay in the boxes for the next
    ' time the form is shown.
    Me.Hide()
  End Sub

  Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
    ' The event is raised before Hide, so any handler runs while the form is still visible.
    RaiseEvent RefreshComment()
    Me.Hide()
  End Sub

  Private Sub txtComment_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtComment7.KeyDown, txtComment6.KeyDown, txtComment5.KeyDown, txtComment4.KeyDown, txtComment3.KeyDown, txtComment2.KeyDown, txtComment1.KeyDown, txtComment0.KeyDown
    Dim KeyCode As Short = eventArgs.KeyCode
    ' Relies on each box's Tag holding its row number, which Option Strict Off converts to Short.
    Dim Index As Short = CType(eventSender, System.Windows.Forms.TextBox).Tag
    Select Case KeyCode
      ' Comment lines do not check Visible or Enabled, and Down on row 7 leaves focus where it is.
      Case System.Windows.Forms.Keys.Down, System.Windows.Forms.Keys.Return
        'If down arrow or return Then
        If Index < 7 Then txtComment(Index + 1).Focus()
      Case System.Windows.Forms.Keys.Up
        'up arrow
        If Index > 0 Then txtComment(Index - 1).Focus()
    End Select
  End Sub
  Private Sub txtComment_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtComment7.KeyPress, txtComment6.KeyPress, txtComment5.KeyPress, txtComment4.KeyPress, txtComment3.KeyPress, txtComment2.KeyPress, txtComment1.KeyPress, txtComment0.KeyPress
    ' Keys.Back has the same code (8) as the backspace character, so backspace never triggers the
    ' jump.
    Dim KeyAscii As Short = Asc(e.KeyChar)
    Dim Index As Short = CType(sender, System.Windows.Forms.TextBox).Tag
    If KeyAscii <> System.Windows.Forms.Keys.Back Then
      ' KeyPress fires before the character is inserted, so the jump happens on the keystroke
      ' typed into an already full box; for example, with MaxLength 40 and 40 characters, the 41st
      ' key moves focus to the next line.
      If txtComment(Index).TextLength >= txtComment(Index).MaxLength Then
        'If End Of Text Then
        If Index < 7 Then txtComment(Index + 1).Focus()
      End If
    End If
  End Sub

  Private Sub txtRevision_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtRevision7.KeyDown, txtRevision6.KeyDown, txtRevision5.KeyDown, txtRevision4.KeyDown, txtRevision3.KeyDown, txtRevision2.KeyDown, txtRevision1.KeyDown, txtRevision0.KeyDown
    Dim KeyCode As Short = eventArgs.KeyCode
    Dim Index As Short = CType(eventSender, System.Windows.Forms.TextBox).Tag
    Select Case KeyCode
      Case System.Windows.Forms.Keys.Down, System.Windows.Forms.Keys.Return
        'If down arrow or return Then
        If Index = 7 Then
          txtRevDate0.Focus()
        Else
          If txtRevision(Index + 1).Visible And txtRevision(Index + 1).Enabled Then
            txtRevision(Index + 1).Focus()
          Else
            txtRevDate0.Focus()
          End If
        End If
      Case System.Windows.Forms.Keys.Up
        'up arrow
        If Index > 0 Then txtRevision(Index - 1).Focus()
      ' Right goes to the date in the same row. There is no Left case, because revision is the
      ' first column.
      Case System.Windows.Forms.Keys.Right
        'right arrow
        txtRevDate(Index).Focus()
    End Select
  End Sub
  Private Sub txtRevision_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtRevision7.Validating, txtRevision6.Validating, txtRevision5.Validating, txtRevision4.Validating, txtRevision3.Validating, txtRevision2.Validating, txtRevision1.Validating, txtRevision0.Validating
    ' An empty revision number is refused, and focus stays on it, when focus moves on to a
    ' control that causes validation (another revision box, OK or New Revision) or the form
    ' closes. Cancel and the other boxes cause none.
    If eventSender.text = "" Then
      MsgBox("Please specify revision number.")
      eventArgs.Cancel = True
    End If
  End Sub

  ''' <summary>
  ''' Follows the same pattern as the revision column, but wraps to txtBy0 and also handles Left,
  ''' back to the revision in the same row.
  ''' </summary>
  Private Sub txtRevDate_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtRevDate7.KeyDown, txtRevDate6.KeyDown, txtRevDate5.KeyDown, txtRevDate4.KeyDown, txtRevDate3.KeyDown, txtRevDate2.KeyDown, txtRevDate1.KeyDown, txtRevDate0.KeyDown
    Dim KeyCode As Short = eventArgs.KeyCode
    Dim Index As Short = CType(eventSender, System.Windows.Forms.TextBox).Tag
    Select Case KeyCode
      Case System.Windows.Forms.Keys.Down, System.Windows.Forms.Keys.Return
        'If down arrow or return Then
        If Index = 7 Then
          txtBy0.Focus()
        Else
          If txtRevDate(Index + 1).Visible And txtRevDate(Index + 1).Enabled Then
            txtRevDate(Index + 1).Focus()
          Else
            txtBy0.Focus()
          End If
        End If
      Case System.Windows.Forms.Keys.Up
        'up arrow
        If Index > 0 Then txtRevDate(Index - 1).Focus()
      Case System.Windows.Forms.Keys.Right
        'right arrow
        txtBy(Index).Focus()
      Case System.Windows.Forms.Keys.Left
        'Left
        txtRevision(Index).Focus()
    End Select
  End Sub

  ''' <summary>
  ''' This is the third column: it wraps down to txtDescription0, Left goes to the date and Right to
  ''' the description in the same row.
  ''' </summary>
  Private Sub txtBy_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtBy7.KeyDown, txtBy6.KeyDown, txtBy5.KeyDown, txtBy4.KeyDown, txtBy3.KeyDown, txtBy2.KeyDown, txtBy1.KeyDown, txtBy0.KeyDown
    Dim KeyCode As Short = eventArgs.KeyCode
    Dim Index As Short = CType(eventSender, System.Windows.Forms.TextBox).Tag
    Select Case KeyCode
      Case System.Windows.Forms.Keys.Down, System.Windows.Forms.Keys.Return
        'If down arrow or return Then
        If Index = 7 Then
          txtDescription0.Focus()
        Else
          If txtBy(Index + 1).Visible And txtBy(Index + 1).Enabled Then
            txtBy(Index + 1).Focus()
          Else
            txtDescription0.Focus()
          End If
        End If
      Case System.Windows.Forms.Keys.Up
        'up arrow
        If Index > 0 Then txtBy(Index - 1).Focus()
      Case System.Windows.Forms.Keys.Left
        txtRevDate(Index).Focus()
      Case System.Windows.Forms.Keys.Right
        txtDescription(Index).Focus()
    End Select
  End Sub

  ''' <summary>
  ''' This is the last column: Down past the last usable row, or from row 7, moves focus to OK
  ''' instead of wrapping.
  ''' </summary>
  Private Sub txtDescription_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtDescription7.KeyDown, txtDescription6.KeyDown, txtDescription5.KeyDown, txtDescription4.KeyDown, txtDescription3.KeyDown, txtDescription2.KeyDown, txtDescription1.KeyDown, txtDescription0.KeyDown
    Dim KeyCode As Short = eventArgs.KeyCode
    Dim Index As Short = CType(eventSender, System.Windows.Forms.TextBox).Tag
    Select Case KeyCode
      Case System.Windows.Forms.Keys.Down, System.Windows.Forms.Keys.Return
        'If down arrow or return Then
        If Index = 7 Then
          cmdOK.Focus()
        Else
          If txtDescription(Index + 1).Visible And txtDescription(Index + 1).Enabled Then
            txtDescription(Index + 1).Focus()
          Else
            cmdOK.Focus()
          End If
        End If
      Case System.Windows.Forms.Keys.Up
        'up arrow
        If Index > 0 Then txtDescription(Index - 1).Focus()
      Case System.Windows.Forms.Keys.Left
        txtBy(Index).Focus()
      ' Right has no target in the last column, so the keypress does nothing.
      Case System.Windows.Forms.Keys.Right
    End Select
  End Sub

  ''' <summary>
  ''' Maps 1–7 to the matching box, and any other value, including negatives or 8, to row 0. The
  ''' handlers guard Index + 1 and Index - 1 so that they stay inside 0–7.
  ''' </summary>
  Public Function txtComment(ByVal intIndex As Short) As System.Windows.Forms.TextBox
    Select Case intIndex
      Case 7
        Return txtComment7
      Case 6
        Return txtComment6
      Case 5
        Return txtComment5
      Case 4
        Return txtComment4
      Case 3
        Return txtComment3
      Case 2
        Return txtComment2
      Case 1
        Return txtComment1
      Case Else
        Return txtComment0
    End Select
  End Function

  ''' <summary>
  ''' Uses the same 0–7 mapping, with out-of-range values falling back to txtRevision0.
  ''' </summary>
  Public Function txtRevision(ByVal intIndex As Short) As System.Windows.Forms.TextBox
    Select Case intIndex
      Case 7
        Return txtRevision7
      Case 6
        Return txtRevision6
      Case 5
        Return txtRevision5
      Case 4
        Return txtRevision4
      Case 3
        Return txtRevision3
      Case 2
        Return txtRevision2
      Case 1
        Return txtRevision1
      Case Else
        Return txtRevision0
    End Select
  End Function
  ''' <summary>
  ''' Uses the same mapping, with fallback to txtRevDate0.
  ''' </summary>
  Public Function txtRevDate(ByVal intIndex As Short) As System.Windows.Forms.TextBox
    Select Case intIndex
      Case 7
        Return txtRevDate7
      Case 6
        Return txtRevDate6
      Case 5
        Return txtRevDate5
      Case 4
        Return txtRevDate4
      Case 3
        Return txtRevDate3
      Case 2
        Return txtRevDate2
      Case 1
        Return txtRevDate1
      Case Else
        Return txtRevDate0
    End Select
  End Function

  ''' <summary>
  ''' Uses the same mapping, with fallback to txtBy0.
  ''' </summary>
  Public Function txtBy(ByVal intIndex As Short) As System.Windows.Forms.TextBox
    Select Case intIndex
      Case 7
        Return txtBy7
      Case 6
        Return txtBy6
      Case 5
        Return txtBy5
      Case 4
        Return txtBy4
      Case 3
        Return txtBy3
      Case 2
        Return txtBy2
      Case 1
        Return txtBy1
      Case Else
        Return txtBy0
    End Select
  End Function

  ''' <summary>
  ''' Uses the same mapping, with fallback to txtDescription0.
  ''' </summary>
  Public Function txtDescription(ByVal intIndex As Short) As System.Windows.Forms.TextBox
    Select Case intIndex
      Case 7
        Return txtDescription7
      Case 6
        Return txtDescription6
      Case 5
        Return txtDescription5
      Case 4
        Return txtDescription4
      Case 3
        Return txtDescription3
      Case 2
        Return txtDescription2
      Case 1
        Return txtDescription1
      Case Else
        Return txtDescription0
    End Select
  End Function

  Private Sub btnNewRevision_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNewRevision.Click
    ' Unlike OK, this does not hide the form, so the grid stays open for whatever the handler
    ' adds.
    RaiseEvent NewRevision()
  End Sub
End Class
