Partial Public Class SimImport
#Region "Constants"
    ''' <summary>
    ''' Room for the fields of one report line.
    ''' </summary>
    Private Const intMAX_FIELDS As Short = 300
    ''' <summary>
    ''' TextTable keys of the converged-case markers that start a block header, a tray profile,
    ''' the tray property tables, the feed and product lists and the stream table, which
    ''' Import_Ln_Next reports as statuses 1 to 5.
    ''' </summary>
    Private ReadOnly intarMarkerKeys() As Integer = {18870, 18872, 18874, 18876, 19119}
    ''' <summary>
    ''' Volumetric expansion of a hydrocarbon liquid per degree, used by CalcPumpInDens.
    ''' </summary>
    Private Const dblLIQ_EXPANSION As Double = 0.0005
#End Region

    Public Sub New()
        ReDim strariN(intMAX_FIELDS)
        ReDim strariS(intMAX_FIELDS)
        ReDim strariO(intMAX_FIELDS)
        ReDim intarii(intMAX_FIELDS)
        m_UnitConvert = New VelteRio.UConv
    End Sub

#Region "Line reading"
    ''' <summary>
    ''' Splits a line at blanks and tabs into strariN(1), strariN(2), ...; every later field is
    ''' left empty. On unit and value rows (isUnitRow) a unit written in brackets, such as (KG/HR),
    ''' loses its brackets.
    ''' </summary>
    Private Sub Import_Ln_Conv(ByVal strLineA As String, ByVal isUnitRow As Boolean)
        Dim strarFields() As String
        Dim intI As Short
        Array.Clear(strariN, 0, strariN.Length)
        strarFields = Split(Trim(Replace(strLineA & "", vbTab, " ")), " ")
        For Each strField As String In strarFields
            If Len(strField) > 0 And intI < intMAX_FIELDS Then
                If isUnitRow And Len(strField) > 2 And (Left(strField, 1) = "(" Or Left(strField, 1) = "[") Then
                    strField = Mid(strField, 2, Len(strField) - 2)
                End If
                intI = intI + 1
                strariN(intI) = strField
            End If
        Next
    End Sub

    ''' <summary>
    ''' Reads the next line of a converged-case report into strLineB. Returns -1 at the end of
    ''' the file, the status (1 to 5) of a line holding a section marker, and 0 for any other line.
    ''' </summary>
    Private Function Import_Ln_Next(ByVal numDoc As Short, ByRef strLineB As String) As Short
        Dim intStatus As Short
        If EOF(numDoc) Then Return -1
        strLineB = LineInput(numDoc)
        For intStatus = 1 To 5
            If InStr(1, strLineB, TextTable.Text(intarMarkerKeys(intStatus - 1)), CompareMethod.Binary) > 0 Then Return intStatus
        Next
        Return 0
    End Function

    ''' <summary>
    ''' The number a field or a column slice starts with; 0 for a blank.
    ''' </summary>
    Private Function GetNumber(ByVal strText As String) As Double
        Return Val(Trim(strText & ""))
    End Function

    ''' <summary>
    ''' Like GetNumber, but also reads an exponent written without the E, as in 1.2345+03.
    ''' </summary>
    Private Function ParseNumber(ByVal strText As String) As Double
        Dim intPos As Integer
        strText = Trim(strText & "")
        intPos = InStrRev(strText, "+")
        If intPos <= 1 Then intPos = InStrRev(strText, "-")
        If intPos > 1 And InStr(UCase(strText), "E") = 0 Then
            If IsNumeric(Left(strText, intPos - 1)) And IsNumeric(Mid(strText, intPos)) Then
                Return Val(Left(strText, intPos - 1)) * 10 ^ Val(Mid(strText, intPos))
            End If
        End If
        Return Val(strText)
    End Function

    ''' <summary>
    ''' Keeps or brings back a whole row for the unit search of the stream tables: code
    ''' StateCodes.Num(1) keeps the current row in strariS and StateCodes.Num(145) keeps it in
    ''' strariO; -1 brings back the row kept in strariS and StateCodes.Num(353) the row kept in
    ''' strariO, so its values are read after its unit.
    ''' </summary>
    Private Sub SearchWUnit(ByVal intRow As Short)
        If intRow = -1 Then
            strariN = CType(strariS.Clone(), String())
        ElseIf intRow = StateCodes.Num(1) Then
            strariS = CType(strariN.Clone(), String())
        ElseIf intRow = StateCodes.Num(145) Then
            strariO = CType(strariN.Clone(), String())
        ElseIf intRow = StateCodes.Num(353) Then
            strariN = CType(strariO.Clone(), String())
        End If
    End Sub

    ''' <summary>
    ''' The liquid tray tables (net, from-tray and to-tray) of a PRO/II report.
    ''' </summary>
    Private Function IsConvCase(ByVal intStatus As Short) As Boolean
        Return intStatus = StateCodes.Num(281) Or intStatus = StateCodes.Num(243) Or intStatus = StateCodes.Num(251)
    End Function

    ''' <summary>
    ''' Any liquid or vapour tray table of a PRO/II report.
    ''' </summary>
    Private Function IsTrayTableCode(ByVal intStatus As Short) As Boolean
        Return IsConvCase(intStatus) Or intStatus = StateCodes.Num(102) Or intStatus = StateCodes.Num(242) Or intStatus = StateCodes.Num(250)
    End Function
#End Region

#Region "Tray values"
    ''' <summary>
    ''' Adds trays to the tower up to tray intTrayNo, which becomes its number of trays.
    ''' </summary>
    Private Sub AddTraysUpTo(ByVal intTrayNo As Short, ByVal twr As MainTwr)
        Do While twr.intTrayNum < intTrayNo
            twr.SetNewTray()
        Loop
        twr.NumberOfTrays = intTrayNo
    End Sub

    ''' <summary>
    ''' A report temperature in the program's unit. The factor alone tells the scales apart: 1 is
    ''' the same scale, 1.8 is Celsius to Fahrenheit and 5/9 Fahrenheit to Celsius.
    ''' </summary>
    Private Function tempConv(ByVal dblFactor As Double, ByVal dblValue As Double) As Double
        If dblFactor > 1 Then
            Return dblValue * dblFactor + 32
        ElseIf dblFactor < 1 Then
            Return (dblValue - 32) * dblFactor
        End If
        Return dblValue
    End Function

    ''' <summary>
    ''' Stores one row of the transport-property table: tray, liquid and vapour thermal
    ''' conductivity, liquid and vapour viscosity and surface tension, in that order.
    ''' </summary>
    Private Sub conv_C(ByRef trayTemp As TrayPar)
        With trayTemp
            .LiqThCond = Val(strariN(2)) * sngThCondUnit
            .VapThCond = Val(strariN(3)) * sngThCondUnit
            .LiqVisc = Val(strariN(4)) * sngViscUnit
            .VapVisc = Val(strariN(5)) * sngViscUnit
            .SurfTen = Val(strariN(6)) * sngSTUnit
        End With
    End Sub

    ''' <summary>
    ''' Loads of a tray (trays numbered from the top): liquid coming down onto it and vapour
    ''' leaving its top, liquid leaving its bottom and vapour rising into it from below. An end
    ''' tray is passed as its own missing neighbour.
    ''' </summary>
    Private Sub CalcTrayLoads(ByVal intTray As Short, ByVal intNumTrays As Short, ByVal trayTemp As TrayPar, ByVal trayAbove As TrayPar, ByVal trayBelow As TrayPar)
        With trayTemp
            .TopLiqLoad = trayAbove.LiqNetRate
            .TopVapLoad = .VapNetRate
            .BtmLiqLoad = .LiqNetRate
            .BtmVapLoad = trayBelow.VapNetRate
        End With
    End Sub

    ''' <summary>
    ''' Liquid density of a pumparound return: the draw density carried from the draw
    ''' temperature to the return temperature by linear thermal expansion.
    ''' </summary>
    Private Function CalcPumpInDens(ByVal dblTempDraw As Double, ByVal dblDens As Double, ByVal dblTempReturn As Double) As Double
        Return dblDens / (1 + dblLIQ_EXPANSION * (dblTempReturn - dblTempDraw))
    End Function
#End Region
End Class
