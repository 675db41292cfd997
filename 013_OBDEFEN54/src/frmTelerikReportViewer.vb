' Shows one report in the viewer. The report file name in _loadingsMain.strReportFile picks which
' report object fills ReportViewer1, and also sets the window caption. Each loader gets the viewer
' and the same LoadingsMain instance, so strReportFile must be set before the form loads.
#Region " Imports statements "

Imports BravaRen.Classes
Imports DalroTia

#End Region

Public Class frmTelerikReportViewer

#Region " Class Variable Declarations "

    ''' <summary>
    ''' Shared with every report loader call; its strReportFile field drives the Select Case below.
    ''' </summary>
    Public _loadingsMain As New LoadingsMain
    Dim _clsPackReport As New ClsPackReport
    Dim _clsTrayReport As New ClsTrayReport
    Dim _clsMeshReport As New ClsMeshReport

#End Region


#Region " Class Sub Procedures "

    ''' <summary> Loads the Present selected report. </summary>
    Private Sub LoadReport()
        Select Case _loadingsMain.strReportFile

            Case "PackReport.rpt"
                Me.Text = "PACKING DESIGN RESULTS"
                _clsPackReport.LoadPackReport(ReportViewer1, _loadingsMain)

            Case "TrayReport.rpt"
                Me.Text = "TRAY DESIGN OUTPUT REPORT"
                _clsTrayReport.LoadTrayReport(ReportViewer1, _loadingsMain)

            Case "TrayReportHPT.rpt"
                Me.Text = "TRAY DESIGN OUTPUT REPORT"
                _clsTrayReport.LoadTrayReportHPT(ReportViewer1, _loadingsMain)

            Case "TrayResults.rpt"
                Me.Text = "TRAY DESIGN RESULTS"
                _clsPackReport.LoadTrayResults(ReportViewer1, _loadingsMain)
            Case "MeshReport.rpt"
                Me.Text = "MESHPAD DESIGN RESULTS"
                _clsMeshReport.LoadMeshReport(ReportViewer1, _loadingsMain)
            ' An unmatched file name only changes the caption, and no report is loaded into the
            ' viewer.
            Case Else
                Me.Text = "NO CASE FOUND"
        End Select


    End Sub




#End Region

#Region " Me Events Procedures "

    ''' <summary>
    ''' LoadReport runs only here, so changing strReportFile after the form has loaded does not
    ''' reload the report.
    ''' </summary>
    Private Sub frmPackReportViewer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        LoadReport()
    End Sub

#End Region

End Class
