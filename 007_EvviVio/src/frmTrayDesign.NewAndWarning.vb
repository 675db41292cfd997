' Holds part of the form class: a parameterless constructor and WithEvents fields for its buttons,
' text boxes, labels, combo box and group box. Option Strict Off lets the class use late binding
' and implicit narrowing conversions. Each field stays Nothing until it is assigned, so code that
' touches the controls must run after construction.
Option Strict Off
Option Explicit On

Imports KGTrayCalcDesign47.ModuleEric
Partial Public Class frmTrayDesign
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' InitializeComponent is called here so the controls are set up before any caller can use the
    ''' form.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Because the field is WithEvents, reassigning it moves Handles-bound event handlers from the
    ''' old control to the new one.
    ''' </summary>
    Public WithEvents cmdWClose As System.Windows.Forms.Button

    Public WithEvents txtTitleBar As System.Windows.Forms.TextBox
    ''' <summary>
    ''' The order in which these numbered labels are declared does not affect their order on screen.
    ''' </summary>
    Public WithEvents lblWarning0 As System.Windows.Forms.Label
    Public WithEvents lblWarning7 As System.Windows.Forms.Label
    Public WithEvents lblWarning6 As System.Windows.Forms.Label
    Public WithEvents lblWarning5 As System.Windows.Forms.Label
    Public WithEvents lblWarning4 As System.Windows.Forms.Label
    Public WithEvents lblWarning3 As System.Windows.Forms.Label
    Public WithEvents lblWarning1 As System.Windows.Forms.Label
    Public WithEvents lblWarning2 As System.Windows.Forms.Label
    Public WithEvents fraWarn As System.Windows.Forms.GroupBox

    Public WithEvents txtTray9 As System.Windows.Forms.TextBox
    Public WithEvents txtTray8 As System.Windows.Forms.TextBox
    Public WithEvents txtTray7 As System.Windows.Forms.TextBox
    Public WithEvents txtTray6 As System.Windows.Forms.TextBox
    Public WithEvents txtTray5 As System.Windows.Forms.TextBox
    Public WithEvents txtTray4 As System.Windows.Forms.TextBox
    Public WithEvents txtTray3 As System.Windows.Forms.TextBox
    Public WithEvents txtTray2 As System.Windows.Forms.TextBox
    Public WithEvents txtTray1 As System.Windows.Forms.TextBox
    Public WithEvents txtTray0 As System.Windows.Forms.TextBox
    Public WithEvents cboNetRise As System.Windows.Forms.ComboBox
    Public WithEvents cmdNetRise As System.Windows.Forms.Button
    Public WithEvents btnValveType4 As System.Windows.Forms.Button

    Public WithEvents btnValveType7 As System.Windows.Forms.Button

    Public WithEvents btnValveType5 As System.Windows.Forms.Button

    Public WithEvents btnValveType6 As System.Windows.Forms.Button

    Public WithEvents btnTrayType1 As System.Windows.Forms.Button

    Public WithEvents btnTrayType0 As System.Windows.Forms.Button

    Public WithEvents txtHeader0 As System.Windows.Forms.TextBox
  End Class
