' A modal dialog that collects either a start/end pair or a KGDS workbook name and hands it back
' to its caller through the ReturnFromLoadDele event. Each Open method sets the caption and
' labels, then calls ShowDialog. GetKGDSSheetNames instead fills the list of open workbooks and
' shows the KGDS frame. The OK and Cancel handlers raise the event that ends the exchange.
Imports VB = Microsoft.VisualBasic
Public Class frmLoadDele
    Inherits System.Windows.Forms.Form
    Private Shared m_vb6FormDefInstance As frmLoadDele
    Private Shared m_InitializingDefInstance As Boolean
    Dim MySup As UtType
    Public Event ReturnFromLoadDele(ByVal strFrom As String, ByVal strTo As String)

    ''' <summary>
    ''' Returns the shared instance and builds a new one when none exists or the old one was
    ''' disposed, so callers still get a usable form after Cancel has closed it.
    ''' </summary>
    Public Shared Property DefInstance() As frmLoadDele
        Get
            If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
                m_InitializingDefInstance = True
                m_vb6FormDefInstance = New frmLoadDele()
                m_InitializingDefInstance = False
            End If
            DefInstance = m_vb6FormDefInstance
        End Get
        Set(ByVal Value As frmLoadDele)
            m_vb6FormDefInstance = Value
        End Set
    End Property

    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        ' A pair of empty strings tells handlers that the user cancelled.
        RaiseEvent ReturnFromLoadDele("", "")
        Me.Close()
    End Sub

    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
        ' The frame's visibility selects the mode: only GetKGDSSheetNames shows it, and the Open
        ' methods hide it. So the reply is either "KGDS" with the chosen workbook name, or the two
        ' range fields.
        If fraKGDS.Visible = True Then
            RaiseEvent ReturnFromLoadDele("KGDS", cboKGDSSheets.Text)
            ' Hide, not Close, keeps the instance undisposed, so DefInstance returns this same
            ' form with its entries.
            Me.Hide()
        Else
            RaiseEvent ReturnFromLoadDele(medStart.Text, medEnd.Text)
            Me.Hide()
        End If
    End Sub


    Sub OpenForDeleting()
        Me.Text = "Delete Loads"
        fraKGDS.Visible = False
        lblBottom.Visible = False
        lblThrough.Visible = True
        lblTop.Visible = False
        ShowDialog()
    End Sub
    Sub OpenForOBDEFEN()
        Me.Text = "Select loads for export (max.5)"
        fraKGDS.Visible = False
        lblBottom.Visible = False
        lblThrough.Visible = True
        lblTop.Visible = False
        ShowDialog()
    End Sub
    Sub OpenForDHMT()
        Me.Text = "Select zones for DHMT calculations"
        fraKGDS.Visible = False
        lblBottom.Visible = True
        lblThrough.Visible = False
        lblTop.Visible = True
        ' Prefills zones 1 to 2 as the default range.
        medStart.Text = "1"
        medEnd.Text = "2"
        
        ShowDialog()
    End Sub
    Sub GetKGDSSheetNames()
        Dim strName As String
        Dim intSheet As Int16
        Dim intKGDS As Int16
        Dim objExcel As Object = CreateObject("Excel.Sheet")

        cboKGDSSheets.Items.Clear()

        ' Walks the Excel application's workbooks from index 1 and lists each name that contains
        ' "KGDS" anywhere, e.g. "Loads_KGDS.xls".
        For intSheet = 1 To objExcel.Application.Workbooks.Count
            strName = objExcel.Application.Workbooks(intSheet).Name
            intKGDS = InStr(strName, "KGDS")
            If intKGDS > 0 Then
                cboKGDSSheets.Items.Add(strName)
            End If
        Next
        If cboKGDSSheets.Items.Count = 0 Then
            lblKGDSTitle.Text = "No open KGDS sheet with enabled editing found."
            cboKGDSSheets.Visible = False
        Else
            If cboKGDSSheets.Items.Count = 1 Then
                lblKGDSTitle.Text = "Confirm KGDS Sheet for export."
            Else
                lblKGDSTitle.Text = "Select KGDS Sheet for export:"

            End If
            cboKGDSSheets.Visible = True
            ' Selects the first entry so that OK sends a name even if the user picks nothing.
            cboKGDSSheets.SelectedIndex = 0
        End If
        fraKGDS.Visible = True
        fraKGDS.BringToFront()
        Me.Text = "Select KGDS Sheet for export"
        ' From here on, an error while the dialog is shown or while Excel is closed jumps to the
        ' message and skips the close.
        On Error GoTo Err_NoSheet


        ShowDialog()

        objExcel.close()
        Exit Sub
Err_NoSheet:
        MsgBox("No open Excel sheet found.")

        On Error GoTo 0

    End Sub
End Class
