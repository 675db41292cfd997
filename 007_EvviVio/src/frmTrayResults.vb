' Holds the designer-side part of a Windows Forms form: a constructor that builds the controls, a
' Dispose override that frees the components container, and public WithEvents fields that
' reference each label, text box, button and container. Other code reaches the controls through
' these fields once the constructor has run.
Option Explicit On
Partial Public Class frmTrayResults
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "

    Public Sub New()

        ' The base Form must be constructed before InitializeComponent adds controls to it.
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        ' Disposing is True for an explicit Dispose call and False from the finalizer, where other
        ' managed objects may already be finalized and must not be touched.
        If Disposing Then
            ' components stays Nothing when the form holds no component that uses the container,
            ' so the check avoids a null reference.
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        ' This runs in both cases so the base form still releases its window handle and child
        ' controls.
        MyBase.Dispose(Disposing)
    End Sub

    ''' <summary>
    ''' Each numbered control is its own field rather than an array element, so code addresses
    ''' lblWarning0 to lblWarning7 by name. WithEvents lets methods bind with a Handles clause, and
    ''' assigning a new control to the field moves those handlers to it.
    ''' </summary>
    Public WithEvents lblWarning7 As System.Windows.Forms.Label
    Public WithEvents lblWarning6 As System.Windows.Forms.Label
    Public WithEvents lblWarning5 As System.Windows.Forms.Label
    Public WithEvents lblWarning4 As System.Windows.Forms.Label
    Public WithEvents lblWarning3 As System.Windows.Forms.Label
    Public WithEvents lblWarning2 As System.Windows.Forms.Label
    Public WithEvents lblWarning1 As System.Windows.Forms.Label
    Public WithEvents lblWarning0 As System.Windows.Forms.Label
    Public WithEvents cmdWClose As System.Windows.Forms.Button
    Public WithEvents txtTitleBar As System.Windows.Forms.TextBox
    ''' <summary>
    ''' This group box and the panel below are containers; controls placed inside them move and hide
    ''' with them.
    ''' </summary>
    Public WithEvents fraWarn As System.Windows.Forms.GroupBox
    Public WithEvents lblLineName20 As System.Windows.Forms.Label
    Public WithEvents lblUnits19 As System.Windows.Forms.Label
    Public WithEvents lblUnits18 As System.Windows.Forms.Label
    Public WithEvents lblLineName22 As System.Windows.Forms.Label
    Public WithEvents lblLineName21 As System.Windows.Forms.Label
    Public WithEvents lblUnits11 As System.Windows.Forms.Label
    Public WithEvents lblLineName14 As System.Windows.Forms.Label
    Public WithEvents lblUnits2 As System.Windows.Forms.Label
    Public WithEvents lblLineName3 As System.Windows.Forms.Label
    Public WithEvents lblUnits0 As System.Windows.Forms.Label
    Public WithEvents lblLineName4 As System.Windows.Forms.Label
    Public WithEvents lblLineName6 As System.Windows.Forms.Label
    Public WithEvents lblLineName7 As System.Windows.Forms.Label
    Public WithEvents lblLineName8 As System.Windows.Forms.Label
    Public WithEvents lblLineName9 As System.Windows.Forms.Label
    Public WithEvents lblLineName10 As System.Windows.Forms.Label
    Public WithEvents lblLineName11 As System.Windows.Forms.Label
    Public WithEvents lblLineName12 As System.Windows.Forms.Label
    Public WithEvents lblLineName16 As System.Windows.Forms.Label
    Public WithEvents lblLineName13 As System.Windows.Forms.Label
    Public WithEvents lblLineName15 As System.Windows.Forms.Label
    Public WithEvents lblLineName17 As System.Windows.Forms.Label
    Public WithEvents lblLineName19 As System.Windows.Forms.Label
    Public WithEvents lblUnits1 As System.Windows.Forms.Label
    Public WithEvents lblUnits3 As System.Windows.Forms.Label
    Public WithEvents lblUnits13 As System.Windows.Forms.Label
    Public WithEvents lblUnits10 As System.Windows.Forms.Label
    Public WithEvents lblUnits12 As System.Windows.Forms.Label
    Public WithEvents lblUnits14 As System.Windows.Forms.Label
    Public WithEvents lblUnits16 As System.Windows.Forms.Label
    Public WithEvents lblUnits17 As System.Windows.Forms.Label
    Public WithEvents lblLineName5 As System.Windows.Forms.Label
    Public WithEvents lblUnits4 As System.Windows.Forms.Label
    Public WithEvents lblUnits5 As System.Windows.Forms.Label
    Public WithEvents lblUnits6 As System.Windows.Forms.Label
    Public WithEvents lblUnits7 As System.Windows.Forms.Label
    Public WithEvents lblUnits8 As System.Windows.Forms.Label
    Public WithEvents lblUnits9 As System.Windows.Forms.Label
    Public WithEvents fraLineNames As System.Windows.Forms.Panel
    Public WithEvents cmdRegimes As System.Windows.Forms.Button
    Public WithEvents cmdPrintRep As System.Windows.Forms.Button
    Public WithEvents cmdPrintRes As System.Windows.Forms.Button
    Public WithEvents cmdComment As System.Windows.Forms.Button
    ''' <summary>
    ''' Names ending in 0 are single fields here, with no 1 or higher counterparts declared
    ''' alongside them.
    ''' </summary>
    Public WithEvents txtTrayNumber0 As System.Windows.Forms.TextBox
    Public WithEvents txtDescription0 As System.Windows.Forms.TextBox
    Public WithEvents txtZoneName0 As System.Windows.Forms.TextBox
    Public WithEvents btnWarning0 As System.Windows.Forms.Button
    Public WithEvents lblEq13Flood0 As System.Windows.Forms.Label
    Public WithEvents lblUnitReference0 As System.Windows.Forms.Label
    Public WithEvents lblTurndown0 As System.Windows.Forms.Label
#End Region
End Class
