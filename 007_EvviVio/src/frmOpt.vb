' Backs an options form whose controls only report user actions to a listener through events and
' keep no values of their own, apart from showing or hiding the third limit field. Estimation and
' results OK buttons raise their own events, while Cancel just hides the form. The three limit
' text boxes send every key through LoadFieldAction, tagged with an index. Two radio buttons raise
' OptFormAction codes, and two others show or hide that field. A shared default instance is
' created on demand and kept across hides.
Imports EvsaVo

Public Class frmOpt

#Region "Upgrade Support "
    Private Shared m_vb6FormDefInstance As frmOpt
    Private Shared m_InitializingDefInstance As Boolean
    ''' <summary>
    ''' The getter builds a new form when none is held or the held one is disposed. It sets the flag
    ''' first so that the constructor stores itself as the default.
    ''' </summary>
    Public Shared Property DefInstance() As frmOpt
        Get
            If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
                m_InitializingDefInstance = True
                m_vb6FormDefInstance = New frmOpt()
                m_InitializingDefInstance = False
            End If
            DefInstance = m_vb6FormDefInstance
        End Get
        Set(ByVal value As frmOpt)
            m_vb6FormDefInstance = value
        End Set
    End Property
#End Region

    Public Sub New()
        MyBase.New()

        ' Only the first instance can become the default: one made through DefInstance, or one
        ' whose type declares the assembly's entry point. Any failure of the entry-point lookup is
        ' ignored and leaves no default.
        If m_vb6FormDefInstance Is Nothing Then
            If m_InitializingDefInstance Then
                m_vb6FormDefInstance = Me
            Else
                Try
                    'For the start-up form, the first instance created is the default instance.
                    If System.Reflection.Assembly.GetExecutingAssembly.EntryPoint.DeclaringType Is Me.GetType Then
                        m_vb6FormDefInstance = Me
                    End If
                Catch
                End Try
            End If
        End If
        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

	'******************************Events Defined Here*****************************

    Public Event OKToEstimation()

    Public Event OKToEstimationResults()

    Public Event OptFormAction(ByVal intActionCode As Short)

    Public Event LoadFieldAction(ByVal intActionCode As Short, ByVal intLoadFieldCode As Short, ByVal intIndex As Short, ByVal KeyCode As Short)


	'**************************Event Wiring ****************************************

    Private Sub cmdEstOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdEstOK.Click
        RaiseEvent OKToEstimation()
    End Sub

    Private Sub cmdEstCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdEstCancel.Click
        ' Hiding keeps the instance alive, so typed limits and option choices survive until the
        ' form is shown again.
        Me.Hide()
    End Sub

    Private Sub cmdResOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdResOK.Click
        RaiseEvent OKToEstimationResults()
    End Sub

    Private Sub Text_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtLimits0.KeyDown, txtLimits1.KeyDown, txtLimits2.KeyDown
        Dim KeyCode As Short = CShort(eventArgs.KeyCode)
        ' Each text box's Tag is converted with CShort and sent as the field index, so the Tag
        ' must hold a number that fits in a Short or the handler throws.
        RaiseEvent LoadFieldAction(feOptions.ACTION_KEYDOWN, feOptions.LOAD_FIELD, CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag), KeyCode)
    End Sub

    Private Sub Text_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtLimits0.KeyPress, txtLimits1.KeyPress, txtLimits2.KeyPress
        ' Asc gives the character code, the same kind of value the keydown path sends as its key
        ' argument.
        Dim KeyAscii As Short = CShort(Asc(eventArgs.KeyChar))
        RaiseEvent LoadFieldAction(feOptions.ACTION_KEYPRESS, feOptions.LOAD_FIELD, CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag), KeyAscii)

    End Sub

    Private Sub optFloodLimits_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optFloodLimits.CheckedChanged
        ' CheckedChanged fires on both check and uncheck, so only the button being checked
        ' raises its event.
        If optFloodLimits.Checked Then RaiseEvent OptFormAction(feOptions.ACTION_DOWNLOAD_DEFAULT_FLOOD_LIMIT)
    End Sub

    Private Sub optDCArea_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optDCArea.CheckedChanged
        If optDCArea.Checked Then RaiseEvent OptFormAction(feOptions.ACTION_DOWNLOAD_DEFAULT_DCAREA)
    End Sub

    Private Sub optStraight_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optStraight.CheckedChanged
        ' Neither handler acts on uncheck, so the third field's visibility follows whichever of
        ' these two buttons was checked last.
        If optStraight.Checked Then
            Label1.Visible = False
            Label2.Visible = False
            txtLimits2.Visible = False
        End If
    End Sub

    Private Sub optSloped1_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optSloped1.CheckedChanged
        If optSloped1.Checked Then
            Label1.Visible = True
            Label2.Visible = True
            txtLimits2.Visible = True
        End If
    End Sub


End Class
