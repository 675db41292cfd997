Option Strict Off
Option Explicit On
Imports System.Collections.Generic

Namespace QualaNex
''' <summary>
''' The efficiency module's graph window: curves of percent against drop diameter (micron) in a
''' plain frame, the case header above them. The x axis runs to dblMaxX (or the largest diameter
''' when 0) and the y axis from dblMinY to 100.
''' </summary>
Public Class frmEffGraph
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each entry pairs a legend name with its points in data units (diameter, percent). OnPaint
    ''' rescales them to the frame on every repaint.
    ''' </summary>
    Private ReadOnly mCurves As New List(Of KeyValuePair(Of String, PointF()))
    Private ReadOnly mHeader As String
    Private mMaxX As Double
    Private ReadOnly mMinY As Double
    ''' <summary>
    ''' Set once in the constructor. When dblMaxX is zero or less, AddCurve widens mMaxX to the
    ''' largest x it is given.
    ''' </summary>
    Private ReadOnly isAutoX As Boolean

    Public Sub New(ByVal strTitle As String, ByVal strHeader As String, ByVal dblMaxX As Double, ByVal dblMinY As Double)
        Text = strTitle
        mHeader = strHeader
        mMaxX = dblMaxX
        isAutoX = dblMaxX <= 0
        mMinY = dblMinY
        ClientSize = New Size(640, 440)
        BackColor = Color.White
        DoubleBuffered = True
        ResizeRedraw = True
    End Sub

    Public ReadOnly Property Curves() As List(Of KeyValuePair(Of String, PointF()))
        Get
            Return mCurves
        End Get
    End Property

    Public Sub AddCurve(ByVal strName As String, ByVal dblX() As Double, ByVal dblY() As Double)
        ' dblY must hold at least as many values as dblX. Only the first UBound(dblX)+1 of them
        ' are read.
        Dim pts(UBound(dblX)) As PointF
        For i As Integer = 0 To UBound(dblX)
            pts(i) = New PointF(CSng(dblX(i)), CSng(dblY(i)))
            ' For example, curves ending at 40 and 55 micron leave mMaxX at 55.
            If isAutoX Then mMaxX = Math.Max(mMaxX, dblX(i))
        Next i
        mCurves.Add(New KeyValuePair(Of String, PointF())(strName, pts))
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        ' Margins are 60 px left, 70 px top for the title and header, 120 px right for the legend
        ' and 40 px below for labels. The default size gives a 460 by 330 frame.
        Dim rc As New Rectangle(60, 70, ClientSize.Width - 180, ClientSize.Height - 110)
        Dim penCurves() As Pen = {Pens.Blue, Pens.Red, Pens.Green, Pens.Magenta, Pens.Orange, Pens.Teal}
        ' The floor of 1 keeps both divisors positive when dblMinY reaches 100 or when no x range
        ' is known.
        Dim dblSpanY As Double = Math.Max(100 - mMinY, 1)
        Dim dblSpanX As Double = Math.Max(mMaxX, 1)
        e.Graphics.DrawString(Text & vbCrLf & mHeader, Font, Brushes.Black, 8, 4)
        e.Graphics.DrawRectangle(Pens.Black, rc)
        e.Graphics.DrawString("0", Font, Brushes.Black, rc.Left, rc.Bottom + 2)
        e.Graphics.DrawString(Format(dblSpanX, "0.#") & " micron", Font, Brushes.Black, rc.Right - 40, rc.Bottom + 2)
        e.Graphics.DrawString("100 %", Font, Brushes.Black, 8, rc.Top)
        e.Graphics.DrawString(Format(mMinY, "0.#") & " %", Font, Brushes.Black, 8, rc.Bottom - 12)
        For k As Integer = 0 To mCurves.Count - 1
            ' Pens cycle, so the seventh curve is blue again.
            Dim pen As Pen = penCurves(k Mod penCurves.Length)
            Dim pts() As PointF = mCurves(k).Value
            Dim scr(UBound(pts)) As PointF
            For i As Integer = 0 To UBound(pts)
                ' For example, with mMaxX 50, mMinY 0 and the default frame, the point (25, 50)
                ' maps to x 60 + 230 = 290 and y 400 - 165 = 235.
                scr(i) = New PointF(CSng(rc.Left + rc.Width * pts(i).X / dblSpanX), CSng(rc.Bottom - rc.Height * (pts(i).Y - mMinY) / dblSpanY))
            Next i
            ' DrawLines needs two or more points, so a one-point curve shows only its legend
            ' entry.
            If scr.Length > 1 Then e.Graphics.DrawLines(pen, scr)
            ' Legend entries stack 16 px apart to the right of the frame.
            e.Graphics.DrawString(mCurves(k).Key, Font, New SolidBrush(pen.Color), rc.Right + 8, rc.Top + 16 * k)
        Next k
    End Sub
End Class
End Namespace
