' Turns field events, button clicks and form closing on the feed form into a small set of custom
' events, so the form itself holds no calculation logic. Each handler reads the Tag of the sending
' TextBox, Label or Button, converts it with CShort and passes it on as a zone or index. This lets
' one handler serve the five numbered copies of a control. Field events all go to LoadFieldAction
' with a fixed action code and field code, while buttons raise zone-level or option events; only
' the vessel-design and warning panels are hidden directly here.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic

Partial Public Class frmFeed
	Inherits System.Windows.Forms.Form
	
    ''' <summary>
    ''' Shared slot for a single form instance; it can only be assigned through DefInstance, because
    ''' the property has no getter.
    ''' </summary>
    Private Shared m_DefInstance As frmFeed
    Public Shared WriteOnly Property DefInstance() As frmFeed
        Set(ByVal Value As frmFeed)
            m_DefInstance = Value
        End Set
    End Property
	
	
    ''' <summary>
    ''' Each Short parameter named intZone receives the Tag of the control that fired, so a button
    ''' whose Tag is "2" delivers 2.
    ''' </summary>
    Public Delegate Sub ActivateDPVDesignEventHandler(ByVal intZone As Short)
    Public Delegate Sub ActivateEvenflowEventHandler(ByVal intZone As Short)
    Public Delegate Sub DisplayGraphEventHandler(ByVal intZone As Short)
    Public Delegate Sub ExitFeedCalcEventHandler()
    Public Delegate Sub ExportKGDSEventHandler(ByVal intZone As Short)
    ''' <summary>
    ''' LoadFieldAction carries an action code, a field code, the control's Tag as index and a key
    ''' code; every call in this class passes 1 as KeyCode.
    ''' </summary>
    Public Delegate Sub LoadFieldActionEventHandler(ByVal intActionCode As Short, ByVal intLoadFieldCode As Short, ByVal intIndex As Short, ByVal KeyCode As Short)
    Public Delegate Sub OptChangeEventHandler(ByVal intCode As Short, ByVal intNewValue As Short)
    Public Delegate Sub PrintFeedReportEventHandler(ByVal isPreview As Boolean)
    Public Delegate Sub SetCursorEventHandler(ByVal intZone As Short)
	
    ''' <summary>
    ''' This has no Handles clause, so it runs only for controls attached to it at run time. CShort
    ''' throws an InvalidCastException if a Tag holds non-numeric text.
    ''' </summary>
    Private Sub BeforeKeyDown(ByVal sender As Object, ByVal e As System.EventArgs)
        RaiseEvent SetCursor(CShort(CType(sender, TextBox).Tag))
    End Sub
	
    ''' <summary>
    ''' Raises action 5 for field code 0; the sibling LoadField handlers below differ only in field
    ''' code (12, 2, 7, 123, 532, 85).
    ''' </summary>
    Private Sub LoadField(ByVal sender As Object, ByVal e As System.EventArgs)
        RaiseEvent LoadFieldAction(5, 0, CShort(CType(sender, TextBox).Tag), 1)
    End Sub

    ''' <summary>
    ''' Same body as BeforeKeyDown; the separate names let each be attached to a different event or
    ''' field while listeners still get the same SetCursor call.
    ''' </summary>
    Private Sub BeforeDouble(ByVal sender As Object, ByVal e As System.EventArgs)
        RaiseEvent SetCursor(CShort(CType(sender, TextBox).Tag))
    End Sub

    Private Sub TotalTonnesLoadField(ByVal sender As Object, ByVal e As System.EventArgs)
        RaiseEvent LoadFieldAction(5, 12, CShort(CType(sender, TextBox).Tag), 1)
    End Sub

    Private Sub BeforeKeyDownTT(ByVal sender As Object, ByVal e As System.EventArgs)
        RaiseEvent SetCursor(CShort(CType(sender, TextBox).Tag))
    End Sub

    Private Sub XF50LoadField(ByVal sender As Object, ByVal e As System.EventArgs)
        RaiseEvent LoadFieldAction(5, 2, CShort(CType(sender, TextBox).Tag), 1)
    End Sub

    Private Sub BeforeDoubleXF50(ByVal sender As Object, ByVal e As System.EventArgs)
        RaiseEvent SetCursor(CShort(CType(sender, TextBox).Tag))
    End Sub

    Private Sub VSLTPALoadField(ByVal sender As Object, ByVal e As System.EventArgs)
        RaiseEvent LoadFieldAction(5, 7, CShort(CType(sender, TextBox).Tag), 1)
    End Sub

    Private Sub BeforeDoubleVSLTPA(ByVal sender As Object, ByVal e As System.EventArgs)
        RaiseEvent SetCursor(CShort(CType(sender, TextBox).Tag))
    End Sub

    Private Sub VSLTPHLoadField(ByVal sender As Object, ByVal e As System.EventArgs)
        RaiseEvent LoadFieldAction(5, 123, CShort(CType(sender, TextBox).Tag), 1)
    End Sub

    Private Sub BeforeDoubleVSLTPH(ByVal sender As Object, ByVal e As System.EventArgs)
        RaiseEvent SetCursor(CShort(CType(sender, TextBox).Tag))
    End Sub

    Private Sub NozzleStyleLoadField(ByVal sender As Object, ByVal e As System.EventArgs)
        RaiseEvent LoadFieldAction(5, 532, CShort(CType(sender, TextBox).Tag), 1)
    End Sub

    ''' <summary>
    ''' A nozzle-style label click uses action 107 instead of 5, with the same field code 532 as
    ''' NozzleStyleLoadField, so listeners can tell a label click from a text-box event on that
    ''' field.
    ''' </summary>
    Private Sub NozzleStyleLabel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblNozzleStyle3.Click, lblNozzleStyle2.Click, lblNozzleStyle1.Click, lblNozzleStyle0.Click, lblNozzleStyle4.Click
        RaiseEvent LoadFieldAction(107, 532, CShort(CType(sender, Label).Tag), 1)
    End Sub

    Private Sub cmdExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        RaiseEvent ExitFeedCalc()
    End Sub

    ''' <summary>
    ''' One handler covers buttons 0 to 4. The zone comes from each button's Tag rather than its
    ''' name, so a Tag must match the intended zone.
    ''' </summary>
    Private Sub btnGraph_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnGraph3.Click, btnGraph2.Click, btnGraph1.Click, btnGraph0.Click, btnGraph4.Click
        RaiseEvent DisplayGraph(CShort(CType(sender, Button).Tag))
    End Sub

    Private Sub btnYEV_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnYEV3.Click, btnYEV2.Click, btnYEV1.Click, btnYEV4.Click, btnYEV0.Click
        RaiseEvent ActivateEvenflow(CShort(CType(sender, Button).Tag))
    End Sub

    Private Sub btnVSL_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnVSL3.Click, btnVSL2.Click, btnVSL1.Click, btnVSL4.Click, btnVSL0.Click
        RaiseEvent ActivateDPVDesign(CShort(CType(sender, Button).Tag))
    End Sub

    Private Sub cmdPreview_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPreview.Click
        RaiseEvent PrintFeedReport(True)
    End Sub

    Private Sub cmdPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPrint.Click
        RaiseEvent PrintFeedReport(False)
    End Sub

    ''' <summary>
    ''' btnDes, btnMin and btnMax share OptChange with codes 123, 122 and 121 and the same new value
    ''' -1; for example btnMax raises OptChange(121, -1).
    ''' </summary>
    Private Sub btnDes_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDes.Click
        RaiseEvent OptChange(123, -1)
    End Sub

    Private Sub btnMin_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnMin.Click
        RaiseEvent OptChange(122, -1)
    End Sub

    Private Sub btnMax_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnMax.Click
        RaiseEvent OptChange(121, -1)
    End Sub

    ''' <summary>
    ''' Raises the same event as cmdExit. eventArgs.Cancel is left untouched, so the close goes
    ''' ahead after listeners return.
    ''' </summary>
    Private Sub frmFeed_Closing(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles Me.FormClosing
        RaiseEvent ExitFeedCalc()
    End Sub

    ''' <summary>
    ''' Hides the vessel-design panel that a zone's VSL button opens.
    ''' </summary>
    Private Sub btnVesselDesignClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnVesselDesignClose.Click
        fraVesselDesign.Visible = False
    End Sub

    ''' <summary>
    ''' Dismisses the feed warning.
    ''' </summary>
    Private Sub cmdWarningOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdWarningOK.Click
        fraFeedWarning.Visible = False
    End Sub

    ''' <summary>
    ''' Same pattern as the other LoadField handlers, with field code 85.
    ''' </summary>
    Private Sub VSLSpeedLoadField(ByVal sender As Object, ByVal e As System.EventArgs)
        RaiseEvent LoadFieldAction(5, 85, CShort(CType(sender, TextBox).Tag), 1)
    End Sub
	
    ''' <summary>
    ''' Passes the clicked button's Tag as the zone, as btnGraph_Click and btnYEV_Click do.
    ''' </summary>
    Private Sub btnKGDS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnKGDS3.Click, btnKGDS2.Click, btnKGDS1.Click, btnKGDS0.Click, btnKGDS4.Click
        RaiseEvent ExportKGDS(CShort(CType(sender, Button).Tag))
    End Sub
End Class
