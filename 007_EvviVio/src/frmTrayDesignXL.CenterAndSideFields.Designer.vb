Partial Class frmTrayDesignXL
	Inherits System.Windows.Forms.Form

    Public WithEvents txtDcmCenter3 As TextBox
    Public WithEvents txtDcmCenter4 As TextBox
    Public WithEvents txtDcmCenter0 As TextBox
    Public WithEvents txtDcmCenter1 As TextBox
    Public WithEvents txtDcmCenter2 As TextBox
    Public WithEvents lblCenter As Label
    Public WithEvents fraCntr As Panel
    Public WithEvents cmdSketch As Button
    Public WithEvents txtDcmSide22 As TextBox
    Public WithEvents txtDcmSide21 As TextBox
    Public WithEvents txtDcmSide20 As TextBox
    Public WithEvents txtDcmSide19 As TextBox
    Public WithEvents txtDcmSide18 As TextBox
    Public WithEvents txtDcmSide17 As TextBox
    Public WithEvents txtDcmSide16 As TextBox
    Public WithEvents txtDcmSide15 As TextBox
    Public WithEvents txtDcmSide14 As TextBox
    Public WithEvents txtDcmSide13 As TextBox
    Public WithEvents txtDcmSide12 As TextBox
    Public WithEvents txtDcmSide11 As TextBox
    Public WithEvents txtDcmSide10 As TextBox
    Public WithEvents txtDcmSide9 As TextBox
    Public WithEvents txtDcmSide8 As TextBox
    Public WithEvents txtDcmSide7 As TextBox
    Public WithEvents txtDcmSide6 As TextBox
    Public WithEvents txtDcmSide5 As TextBox
    Public WithEvents txtDcmSide4 As TextBox
    Public WithEvents txtDcmSide3 As TextBox
    Public WithEvents txtDcmSide2 As TextBox
End Class
