' Dialog that hands user choices to whatever object listens, rather than acting on them itself.
' Combo selections and most buttons raise OptChange with a numeric code and a value, and the OK
' button raises OKToDesignName. DefInstance lazily creates one shared form and makes a new one
' once the old one is disposed. The New button swaps the shared-design panel for the new-design
' panel, which Activated then focuses.
Option Strict Off
Option Explicit On


#Region "Form_Notes"

#Region " Module History "

'* Name: DesignName
'* Date: 6/5/02
'* Purpose: The Design Name Specification screen provides the Kaleidagraph user the option of saving the current figure in a shared design file as either an existing design/folder or as a new design/folder.

#End Region

#End Region ' Form Notes 
Public Class frmDesName
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Shared form returned by DefInstance; setting it to Nothing makes the next get build a fresh
	''' form.
	''' </summary>
	Private Shared m_vb6FormDefInstance As frmDesName
	''' <summary>
	''' True only while DefInstance runs the constructor; nothing shown reads it.
	''' </summary>
	Private Shared m_InitializingDefInstance As Boolean

	Public Event OKToDesignName()
	Public Event OptChange(ByVal intCode As Short, ByVal intNewValue As Short)

	Public Shared Property DefInstance() As frmDesName
		Get
			If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
				m_InitializingDefInstance = True
				m_vb6FormDefInstance = New frmDesName()
				m_InitializingDefInstance = False
			End If
			DefInstance = m_vb6FormDefInstance
		End Get
		Set(ByVal Value As frmDesName)
			m_vb6FormDefInstance = Value
		End Set
	End Property

	Private Sub CboDesignNo_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CboDesignNo.SelectedIndexChanged
		' Listeners tell the sources apart only by the first argument, so each code here must stay
		' distinct.
		RaiseEvent OptChange(55, CboDesignNo.SelectedIndex)
	End Sub

	Private Sub CboDesigns_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboDesigns.SelectedIndexChanged
		RaiseEvent OptChange(65, cboDesigns.SelectedIndex)
	End Sub
	Private Sub cmdDeleteAll_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDeleteAll.Click
		RaiseEvent OptChange(66, 0)
	End Sub

	Private Sub cmdDOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDOK.Click
		RaiseEvent OKToDesignName()
	End Sub

	Private Sub cmdNew_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdNew.Click
		Me.fraSharedDesign.Visible = False
		Me.fraNewDesign.Visible = True
		Me.Text = "New design name"
	End Sub

	Private Sub cmdApply_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdApply.Click
		' The value is fixed at 17 rather than taken from a control.
		RaiseEvent OptChange(58, 17)
	End Sub
	Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
		Me.Hide()
		' The form is hidden before the event is raised, so the listener already sees it hidden.
		RaiseEvent OptChange(61, 0)
	End Sub

	Private Sub cmdCancel1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel1.Click
		' Unlike cmdCancel, this raises no event, so listeners are not told.
		Me.Hide()

	End Sub

    Private Sub cmdDClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDClose.Click
        Me.Hide()
    End Sub

    Private Sub frmDesName_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        If Me.fraNewDesign.Visible = True Then
            If txtDesName.Visible = True Then
                Me.txtDesName.Focus()
            End If
        End If
        ' Cleared on every activation so a message from an earlier showing does not linger.
        Me.lblMessage.Text = ""
    End Sub
End Class
