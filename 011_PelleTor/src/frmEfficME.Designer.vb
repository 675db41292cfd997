Partial Class frmEfficME
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub
    Public WithEvents txtOutletWeight16 As System.Windows.Forms.TextBox
    Public WithEvents txtOutletWeight15 As System.Windows.Forms.TextBox
    Public WithEvents txtOutletWeight14 As System.Windows.Forms.TextBox
    Public WithEvents txtOutletWeight13 As System.Windows.Forms.TextBox
    Public WithEvents txtOutletWeight12 As System.Windows.Forms.TextBox
    Public WithEvents txtOutletWeight11 As System.Windows.Forms.TextBox
    Public WithEvents txtOutletWeight10 As System.Windows.Forms.TextBox
    Public WithEvents txtOutletWeight9 As System.Windows.Forms.TextBox
    Public WithEvents txtOutletWeight8 As System.Windows.Forms.TextBox
    Public WithEvents txtOutletWeight7 As System.Windows.Forms.TextBox
    Public WithEvents txtOutletWeight6 As System.Windows.Forms.TextBox
    Public WithEvents txtOutletWeight5 As System.Windows.Forms.TextBox
    Public WithEvents txtOutletWeight4 As System.Windows.Forms.TextBox
    Public WithEvents txtOutletWeight3 As System.Windows.Forms.TextBox
    Public WithEvents txtOutletWeight2 As System.Windows.Forms.TextBox
    Public WithEvents txtOutletWeight1 As System.Windows.Forms.TextBox
    Public WithEvents txtOutletWeight0 As System.Windows.Forms.TextBox
    Public WithEvents txtEfficiency16 As System.Windows.Forms.TextBox
    Public WithEvents txtEfficiency15 As System.Windows.Forms.TextBox
    Public WithEvents txtEfficiency14 As System.Windows.Forms.TextBox
    Public WithEvents txtEfficiency13 As System.Windows.Forms.TextBox
    Public WithEvents txtEfficiency12 As System.Windows.Forms.TextBox
    Public WithEvents txtEfficiency11 As System.Windows.Forms.TextBox
    Public WithEvents txtEfficiency10 As System.Windows.Forms.TextBox
    Public WithEvents txtEfficiency9 As System.Windows.Forms.TextBox
    Public WithEvents txtEfficiency8 As System.Windows.Forms.TextBox
    Public WithEvents txtEfficiency7 As System.Windows.Forms.TextBox
    Public WithEvents txtEfficiency6 As System.Windows.Forms.TextBox
    Public WithEvents txtEfficiency5 As System.Windows.Forms.TextBox
    Public WithEvents txtEfficiency4 As System.Windows.Forms.TextBox
    Public WithEvents txtEfficiency3 As System.Windows.Forms.TextBox
    Public WithEvents txtEfficiency2 As System.Windows.Forms.TextBox
    Public WithEvents txtEfficiency1 As System.Windows.Forms.TextBox
    Public WithEvents txtEfficiency0 As System.Windows.Forms.TextBox
    Public WithEvents cmdPrint As System.Windows.Forms.Button
    Public WithEvents cmdExit As System.Windows.Forms.Button
    Public WithEvents lblZone As System.Windows.Forms.Label
    Public WithEvents lblOptName As System.Windows.Forms.Label
    Public WithEvents lblStyle As System.Windows.Forms.Label
    Public WithEvents lblElimType As System.Windows.Forms.Label
    Public WithEvents lblTable25 As System.Windows.Forms.Label
    Public WithEvents lblTable24 As System.Windows.Forms.Label
    Public WithEvents lblTable23 As System.Windows.Forms.Label
    Public WithEvents lblTable21 As System.Windows.Forms.Label
    Public WithEvents lblTable16 As System.Windows.Forms.Label
    Public WithEvents lblTable15 As System.Windows.Forms.Label
    Public WithEvents lblTable14 As System.Windows.Forms.Label
    Public WithEvents lblTable13 As System.Windows.Forms.Label
    Public WithEvents lblTable12 As System.Windows.Forms.Label
    Public WithEvents lblTable11 As System.Windows.Forms.Label
    Public WithEvents lblTable10 As System.Windows.Forms.Label
    Public WithEvents lblTable9 As System.Windows.Forms.Label
    Public WithEvents lblTable8 As System.Windows.Forms.Label
    Public WithEvents lblTable7 As System.Windows.Forms.Label
    Public WithEvents lblTable6 As System.Windows.Forms.Label
End Class
