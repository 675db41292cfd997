Option Strict Off
Option Explicit On
Imports System.Reflection

''' <summary>
''' Lays out the feed and efficiency screens, whose designer files declare their controls but
''' hold no layout: every declared control is made, named after its field and set out in a plain
''' grid of cells.
''' </summary>
Friend Module modLayout
    Private Const CELL_W As Integer = 100
    Private Const CELL_H As Integer = 22

    ''' <summary>
    ''' Makes each control the form declares WithEvents and puts it on the form; setting the field
    ''' joins the form's Handles clauses. A name ending in a number gets that number as its Tag
    ''' (the zone or row its handler sends), and a button is captioned with its name.
    ''' </summary>
    Friend Sub CreateControls(ByVal frm As Form)
        Dim ctl As Control
        Dim strSet As String
        For Each p As PropertyInfo In frm.GetType.GetProperties(BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.DeclaredOnly)
            If p.CanWrite AndAlso p.GetIndexParameters.Length = 0 AndAlso GetType(Control).IsAssignableFrom(p.PropertyType) Then
                ctl = CType(Activator.CreateInstance(p.PropertyType), Control)
                ctl.Name = p.Name
                strSet = p.Name.TrimEnd("0123456789".ToCharArray)
                If strSet.Length < p.Name.Length Then ctl.Tag = p.Name.Substring(strSet.Length)
                If TypeOf ctl Is ButtonBase Then ctl.Text = strSet.Substring(3)
                p.SetValue(frm, ctl, Nothing)
                frm.Controls.Add(ctl)
            End If
        Next
    End Sub

    Friend Function FindControl(ByVal frm As Form, ByVal strName As String) As Control
        Return frm.Controls.Find(strName, True)(0)
    End Function

    ''' <summary>
    ''' Moves the controls named in strNames (separated by spaces) into a frame or panel.
    ''' </summary>
    Friend Sub MoveInto(ByVal frm As Form, ByVal ctlParent As Control, ByVal strNames As String)
        For Each strName As String In strNames.Split(" "c)
            ctlParent.Controls.Add(FindControl(frm, strName))
        Next
    End Sub

    ''' <summary>
    ''' Sets a container's controls out in order, intCols to a line from (intLeft, intTop), with
    ''' its frames and panels stacked below them, each laid out the same way and sized to fit.
    ''' </summary>
    Friend Sub Grid(ByVal ctlParent As Control, ByVal intCols As Integer, ByVal intLeft As Integer, ByVal intTop As Integer)
        Dim k As Integer
        For Each ctl As Control In ctlParent.Controls
            If TypeOf ctl Is GroupBox Or TypeOf ctl Is Panel Then Continue For
            ctl.SetBounds(intLeft + (k Mod intCols) * CELL_W, intTop + (k \ intCols) * CELL_H, CELL_W - 4, CELL_H - 2)
            k += 1
        Next
        intTop += ((k + intCols - 1) \ intCols) * CELL_H + 4
        For Each ctl As Control In ctlParent.Controls
            If Not (TypeOf ctl Is GroupBox Or TypeOf ctl Is Panel) Then Continue For
            Grid(ctl, 4, 4, 16)
            ctl.Location = New Point(intLeft, intTop)
            intTop += ctl.Height + 4
        Next
        If Not TypeOf ctlParent Is Form Then ctlParent.Size = New Size(intCols * CELL_W + 8, intTop)
    End Sub

    ''' <summary>
    ''' Sets numbered sets out as a table: member i of set k in column i and line k (isRows), or in
    ''' column k and line i. Where strPanel names panels, member i (from 1) goes into panel i,
    ''' which then stands as column i, so that hiding the panel hides the column.
    ''' </summary>
    Friend Sub ArrangeSets(ByVal frm As Form, ByVal strSets As String, ByVal intLast As Integer, ByVal isRows As Boolean, ByVal intLeft As Integer, ByVal intTop As Integer, Optional ByVal strPanel As String = "")
        Dim strSet() As String = strSets.Split(" "c)
        Dim ctl, pnl As Control
        Dim x, y As Integer
        For i As Integer = 0 To intLast
            For k As Integer = 0 To UBound(strSet)
                ctl = FindControl(frm, strSet(k) & i)
                If isRows Then x = i * CELL_W : y = k * CELL_H Else x = k * CELL_W : y = i * CELL_H
                If strPanel <> "" And i > 0 Then
                    pnl = FindControl(frm, strPanel & i)
                    pnl.Controls.Add(ctl)
                    pnl.SetBounds(intLeft + x, intTop, CELL_W, (UBound(strSet) + 1) * CELL_H)
                    ctl.SetBounds(0, y, CELL_W - 4, CELL_H - 2)
                Else
                    ctl.SetBounds(intLeft + x, intTop + y, CELL_W - 4, CELL_H - 2)
                End If
            Next
        Next
    End Sub

End Module
