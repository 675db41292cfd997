' A units dialog whose Cancel only hides it, while OK first raises SetCustomUnits with the
' default-units checkbox state and then hides it.
Namespace VelteRio
Public Class frmUnits

    Private Shared FRMUNITS_DEF As frmUnits
    Private Shared m_bFormShowing As Boolean

    Public Shared WriteOnly Property DefInstance() As frmUnits
        Set(ByVal Value As frmUnits)
            FRMUNITS_DEF = Value
        End Set
    End Property

    Public Event SetCustomUnits(ByVal isDefault As Boolean)

    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        ' Hides without raising SetCustomUnits, so listeners receive no change.
        Me.Hide()
    End Sub

    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
        ' Handlers run before the hide, while the form is still shown.
        RaiseEvent SetCustomUnits(chkDefUnits.Checked)
        Me.Hide()
    End Sub
End Class
End Namespace
