' Part of the results form: declares public control fields in numbered sets, where the suffixes 0,
' 1 and 2 repeat one layout of text boxes, a warning button, result labels and a panel. Nothing
' here creates, places or fills these controls, so each field stays Nothing until other code of
' the form assigns it. WithEvents lets methods bind to a control's events with Handles clauses,
' and reassigning a field moves those bindings to the new control.
Imports KGTrayCalcDesign47


Imports System.Runtime.InteropServices          'Allows references to DLL's


Partial Public Class frmTrayResultsXL
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Being Public, these fields can be read or replaced by any code that holds the form, not only
    ''' by the form itself.
    ''' </summary>
    Public WithEvents lblSystemLimit0 As Label
    Public WithEvents lblBlowRating0 As Label
    Public WithEvents lblResidenceTime0 As Label
    Public WithEvents lblHeadLoss0 As Label
    Public WithEvents lblPctDcmBackup0 As Label
    Public WithEvents lblCrest0 As Label
    Public WithEvents lblWeirLoad0 As Label
    Public WithEvents lblCFactor0 As Label
    Public WithEvents lblPressureDropAbs0 As Label
    Public WithEvents lblPressureDrop0 As Label
    Public WithEvents lblDryDP0 As Label
    Public WithEvents lblDcmExitVelocity0 As Label
    Public WithEvents lblDcmBackup0 As Label
    Public WithEvents lblDcmFlood0 As Label
    Public WithEvents lblCapacity0 As Label
    Public WithEvents lblColumnID0 As Label
    ''' <summary>
    ''' The panel closes the suffix-0 set; each set ends with its pnlLoad field.
    ''' </summary>
    Public WithEvents pnlLoad0 As Panel
    ''' <summary>
    ''' The suffix-1 set runs from here to pnlLoad1 in a fixed order: three text boxes, a warning
    ''' button, then labels.
    ''' </summary>
    Public WithEvents txtTrayNumber1 As TextBox
    Public WithEvents txtDescription1 As TextBox
    Public WithEvents txtZoneName1 As TextBox
    ''' <summary>
    ''' Because the field is WithEvents, a method can handle this button's Click with a Handles
    ''' btnWarning1.Click clause.
    ''' </summary>
    Public WithEvents btnWarning1 As Button
    Public WithEvents lblEq13Flood1 As Label
    Public WithEvents lblUnitReference1 As Label
    Public WithEvents lblTurndown1 As Label
    Public WithEvents lblSystemLimit1 As Label
    Public WithEvents lblBlowRating1 As Label
    Public WithEvents lblResidenceTime1 As Label
    Public WithEvents lblHeadLoss1 As Label
    Public WithEvents lblPctDcmBackup1 As Label
    Public WithEvents lblCrest1 As Label
    Public WithEvents lblWeirLoad1 As Label
    Public WithEvents lblCFactor1 As Label
    Public WithEvents lblPressureDropAbs1 As Label
    Public WithEvents lblPressureDrop1 As Label
    Public WithEvents lblDryDP1 As Label
    Public WithEvents lblDcmExitVelocity1 As Label
    Public WithEvents lblDcmBackup1 As Label
    Public WithEvents lblDcmFlood1 As Label
    Public WithEvents lblCapacity1 As Label
    Public WithEvents lblColumnID1 As Label
    Public WithEvents pnlLoad1 As Panel
    ''' <summary>
    ''' The suffix-2 set follows the same order as the suffix-1 set.
    ''' </summary>
    Public WithEvents txtTrayNumber2 As TextBox
    Public WithEvents txtDescription2 As TextBox
    Public WithEvents txtZoneName2 As TextBox
    Public WithEvents btnWarning2 As Button
    Public WithEvents lblEq13Flood2 As Label
    Public WithEvents lblUnitReference2 As Label
    Public WithEvents lblTurndown2 As Label
    Public WithEvents lblSystemLimit2 As Label
    Public WithEvents lblBlowRating2 As Label
    Public WithEvents lblResidenceTime2 As Label
    Public WithEvents lblHeadLoss2 As Label
    Public WithEvents lblPctDcmBackup2 As Label
    Public WithEvents lblCrest2 As Label
    Public WithEvents lblWeirLoad2 As Label
    Public WithEvents lblCFactor2 As Label
    Public WithEvents lblPressureDropAbs2 As Label
    Public WithEvents lblPressureDrop2 As Label
    Public WithEvents lblDryDP2 As Label
    Public WithEvents lblDcmExitVelocity2 As Label
End Class
