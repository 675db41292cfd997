' Declares the form's center and side measurement text boxes, a label, a panel and a sketch button
' as public WithEvents fields, so any Handles clause on the form binds to whichever control is
' currently assigned to each field.
Partial Public Class frmTrayDesign
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The center boxes are declared out of suffix order; field order sets no tab or layout order,
    ''' so the suffix is the only index.
    ''' </summary>
    Public WithEvents txtDcmCenter3 As System.Windows.Forms.TextBox
    Public WithEvents txtDcmCenter4 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Because these fields are Public, outside code can replace them, and WithEvents then moves
    ''' the handlers from the old control to the new one.
    ''' </summary>
    Public WithEvents txtDcmCenter0 As System.Windows.Forms.TextBox
    Public WithEvents txtDcmCenter1 As System.Windows.Forms.TextBox
    Public WithEvents txtDcmCenter2 As System.Windows.Forms.TextBox
    Public WithEvents lblCenter As System.Windows.Forms.Label
    Public WithEvents fraCntr As System.Windows.Forms.Panel
    ''' <summary>
    ''' WithEvents lets a Handles clause bind this button's Click.
    ''' </summary>
    Public WithEvents cmdSketch As System.Windows.Forms.Button
    ''' <summary>
    ''' The side boxes are listed from suffix 22 down to 2.
    ''' </summary>
    Public WithEvents txtDcmSide22 As System.Windows.Forms.TextBox
    Public WithEvents txtDcmSide21 As System.Windows.Forms.TextBox
    Public WithEvents txtDcmSide20 As System.Windows.Forms.TextBox
    Public WithEvents txtDcmSide19 As System.Windows.Forms.TextBox
    Public WithEvents txtDcmSide18 As System.Windows.Forms.TextBox
    Public WithEvents txtDcmSide17 As System.Windows.Forms.TextBox
    Public WithEvents txtDcmSide16 As System.Windows.Forms.TextBox
    Public WithEvents txtDcmSide15 As System.Windows.Forms.TextBox
    Public WithEvents txtDcmSide14 As System.Windows.Forms.TextBox
    Public WithEvents txtDcmSide13 As System.Windows.Forms.TextBox
    Public WithEvents txtDcmSide12 As System.Windows.Forms.TextBox
    Public WithEvents txtDcmSide11 As System.Windows.Forms.TextBox
    Public WithEvents txtDcmSide10 As System.Windows.Forms.TextBox
    Public WithEvents txtDcmSide9 As System.Windows.Forms.TextBox
    Public WithEvents txtDcmSide8 As System.Windows.Forms.TextBox
    Public WithEvents txtDcmSide7 As System.Windows.Forms.TextBox
    Public WithEvents txtDcmSide6 As System.Windows.Forms.TextBox
    Public WithEvents txtDcmSide5 As System.Windows.Forms.TextBox
    Public WithEvents txtDcmSide4 As System.Windows.Forms.TextBox
    Public WithEvents txtDcmSide3 As System.Windows.Forms.TextBox
    Public WithEvents txtDcmSide2 As System.Windows.Forms.TextBox
End Class
