' Stand-in for Microsoft.Office.Interop.Excel. Excel is a host program that is not rebuilt here:
' these classes hold only the members the program calls, keep what is written to them in memory,
' and open no file. CreateObject("Excel.Application") and CreateObject("Excel.Sheet") find them
' through their ProgId attributes.
Imports System.Collections.Generic
Imports System.Runtime.InteropServices

Namespace Microsoft.Office.Interop.Excel

    Public Enum XlPaperSize
        xlPaperLetter = 1
        xlPaperA4 = 9
    End Enum

    <ProgId("Excel.Application")>
    Public Class Application
        Public ReadOnly Property Workbooks As New Workbooks(Me)
        Public Property Visible As Boolean
        Public Property Selection As Object
        Public Property ActiveSheet As Sheet
        Public ReadOnly Property ActiveChart As Chart
            Get
                Return If(ActiveSheet Is Nothing, Nothing, ActiveSheet.Chart)
            End Get
        End Property
        Public ReadOnly Property ActiveWorkbook As Workbook
            Get
                Return If(Workbooks.Count = 0, Nothing, Workbooks(Workbooks.Count))
            End Get
        End Property

        ''' <summary>The sheet of that name in the active workbook, made on first use.</summary>
        Public Function Sheets(ByVal name As Object) As Sheet
            ' This stub adds a workbook when none is open and makes a sheet of any unknown name,
            ' where Excel raises an error for a missing sheet.
            If ActiveWorkbook Is Nothing Then Workbooks.Add()
            Return ActiveWorkbook.Sheets(name)
        End Function

        Public Sub Quit()
            Workbooks.Clear()
        End Sub
    End Class

    ''' <summary>Reached as CreateObject("Excel.Sheet"): a new workbook whose Application is a new Excel.</summary>
    <ProgId("Excel.Sheet")>
    Public Class ExcelSheetObject
        Public ReadOnly Property Application As New Application()

        ''' <summary>Closes the sheet, and with it the Excel that was started for it.</summary>
        Public Sub Close()
            Application.Quit()
        End Sub
    End Class

    Public Class Workbooks
        Inherits List(Of Workbook)
        Private ReadOnly mApp As Application

        Public Sub New(ByVal app As Application)
            mApp = app
        End Sub

        Default Public Overloads ReadOnly Property Item(ByVal index As Integer) As Workbook
            Get
                Return MyBase.Item(index - 1)
            End Get
        End Property

        ''' <summary>
        ''' Opens no file: this stub adds an empty workbook named after the file, where Excel reads
        ''' the workbook from disk and fails on a missing file.
        ''' </summary>
        Public Function Open(ByVal fileName As String) As Workbook
            Dim wb As New Workbook(mApp, IO.Path.GetFileName(fileName))
            Add(wb)
            Return wb
        End Function

        Public Overloads Function Add() As Workbook
            Dim wb As New Workbook(mApp, "Book" & (Count + 1))
            MyBase.Add(wb)
            Return wb
        End Function
    End Class

    Public Class Workbook
        Private ReadOnly mSheets As New Dictionary(Of String, Sheet)
        Public ReadOnly Property Application As Application
        Public ReadOnly Property Name As String
        Public Event BeforeClose(ByRef Cancel As Boolean)

        Public Sub New(ByVal app As Application, ByVal strName As String)
            Application = app
            Name = strName
        End Sub

        Public Function Sheets(ByVal name As Object) As Sheet
            Dim key As String = CStr(name)
            If Not mSheets.ContainsKey(key) Then mSheets(key) = New Sheet(Application, key)
            Return mSheets(key)
        End Function

        ''' <summary>
        ''' SaveChanges is ignored and nothing is written, where Excel saves or discards the changes
        ''' as it asks.
        ''' </summary>
        Public Sub Close(Optional ByVal SaveChanges As Object = Nothing)
            Dim isCancel As Boolean
            RaiseEvent BeforeClose(isCancel)
            If Not isCancel Then Application.Workbooks.Remove(Me)
        End Sub
    End Class

    Public Class Sheet
        Private ReadOnly mApp As Application
        Public ReadOnly Property Name As String
        Public ReadOnly Property PageSetup As New PageSetup()
        Public ReadOnly Property Chart As Chart

        Public Sub New(ByVal app As Application, ByVal strName As String)
            mApp = app
            Name = strName
            Chart = New Chart(app)
        End Sub

        Public Sub [Select]()
            mApp.ActiveSheet = Me
            mApp.Selection = Me
        End Sub
    End Class

    Public Class PageSetup
        Public Property CenterHeader As String
        Public Property PaperSize As XlPaperSize
    End Class

    Public Class Chart
        Private ReadOnly mApp As Application
        Private ReadOnly mBoxes As New Dictionary(Of Integer, TextBox)
        Public ReadOnly Property ChartArea As ChartPart
        Public ReadOnly Property ChartTitle As ChartPart

        Public Sub New(ByVal app As Application)
            mApp = app
            ChartArea = New ChartPart(app)
            ChartTitle = New ChartPart(app)
        End Sub

        ''' <summary>The chart's text box of that index, made on first use.</summary>
        Public Function TextBoxes(ByVal index As Integer) As TextBox
            If Not mBoxes.ContainsKey(index) Then mBoxes(index) = New TextBox(mApp)
            Return mBoxes(index)
        End Function
    End Class

    Public Class ChartPart
        Private ReadOnly mApp As Application
        Public Property Text As String = ""

        Public Sub New(ByVal app As Application)
            mApp = app
        End Sub

        Public Sub [Select]()
            mApp.Selection = Me
        End Sub

        Public Sub Delete()
            Text = ""
        End Sub
    End Class

    Public Class TextBox
        Inherits ChartPart
        Public Property AutoSize As Boolean
        Public ReadOnly Property Font As New Font()

        Public Sub New(ByVal app As Application)
            MyBase.New(app)
        End Sub

        ''' <summary>
        ''' Start and Length are ignored and the whole text box comes back, where Excel returns only
        ''' that run of characters.
        ''' </summary>
        Public Function Characters(Optional ByVal Start As Integer = 1, Optional ByVal Length As Integer = 0) As TextBox
            Return Me
        End Function
    End Class

    Public Class Font
        Public Property FontStyle As String = ""
    End Class
End Namespace
