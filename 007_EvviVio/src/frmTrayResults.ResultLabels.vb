' Declares the control fields for one partial piece of a results form: numbered sets of text
' boxes, a warning button, result labels and a panel, plus line-name labels, a further panel and
' two menu items. The file holds declarations only. Every field is Public WithEvents, so other
' code can read or replace any control. Handlers written with Handles clauses follow whichever
' instance a field currently holds. Option Strict Off allows late binding and implicit narrowing
' conversions throughout the file.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports KGTrayCalcDesign47

Partial Public Class frmTrayResults
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The set numbered 2 ends with the same five members as sets 3 and 4: DCM backup, DCM flood,
    ''' capacity, column ID and a load panel.
    ''' </summary>
    Public WithEvents lblDcmBackup2 As System.Windows.Forms.Label
    Public WithEvents lblDcmFlood2 As System.Windows.Forms.Label
    Public WithEvents lblCapacity2 As System.Windows.Forms.Label
    Public WithEvents lblColumnID2 As System.Windows.Forms.Label
    Public WithEvents pnlLoad2 As System.Windows.Forms.Panel
    ''' <summary>
    ''' Sets 3 and 4 declare the same 24 members in the same order and differ only in the trailing
    ''' digit, so a field added to one set has a counterpart to add in the other.
    ''' </summary>
    Public WithEvents txtTrayNumber3 As System.Windows.Forms.TextBox
    Public WithEvents txtDescription3 As System.Windows.Forms.TextBox
    Public WithEvents txtZoneName3 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Because this is a WithEvents Button, its Click can be handled through a Handles clause.
    ''' Assigning a new Button to the field detaches that handler from the old instance and attaches
    ''' it to the new one.
    ''' </summary>
    Public WithEvents btnWarning3 As System.Windows.Forms.Button
    Public WithEvents lblEq13Flood3 As System.Windows.Forms.Label
    Public WithEvents lblUnitReference3 As System.Windows.Forms.Label
    Public WithEvents lblTurndown3 As System.Windows.Forms.Label
    Public WithEvents lblSystemLimit3 As System.Windows.Forms.Label
    Public WithEvents lblBlowRating3 As System.Windows.Forms.Label
    Public WithEvents lblResidenceTime3 As System.Windows.Forms.Label
    Public WithEvents lblHeadLoss3 As System.Windows.Forms.Label
    Public WithEvents lblPctDcmBackup3 As System.Windows.Forms.Label
    Public WithEvents lblCrest3 As System.Windows.Forms.Label
    Public WithEvents lblWeirLoad3 As System.Windows.Forms.Label
    Public WithEvents lblCFactor3 As System.Windows.Forms.Label
    Public WithEvents lblPressureDropAbs3 As System.Windows.Forms.Label
    Public WithEvents lblPressureDrop3 As System.Windows.Forms.Label
    Public WithEvents lblDryDP3 As System.Windows.Forms.Label
    Public WithEvents lblDcmExitVelocity3 As System.Windows.Forms.Label
    Public WithEvents lblDcmBackup3 As System.Windows.Forms.Label
    Public WithEvents lblDcmFlood3 As System.Windows.Forms.Label
    Public WithEvents lblCapacity3 As System.Windows.Forms.Label
    Public WithEvents lblColumnID3 As System.Windows.Forms.Label
    ''' <summary>
    ''' pnlLoad3 closes set 3. As a Panel it hosts child controls rather than showing text itself.
    ''' </summary>
    Public WithEvents pnlLoad3 As System.Windows.Forms.Panel
    Public WithEvents txtTrayNumber4 As System.Windows.Forms.TextBox
    Public WithEvents txtDescription4 As System.Windows.Forms.TextBox
    Public WithEvents txtZoneName4 As System.Windows.Forms.TextBox
    Public WithEvents btnWarning4 As System.Windows.Forms.Button
    Public WithEvents lblEq13Flood4 As System.Windows.Forms.Label
    Public WithEvents lblUnitReference4 As System.Windows.Forms.Label
    Public WithEvents lblTurndown4 As System.Windows.Forms.Label
    Public WithEvents lblSystemLimit4 As System.Windows.Forms.Label
    Public WithEvents lblBlowRating4 As System.Windows.Forms.Label
    Public WithEvents lblResidenceTime4 As System.Windows.Forms.Label
    Public WithEvents lblHeadLoss4 As System.Windows.Forms.Label
    Public WithEvents lblPctDcmBackup4 As System.Windows.Forms.Label
    Public WithEvents lblCrest4 As System.Windows.Forms.Label
    Public WithEvents lblWeirLoad4 As System.Windows.Forms.Label
    Public WithEvents lblCFactor4 As System.Windows.Forms.Label
    Public WithEvents lblPressureDropAbs4 As System.Windows.Forms.Label
    Public WithEvents lblPressureDrop4 As System.Windows.Forms.Label
    Public WithEvents lblDryDP4 As System.Windows.Forms.Label
    Public WithEvents lblDcmExitVelocity4 As System.Windows.Forms.Label
    Public WithEvents lblDcmBackup4 As System.Windows.Forms.Label
    Public WithEvents lblDcmFlood4 As System.Windows.Forms.Label
    Public WithEvents lblCapacity4 As System.Windows.Forms.Label
    Public WithEvents lblColumnID4 As System.Windows.Forms.Label
    Public WithEvents pnlLoad4 As System.Windows.Forms.Panel
    ''' <summary>
    ''' lblLineName23 breaks the 0, 1, 2 numbering of the other line-name labels but is declared the
    ''' same way.
    ''' </summary>
    Public WithEvents lblLineName23 As System.Windows.Forms.Label
    ''' <summary>
    ''' fraMaxFrac is declared as a Panel rather than a GroupBox, so it shows no caption of its own.
    ''' </summary>
    Public WithEvents fraMaxFrac As System.Windows.Forms.Panel
    Public WithEvents lblLineName2 As System.Windows.Forms.Label
    Public WithEvents lblLineName1 As System.Windows.Forms.Label
    Public WithEvents lblLineName0 As System.Windows.Forms.Label
    ''' <summary>
    ''' Both menu fields use the older MenuItem type, which belongs in a MainMenu or ContextMenu
    ''' rather than a MenuStrip. Their indexes are 2 and 4, skipping 3.
    ''' </summary>
    Public WithEvents _mnuFile_2 As System.Windows.Forms.MenuItem
    Public WithEvents _mnuFile_4 As System.Windows.Forms.MenuItem
End Class
