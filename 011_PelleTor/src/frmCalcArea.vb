' Forwards the user's actions to whatever code subscribes to this form's events, and calculates
' nothing itself. Leaving any of six text boxes raises AreaFieldAction. The five shape buttons are
' each wired together with a twin "W" button, and each pair raises ShapeChange with its own code.
' Closing the form by any route, including OK, raises AreaExit(False).
Imports KGDefinitions47
Imports KGUnitConversion47

Public Class frmCalcArea
#Region "Declarations"
    Private Shared m_vb6FormDefInstance As frmCalcArea
    Private Shared m_InitializingDefInstance As Boolean
#End Region
#Region "Events"
    Public Event AreaFieldAction(ByVal intActionCode As Short, ByVal intIndex As Short, ByVal KeyCode As Short)
    Public Event ShapeChange(ByVal intShapeType As Short)
    Public Event AreaExit(ByVal isClosed As Boolean)
#End Region
#Region "Form Code"
    ''' <summary>
    ''' Write-only: nothing in this class reads m_vb6FormDefInstance back.
    ''' </summary>
    Public Shared WriteOnly Property DefInstance() As frmCalcArea
        Set(ByVal Value As frmCalcArea)
            m_vb6FormDefInstance = Value
        End Set
    End Property
    ''' <summary>
    ''' Close fires FormClosing, so OK also reaches frmCalcArea_Closing and raises AreaExit.
    ''' </summary>
    Private Sub btnOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnOK.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' All six Leave handlers pass Global.a.ar.zl(5) first and Global.a.ar.zl(1) last. Only the
    ''' middle argument tells the boxes apart: index 2 here, 8 for txtSize1, 69 for txtSize2, 70 for
    ''' txtPadAngle, 7 for txtArea and 6 for txtElements. CShort throws OverflowException if a
    ''' looked-up value falls outside the Short range.
    ''' </summary>
    Private Sub RaiseAreaFieldAction1(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtDiameter.Leave
        RaiseEvent AreaFieldAction(CShort(Global.a.ar.zl(5)), _
           CShort(Global.a.ar.zl(2)), CShort(Global.a.ar.zl(1)))
    End Sub
    Private Sub RaiseAreaFieldAction2(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSize1.Leave
        RaiseEvent AreaFieldAction(CShort(Global.a.ar.zl(5)), _
           CShort(Global.a.ar.zl(8)), CShort(Global.a.ar.zl(1)))
    End Sub
    Private Sub RaiseAreaFieldAction3(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSize2.Leave
        RaiseEvent AreaFieldAction(CShort(Global.a.ar.zl(5)), _
           CShort(Global.a.ar.zl(69)), CShort(Global.a.ar.zl(1)))
    End Sub
    Private Sub RaiseAreaFieldAction4(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPadAngle.Leave
        RaiseEvent AreaFieldAction(CShort(Global.a.ar.zl(5)), _
           CShort(Global.a.ar.zl(70)), CShort(Global.a.ar.zl(1)))
    End Sub
    Private Sub RaiseAreaFieldAction5(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtArea.Leave
        RaiseEvent AreaFieldAction(CShort(Global.a.ar.zl(5)), _
           CShort(Global.a.ar.zl(7)), CShort(Global.a.ar.zl(1)))
    End Sub
    Private Sub RaiseAreaFieldAction6(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtElements.Leave
        RaiseEvent AreaFieldAction(CShort(Global.a.ar.zl(5)), _
           CShort(Global.a.ar.zl(6)), CShort(Global.a.ar.zl(1)))
    End Sub
    ''' <summary>
    ''' Cancel is never set, so the close always proceeds, and this handler always reports False.
    ''' </summary>
    Private Sub frmCalcArea_Closing(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles Me.FormClosing
        RaiseEvent AreaExit(False)
    End Sub
#End Region
#Region "Shape Change"
    ''' <summary>
    ''' Shape codes come from Global.a.ar.zl at indexes 0, 12, 13, 14 and 11, one per shape button
    ''' pair.
    ''' </summary>
    Private Sub btnCircle_Click_1(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnCircle.Click, btnCircleW.Click
        RaiseEvent ShapeChange(CShort(Global.a.ar.zl(0)))
    End Sub
    Private Sub btnRectangle_Click_1(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnRectangle.Click, btnRectangleW.Click
        RaiseEvent ShapeChange(CShort(Global.a.ar.zl(12)))
    End Sub
    Private Sub btnSlice_Click_1(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnSlice.Click, btnSliceW.Click
        RaiseEvent ShapeChange(CShort(Global.a.ar.zl(13)))
    End Sub
    Private Sub btnSector_Click_1(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnSector.Click, btnSectorW.Click
        RaiseEvent ShapeChange(CShort(Global.a.ar.zl(14)))
    End Sub
    Private Sub btnDonut_Click_1(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnDonut.Click, btnDonutW.Click
        RaiseEvent ShapeChange(CShort(Global.a.ar.zl(11)))
    End Sub
#End Region
End Class
