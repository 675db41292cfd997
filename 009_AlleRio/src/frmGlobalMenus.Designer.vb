Partial Class frmGlobalMenus
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

#Region " Windows Form Designer generated code "
  Public WithEvents cmnuPackType As System.Windows.Forms.ContextMenu
  Public WithEvents cmnuFPHCMain As System.Windows.Forms.MenuItem
  Public WithEvents cmnuFPHC0 As System.Windows.Forms.MenuItem
  Public WithEvents cmnuFPHC1 As System.Windows.Forms.MenuItem
  Public WithEvents cmnuFPHC2 As System.Windows.Forms.MenuItem
  Public WithEvents cmnuFPHC3 As System.Windows.Forms.MenuItem
  Public WithEvents cmnuFPHC4 As System.Windows.Forms.MenuItem
  Public WithEvents cmnuFPHC5 As System.Windows.Forms.MenuItem
  Public WithEvents cmnuFPHC6 As System.Windows.Forms.MenuItem
  Public WithEvents cmnuFPHC7 As System.Windows.Forms.MenuItem
  Public WithEvents cmnuFPHC8 As System.Windows.Forms.MenuItem
  Public WithEvents cmnuFPHC11 As System.Windows.Forms.MenuItem
  Public WithEvents cmnuFPHC12 As System.Windows.Forms.MenuItem
  Public WithEvents cmnuFPHC14 As System.Windows.Forms.MenuItem
  Public WithEvents cmnuFPHC16 As System.Windows.Forms.MenuItem
  Public WithEvents cmnuFPHC17 As System.Windows.Forms.MenuItem
  Public WithEvents cmnuISPMain As System.Windows.Forms.MenuItem
  Public WithEvents cmnuISP0 As System.Windows.Forms.MenuItem
  Public WithEvents cmnuISP1 As System.Windows.Forms.MenuItem
  Public WithEvents cmnuISP2 As System.Windows.Forms.MenuItem
  Public WithEvents cmnuISP3 As System.Windows.Forms.MenuItem
  Public WithEvents cmnuISP4 As System.Windows.Forms.MenuItem
  Public WithEvents cmnuISP5 As System.Windows.Forms.MenuItem
  Public WithEvents cmnuISP6 As System.Windows.Forms.MenuItem
  Public WithEvents cmnuFPMain As System.Windows.Forms.MenuItem
  Public WithEvents cmnuFPMetal As System.Windows.Forms.MenuItem
  Public WithEvents cmnuFP0 As System.Windows.Forms.MenuItem
  Public WithEvents cmnuFP1 As System.Windows.Forms.MenuItem
  Public WithEvents cmnuFP2 As System.Windows.Forms.MenuItem
  Public WithEvents cmnuFP3 As System.Windows.Forms.MenuItem
  Public WithEvents cmnuFP4 As System.Windows.Forms.MenuItem
  Public WithEvents cmnuFP5 As System.Windows.Forms.MenuItem
  Public WithEvents cmnuFP6 As System.Windows.Forms.MenuItem
  Public WithEvents cmnuFP7 As System.Windows.Forms.MenuItem
  Public WithEvents cmnuFP8 As System.Windows.Forms.MenuItem
  Public WithEvents cmnuFP9 As System.Windows.Forms.MenuItem
  Public WithEvents cmnuFP10 As System.Windows.Forms.MenuItem
  Public WithEvents cmnuFP11 As System.Windows.Forms.MenuItem
  Public WithEvents cmnuFP12 As System.Windows.Forms.MenuItem
  Public WithEvents cmnuFP13 As System.Windows.Forms.MenuItem
  Public WithEvents cmnuFP14 As System.Windows.Forms.MenuItem
  Public WithEvents cmnuFP15 As System.Windows.Forms.MenuItem
  Public WithEvents cmnuFP16 As System.Windows.Forms.MenuItem
  Public WithEvents cmnuFP17 As System.Windows.Forms.MenuItem
  Public WithEvents cmnuFP18 As System.Windows.Forms.MenuItem
  Public WithEvents cmnuFP19 As System.Windows.Forms.MenuItem
  Public WithEvents cmnuFPPlastic As System.Windows.Forms.MenuItem
  Public WithEvents cmnuFP20 As System.Windows.Forms.MenuItem
  Public WithEvents cmnuFP21 As System.Windows.Forms.MenuItem
#End Region

End Class
