' Reads a text report produced by a process simulator into a SimCase, then derives tower sections,
' tray loads and peak-load trays from what it read. ImportSimFile clears the cached unit labels
' and factors, opens the file and passes it to ProcessCurrentCase or ProcessConvergedCase
' according to isProIIFile. Both readers loop on status codes from a line reader, split lines into
' the shared strariN array with Import_Ln_Conv, and write towers, strippers, trays and streams.
' ImportSimFile then fills tray rates from the streams, links main-tower trays with strippers,
' builds sections with SolidGasName, calls CalcTrayLoads and records each section's highest-load
' trays.
Option Strict Off
Option Explicit On

Imports App
Imports VelteRio

Partial Public Class SimImport
#Region "Variables Declarations"
    ''' <summary>
    ''' strariN holds the fields of the line most recently split by Import_Ln_Conv, and every parser
    ''' here reads it right after that call. strariS keeps names copied out of strariN (property
    ''' names, stream names, candidate unit labels) so that a later split does not lose them.
    ''' strariO holds a second candidate unit label in the current-case rate blocks.
    ''' </summary>
    Private strariN(), strariS(), strariO() As String
    ''' <summary>
    ''' intarii maps each value column of a stream table to the stream index returned by
    ''' intFindStream. Columns are numbered from the first stream name to the counted number of
    ''' streams, and an index of zero or less makes the current-case reader skip that column.
    ''' </summary>
    Private intarii() As Short
    ''' <summary>
    ''' strLine is the current report line shared by the parsers. The line readers overwrite it
    ''' through their ByRef argument, so after any read it holds the line that produced the returned
    ''' status.
    ''' </summary>
    Private strLine As String
    ''' <summary>
    ''' Each str/sng pair below caches a unit label and the factor GetConversionConstant gave for
    ''' it, so a new factor is fetched only when a table shows a different label. ImportSimFile
    ''' clears every pair before parsing so that labels cached by an earlier import are not reused.
    ''' Temperatures go through tempConv with sngTempUnit instead of a plain multiplication.
    ''' </summary>
    Private sngTempUnit As Double
    Private strTempUnit As String
    ''' <summary>
    ''' Mass-rate label and factor; besides tray mass rates they scale stream total, vapour and
    ''' liquid rates and pumparound mass rates.
    ''' </summary>
    Private sngMaSR As Double
    Private strMaSR As String
    ''' <summary>
    ''' Density label and factor, used for tray and stream densities; the readers also copy the
    ''' matching unit code into the case's intDensUnitID.
    ''' </summary>
    Private sngDens As Double
    Private strDens As String
    Private sngViscUnit As Double
    Private strViscUnit As String
    Private sngPresUnit As Double
    Private strPresUnit As String
    Private sngThCondUnit As Double
    Private strThCondUnit As String
    Private sngVCUnit As Double
    Private strVCUnit As String
    Private sngSTUnit As Double
    Private strSTUnit As String
    ''' <summary>
    ''' Heat-rate label and factor, applied to the heat duty read from the right end of tray
    ''' temperature rows.
    ''' </summary>
    Private sngHRate As Double
    Private strHRate As String
    ''' <summary>
    ''' Factor for the STD rate unit: tray feed and product rates in converged cases and pumparound
    ''' mol rates in current cases.
    ''' </summary>
    Private sngSTD As Double
    Private strSTD As String
    ''' <summary>
    ''' Label and factor for the enthalpy columns of stream tables. In the current-case reader a
    ''' factor of zero or less means the label was not accepted. These two are declared with Dim,
    ''' which at class level is private like the fields above.
    ''' </summary>
    Dim msngMolWtVap As Double
    Dim mstrMolWtVap As String
    ''' <summary>
    ''' Set by Import_Ln_GetPro when a line holds either of two report markers; ProcessCurrentCase
    ''' clears it at its start and shows one message box at its end when it was set.
    ''' </summary>
    Private msgNoStripProd As Boolean
    ''' <summary>
    ''' Set while stripper headings arrive in the liquid-cuts form (status StateCodes.Num(276)).
    ''' While it is set, a new tray table keeps counting strippers from intFlowStripNum instead of
    ''' restarting at the main tower. Import_Ln_GetPro clears it on two table markers.
    ''' </summary>
    Private msgLiqCuts As Boolean
    ''' <summary>
    ''' Unit converter. After each GetConversionConstant call the readers store the variable passed
    ''' as its second argument as the case's unit ID, and they treat a returned factor of zero or
    ''' less as a label that was not accepted.
    ''' </summary>
    Private m_UnitConvert As UConv
#End Region

    ''' <summary>
    ''' Parses a converged-case report. A status loop dispatches on the code from the line reader:
    ''' -1 ends the loop, 1 starts or renames a tower, 2 reads the tray temperature and pressure
    ''' table followed by the feed and product rate table, 3 reads per-tray property tables, 4 reads
    ''' tray feed and product names, and 5 reads stream tables. intTwrNum and intTot1 carry the
    ''' current tower and its highest created tray across passes, so tray data lands on the most
    ''' recent tower. A non-zero status left by an inner loop is dispatched on the next pass without
    ''' another search.
    ''' </summary>
    Private Sub ProcessConvergedCase(ByVal numDoc As Short, ByVal sc As SimCase)
        'Imports a Converged Case
        Dim IntUnitCode, intTot1, intTwrNum As Short
        ' CaseStatus is the dispatch code; zero means the next pass must search for a new section
        ' with Import_Ln_Get.
        Dim intLoop, CaseStatus, intCnt, i, jj, intTrayNum, intLast, j As Short
        Dim strVarLine As String
        Dim sngRate, sngRate2 As Double
        Dim intTemp, intSel As Short
        ' strNewCapTwr is compared with the name field of each tower header to decide whether the
        ' header opens a new tower, renames the current one, or changes nothing.
        Dim strNewCapTwr As String
        ' The two lines read before a property table's data rows. Case 3 keeps them because the
        ' table's property names and unit labels sit on those lines and are known to be there only
        ' once the row marker appears.
        Dim strPrevLine As String = ""
        Dim strPrevLine2 As String = ""

        ' intTemp counts the duplicate tower names met in this import and supplies the number in
        ' each added suffix.
        intTemp = StateCodes.Num(0)
        CaseStatus = StateCodes.Num(0)
        strNewCapTwr = TextTable.Text(18881)
        Dim msglFBPUnits As Boolean
        ' msgConvSect is set once a data section (case 2 or 3) has been read for the current
        ' tower. A tower header seen while it is set adds a new tower; otherwise the header only
        ' renames the current tower.
        Dim msgConvSect As Boolean = StateCodes.Num(0) <> 0

        ' The pass count is bounded by StateCodes.Num(352), so a report that never yields the end
        ' status still stops.
        For intLoop = StateCodes.Num(1) To StateCodes.Num(352)

            ' Only a zero status starts a fresh search; a status left by an inner loop is
            ' dispatched unchanged.
            If CaseStatus = StateCodes.Num(0) Then CaseStatus = Import_Ln_Get(numDoc, strLine)

            Select Case CaseStatus
                ' -1 from the line reader ends the import loop; the tower clean-up after the loop
                ' still runs.
                Case -1
                    Exit For
                Case 1
                    ' Splits the header line; the tower name is taken from the field at
                    ' StateCodes.Num(145).
                    Import_Ln_Conv(strLine, StateCodes.Num(1) <> 0)

                    intTwrNum = sc.intNumberOfTowers

                    ' And binds tighter than Or, so this reads: no tower yet, or (a data section
                    ' has been read and the header names a different tower than strNewCapTwr).
                    ' Either case appends a new tower.
                    If intTwrNum = StateCodes.Num(0) Or msgConvSect And strNewCapTwr <> strariN(StateCodes.Num(145)) Then

                        strNewCapTwr = strariN(StateCodes.Num(145))

                        ' A name that already exists gets a numbered suffix built from two fixed
                        ' texts around intTemp, so the second duplicate in the import gets the
                        ' number 2. Only the first matching tower is checked, so the suffixed name
                        ' is not compared again.
                        If sc.intNumberOfTowers > StateCodes.Num(0) Then
                            For i = StateCodes.Num(1) To sc.intNumberOfTowers
                                If sc(i).TwrName = strNewCapTwr Then
                                    intTemp = intTemp + StateCodes.Num(1)
                                    strVarLine = intTemp
                                    strNewCapTwr = strNewCapTwr & TextTable.Text(18887) & Trim(strVarLine) & TextTable.Text(18885)
                                    Exit For
                                End If
                            Next
                        End If

                        ' The new tower becomes current. strNewCapTwr is set back to the raw
                        ' header name so that later headers are compared with the unsuffixed name.
                        ' intTot1 restarts at zero so AddTraysUpTo builds this tower's trays from
                        ' the first.
                        sc.SetNewTower()
                        intTwrNum = sc.intNumberOfTowers
                        sc(intTwrNum).TwrName = strNewCapTwr
                        strNewCapTwr = strariN(StateCodes.Num(145))
                        intTot1 = StateCodes.Num(0)

                    End If

                    ' After the block above, strNewCapTwr equals the header name, so this branch
                    ' runs only when no tower was added and the name changed. The header is then
                    ' taken as a rename of the current tower: its stripper and tray counters and
                    ' reflux flag are reset and its type is set to TextTable.Text(18891).
                    If strNewCapTwr <> strariN(StateCodes.Num(145)) Then
                        With sc(intTwrNum)
                            .intStripperNum = StateCodes.Num(0)
                            .intTrayNum = StateCodes.Num(0)
                            .isReflux = StateCodes.Num(0) <> 0

                            .TwrName = strNewCapTwr
                            .TwrType = TextTable.Text(18891)
                        End With

                        ' Clearing msgConvSect means that another header before the next data
                        ' section again renames instead of adding a tower.
                        msgConvSect = StateCodes.Num(0) <> 0
                        strNewCapTwr = strariN(StateCodes.Num(145))
                    End If

                    ' Resetting the status sends the next pass back to Import_Ln_Get to look for
                    ' the next section.
                    CaseStatus = StateCodes.Num(0)
                Case 2
                    ' Marks that data for the current tower has been read, so the next tower
                    ' header with another name adds a tower.
                    msgConvSect = StateCodes.Num(1) <> 0

                    ' The line after the section marker is the units row and is read directly. Its
                    ' fields give the temperature, pressure and heat-rate unit labels.
                    strLine = LineInput(numDoc)
                    Import_Ln_Conv(strLine, StateCodes.Num(1) <> 0)

                    ' Each unit is looked up only when its label differs from the cached one. For
                    ' temperature and pressure, the unit code from the lookup also becomes the
                    ' case's unit ID.
                    If strTempUnit <> strariN(StateCodes.Num(1)) Then
                        sngTempUnit = m_UnitConvert.GetConversionConstant(TextTable.Text(18893), IntUnitCode, strariN(StateCodes.Num(1)), StateCodes.Num(1) <> 0)
                        sc.intTempUnitID = IntUnitCode
                        strTempUnit = strariN(StateCodes.Num(1))
                    End If

                    If strPresUnit <> strariN(StateCodes.Num(145)) Then
                        sngPresUnit = m_UnitConvert.GetConversionConstant(TextTable.Text(18998), IntUnitCode, strariN(StateCodes.Num(145)), StateCodes.Num(1) <> 0)
                        sc.intPresUnitID = IntUnitCode
                        strPresUnit = strariN(StateCodes.Num(145))
                    End If

                    If strHRate <> strariN(StateCodes.Num(117)) Then
                        sngHRate = m_UnitConvert.GetConversionConstant(TextTable.Text(19003), IntUnitCode, strariN(StateCodes.Num(117)), StateCodes.Num(1) <> 0)
                        strHRate = strariN(StateCodes.Num(117))
                    End If

                    ' Skips one more header line before the tray rows begin.
                    strLine = LineInput(numDoc)

                    With sc(intTwrNum)
                        ' At most StateCodes.Num(348) rows are read. Any non-zero status from
                        ' Import_Ln_Next means a new section began; the status is kept and
                        ' dispatched on the next pass.
                        For j = StateCodes.Num(1) To StateCodes.Num(348)

                            CaseStatus = Import_Ln_Next(numDoc, strLine)
                            If CaseStatus <> StateCodes.Num(0) Then Exit For

                            'Skips sections that are beyond the tower table
                            If InStr(StateCodes.Num(1), strLine, TextTable.Text(19004), StateCodes.Num(0)) > StateCodes.Num(0) _
                                Or InStr(StateCodes.Num(1), strLine, TextTable.Text(18981), StateCodes.Num(0)) > StateCodes.Num(0) _
                                Or InStr(StateCodes.Num(1), strLine, TextTable.Text(18962), StateCodes.Num(0)) > StateCodes.Num(0) Then
                            Else
                                ' Rows containing any of the three markers tested above are passed
                                ' over unparsed; every other row is split and treated as a tray
                                ' row unless it is the stop row tested next.
                                Import_Ln_Conv(strLine, StateCodes.Num(1) <> 0)

                                'Not a tray
                                If strariN(StateCodes.Num(1)) = TextTable.Text(18965) And strariN(StateCodes.Num(145)) = TextTable.Text(18975) Then Exit For

                                ' GetNumber on the first field gives the tray number. A number of
                                ' zero or less still runs the AddTraysUpTo guard but stores
                                ' nothing, because the writes below require intTrayNum > 0.
                                intTrayNum = CShort(GetNumber(strariN(StateCodes.Num(1))))

                                ' AddTraysUpTo is called every time a tray number above intTot1
                                ' appears, before TrayD of that number is touched. Every table
                                ' below repeats this guard, so it must stay ahead of any TrayD
                                ' access.
                                If intTrayNum > intTot1 Then
                                    intTot1 = intTrayNum
                                    AddTraysUpTo(intTrayNum, sc(intTwrNum))
                                End If

                                If intTrayNum > StateCodes.Num(0) Then
                                    ' Temperature comes from field StateCodes.Num(145) through
                                    ' tempConv, and pressure from field StateCodes.Num(2) scaled
                                    ' by the cached factor; for example, a pressure field of 2.5
                                    ' with sngPresUnit 100 stores 250.
                                    .TrayD(intTrayNum).Temperature = tempConv(sngTempUnit, GetNumber(strariN(StateCodes.Num(145))))
                                    .TrayD(intTrayNum).Pressure = GetNumber(strariN(StateCodes.Num(2))) * sngPresUnit
                                    sngRate = StateCodes.Real(0)
                                    ' The heat duty sits at the right end of the line, so it is
                                    ' read only from lines longer than StateCodes.Num(261)
                                    ' characters, taking the last StateCodes.Num(347) characters.
                                    ' A zero or missing duty leaves HeatRate as it was.
                                    If Len(strLine) > StateCodes.Num(261) Then sngRate = GetNumber(Right(strLine, StateCodes.Num(347)))
                                    If sngRate <> StateCodes.Real(0) Then .TrayD(intTrayNum).HeatRate = sngRate * sngHRate
                                End If
                            End If

                        Next

                        ' The feed and product rate table is read only when the temperature table
                        ' ended on its stop row or its row limit rather than on a new section.
                        If CaseStatus = StateCodes.Num(0) Then

                            With sc(intTwrNum)
                                ' intLast tracks the highest tray number seen in the rate table,
                                ' so that the numbering starting over can be detected.
                                intLast = StateCodes.Num(0)

                                For j = StateCodes.Num(1) To StateCodes.Num(348)

                                    CaseStatus = Import_Ln_Next(numDoc, strLine)
                                    If CaseStatus <> StateCodes.Num(0) Then Exit For

                                    ' A line holding TextTable.Text(18944) within its first
                                    ' StateCodes.Num(103) characters ends the rate table, with
                                    ' CaseStatus still zero.
                                    If InStr(StateCodes.Num(1), Left(strLine, StateCodes.Num(103)), TextTable.Text(18944), StateCodes.Num(0)) > StateCodes.Num(0) Then Exit For

                                    Import_Ln_Conv(strLine, StateCodes.Num(1) <> 0)

                                    ' The first row read is the units row; its first field gives
                                    ' the STD rate unit that scales every rate column below.
                                    If j = StateCodes.Num(1) Then
                                        If strSTD <> strariN(StateCodes.Num(1)) Then
                                            sngSTD = m_UnitConvert.GetConversionConstant(TextTable.Text(18955), IntUnitCode, strariN(StateCodes.Num(1)), StateCodes.Num(1) <> 0)
                                            strSTD = strariN(StateCodes.Num(1))
                                        End If

                                    Else
                                        ' A row containing TextTable.Text(18965) is a header.
                                        ' Three more lines are read and the last of them is parsed
                                        ' as the row; a new section met on the way ends the table
                                        ' and keeps its status.
                                        If InStr(StateCodes.Num(1), strLine, TextTable.Text(18965), StateCodes.Num(0)) > StateCodes.Num(0) Then

                                            CaseStatus = Import_Ln_Next(numDoc, strLine)
                                            If CaseStatus <> StateCodes.Num(0) Then Exit For
                                            CaseStatus = Import_Ln_Next(numDoc, strLine)
                                            If CaseStatus <> StateCodes.Num(0) Then Exit For
                                            CaseStatus = Import_Ln_Next(numDoc, strLine)
                                            If CaseStatus <> StateCodes.Num(0) Then Exit For
                                        End If

                                        Import_Ln_Conv(strLine, StateCodes.Num(1) <> 0)
                                        ' A row whose first field begins with
                                        ' TextTable.Text(18956), compared over StateCodes.Num(107)
                                        ' characters, ends the table.
                                        If Left(strariN(StateCodes.Num(1)), StateCodes.Num(107)) = TextTable.Text(18956) Then Exit For

                                        intTrayNum = CShort(GetNumber(strariN(StateCodes.Num(1))))

                                        If intTrayNum > intTot1 Then
                                            intTot1 = intTrayNum
                                            AddTraysUpTo(intTrayNum, sc(intTwrNum))
                                        End If

                                        If intTrayNum > StateCodes.Num(0) Then
                                            ' Tray numbers normally rise. When a number does not
                                            ' exceed intLast and equals StateCodes.Num(1), the
                                            ' numbering has started over and the loop stops, so a
                                            ' repeated block cannot overwrite rates already
                                            ' stored. A non-rising number other than that is still
                                            ' processed.
                                            If intTrayNum > intLast Then
                                                intLast = intTrayNum
                                            Else
                                                If intTrayNum = StateCodes.Num(1) Then Exit For
                                            End If

                                            ' Each rate is cut from a fixed column: Right(strLine,
                                            ' Len - k) drops the first k characters and Left(...,
                                            ' w) keeps w of the rest. For a 100-character line and
                                            ' k = 30, Right keeps characters 31 to 100 and Left
                                            ' then keeps the first w of them. Zero values are not
                                            ' written, so a blank column leaves the stored rate
                                            ' unchanged.
                                            sngRate = GetNumber(Left(Right(strLine, Len(strLine) - StateCodes.Num(133)), StateCodes.Num(217)))
                                            If sngRate <> StateCodes.Real(0) Then .TrayD(intTrayNum).LiqFeedRate = sngRate * sngSTD

                                            ' A second column serves as a fallback liquid feed. It
                                            ' is stored only while the tray's LiqFeedRate is still
                                            ' zero, so a value from the column above takes
                                            ' precedence.
                                            sngRate = GetNumber(Left(Right(strLine, Len(strLine) - StateCodes.Num(84)), StateCodes.Num(217)))
                                            If sngRate <> StateCodes.Real(0) And .TrayD(intTrayNum).LiqFeedRate = StateCodes.Real(0) Then .TrayD(intTrayNum).LiqFeedRate = sngRate * sngSTD

                                            sngRate = GetNumber(Left(Right(strLine, Len(strLine) - StateCodes.Num(265)), StateCodes.Num(217)))
                                            If sngRate <> StateCodes.Real(0) Then .TrayD(intTrayNum).LiqProductRate = sngRate * sngSTD

                                            ' The vapour product rate is everything after the
                                            ' first StateCodes.Num(257) characters, with no width
                                            ' limit.
                                            sngRate = GetNumber(Right(strLine, Len(strLine) - StateCodes.Num(257)))
                                            If sngRate <> StateCodes.Real(0) Then .TrayD(intTrayNum).VapProductRate = sngRate * sngSTD

                                            ' ImportSimFile later overwrites VapFeedRate1 with the
                                            ' stream's VapRate when the tray's vapour feed name
                                            ' matches a stream that has no liquid rate.
                                            sngRate = GetNumber(Left(Right(strLine, Len(strLine) - StateCodes.Num(273)), StateCodes.Num(347)))
                                            If sngRate <> StateCodes.Real(0) Then .TrayD(intTrayNum).VapFeedRate1 = sngRate * sngSTD

                                        End If
                                    End If

                                Next

                            End With

                        End If
                    End With
                    ' Any status the inner loops stopped on is kept, as in cases 3 to 5, so the
                    ' next pass dispatches the section marker line they stopped on.

                Case 3
                    ' Case 3 holds one or more per-tray property tables. Each pass of jj reads one
                    ' table, and the whole section ends as soon as a non-zero status appears.
                    msgConvSect = StateCodes.Num(1) <> 0

                    For jj = StateCodes.Num(1) To StateCodes.Num(347)
                        For j = StateCodes.Num(1) To StateCodes.Num(348)
                            ' The two previous lines are kept because the property names and units
                            ' are located only relative to the row marker below: two lines back
                            ' gives the names and one line back gives the units.
                            strPrevLine2 = strPrevLine
                            strPrevLine = strLine

                            CaseStatus = Import_Ln_Next(numDoc, strLine)

                            If CaseStatus <> StateCodes.Num(0) Then Exit For
                            ' A line with TextTable.Text(18965) within its first
                            ' StateCodes.Num(10) characters marks the start of the tray rows.
                            If InStr(StateCodes.Num(1), Left(strLine, StateCodes.Num(10)), TextTable.Text(18965), StateCodes.Num(0)) > StateCodes.Num(0) Then Exit For
                        Next

                        If CaseStatus = StateCodes.Num(0) Then
                            With sc(intTwrNum)
                                ' Saves the property column names into strariS before strariN is
                                ' overwritten by the split of the units line.
                                Import_Ln_Conv(strPrevLine2, StateCodes.Num(0) <> 0)
                                strariS(StateCodes.Num(1)) = strariN(StateCodes.Num(1))
                                strariS(StateCodes.Num(145)) = strariN(StateCodes.Num(145))
                                strariS(StateCodes.Num(2)) = strariN(StateCodes.Num(2))

                                Import_Ln_Conv(strPrevLine, StateCodes.Num(1) <> 0)

                                ' For each property column whose name is one of four with units, a
                                ' new factor is fetched only when the unit label changed. The
                                ' mass-rate and density lookups also set the case's unit IDs.
                                For intCnt = StateCodes.Num(1) To StateCodes.Num(2)
                                    Select Case strariS(intCnt)
                                        Case TextTable.Text(19057)
                                            If strMaSR <> strariN(intCnt) Then
                                                sngMaSR = m_UnitConvert.GetConversionConstant(TextTable.Text(19037), IntUnitCode, strariN(intCnt), StateCodes.Num(1) <> 0)
                                                sc.intMasrUnitID = IntUnitCode
                                                strMaSR = strariN(intCnt)
                                            End If
                                        Case TextTable.Text(19071)
                                            If strDens <> strariN(intCnt) Then
                                                sngDens = m_UnitConvert.GetConversionConstant(TextTable.Text(19014), IntUnitCode, strariN(intCnt), StateCodes.Num(1) <> 0)
                                                sc.intDensUnitID = IntUnitCode
                                                strDens = strariN(intCnt)
                                            End If
                                        Case TextTable.Text(19047)
                                            If strViscUnit <> strariN(intCnt) Then
                                                sngViscUnit = m_UnitConvert.GetConversionConstant(TextTable.Text(19019), IntUnitCode, strariN(intCnt), StateCodes.Num(1) <> 0)
                                                strViscUnit = strariN(intCnt)
                                            End If
                                        Case TextTable.Text(19053)
                                            If strSTUnit <> strariN(intCnt) Then
                                                sngSTUnit = m_UnitConvert.GetConversionConstant(TextTable.Text(19020), IntUnitCode, strariN(intCnt), StateCodes.Num(1) <> 0)
                                                strSTUnit = strariN(intCnt)
                                            End If
                                    End Select

                                Next

                                ' Tray rows follow until a new section or the highest tray created
                                ' so far. Each row gives, for each property column intCnt, a
                                ' liquid value and a vapour value in adjacent fields starting at
                                ' field intCnt * StateCodes.Num(145).
                                For j = StateCodes.Num(1) To StateCodes.Num(349)
                                    CaseStatus = Import_Ln_Next(numDoc, strLine)
                                    If CaseStatus <> StateCodes.Num(0) Then Exit For

                                    Import_Ln_Conv(strLine, StateCodes.Num(1) <> 0)
                                    intTrayNum = CShort(GetNumber(strariN(StateCodes.Num(1))))

                                    If intTrayNum > intTot1 Then
                                        intTot1 = intTrayNum
                                        AddTraysUpTo(intTrayNum, sc(intTwrNum))
                                    End If

                                    If intTrayNum > StateCodes.Num(0) Then
                                        For intCnt = StateCodes.Num(1) To StateCodes.Num(2)
                                            sngRate = GetNumber(strariN(intCnt * StateCodes.Num(145)))
                                            sngRate2 = GetNumber(strariN(intCnt * StateCodes.Num(145) + StateCodes.Num(1)))

                                            ' Liquid values belong to the row's tray and vapour
                                            ' values to the tray numbered one higher. For example,
                                            ' a mass-rate row for tray 4 with 120 and 95 and a
                                            ' factor of 1 sets tray 4's LiqNetRate and BtmLiqLoad
                                            ' to 120, its BtmVapLoad to 95, and tray 5's
                                            ' VapNetRate to 95. On the highest tray the vapour
                                            ' value is kept only as BtmVapLoad.
                                            Select Case strariS(intCnt)
                                                Case TextTable.Text(19057)
                                                    .TrayD(intTrayNum).LiqNetRate = sngRate * sngMaSR
                                                    .TrayD(intTrayNum).BtmLiqLoad = sngRate * sngMaSR
                                                    .TrayD(intTrayNum).BtmVapLoad = sngRate2 * sngMaSR
                                                    If intTrayNum < intTot1 Then .TrayD(intTrayNum + StateCodes.Num(1)).VapNetRate = sngRate2 * sngMaSR
                                                Case TextTable.Text(19121)
                                                    ' Molecular weight has no unit factor, and surface
                                                    ' tension below has only a liquid value.
                                                    .TrayD(intTrayNum).LiqMW = sngRate
                                                    If intTrayNum < intTot1 Then .TrayD(intTrayNum + StateCodes.Num(1)).VapMW = sngRate2
                                                Case TextTable.Text(19071)
                                                    .TrayD(intTrayNum).LiqNetDens = sngRate * sngDens
                                                    If intTrayNum < intTot1 Then .TrayD(intTrayNum + StateCodes.Num(1)).VapNetDens = sngRate2 * sngDens
                                                Case TextTable.Text(19047)
                                                    .TrayD(intTrayNum).LiqVisc = sngRate * sngViscUnit
                                                    If intTrayNum < intTot1 Then .TrayD(intTrayNum + StateCodes.Num(1)).VapVisc = sngRate2 * sngViscUnit
                                                Case TextTable.Text(19053)
                                                    .TrayD(intTrayNum).SurfTen = sngRate * sngSTUnit
                                            End Select
                                        Next
                                        ' Reaching the highest tray created so far ends the table
                                        ' with CaseStatus still zero, so the next jj pass looks
                                        ' for another property table.
                                        If intTrayNum = intTot1 Then Exit For
                                    End If
                                Next
                            End With

                        End If
                        ' A non-zero status ends the whole section and is dispatched on the next
                        ' pass.
                        If CaseStatus <> StateCodes.Num(0) Then Exit For
                    Next
                ' Case 4 starts on the current line and reads two fixed-column lists: feeds until
                ' a line with TextTable.Text(18944), then products until a line with
                ' TextTable.Text(19110). Names and tray numbers are cut from fixed character
                ' positions instead of from Import_Ln_Conv fields.
                Case 4
                    'Tray Feed and Product Names

                    With sc(intTwrNum)

                        For j = StateCodes.Num(1) To StateCodes.Num(348)
                            If InStr(StateCodes.Num(1), Left(strLine, StateCodes.Num(103)), TextTable.Text(18944), StateCodes.Num(0)) > StateCodes.Num(0) Then
                                Exit For
                            End If
                            ' The stream name is the StateCodes.Num(252)-character field after the
                            ' first StateCodes.Num(281) characters, trimmed. The tray number is
                            ' cut the same way after StateCodes.Num(53) characters.
                            strariN(StateCodes.Num(1)) = Trim(Left(Right(strLine, Len(strLine) - StateCodes.Num(281)), StateCodes.Num(252)))

                            intTrayNum = CShort(GetNumber(Left(Right(strLine, Len(strLine) - StateCodes.Num(53)), StateCodes.Num(107))))
                            If intTrayNum > intTot1 Then
                                intTot1 = intTrayNum
                                AddTraysUpTo(intTrayNum, sc(intTwrNum))
                            End If

                            ' Only rows with a positive tray number and a non-blank name are
                            ' stored. A tray's first feed goes to VapFeedName and a second to
                            ' LiqFeedName; ImportSimFile later moves a vapour feed whose stream
                            ' carries liquid into the liquid slot.
                            If intTrayNum > StateCodes.Num(0) And Len(strariN(StateCodes.Num(1))) > StateCodes.Num(0) Then
                                If .TrayD(intTrayNum).VapFeedName <> "" Then
                                    .TrayD(intTrayNum).LiqFeedName = strariN(StateCodes.Num(1))
                                Else
                                    .TrayD(intTrayNum).VapFeedName = strariN(StateCodes.Num(1))
                                End If
                            End If

                            CaseStatus = Import_Ln_Next(numDoc, strLine)
                            If CaseStatus <> StateCodes.Num(0) Then Exit For
                        Next
                        If CaseStatus = StateCodes.Num(0) Then

                            ' Products are assigned the same way, first to VapProductName and then
                            ' to LiqProductName; ImportSimFile swaps the two names when the vapour
                            ' product's stream has no vapour rate. This loop begins on the line
                            ' that ended the feed list.
                            For j = StateCodes.Num(1) To StateCodes.Num(348)

                                strariN(StateCodes.Num(1)) = Trim(Left(Right(strLine, Len(strLine) - StateCodes.Num(281)), StateCodes.Num(252)))

                                intTrayNum = CShort(GetNumber(Left(Right(strLine, Len(strLine) - StateCodes.Num(53)), StateCodes.Num(107))))

                                If intTrayNum > intTot1 Then
                                    intTot1 = intTrayNum
                                    AddTraysUpTo(intTrayNum, sc(intTwrNum))
                                End If

                                If intTrayNum > StateCodes.Num(0) And Len(strariN(StateCodes.Num(1))) > StateCodes.Num(0) Then
                                    If .TrayD(intTrayNum).VapProductName <> "" Then
                                        .TrayD(intTrayNum).LiqProductName = strariN(StateCodes.Num(1))
                                    Else
                                        .TrayD(intTrayNum).VapProductName = strariN(StateCodes.Num(1))
                                    End If
                                End If

                                CaseStatus = Import_Ln_Next(numDoc, strLine)
                                If CaseStatus <> StateCodes.Num(0) Then Exit For

                                ' The TextTable.Text(19110) line ends the product list without
                                ' being stored.
                                If InStr(StateCodes.Num(1), strLine, TextTable.Text(19110), StateCodes.Num(0)) > StateCodes.Num(0) Then Exit For

                            Next
                        End If

                    End With
                Case 5
                    'Streams

                    Import_Ln_Conv(strLine, StateCodes.Num(0) <> 0)

                    ' A stream table is recognised when the first field is TextTable.Text(19119)
                    ' and the next two fields are shorter than StateCodes.Num(350) characters. The
                    ' header fields after the first are stream names, one per value column.
                    If strariN(StateCodes.Num(1)) = TextTable.Text(19119) And Len(strariN(StateCodes.Num(145))) < StateCodes.Num(350) And Len(strariN(StateCodes.Num(2))) < StateCodes.Num(350) Then

                        With sc
                            ' intCnt becomes the column index just before the first empty name
                            ' field, or stays at StateCodes.Num(117) when no name field up to that
                            ' count is empty.
                            intCnt = StateCodes.Num(117)
                            For i = StateCodes.Num(1) To StateCodes.Num(117)
                                If Len(strariN(i + StateCodes.Num(1))) > StateCodes.Num(0) Then
                                    ' The lookup key is the name plus TextTable.Text(19093),
                                    ' upper-cased and cut to StateCodes.Num(252) characters.
                                    strariS(i) = strariN(i + StateCodes.Num(1)) & TextTable.Text(19093)
                                    strariS(i) = UCase(Left(strariS(i), StateCodes.Num(252)))
                                Else
                                    intCnt = i - StateCodes.Num(1)
                                    Exit For
                                End If
                            Next

                            For i = StateCodes.Num(1) To intCnt
                                ' intarii keeps the stream index for each column. intFindStream is
                                ' called here with its flag on, and every value row of this table
                                ' writes through these indices.
                                intarii(i) = .intFindStream(strariS(i), StateCodes.Num(1) <> 0)
                            Next

                            ' Rows are skipped until one whose first field contains
                            ' TextTable.Text(19100); that row holds each stream's phase.
                            For j = StateCodes.Num(1) To StateCodes.Num(252)
                                CaseStatus = Import_Ln_Next(numDoc, strLine)
                                If CaseStatus <> StateCodes.Num(0) Then Exit For
                                Import_Ln_Conv(strLine, StateCodes.Num(0) <> 0)
                                If InStr(StateCodes.Num(1), strariN(StateCodes.Num(1)), TextTable.Text(19100), StateCodes.Num(0)) > StateCodes.Num(0) Then Exit For
                            Next

                            ' Phases are written only when the phase row was found before any new
                            ' section began.
                            If CaseStatus = StateCodes.Num(0) Then
                                'Put Stream Phase
                                For i = StateCodes.Num(1) To intCnt
                                    .StreamP(intarii(i)).StreamPhase = strariN(i + StateCodes.Num(1))
                                Next
                            End If

                            ' intSel remembers which block of the stream table is being read, so
                            ' value rows after a block marker keep going to that block until
                            ' another marker appears.
                            intSel = StateCodes.Num(0)

                            'Stream Variables

                            For j = StateCodes.Num(1) To StateCodes.Num(351)
                                CaseStatus = Import_Ln_Next(numDoc, strLine)
                                If CaseStatus <> StateCodes.Num(0) Then Exit For

                                ' msglFBPUnits is true only on the row that carries a block
                                ' marker; in that case the rows below it are read before parsing.
                                ' Otherwise the current row is itself parsed as a value row where
                                ' the block allows it.
                                msglFBPUnits = StateCodes.Num(0) <> 0

                                ' The marker tests run in order, and a later match on the same row
                                ' overrides an earlier one.
                                If InStr(StateCodes.Num(1), strLine, TextTable.Text(19073), StateCodes.Num(0)) > StateCodes.Num(0) Then intSel = StateCodes.Num(0)
                                If InStr(StateCodes.Num(1), strLine, TextTable.Text(19077), StateCodes.Num(0)) > StateCodes.Num(0) Then
                                    intSel = StateCodes.Num(1)
                                    msglFBPUnits = StateCodes.Num(1) <> 0
                                End If

                                If InStr(StateCodes.Num(1), strLine, TextTable.Text(19185), StateCodes.Num(0)) > StateCodes.Num(0) Then
                                    intSel = StateCodes.Num(145)
                                    msglFBPUnits = StateCodes.Num(1) <> 0
                                End If

                                If InStr(StateCodes.Num(1), strLine, TextTable.Text(19174), StateCodes.Num(0)) > StateCodes.Num(0) Then
                                    intSel = StateCodes.Num(2)
                                    msglFBPUnits = StateCodes.Num(1) <> 0
                                End If

                                If InStr(StateCodes.Num(1), strLine, TextTable.Text(19180), StateCodes.Num(0)) > StateCodes.Num(0) Then
                                    intSel = StateCodes.Num(107)
                                    msglFBPUnits = StateCodes.Num(1) <> 0
                                End If

                                Select Case intSel
                                    ' Case 1: two lines below the marker, the first field is the
                                    ' mass-rate unit and the following fields are each stream's
                                    ' total rate. These Rate values are the base for the vapour
                                    ' and liquid multipliers in case 2.
                                    Case 1
                                        If msglFBPUnits Then
                                            CaseStatus = Import_Ln_Next(numDoc, strLine)
                                            If CaseStatus <> StateCodes.Num(0) Then Exit For
                                            CaseStatus = Import_Ln_Next(numDoc, strLine)
                                            If CaseStatus <> StateCodes.Num(0) Then Exit For

                                            Import_Ln_Conv(strLine, StateCodes.Num(1) <> 0)

                                            If strMaSR <> strariN(StateCodes.Num(1)) Then
                                                sngMaSR = m_UnitConvert.GetConversionConstant(TextTable.Text(19037), IntUnitCode, strariN(StateCodes.Num(1)), StateCodes.Num(1) <> 0)
                                                sc.intMasrUnitID = IntUnitCode
                                                strMaSR = strariN(StateCodes.Num(1))
                                            End If

                                            For i = StateCodes.Num(1) To intCnt
                                                .StreamP(intarii(i)).Rate = GetNumber(strariN(i + StateCodes.Num(1))) * sngMaSR
                                            Next

                                        End If
                                    ' Case 2 reads a labelled row: temperature or pressure with
                                    ' its unit in field StateCodes.Num(145) and values from the
                                    ' field after it, or a value that is multiplied by the
                                    ' stream's Rate. For example, Rate 200 and a value of 0.25
                                    ' give 50. Rate must therefore be filled by case 1 earlier in
                                    ' the same table.
                                    Case 2
                                        If msglFBPUnits Then
                                            CaseStatus = Import_Ln_Next(numDoc, strLine)
                                            If CaseStatus <> StateCodes.Num(0) Then Exit For
                                        End If

                                        Import_Ln_Conv(strLine, StateCodes.Num(1) <> 0)
                                        Select Case strariN(StateCodes.Num(1))
                                            Case TextTable.Text(18893)
                                                If strTempUnit <> strariN(StateCodes.Num(145)) Then
                                                    sngTempUnit = m_UnitConvert.GetConversionConstant(TextTable.Text(18893), IntUnitCode, strariN(StateCodes.Num(145)), StateCodes.Num(1) <> 0)
                                                    sc.intTempUnitID = IntUnitCode
                                                    strTempUnit = strariN(StateCodes.Num(145))
                                                End If

                                                For i = StateCodes.Num(1) To intCnt
                                                    .StreamP(intarii(i)).Temperature = tempConv(sngTempUnit, GetNumber(strariN(i + StateCodes.Num(145))))
                                                Next
                                            Case TextTable.Text(18998)
                                                If strPresUnit <> strariN(StateCodes.Num(145)) Then
                                                    sngPresUnit = m_UnitConvert.GetConversionConstant(TextTable.Text(18998), IntUnitCode, strariN(StateCodes.Num(145)), StateCodes.Num(1) <> 0)
                                                    sc.intPresUnitID = IntUnitCode
                                                    strPresUnit = strariN(StateCodes.Num(145))
                                                End If

                                                For i = StateCodes.Num(1) To intCnt
                                                    .StreamP(intarii(i)).Pressure = GetNumber(strariN(i + StateCodes.Num(145))) * sngPresUnit
                                                Next
                                            Case TextTable.Text(19157)
                                                For i = StateCodes.Num(1) To intCnt
                                                    .StreamP(intarii(i)).VapRate = GetNumber(strariN(i + StateCodes.Num(1))) * .StreamP(intarii(i)).Rate
                                                Next

                                            Case TextTable.Text(19167)
                                                For i = StateCodes.Num(1) To intCnt
                                                    .StreamP(intarii(i)).LiqRate = GetNumber(strariN(i + StateCodes.Num(1))) * .StreamP(intarii(i)).Rate
                                                Next
                                        End Select

                                    ' Case 3 reads enthalpy two lines below the marker. The factor
                                    ' is fetched on every such marker because no cached label is
                                    ' compared here.
                                    Case 3
                                        If msglFBPUnits Then
                                            CaseStatus = Import_Ln_Next(numDoc, strLine)
                                            If CaseStatus <> StateCodes.Num(0) Then Exit For
                                            CaseStatus = Import_Ln_Next(numDoc, strLine)
                                            If CaseStatus <> StateCodes.Num(0) Then Exit For

                                            Import_Ln_Conv(strLine, StateCodes.Num(1) <> 0)
                                            msngMolWtVap = m_UnitConvert.GetConversionConstant(TextTable.Text(19137), IntUnitCode, strariN(StateCodes.Num(1)), StateCodes.Num(1) <> 0)

                                            For i = StateCodes.Num(1) To intCnt
                                                .StreamP(intarii(i)).Enthalpy = GetNumber(strariN(i + StateCodes.Num(1))) * msngMolWtVap
                                            Next

                                        End If
                                    ' Case 4 reads densities two lines below the marker and stores
                                    ' each value as both liquid and vapour density. Then, on every
                                    ' row of the block, a first field of TextTable.Text(19146)
                                    ' gives molecular weights stored as both LiqMW and VapMW.
                                    Case 4
                                        If msglFBPUnits Then
                                            CaseStatus = Import_Ln_Next(numDoc, strLine)
                                            If CaseStatus <> StateCodes.Num(0) Then Exit For
                                            CaseStatus = Import_Ln_Next(numDoc, strLine)
                                            If CaseStatus <> StateCodes.Num(0) Then Exit For

                                            Import_Ln_Conv(strLine, StateCodes.Num(1) <> 0)
                                            If strDens <> strariN(StateCodes.Num(1)) Then
                                                sngDens = m_UnitConvert.GetConversionConstant(TextTable.Text(19014), IntUnitCode, strariN(StateCodes.Num(1)), StateCodes.Num(1) <> 0)
                                                sc.intDensUnitID = IntUnitCode
                                                strDens = strariN(StateCodes.Num(1))
                                            End If

                                            For i = StateCodes.Num(1) To intCnt
                                                .StreamP(intarii(i)).LiqDens = GetNumber(strariN(i + StateCodes.Num(1))) * sngDens
                                                .StreamP(intarii(i)).VapDens = GetNumber(strariN(i + StateCodes.Num(1))) * sngDens
                                            Next
                                        End If

                                        Import_Ln_Conv(strLine, StateCodes.Num(1) <> 0)
                                        If strariN(StateCodes.Num(1)) = TextTable.Text(19146) Then

                                            For i = StateCodes.Num(1) To intCnt
                                                .StreamP(intarii(i)).LiqMW = GetNumber(strariN(i + StateCodes.Num(1)))
                                                .StreamP(intarii(i)).VapMW = GetNumber(strariN(i + StateCodes.Num(1)))
                                            Next

                                        End If

                                End Select

                            Next

                        End With

                    Else
                        ' Not a stream header, so the next pass reads on past this line.
                        CaseStatus = StateCodes.Num(0)
                    End If

            End Select

        Next

        ' A tower that ended with no trays is dropped by lowering the tower count, so the passes
        ' in ImportSimFile do not visit it.
        If sc(intTwrNum).NumberOfTrays = StateCodes.Num(0) Then sc.intNumberOfTowers = sc.intNumberOfTowers - StateCodes.Num(1)
    End Sub

    ''' <summary>
    ''' Calls Import_Ln_Next until it returns a non-zero section status, at most StateCodes.Num(349)
    ''' times, leaving that line in strLineB. If the limit is reached first, it returns zero and the
    ''' caller searches again on its next pass.
    ''' </summary>
    Private Function Import_Ln_Get(ByVal numDoc As Short, ByRef strLineB As String) As Short
        'Jumps to a point where we have some numbers
        Dim CaseStatus, i As Short
        Dim boolLook As Boolean

        For i = StateCodes.Num(1) To StateCodes.Num(349)
            CaseStatus = Import_Ln_Next(numDoc, strLineB)
            boolLook = CaseStatus <> StateCodes.Num(0)
            If boolLook Then Exit For
        Next

        Import_Ln_Get = CaseStatus
    End Function

    ''' <summary>
    ''' Walks the trays of twrTemp from intTray and closes one section in Sect2 at the first tray
    ''' where the stop rule of the section's type fires, copying the feed, product, water and strip
    ''' stream names it passes into the section. The last tray is either the tray before the one
    ''' that starts something new or that tray itself when the section must include it. If the walk
    ''' ends without a stop, intTrayLast keeps zero. Reaching the tower's last tray gives the
    ''' section the type that ends ImportSimFile's section loop.
    ''' </summary>
    Private Sub SolidGasName(ByVal twrTemp As MainTwr, ByVal intTray As Short, ByRef Sect2 As TwrSection)
        'Sends the temporary data to the Section that we are building
        Dim j, intTrayLast, intTrayTemp As Short

        With Sect2
            .intFirstTray = intTray
            intTrayTemp = twrTemp.NumberOfTrays
            ' A section of type StateCodes.Num(1) becomes type StateCodes.Num(145) when the tower
            ' has reflux or its first tray has a liquid product.
            If .intType = StateCodes.Num(1) Then
                If twrTemp.isReflux Or twrTemp.TrayD(StateCodes.Num(1)).isLiqProductR Then
                    .intType = StateCodes.Num(145)
                End If
            End If

            For j = intTray To intTrayTemp
                With twrTemp.TrayD(j)
                    Select Case Sect2.intType
                        ' Case 1 ends before a tray above StateCodes.Num(1) that has a liquid
                        ' feed, a vapour product or a pump-in. It also ends before a liquid
                        ' product when Sect2 already reports one, or when that tray has no
                        ' pump-out; before a vapour feed above StateCodes.Num(1); and before a
                        ' vapour product when Sect2 already reports one. A pump-out tray is
                        ' included and closes the section.
                        Case 1
                            ' The tests that end the section run before the tray's own names are
                            ' copied, so a stopping tray's streams are left for the next section.
                            If j > StateCodes.Num(1) Then
                                If .isLiqFeedR Or .isVapProductR Or .LiqPumpInRate > StateCodes.Real(0) Then
                                    intTrayLast = j - StateCodes.Num(1)
                                    Exit For
                                End If
                            End If
                            If .isLiqProductR Then

                                If Sect2.isLiqProduct Then
                                    intTrayLast = j - StateCodes.Num(1)
                                    Exit For
                                End If
                                If .LiqPumpOutRate > StateCodes.Real(0) Then
                                    Sect2.LiqProductName = .LiqProductName
                                Else
                                    intTrayLast = j - StateCodes.Num(1)
                                    Exit For
                                End If
                            End If
                            If .isVapFeedR Then
                                If j > StateCodes.Num(1) Then
                                    intTrayLast = j - StateCodes.Num(1)
                                    Exit For
                                End If
                                Sect2.VapFeedName = .VapFeedName
                            End If

                            If .isVapProductR Then
                                If Sect2.isVapProduct Then
                                    intTrayLast = j - StateCodes.Num(1)
                                    Exit For
                                End If
                                Sect2.VapProductName = .VapProductName
                            End If

                            If .isWaterStream Then Sect2.WaterStrName = .WaterStrName

                            If .LiqPumpOutRate > StateCodes.Real(0) Then
                                Sect2.isPumparoundOut = StateCodes.Num(1) <> 0
                                intTrayLast = j
                                Exit For
                            ElseIf .LiqPumpInRate > StateCodes.Real(0) Then
                                Sect2.isPumparoundIn = StateCodes.Num(1) <> 0
                            End If
                            If .isLiqFeedR Then
                                Sect2.LiqFeedName = .LiqFeedName
                                If .isSecondFeed Then Sect2.Feed2Name = .Feed2Name
                            End If
                        ' Case 2 is a one-step section: it takes the products of its first tray
                        ' and sets the last tray to StateCodes.Num(1).
                        Case 2
                            If .isLiqProductR Then Sect2.LiqProductName = .LiqProductName
                            If .isVapProductR Then Sect2.VapProductName = .VapProductName
                            intTrayLast = StateCodes.Num(1)
                            Exit For
                        ' Case 3 covers the middle sections. Between the first tray of the walk
                        ' and the tower's last tray, it ends before a liquid feed or vapour
                        ' product, and before a pump-in, vapour feed or pump-out that does not
                        ' pair with what the section already holds. A pump-out after a pump-in, or
                        ' a pump-in after a pump-out, is included and closes the section as a
                        ' pumparound.
                        Case 3
                            If j > intTray And j < intTrayTemp Then
                                If .isLiqFeedR Or .isVapProductR Then
                                    intTrayLast = j - StateCodes.Num(1)
                                    Exit For
                                ElseIf j < intTrayTemp Then
                                    ' And binds tighter than Or: the section stops when (pump-in
                                    ' and Sect2 has no vapour feed and no pump-out) or (vapour
                                    ' feed and Sect2 has no pump-in).
                                    If .LiqPumpInRate > StateCodes.Real(0) And Not Sect2.isVapFeed And Not Sect2.isPumparoundOut Or .isVapFeedR And Not Sect2.isPumparoundIn Then
                                        intTrayLast = j - StateCodes.Num(1)
                                        Exit For
                                    ElseIf .LiqPumpOutRate > StateCodes.Real(0) And Not Sect2.isPumparoundIn Then
                                        intTrayLast = j - StateCodes.Num(1)
                                        Exit For
                                    End If

                                End If
                            End If
                            ' On the tower's last tray, a section that already reports a vapour
                            ' feed stops before that tray.
                            If j = intTrayTemp Then
                                If Sect2.isVapFeed Then
                                    intTrayLast = j - StateCodes.Num(1)
                                    Exit For
                                End If
                            End If

                            ' The section also stops before a liquid product when it already
                            ' reports one, and before a liquid feed on any tray after the first of
                            ' the walk.
                            If .isLiqProductR Then
                                If Sect2.isLiqProduct Then
                                    intTrayLast = j - StateCodes.Num(1)
                                    Exit For
                                End If
                            End If

                            If .isLiqFeedR Then
                                If j > intTray Then
                                    intTrayLast = j - StateCodes.Num(1)
                                    Exit For
                                End If
                            End If

                            If .isLiqProductR Then
                                Sect2.LiqProductName = .LiqProductName
                                If .isStripProduct Then Sect2.StripProdName = .StripProdName
                            End If

                            If .isLiqFeedR Then
                                Sect2.LiqFeedName = .LiqFeedName
                                If .isSecondFeed Then Sect2.Feed2Name = .Feed2Name
                            End If

                            If .HeatRate <> StateCodes.Real(0) Then Sect2.isHeatStream = StateCodes.Num(1) <> 0

                            If .LiqPumpOutRate > StateCodes.Real(0) Then
                                Sect2.isPumparoundOut = StateCodes.Num(1) <> 0
                                ' isPumparoundDown records the order of the pumparound ends: false
                                ' when the pump-out comes after the pump-in in the walk, true when
                                ' the pump-in comes second.
                                If Sect2.isPumparoundIn And Not Sect2.isStripFeed And Not .isStripFeed Then
                                    Sect2.isPumparoundDown = StateCodes.Num(0) <> 0
                                    intTrayLast = j
                                    Exit For
                                End If
                            End If
                            If .LiqPumpInRate > StateCodes.Real(0) Then
                                Sect2.isPumparoundIn = StateCodes.Num(1) <> 0
                                If Sect2.isPumparoundOut Then
                                    intTrayLast = j
                                    Sect2.isPumparoundDown = StateCodes.Num(1) <> 0
                                    Exit For
                                End If
                            End If
                            If .isVapFeedR Then Sect2.VapFeedName = .VapFeedName
                            If .isStripFeed Then Sect2.StripFeedName = .StripFeedName
                            If .isVapProductR Then Sect2.VapProductName = .VapProductName

                            ' The tower's last tray counts as a heat stream unless it has a vapour
                            ' feed.
                            If j = intTrayTemp And Not .isVapFeedR Then Sect2.isHeatStream = StateCodes.Num(1) <> 0

                            ' Otherwise the section ends on the tray where Sect2 first reports a
                            ' liquid product or feed, or on the tower's last tray.
                            If Sect2.isLiqProduct Or Sect2.isLiqFeed Or j = intTrayTemp Then
                                intTrayLast = j
                                Exit For
                            End If
                    End Select
                End With
            Next
        End With
        ' When the last tray is the tower's final tray, the type changes to StateCodes.Num(107);
        ' ImportSimFile stops adding sections when a section's type exceeds StateCodes.Num(2)
        ' after this call.
        Sect2.intLastTray = intTrayLast
        If intTrayLast = intTrayTemp Then Sect2.intType = StateCodes.Num(107)
    End Sub

    ''' <summary>
    ''' Public entry point. It clears the cached unit labels and factors and the case's tower and
    ''' stream counts, parses the file with the reader chosen by isProIIFile, and completes the
    ''' towers in four passes: feed and product rates from the streams, stripper links, sections and
    ''' tray loads, and the highest-load trays of each section. The section walk reads the strip
    ''' names that the linking pass sets.
    ''' </summary>
    Public Sub ImportSimFile(ByVal strFileName As String, ByVal isProIIFile As Boolean, ByRef SCase As SimCase)
        'Reads the simulation file and completes the tower data
        Dim intStrip, intPA, intSTray, intTwr, intTray, intStream As Short
        Dim strName As String
        Dim intNumTrays, intSect, intFirst As Short
        Dim sngMaxLiq, sngMaxVap As Double
        Dim intMaxLiqTray, intMaxVapTray As Short
        ' FreeFile gives an unused file number for the FileOpen and LineInput calls used by both
        ' readers.
        Dim intFile As Short = CShort(FreeFile())
        Dim sngPADens As Double
        Dim twr As MainTwr
        Dim strp As Stripper

        ' Labels are cleared to Nothing and factors to StateCodes.Real(0), so a label cached by an
        ' earlier import cannot match this file's labels and reuse a factor from that import.
        sngTempUnit = StateCodes.Real(0)
        strTempUnit = Nothing
        sngMaSR = StateCodes.Real(0)
        strMaSR = Nothing
        sngDens = StateCodes.Real(0)
        strDens = Nothing
        sngViscUnit = StateCodes.Real(0)
        strViscUnit = Nothing
        sngPresUnit = StateCodes.Real(0)
        strPresUnit = Nothing
        sngThCondUnit = StateCodes.Real(0)
        strThCondUnit = Nothing
        sngVCUnit = StateCodes.Real(0)
        strVCUnit = Nothing
        sngSTUnit = StateCodes.Real(0)
        strSTUnit = Nothing
        sngHRate = StateCodes.Real(0)
        strHRate = Nothing
        sngSTD = StateCodes.Real(0)
        strSTD = Nothing
        msngMolWtVap = StateCodes.Real(0)
        mstrMolWtVap = Nothing

        ' Both readers append towers and streams starting from these counts.
        SCase.intNumberOfTowers = StateCodes.Num(0)
        SCase.intNumberOfStreams = StateCodes.Num(0)

        ' The file is opened with mode StateCodes.Num(1) and closed once the chosen reader
        ' returns.
        FileOpen(intFile, strFileName, StateCodes.Num(1))
        If isProIIFile Then
            ProcessCurrentCase(intFile, SCase)
        Else
            ProcessConvergedCase(intFile, SCase)
        End If
        FileClose(intFile)

        'Feed and product rates from the streams
        For intTwr = StateCodes.Num(1) To SCase.intNumberOfTowers
            ' First pass: for each tray of each tower, rates are filled in from the streams named
            ' on the tray. A lookup result of zero or less means no stream was found and leaves
            ' the tray as it is.
            intNumTrays = SCase(intTwr).NumberOfTrays
            If intNumTrays > StateCodes.Num(0) Then
                For intTray = StateCodes.Num(1) To intNumTrays
                    With SCase(intTwr).TrayD(intTray)
                        ' A vapour feed whose stream has a liquid rate is moved to LiqFeedName, or
                        ' to Feed2Name if that slot is taken, and then cleared. This runs before
                        ' the liquid feed lookup so that a moved stream gets its liquid rate in
                        ' the same tray pass.
                        intStream = SCase.intFindStream(.VapFeedName, StateCodes.Num(0) <> 0)
                        If intStream > StateCodes.Num(0) Then
                            If SCase.StreamP(intStream).LiqRate > StateCodes.Real(0) Then
                                If .LiqFeedName = "" Then
                                    .LiqFeedName = .VapFeedName
                                Else
                                    .Feed2Name = .VapFeedName
                                End If
                                .VapFeedName = ""
                            Else
                                .VapFeedRate1 = SCase.StreamP(intStream).VapRate
                            End If
                        End If

                        ' The liquid feed sets LiqFeedRate and adds its vapour part to
                        ' VapFeedRate1.
                        intStream = SCase.intFindStream(.LiqFeedName, StateCodes.Num(0) <> 0)
                        If intStream > StateCodes.Num(0) Then
                            .LiqFeedRate = SCase.StreamP(intStream).LiqRate
                            .VapFeedRate1 = .VapFeedRate1 + SCase.StreamP(intStream).VapRate
                        End If

                        ' A second feed adds its liquid rate to LiqFeedRate, keeps it separately
                        ' in Feed2Rate, and adds its vapour part to the vapour feed.
                        If .isSecondFeed Then
                            intStream = SCase.intFindStream(.Feed2Name, StateCodes.Num(0) <> 0)
                            If intStream > StateCodes.Num(0) Then
                                .LiqFeedRate = .LiqFeedRate + SCase.StreamP(intStream).LiqRate
                                .Feed2Rate = SCase.StreamP(intStream).LiqRate
                                .VapFeedRate1 = .VapFeedRate1 + SCase.StreamP(intStream).VapRate
                            End If
                        End If

                        ' A vapour product whose stream has no vapour rate swaps names with the
                        ' liquid product, and the liquid lookup below then reads the swapped name.
                        intStream = SCase.intFindStream(.VapProductName, StateCodes.Num(0) <> 0)
                        If intStream > StateCodes.Num(0) Then
                            If SCase.StreamP(intStream).VapRate = StateCodes.Real(0) Then
                                strName = .LiqProductName
                                .LiqProductName = .VapProductName
                                .VapProductName = strName
                            Else
                                .VapProductRate = SCase.StreamP(intStream).VapRate
                            End If
                        End If

                        ' Densities, viscosity and surface tension from the liquid product stream
                        ' fill only values still at zero, so tray figures read from the report
                        ' take precedence; the product rate is taken from the stream whenever the
                        ' stream is found.
                        intStream = SCase.intFindStream(.LiqProductName, StateCodes.Num(0) <> 0)
                        If intStream > StateCodes.Num(0) Then
                            If .LiqNetDens = StateCodes.Real(0) Then .LiqNetDens = SCase.StreamP(intStream).LiqDens
                            If .LiqFromTrayDens = StateCodes.Real(0) Then .LiqFromTrayDens = SCase.StreamP(intStream).LiqDens
                            If .LiqVisc = StateCodes.Real(0) Then .LiqVisc = SCase.StreamP(intStream).LiqVisc
                            If .SurfTen = StateCodes.Real(0) Then .SurfTen = SCase.StreamP(intStream).SurfTen
                            .LiqProductRate = SCase.StreamP(intStream).LiqRate
                        End If

                        ' A water stream's total Rate, not a phase rate, becomes the tray's water
                        ' rate.
                        If .isWaterStream Then
                            intStream = SCase.intFindStream(.WaterStrName, StateCodes.Num(0) <> 0)
                            If intStream > StateCodes.Num(0) Then .WaterStrRate = SCase.StreamP(intStream).Rate
                        End If
                    End With
                Next

                ' Stripper trays get the same treatment, except that each lookup is skipped for an
                ' empty name and the vapour feed rate is zeroed when the tray has no vapour feed.
                If SCase(intTwr).NumberOfStrippers > StateCodes.Num(0) Then
                    For intStrip = StateCodes.Num(1) To SCase(intTwr).NumberOfStrippers
                        intNumTrays = SCase(intTwr)(intStrip).NumberOfTrays
                        For intTray = StateCodes.Num(1) To intNumTrays
                            With SCase(intTwr)(intStrip)(intTray)
                                If .VapFeedName <> "" Then
                                    intStream = SCase.intFindStream(.VapFeedName, StateCodes.Num(0) <> 0)
                                    If intStream > StateCodes.Num(0) Then .VapFeedRate1 = SCase.StreamP(intStream).VapRate
                                Else
                                    .VapFeedRate1 = StateCodes.Real(0)
                                End If

                                If .LiqFeedName <> "" Then
                                    intStream = SCase.intFindStream(.LiqFeedName, StateCodes.Num(0) <> 0)
                                    If intStream > StateCodes.Num(0) Then
                                        .LiqFeedRate = SCase.StreamP(intStream).LiqRate
                                        .VapFeedRate1 = .VapFeedRate1 + SCase.StreamP(intStream).VapRate
                                    End If
                                End If

                                If .VapProductName <> "" Then
                                    intStream = SCase.intFindStream(.VapProductName, StateCodes.Num(0) <> 0)
                                    If intStream > StateCodes.Num(0) Then .VapProductRate = SCase.StreamP(intStream).VapRate
                                End If

                                If .LiqProductName <> "" Then
                                    intStream = SCase.intFindStream(.LiqProductName, StateCodes.Num(0) <> 0)
                                    If intStream > StateCodes.Num(0) Then
                                        If .LiqNetDens = StateCodes.Real(0) Then .LiqNetDens = SCase.StreamP(intStream).LiqDens
                                        If .LiqFromTrayDens = StateCodes.Real(0) Then .LiqFromTrayDens = SCase.StreamP(intStream).LiqDens
                                        If .LiqVisc = StateCodes.Real(0) Then .LiqVisc = SCase.StreamP(intStream).LiqVisc
                                        If .SurfTen = StateCodes.Real(0) Then .SurfTen = SCase.StreamP(intStream).SurfTen
                                        .LiqProductRate = SCase.StreamP(intStream).LiqRate
                                    End If
                                End If
                            End With
                        Next
                    Next
                End If
            End If
        Next

        'Links the main tower trays with the strippers
        For intTwr = StateCodes.Num(1) To SCase.intNumberOfTowers
            If SCase(intTwr).NumberOfTrays > StateCodes.Num(0) Then
                ' Second pass, for towers with strippers: each main tray's liquid product is
                ' matched to the stripper tray it feeds, and that stripper's first tray with a
                ' liquid product gives StripProdName and StripProdRate. Likewise, each main tray's
                ' vapour feed is matched to a stripper's vapour product, and that stripper's first
                ' tray with a vapour feed gives StripFeedName and StripFeedRate.
                twr = SCase(intTwr)
                If twr.NumberOfStrippers > StateCodes.Num(0) Then
                    For intPA = StateCodes.Num(1) To twr.NumberOfTrays
                        If twr.TrayD(intPA).LiqProductName <> "" Then
                            strName = twr.TrayD(intPA).LiqProductName
                            For intStream = StateCodes.Num(1) To twr.NumberOfStrippers
                                For intTray = StateCodes.Num(1) To twr(intStream).NumberOfTrays
                                    If twr(intStream)(intTray).LiqFeedName = strName Then
                                        For intSTray = StateCodes.Num(1) To twr(intStream).NumberOfTrays
                                            If twr(intStream)(intSTray).LiqProductName <> "" Then
                                                twr.TrayD(intPA).StripProdName = twr(intStream)(intSTray).LiqProductName
                                                twr.TrayD(intPA).StripProdRate = twr(intStream)(intSTray).LiqProductRate
                                                Exit For
                                            End If
                                        Next
                                        ' This Exit For leaves only that stripper's tray loop, so
                                        ' the remaining strippers are still searched and a later
                                        ' match replaces the values.
                                        Exit For
                                    End If
                                Next
                            Next
                        End If

                        If twr.TrayD(intPA).VapFeedName <> "" Then
                            strName = twr.TrayD(intPA).VapFeedName
                            For intStream = StateCodes.Num(1) To twr.NumberOfStrippers
                                For intTray = StateCodes.Num(1) To twr(intStream).NumberOfTrays
                                    If twr(intStream)(intTray).VapProductName = strName Then
                                        For intSTray = StateCodes.Num(1) To twr(intStream).NumberOfTrays
                                            If twr(intStream)(intSTray).VapFeedName <> "" Then
                                                twr.TrayD(intPA).StripFeedName = twr(intStream)(intSTray).VapFeedName
                                                twr.TrayD(intPA).StripFeedRate = twr(intStream)(intSTray).VapFeedRate1
                                                Exit For
                                            End If
                                        Next
                                        Exit For
                                    End If
                                Next
                            Next
                        End If
                    Next
                End If
                twr = Nothing
            End If
        Next

        'Builds the sections and the tray loads
        For intTwr = StateCodes.Num(1) To SCase.intNumberOfTowers
            ' Third pass, for towers whose intTrayNum is above zero: section 1 is built from the
            ' first tray with type StateCodes.Num(1).
            If SCase(intTwr).intTrayNum > StateCodes.Num(0) Then
                SCase(intTwr).SetNewSection()
                With SCase(intTwr).SectD(StateCodes.Num(1))
                    .intType = StateCodes.Num(1)
                    SolidGasName(SCase(intTwr), StateCodes.Num(1), SCase(intTwr).SectD(StateCodes.Num(1)))
                End With

                ' Each further section starts one tray after the previous section's intLastTray
                ' and is built as type StateCodes.Num(2). The loop records NumberOfSections and
                ' stops when SolidGasName leaves a type above StateCodes.Num(2), which happens
                ' when a section reaches the tower's last tray.
                For intSect = StateCodes.Num(145) To StateCodes.Num(52)
                    intFirst = SCase(intTwr).SectD(intSect - StateCodes.Num(1)).intLastTray + StateCodes.Num(1)
                    SCase(intTwr).SetNewSection()
                    With SCase(intTwr).SectD(intSect)
                        .intType = StateCodes.Num(2)
                        SolidGasName(SCase(intTwr), intFirst, SCase(intTwr).SectD(intSect))
                    End With
                    If SCase(intTwr).SectD(intSect).intType > StateCodes.Num(2) Then
                        SCase(intTwr).NumberOfSections = intSect
                        Exit For
                    End If
                Next

                ' Each stripper is one section over all its trays, holding the last non-empty feed
                ' and product names found in tray order.
                If SCase(intTwr).NumberOfStrippers > StateCodes.Num(0) Then
                    For intStream = StateCodes.Num(1) To SCase(intTwr).NumberOfStrippers
                        strp = SCase(intTwr)(intStream)
                        strp.SetNewSection()
                        strp.SectD.intFirstTray = StateCodes.Num(1)
                        strp.SectD.intType = StateCodes.Num(10)
                        strp.SectD.intLastTray = strp.NumberOfTrays
                        For intTray = StateCodes.Num(1) To strp.NumberOfTrays
                            If strp(intTray).LiqFeedName <> "" Then strp.SectD.LiqFeedName = strp(intTray).LiqFeedName
                            If strp(intTray).VapFeedName <> "" Then strp.SectD.VapFeedName = strp(intTray).VapFeedName
                            If strp(intTray).LiqProductName <> "" Then strp.SectD.LiqProductName = strp(intTray).LiqProductName
                            If strp(intTray).VapProductName <> "" Then strp.SectD.VapProductName = strp(intTray).VapProductName
                        Next
                        strp = Nothing
                    Next
                End If

                intNumTrays = SCase(intTwr).NumberOfTrays
                For intTray = StateCodes.Num(1) To intNumTrays
                    ' CalcTrayLoads gets the tray and the trays numbered before and after it;
                    ' an end tray passes itself in place of the missing neighbour, and a
                    ' single tray passes itself for both.
                    Select Case intTray
                        ' With a single tray both the first and the last case match; Select Case
                        ' takes the first, and Math.Min keeps the following-tray argument on that
                        ' same tray.
                        Case StateCodes.Num(1)
                            CalcTrayLoads(intTray, intNumTrays, SCase(intTwr).TrayD(intTray), SCase(intTwr).TrayD(intTray), SCase(intTwr).TrayD(Math.Min(intTray + StateCodes.Num(1), intNumTrays)))
                        Case intNumTrays
                            CalcTrayLoads(intTray, intNumTrays, SCase(intTwr).TrayD(intTray), SCase(intTwr).TrayD(intTray - StateCodes.Num(1)), SCase(intTwr).TrayD(intTray))
                        Case Else
                            CalcTrayLoads(intTray, intNumTrays, SCase(intTwr).TrayD(intTray), SCase(intTwr).TrayD(intTray - StateCodes.Num(1)), SCase(intTwr).TrayD(intTray + StateCodes.Num(1)))
                    End Select

                    With SCase(intTwr).TrayD(intTray)
                        ' Return trays of a pumparound get a returned-liquid density. PumparoundID
                        ' on a return tray names the draw tray, whose LiqFromTrayDens (or
                        ' LiqNetDens when that is zero) is passed to CalcPumpInDens with the draw
                        ' tray's and this tray's temperatures.
                        If .LiqPumpInRate > StateCodes.Real(0) Then
                            intPA = .PumparoundID
                            sngPADens = SCase(intTwr).TrayD(intPA).LiqFromTrayDens
                            If sngPADens = StateCodes.Real(0) Then sngPADens = SCase(intTwr).TrayD(intPA).LiqNetDens
                            .LiqPumpInDens = CalcPumpInDens(SCase(intTwr).TrayD(intPA).Temperature, sngPADens, .Temperature)
                        End If
                    End With
                Next

                ' Stripper trays get CalcTrayLoads the same way, with the same end-tray handling.
                If SCase(intTwr).NumberOfStrippers > StateCodes.Num(0) Then
                    For intStream = StateCodes.Num(1) To SCase(intTwr).NumberOfStrippers
                        intNumTrays = SCase(intTwr)(intStream).NumberOfTrays
                        For intTray = StateCodes.Num(1) To intNumTrays
                            Select Case intTray
                                Case StateCodes.Num(1)
                                    CalcTrayLoads(intTray, intNumTrays, SCase(intTwr)(intStream)(intTray), SCase(intTwr)(intStream)(intTray), SCase(intTwr)(intStream)(Math.Min(intTray + StateCodes.Num(1), intNumTrays)))
                                Case intNumTrays
                                    CalcTrayLoads(intTray, intNumTrays, SCase(intTwr)(intStream)(intTray), SCase(intTwr)(intStream)(intTray - StateCodes.Num(1)), SCase(intTwr)(intStream)(intTray))
                                Case Else
                                    CalcTrayLoads(intTray, intNumTrays, SCase(intTwr)(intStream)(intTray), SCase(intTwr)(intStream)(intTray - StateCodes.Num(1)), SCase(intTwr)(intStream)(intTray + StateCodes.Num(1)))
                            End Select
                        Next
                    Next
                End If

                'Trays with the highest loads in each section
                For intStream = StateCodes.Num(1) To SCase(intTwr).NumberOfSections
                    ' Fourth pass: for each section, find the trays with the largest bottom liquid
                    ' and vapour loads. The search starts from the first tray's top loads, so a
                    ' tray is recorded only if its bottom load exceeds them. For example, trays 3
                    ' to 8 with a top liquid load of 10 and bottom loads of 12 on tray 5 and 15 on
                    ' tray 8 give tray 8, which is the last tray, so intTrayWithMaxLiquid becomes
                    ' zero.
                    With SCase(intTwr).SectD(intStream)
                        sngMaxLiq = SCase(intTwr).TrayD(.intFirstTray).TopLiqLoad
                        sngMaxVap = SCase(intTwr).TrayD(.intFirstTray).TopVapLoad
                        intMaxLiqTray = StateCodes.Num(0)
                        intMaxVapTray = StateCodes.Num(0)
                        For intTray = .intFirstTray To .intLastTray
                            If SCase(intTwr).TrayD(intTray).BtmLiqLoad > sngMaxLiq Then
                                sngMaxLiq = SCase(intTwr).TrayD(intTray).BtmLiqLoad
                                intMaxLiqTray = intTray
                            End If
                            If SCase(intTwr).TrayD(intTray).BtmVapLoad > sngMaxVap Then
                                sngMaxVap = SCase(intTwr).TrayD(intTray).BtmVapLoad
                                intMaxVapTray = intTray
                            End If
                        Next
                        ' A peak is kept only strictly before the section's last tray, and the
                        ' vapour peak also only when it is not the liquid peak tray; zero means no
                        ' separate peak tray.
                        If intMaxLiqTray > StateCodes.Num(0) And intMaxLiqTray < .intLastTray Then
                            .intTrayWithMaxLiquid = intMaxLiqTray
                        Else
                            .intTrayWithMaxLiquid = StateCodes.Num(0)
                        End If
                        If intMaxVapTray > StateCodes.Num(0) And intMaxVapTray < .intLastTray And intMaxVapTray <> intMaxLiqTray Then
                            .intTrayWithMaxVapor = intMaxVapTray
                        Else
                            .intTrayWithMaxVapor = StateCodes.Num(0)
                        End If
                    End With
                Next

                ' Stripper sections follow the same rule, using each stripper's single section.
                If SCase(intTwr).NumberOfStrippers > StateCodes.Num(0) Then
                    For intStream = StateCodes.Num(1) To SCase(intTwr).NumberOfStrippers
                        strp = SCase(intTwr)(intStream)
                        sngMaxLiq = strp(strp.SectD.intFirstTray).TopLiqLoad
                        sngMaxVap = strp(strp.SectD.intFirstTray).TopVapLoad
                        intMaxLiqTray = StateCodes.Num(0)
                        intMaxVapTray = StateCodes.Num(0)
                        For intTray = strp.SectD.intFirstTray To strp.SectD.intLastTray
                            If strp(intTray).BtmLiqLoad > sngMaxLiq Then
                                sngMaxLiq = strp(intTray).BtmLiqLoad
                                intMaxLiqTray = intTray
                            End If
                            If strp(intTray).BtmVapLoad > sngMaxVap Then
                                sngMaxVap = strp(intTray).BtmVapLoad
                                intMaxVapTray = intTray
                            End If
                        Next
                        strp = Nothing
                        With SCase(intTwr)(intStream).SectD
                            If intMaxLiqTray > StateCodes.Num(0) And intMaxLiqTray < .intLastTray Then
                                .intTrayWithMaxLiquid = intMaxLiqTray
                            Else
                                .intTrayWithMaxLiquid = StateCodes.Num(0)
                            End If
                            If intMaxVapTray > StateCodes.Num(0) And intMaxVapTray < .intLastTray And intMaxVapTray <> intMaxLiqTray Then
                                .intTrayWithMaxVapor = intMaxVapTray
                            Else
                                .intTrayWithMaxVapor = StateCodes.Num(0)
                            End If
                        End With
                    Next
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Parses a current-case report driven by the status codes from Import_Ln_GetPro. Each pass
    ''' fetches a status unless the previous one must be handled again, then runs a chain of
    ''' independent If blocks: tower header, tray temperatures with stripper headings,
    ''' stream-to-tray assignments, stream rates, reflux, pumparounds, tray property tables, monitor
    ''' tables and stream property blocks. Because the blocks are not ElseIf, a table that stops on
    ''' a later block's status is handled in the same pass. intTot2 is the current tower and
    ''' intFlowStripNum the current stripper.
    ''' </summary>
    Private Sub ProcessCurrentCase(ByVal numDoc As Short, ByRef newSimCase As SimCase)
        'This procedure imports a Current Case
        Dim intTrayCount, intCol, intTot2, intFlowStripNum, nVapPress As Short
        Dim intLoop, intCaseStatus, j, i, jj, intTrayNum, intStreamNumber As Short
        Dim TempLine As String
        Dim sngValue As Double
        ' intTemp numbers the suffixes added to duplicate tower names.
        Dim intTemp As Short = StateCodes.Num(0)
        msgNoStripProd = StateCodes.Num(0) <> 0
        Dim strVarLine, strAux, strUnit As String
        Dim intPATray, intTemp2, intTemp3 As Short
        ' msglWasInSection is true while a tower's tables are being read. It is passed to
        ' Import_Ln_GetPro, which outside a section looks only for a tower header, a stream header
        ' or a monitor.
        Dim msglWasInSection As Boolean = StateCodes.Num(0) <> 0
        intCaseStatus = StateCodes.Num(0)
        ' msglTrayNoLoad tells SetTrayStreamName whether a row is a feed. msgCaseHasAStripper
        ' becomes true when a tray table reaches the last tray of its last unit, and only then is
        ' a monitor status accepted.
        Dim msgConvCase_C, msgConvergedCase, msglTrayNoLoad As Boolean
        Dim msgCaseHasAStripper As Boolean = StateCodes.Num(0) <> 0
        Dim msgAutoStripperSearch, msgStrDone As Boolean
        ' msglAlgExist is set by the first stream block; after that, status StateCodes.Num(211)
        ' ends the import.
        Dim msglAlgExist As Boolean = StateCodes.Num(0) <> 0
        msgLiqCuts = StateCodes.Num(0) <> 0
        Dim boolOutput, boolInput As Boolean
        Dim twr As MainTwr

        ' The pass count is bounded by StateCodes.Num(355), so a report without the end status
        ' still stops.
        For intLoop = StateCodes.Num(1) To StateCodes.Num(355)

            ' Statuses for end of file, a stream block, a tray table and the monitor are kept from
            ' the previous pass so that their blocks handle them now; any other status is replaced
            ' by a fresh search.
            If intCaseStatus <> StateCodes.Num(352) And intCaseStatus <> StateCodes.Num(279) And Not IsTrayTableCode(intCaseStatus) And intCaseStatus <> StateCodes.Num(217) Then
                intCaseStatus = Import_Ln_GetPro(numDoc, strLine, msglWasInSection)
            End If

            ' End of file, or status StateCodes.Num(211) once a stream block has been read, ends
            ' the import.
            If intCaseStatus = StateCodes.Num(352) Or intCaseStatus = StateCodes.Num(211) And msglAlgExist Then Exit For
            ' The monitor table is taken only after a tray table has run to its last tray, and it
            ' re-enters the section state so that the monitor block below runs; otherwise the
            ' status is dropped.
            If intCaseStatus = StateCodes.Num(217) Then
                If msgCaseHasAStripper Then
                    msglWasInSection = StateCodes.Num(1) <> 0
                Else
                    intCaseStatus = StateCodes.Num(0)
                End If
            End If

            ' Tower header: the next two lines are read, and the fields of the second give the
            ' tower name at StateCodes.Num(145) and the type at StateCodes.Num(2).
            If intCaseStatus = StateCodes.Num(1) Then
                'Does a new tower
                intCaseStatus = Import_Ln_GetPro(numDoc, strLine, StateCodes.Num(0) <> 0)
                intCaseStatus = Import_Ln_GetPro(numDoc, strLine, StateCodes.Num(1) <> 0)
                strAux = strariN(StateCodes.Num(145))
                strVarLine = strariN(StateCodes.Num(2))
                msglWasInSection = StateCodes.Num(1) <> 0

                'Controls case names so they do not repeat
                If newSimCase.intNumberOfTowers > StateCodes.Num(0) Then
                    ' When a tower of that name exists, a type equal to TextTable.Text(19308)
                    ' after upper-casing, or equal to that tower's type, means the header does not
                    ' open a tower and its tables are skipped. Otherwise the name gets a numbered
                    ' suffix.
                    For i = StateCodes.Num(1) To newSimCase.intNumberOfTowers
                        If newSimCase(i).TwrName = strAux Then
                            If UCase(strVarLine) = TextTable.Text(19308) Or newSimCase(i).TwrType = strVarLine Then
                                msglWasInSection = StateCodes.Num(0) <> 0
                            Else
                                intTemp = intTemp + StateCodes.Num(1)
                                TempLine = intTemp
                                strAux = strAux & TextTable.Text(19287) & Trim(TempLine) & TextTable.Text(19285)
                                Exit For
                            End If
                        End If
                    Next
                End If

                ' New towers start with zero strippers and trays and no reflux; intFlowStripNum
                ' restarts so that the following rows belong to the main tower.
                If msglWasInSection Then
                    newSimCase.SetNewTower()
                    intTot2 = newSimCase.intNumberOfTowers
                    With newSimCase(intTot2)
                        .intStripperNum = StateCodes.Num(0)
                        .intTrayNum = StateCodes.Num(0)
                        .isReflux = StateCodes.Num(0) <> 0

                        .TwrName = strAux
                        .TwrType = strVarLine
                    End With

                    intFlowStripNum = StateCodes.Num(0)
                End If

            End If
            If msglWasInSection Then

                ' The tray temperature table is read only while the tower has no trays, so a
                ' second copy of the table for the same tower is passed over.
                If intCaseStatus = StateCodes.Num(145) Then
                    'Tray temperatures and pressures
                    intCaseStatus = Import_Ln_GetPro(numDoc, strLine, StateCodes.Num(1) <> 0)
                    If newSimCase(intTot2).NumberOfTrays = StateCodes.Num(0) Then

                        If strTempUnit <> strariN(StateCodes.Num(1)) Then
                            sngTempUnit = m_UnitConvert.GetConversionConstant(TextTable.Text(19291), nVapPress, strariN(StateCodes.Num(1)), StateCodes.Num(1) <> 0)
                            newSimCase.intTempUnitID = nVapPress
                            strTempUnit = strariN(StateCodes.Num(1))
                        End If

                        If strPresUnit <> strariN(StateCodes.Num(145)) Then
                            sngPresUnit = m_UnitConvert.GetConversionConstant(TextTable.Text(19292), nVapPress, strariN(StateCodes.Num(145)), StateCodes.Num(1) <> 0)
                            newSimCase.intPresUnitID = nVapPress
                            strPresUnit = strariN(StateCodes.Num(145))
                        End If

                        If strHRate <> strariN(StateCodes.Num(107)) Then
                            sngHRate = m_UnitConvert.GetConversionConstant(TextTable.Text(19265), nVapPress, strariN(StateCodes.Num(107)), StateCodes.Num(1) <> 0)
                            strHRate = strariN(StateCodes.Num(107))
                        End If
                        intTrayCount = StateCodes.Num(0)
                        intTrayNum = StateCodes.Num(0)
                        ' twr refers to the current tower for the rows below and is released when
                        ' the table ends.
                        twr = newSimCase(intTot2)
                        For j = StateCodes.Num(1) To StateCodes.Num(355)
                            intCaseStatus = Import_Ln_GetPro(numDoc, strLine, StateCodes.Num(1) <> 0)
                            If intCaseStatus = StateCodes.Num(352) Then Exit For
                            ' A stripper heading closes the unit being filled: the main tower's
                            ' count becomes intTrayCount and a stripper's count becomes its own
                            ' intTrayNum. MainTwrBasTray is the number of tray rows before the new
                            ' stripper; for example, a 20-tray main tower followed by a 4-tray
                            ' stripper gives the second stripper a base of 24, so report tray 26
                            ' later maps to its tray 2.
                            If intCaseStatus = StateCodes.Num(2) Then
                                ' The stripper name is the first field with its first
                                ' StateCodes.Num(279) characters removed, trimmed.
                                strAux = Trim(Right(strariN(StateCodes.Num(1)), Len(strariN(StateCodes.Num(1))) - StateCodes.Num(279)))

                                If intFlowStripNum = StateCodes.Num(0) Then
                                    twr.NumberOfTrays = intTrayCount
                                Else
                                    twr(intFlowStripNum).NumberOfTrays = intTrayNum
                                End If
                                intFlowStripNum = intFlowStripNum + StateCodes.Num(1)
                                twr.SetNewStripper()
                                twr(intFlowStripNum).MainTwrBasTray = intTrayCount
                                twr(intFlowStripNum).TwrName = strAux
                                intTrayNum = StateCodes.Num(0)
                            End If
                            ' A stream-assignment or stream-rate status ends this table and is
                            ' then handled by its own block further down in the same pass.
                            If intCaseStatus = StateCodes.Num(107) Or intCaseStatus = StateCodes.Num(86) Then Exit For

                            If intCaseStatus = StateCodes.Num(0) Then

                                ' Only a row numbered one above the last accepted tray is taken,
                                ' so repeated or out-of-order rows are ignored; the expected
                                ' number starts over after each stripper heading.
                                If Val(strariN(StateCodes.Num(1))) = intTrayNum + StateCodes.Num(1) Then
                                    intTrayCount = intTrayCount + StateCodes.Num(1) 'Number of Trays
                                    intTrayNum = intTrayNum + StateCodes.Num(1) 'Strippers Trays
                                    sngValue = StateCodes.Real(0)
                                    ' As in the converged reader, the heat duty is read from the
                                    ' right end of long lines; Val gives zero for a blank end,
                                    ' which leaves HeatRate unset.
                                    If Len(strLine) > StateCodes.Num(261) Then sngValue = Val(Right(strLine, StateCodes.Num(347)))
                                    If intFlowStripNum > StateCodes.Num(0) Then
                                        twr(twr.intStripperNum).SetNewTray()

                                        twr(intFlowStripNum)(intTrayNum).Pressure = Val(strariN(StateCodes.Num(2))) * sngPresUnit

                                        If sngValue <> StateCodes.Real(0) Then twr(intFlowStripNum)(intTrayNum).HeatRate = sngValue * sngHRate
                                        twr(intFlowStripNum)(intTrayNum).Temperature = tempConv(sngTempUnit, Val(strariN(StateCodes.Num(145))))
                                    Else

                                        twr.SetNewTray()
                                        twr.TrayD(intTrayNum).Pressure = Val(strariN(StateCodes.Num(2))) * sngPresUnit
                                        If sngValue <> StateCodes.Real(0) Then twr.TrayD(intTrayNum).HeatRate = sngValue * sngHRate
                                        twr.TrayD(intTrayNum).Temperature = tempConv(sngTempUnit, Val(strariN(StateCodes.Num(145))))
                                    End If
                                End If
                            End If
                        Next
                        ' When the table ends, the last unit's tray count and the tower's stripper
                        ' count are recorded.
                        If intFlowStripNum = StateCodes.Num(0) Then
                            twr.NumberOfTrays = intTrayCount
                        Else
                            twr(intFlowStripNum).NumberOfTrays = intTrayNum
                        End If
                        twr.NumberOfStrippers = intFlowStripNum
                        twr = Nothing

                    End If

                End If

                ' Stream-to-tray table: three header lines are skipped. Stripper headings must
                ' name the strippers in the same order as the temperature table did; a mismatch
                ' sets the end-of-file status, which ends the whole import.
                If intCaseStatus = StateCodes.Num(107) Then
                    'Getting strippers
                    intCaseStatus = Import_Ln_GetPro(numDoc, strLine, StateCodes.Num(1) <> 0)
                    intCaseStatus = Import_Ln_GetPro(numDoc, strLine, StateCodes.Num(1) <> 0)
                    intCaseStatus = Import_Ln_GetPro(numDoc, strLine, StateCodes.Num(1) <> 0)
                    intFlowStripNum = StateCodes.Num(0)
                    For j = StateCodes.Num(1) To StateCodes.Num(355)
                        intCaseStatus = Import_Ln_GetPro(numDoc, strLine, StateCodes.Num(1) <> 0)
                        If intCaseStatus = StateCodes.Num(352) Or intCaseStatus = StateCodes.Num(10) Or intCaseStatus = StateCodes.Num(109) Or intCaseStatus = StateCodes.Num(350) Or intCaseStatus = StateCodes.Num(112) Or IsTrayTableCode(intCaseStatus) Then Exit For

                        If intCaseStatus = StateCodes.Num(2) Then

                            'Looking for strippers
                            strAux = Trim(Right(strariN(StateCodes.Num(1)), Len(strariN(StateCodes.Num(1))) - StateCodes.Num(279)))
                            intFlowStripNum = intFlowStripNum + StateCodes.Num(1)

                            If newSimCase(intTot2)(intFlowStripNum).TwrName <> strAux Then
                                intCaseStatus = StateCodes.Num(352)
                                Exit For
                            End If
                        Else

                            'Checking if there is a stripper steam
                            If strariN(StateCodes.Num(145)) = TextTable.Text(19274) Then

                                ' A row of type TextTable.Text(19274) has no stream name of its
                                ' own. A stream named from TextTable.Text(19276) and the tower
                                ' name is looked up with the flag on, given that phase and a rate
                                ' scaled by StateCodes.Real(29), and then the fields are shifted
                                ' so this name sits in the name field and the row reads like any
                                ' other.
                                TempLine = TextTable.Text(19276) & newSimCase(intTot2).TwrName
                                intStreamNumber = newSimCase.intFindStream(TempLine, StateCodes.Num(1) <> 0)

                                With newSimCase.StreamP(intStreamNumber)
                                    .StreamPhase = TextTable.Text(19274)
                                    .Rate = Val(strariN(StateCodes.Num(107))) * StateCodes.Real(29)
                                End With

                                strariN(StateCodes.Num(117)) = strariN(StateCodes.Num(107))
                                strariN(StateCodes.Num(107)) = strariN(StateCodes.Num(2))
                                strariN(StateCodes.Num(2)) = strariN(StateCodes.Num(145))
                                strariN(StateCodes.Num(145)) = TempLine

                            End If

                            msglTrayNoLoad = StateCodes.Num(0) <> 0
                            ' Rows classified as StateCodes.Num(117) are passed to SetTrayStreamName as
                            ' feeds; all other rows are products.
                            If intCaseStatus = StateCodes.Num(117) Then msglTrayNoLoad = StateCodes.Num(1) <> 0
                            twr = newSimCase(intTot2)
                            ' The report tray number is in field StateCodes.Num(107); for a
                            ' stripper it is made local by subtracting MainTwrBasTray.
                            intTrayNum = CShort(Val(strariN(StateCodes.Num(107))))
                            If intTrayNum > StateCodes.Num(0) Then
                                If intFlowStripNum = StateCodes.Num(0) Then
                                    SetTrayStreamName(msglTrayNoLoad, twr.TrayD(intTrayNum))
                                Else
                                    intTrayNum = intTrayNum - twr(intFlowStripNum).MainTwrBasTray
                                    SetTrayStreamName(msglTrayNoLoad, twr(intFlowStripNum)(intTrayNum))
                                End If
                                intTemp2 = newSimCase.intFindStream(strariN(StateCodes.Num(145)), StateCodes.Num(1) <> 0)
                            End If
                            twr = Nothing
                        End If
                    Next

                End If

                ' Stream rate table: the units row two lines down gives the mass-rate unit at
                ' field StateCodes.Num(117), and one more header line is skipped before the rows.
                If intCaseStatus = StateCodes.Num(86) Then
                    'Stream rates and phases
                    intCaseStatus = Import_Ln_GetPro(numDoc, strLine, StateCodes.Num(1) <> 0)
                    intCaseStatus = Import_Ln_GetPro(numDoc, strLine, StateCodes.Num(1) <> 0)
                    Import_Ln_Conv(strLine, StateCodes.Num(0) <> 0)

                    If strMaSR <> strariN(StateCodes.Num(117)) Then
                        sngMaSR = m_UnitConvert.GetConversionConstant(TextTable.Text(19379), nVapPress, strariN(StateCodes.Num(117)), StateCodes.Num(1) <> 0)
                        newSimCase.intMasrUnitID = nVapPress
                        strMaSR = strariN(StateCodes.Num(117))
                    End If

                    intCaseStatus = Import_Ln_GetPro(numDoc, strLine, StateCodes.Num(1) <> 0)
                    For j = StateCodes.Num(1) To StateCodes.Num(355)
                        intCaseStatus = Import_Ln_GetPro(numDoc, strLine, StateCodes.Num(1) <> 0)
                        If intCaseStatus = StateCodes.Num(352) Or intCaseStatus = StateCodes.Num(10) Or intCaseStatus = StateCodes.Num(109) Or intCaseStatus = StateCodes.Num(350) Or intCaseStatus = StateCodes.Num(112) Or IsTrayTableCode(intCaseStatus) Then Exit For

                        If intCaseStatus = StateCodes.Num(2) Then
                        Else
                            If strariN(StateCodes.Num(2)) = TextTable.Text(19274) Then
                            Else
                                ' Rows of phase TextTable.Text(19274) are skipped because the
                                ' assignment table already set those streams. For the others,
                                ' intFindStream is called with its flag off and a result of zero
                                ' or less skips the row. Phase TextTable.Text(19380) sets the
                                ' vapour rate and any other phase sets the liquid rate, each also
                                ' copied into Rate.
                                intStreamNumber = newSimCase.intFindStream(strariN(StateCodes.Num(145)), StateCodes.Num(0) <> 0)
                                If intStreamNumber > StateCodes.Num(0) Then
                                    newSimCase.StreamP(intStreamNumber).StreamPhase = strariN(StateCodes.Num(2))
                                    If strariN(StateCodes.Num(2)) = TextTable.Text(19380) Then
                                        newSimCase.StreamP(intStreamNumber).VapRate = ParseNumber(strariN(StateCodes.Num(117))) * sngMaSR
                                        newSimCase.StreamP(intStreamNumber).Rate = newSimCase.StreamP(intStreamNumber).VapRate
                                    Else
                                        newSimCase.StreamP(intStreamNumber).LiqRate = ParseNumber(strariN(StateCodes.Num(117))) * sngMaSR
                                        newSimCase.StreamP(intStreamNumber).Rate = newSimCase.StreamP(intStreamNumber).LiqRate
                                    End If
                                End If
                            End If
                        End If
                    Next
                End If

                ' This status only marks the current tower as refluxed; SolidGasName reads
                ' isReflux when typing the first section.
                If intCaseStatus = StateCodes.Num(347) Then newSimCase(intTot2).isReflux = StateCodes.Num(1) <> 0

                ' Pumparound table: the header fields already split by Import_Ln_GetPro give the
                ' temperature unit, and the next line gives the STD, mass-rate and liquid-volume
                ' units.
                If intCaseStatus = StateCodes.Num(109) Then
                    'Pumparounds

                    If strTempUnit <> strariN(StateCodes.Num(2)) Then
                        sngTempUnit = m_UnitConvert.GetConversionConstant(TextTable.Text(19291), nVapPress, strariN(StateCodes.Num(2)), StateCodes.Num(1) <> 0)
                        newSimCase.intTempUnitID = nVapPress
                        strTempUnit = strariN(StateCodes.Num(2))
                    End If

                    intCaseStatus = Import_Ln_GetPro(numDoc, strLine, StateCodes.Num(1) <> 0)

                    If strSTD <> strariN(StateCodes.Num(10)) Then
                        sngSTD = m_UnitConvert.GetConversionConstant(TextTable.Text(19390), nVapPress, strariN(StateCodes.Num(10)), StateCodes.Num(1) <> 0)
                        strSTD = strariN(StateCodes.Num(10))
                    End If

                    If strMaSR <> strariN(StateCodes.Num(109)) Then
                        sngMaSR = m_UnitConvert.GetConversionConstant(TextTable.Text(19379), nVapPress, strariN(StateCodes.Num(109)), StateCodes.Num(1) <> 0)
                        newSimCase.intMasrUnitID = nVapPress
                        strMaSR = strariN(StateCodes.Num(109))
                    End If

                    'Liquid Volume
                    If Left(strariN(StateCodes.Num(350)), StateCodes.Num(2)) = TextTable.Text(19363) Then
                        strariN(StateCodes.Num(350)) = Right(strariN(StateCodes.Num(350)), Len(strariN(StateCodes.Num(350))) - StateCodes.Num(107))
                    End If

                    If strVCUnit <> strariN(StateCodes.Num(350)) Then
                        sngVCUnit = m_UnitConvert.GetConversionConstant(TextTable.Text(19367), nVapPress, strariN(StateCodes.Num(350)), StateCodes.Num(1) <> 0)
                        strVCUnit = strariN(StateCodes.Num(350))
                    End If

                    intCaseStatus = Import_Ln_GetPro(numDoc, strLine, StateCodes.Num(1) <> 0)

                    For j = StateCodes.Num(1) To StateCodes.Num(355)
                        intCaseStatus = Import_Ln_GetPro(numDoc, strLine, StateCodes.Num(1) <> 0)
                        If intCaseStatus = StateCodes.Num(352) Or intCaseStatus = StateCodes.Num(10) Or intCaseStatus = StateCodes.Num(109) Or intCaseStatus = StateCodes.Num(350) Or intCaseStatus = StateCodes.Num(4) Then Exit For

                        ' Each row names a draw tray in field StateCodes.Num(1) and a return tray
                        ' in field StateCodes.Num(145). Each is used only when it lies between 1
                        ' and intTrayCount, the number of tray rows in the temperature table, and
                        ' the row's mass-rate field is positive.
                        intPATray = CShort(Val(strariN(StateCodes.Num(1))))

                        If intPATray > StateCodes.Num(0) And intPATray <= intTrayCount And Val(strariN(StateCodes.Num(109))) > StateCodes.Real(0) Then 'Pump out

                            ' Draw-tray rates accumulate, so several pumparounds on one tray add
                            ' up. The liquid share multiplies by field StateCodes.Num(117) and the
                            ' vapour share by StateCodes.Real(28) minus that field. PumparoundID
                            ' on the draw tray points at the return tray.
                            With newSimCase(intTot2).TrayD(intPATray)
                                .LiqPumpOutRate = .LiqPumpOutRate + Val(strariN(StateCodes.Num(109))) * sngMaSR * Val(strariN(StateCodes.Num(117)))
                                .LiqPumpOutMolRate = .LiqPumpOutMolRate + Val(strariN(StateCodes.Num(10))) * sngSTD * Val(strariN(StateCodes.Num(117)))
                                .LiqPumpOutVolRate = .LiqPumpOutVolRate + Val(strariN(StateCodes.Num(350))) * sngVCUnit * Val(strariN(StateCodes.Num(117)))
                                .VapPumpOutRate = .VapPumpOutRate + Val(strariN(StateCodes.Num(109))) * sngMaSR * (StateCodes.Real(28) - Val(strariN(StateCodes.Num(117))))
                                .PumparoundID = CShort(Val(strariN(StateCodes.Num(145))))
                            End With

                        End If

                        intPATray = CShort(Val(strariN(StateCodes.Num(145))))

                        If intPATray > StateCodes.Num(0) And intPATray <= intTrayCount And Val(strariN(StateCodes.Num(109))) > StateCodes.Real(0) Then

                            'Sets the content in Pump Ins
                            With newSimCase(intTot2).TrayD(intPATray)
                                ' Return-tray rates use field StateCodes.Num(252) in the same way.
                                ' PumparoundID here points back at the draw tray, which
                                ' ImportSimFile uses to compute the returned liquid density. The
                                ' liquid and vapour return temperatures are set to the same value.
                                .LiqPumpInRate = .LiqPumpInRate + Val(strariN(StateCodes.Num(109))) * sngMaSR * Val(strariN(StateCodes.Num(252)))
                                .VapPumpInRate = .VapPumpInRate + Val(strariN(StateCodes.Num(109))) * sngMaSR * (StateCodes.Real(28) - Val(strariN(StateCodes.Num(252))))
                                .LiqPumpInMolRate = .LiqPumpInMolRate + Val(strariN(StateCodes.Num(10))) * sngSTD * Val(strariN(StateCodes.Num(252)))
                                .LiqPumpInVolRate = .LiqPumpInVolRate + Val(strariN(StateCodes.Num(350))) * sngVCUnit * Val(strariN(StateCodes.Num(252)))
                                .LiqPumpInTemp = tempConv(sngTempUnit, Val(strariN(StateCodes.Num(107))))
                                .VapPumpInTemp = .LiqPumpInTemp
                                .PumparoundID = CShort(Val(strariN(StateCodes.Num(1))))
                            End With

                        End If

                    Next

                End If

                ' Tray property table: IsConvCase decides whether tempC fills liquid (true) or
                ' vapour fields. Four statuses mark from-tray or to-tray tables, whose unit fields
                ' sit at other positions than in net tables.
                If IsTrayTableCode(intCaseStatus) Then

                    msgConvCase_C = IsConvCase(intCaseStatus)
                    ' Statuses StateCodes.Num(243) and StateCodes.Num(242) set boolOutput, and
                    ' StateCodes.Num(251) and StateCodes.Num(250) set boolInput; all others are
                    ' net tables. boolInput reaches tempC as msgToTray and boolOutput as
                    ' msgFromTray.
                    If intCaseStatus = StateCodes.Num(243) Or intCaseStatus = StateCodes.Num(242) Or intCaseStatus = StateCodes.Num(251) Or intCaseStatus = StateCodes.Num(250) Then
                        If intCaseStatus = StateCodes.Num(243) Or intCaseStatus = StateCodes.Num(242) Then
                            boolOutput = StateCodes.Num(1) <> 0
                            boolInput = StateCodes.Num(0) <> 0
                        Else
                            boolOutput = StateCodes.Num(0) <> 0
                            boolInput = StateCodes.Num(1) <> 0
                        End If
                    Else
                        boolOutput = StateCodes.Num(0) <> 0
                        boolInput = StateCodes.Num(0) <> 0
                    End If

                    'Density unit
                    If boolInput Or boolOutput Then
                        ' Unit labels come from the header row already split by Import_Ln_GetPro.
                        ' Their positions depend on both the liquid or vapour choice and the table
                        ' kind, and each factor is refreshed only when its label changed.
                        If msgConvCase_C Then
                            strUnit = strariN(StateCodes.Num(117))
                        Else
                            strUnit = strariN(StateCodes.Num(252))
                        End If
                    Else
                        strUnit = strariN(StateCodes.Num(1))
                    End If

                    If strDens <> strUnit Then
                        sngDens = m_UnitConvert.GetConversionConstant(TextTable.Text(19368), nVapPress, strUnit, StateCodes.Num(1) <> 0)
                        newSimCase.intDensUnitID = nVapPress
                        strDens = strUnit
                    End If

                    'Mass Flow Rate
                    If boolInput Or boolOutput Then
                        If msgConvCase_C Then
                            strUnit = strariN(StateCodes.Num(107))
                        Else
                            strUnit = strariN(StateCodes.Num(117))
                        End If
                    Else
                        strUnit = strariN(StateCodes.Num(2))
                    End If

                    If strMaSR <> strUnit Then
                        sngMaSR = m_UnitConvert.GetConversionConstant(TextTable.Text(19379), nVapPress, strUnit, StateCodes.Num(1) <> 0)
                        newSimCase.intMasrUnitID = nVapPress
                        strMaSR = strUnit
                    End If

                    ' Net tables carry a standard-volume unit, from/to tables a viscosity unit,
                    ' and only liquid from/to tables a surface-tension unit.
                    If Not boolInput And Not boolOutput Then
                        If strVCUnit <> strariN(StateCodes.Num(107)) Then
                            sngVCUnit = m_UnitConvert.GetConversionConstant(TextTable.Text(19367), nVapPress, strariN(StateCodes.Num(107)), StateCodes.Num(1) <> 0)
                            strVCUnit = strariN(StateCodes.Num(107))
                        End If
                    End If

                    If boolInput Or boolOutput Then
                        If msgConvCase_C Then
                            strUnit = strariN(StateCodes.Num(252))
                        Else
                            strUnit = strariN(StateCodes.Num(10))
                        End If
                        If strViscUnit <> strUnit Then
                            sngViscUnit = m_UnitConvert.GetConversionConstant(TextTable.Text(19373), nVapPress, strUnit, StateCodes.Num(1) <> 0)
                            strViscUnit = strUnit
                        End If
                        If msgConvCase_C Then
                            strUnit = strariN(StateCodes.Num(10))
                            If strSTUnit <> strUnit Then
                                sngSTUnit = m_UnitConvert.GetConversionConstant(TextTable.Text(19350), nVapPress, strUnit, StateCodes.Num(1) <> 0)
                                strSTUnit = strUnit
                            End If
                        End If

                    End If

                    ' Skips one header line before the rows.
                    intCaseStatus = Import_Ln_GetPro(numDoc, strLine, StateCodes.Num(1) <> 0)

                    intTrayNum = StateCodes.Num(0)
                    ' Unless the previous stripper heading was in liquid-cuts form, stripper
                    ' counting restarts at the main tower.
                    If Not msgLiqCuts Then intFlowStripNum = StateCodes.Num(0)

                    ' msgCaseHasAStripper is cleared so that it reports only on this table.
                    msgCaseHasAStripper = StateCodes.Num(0) <> 0
                    For j = StateCodes.Num(1) To StateCodes.Num(355)
                        intCaseStatus = Import_Ln_GetPro(numDoc, strLine, StateCodes.Num(1) <> 0)

                        ' These statuses end the table; a new tray-table status is kept and
                        ' dispatched by the main loop.
                        If intCaseStatus = StateCodes.Num(217) Or intCaseStatus = StateCodes.Num(103) Or intCaseStatus = StateCodes.Num(279) Or intCaseStatus = StateCodes.Num(89) Or IsTrayTableCode(intCaseStatus) Or intCaseStatus = StateCodes.Num(4) Then Exit For
                        ' A stripper heading in either form must carry the name of the next
                        ' stripper, or the import ends. A liquid-cuts heading
                        ' (StateCodes.Num(276)) also ends this table after advancing the stripper
                        ' counter.
                        If intCaseStatus = StateCodes.Num(2) Or intCaseStatus = StateCodes.Num(276) Then
                            If intCaseStatus = StateCodes.Num(2) Then
                                strAux = Trim(Right(strariN(StateCodes.Num(1)), Len(strariN(StateCodes.Num(1))) - StateCodes.Num(279)))
                                msgLiqCuts = StateCodes.Num(0) <> 0
                            Else
                                strAux = strariN(StateCodes.Num(145))
                                msgLiqCuts = StateCodes.Num(1) <> 0
                            End If

                            intTrayNum = StateCodes.Num(0)

                            intFlowStripNum = intFlowStripNum + StateCodes.Num(1)
                            If newSimCase(intTot2)(intFlowStripNum).TwrName <> strAux Then
                                intCaseStatus = StateCodes.Num(352)
                                Exit For
                            End If

                            If intCaseStatus = StateCodes.Num(276) Then Exit For

                        Else
                            ' Rows are accepted strictly in sequence. While no tray has been
                            ' taken, a row whose number equals StateCodes.Real(30) first sets the
                            ' counter to StateCodes.Num(1).
                            If intTrayNum = StateCodes.Num(0) And Val(strariN(StateCodes.Num(1))) = StateCodes.Real(30) Then intTrayNum = StateCodes.Num(1)
                            If Val(strariN(StateCodes.Num(1))) = intTrayNum + StateCodes.Num(1) Then
                                intTrayNum = intTrayNum + StateCodes.Num(1)
                                twr = newSimCase(intTot2)
                                If intFlowStripNum = StateCodes.Num(0) Then
                                    tempC(msgConvCase_C, boolInput, boolOutput, twr.TrayD(intTrayNum))
                                    ' Reaching the main tower's last tray when it has no
                                    ' strippers, or the last tray of its last stripper, in a
                                    ' liquid table sets msgCaseHasAStripper. That ends the table
                                    ' and lets a following monitor table be taken.
                                    If msgConvCase_C And intTrayNum = twr.NumberOfTrays And twr.NumberOfStrippers = StateCodes.Num(0) Then msgCaseHasAStripper = StateCodes.Num(1) <> 0
                                Else
                                    tempC(msgConvCase_C, boolInput, boolOutput, twr(intFlowStripNum)(intTrayNum))

                                    If msgConvCase_C And twr.NumberOfStrippers = intFlowStripNum Then

                                        If intTrayNum = twr(intFlowStripNum).NumberOfTrays Then
                                            msgCaseHasAStripper = StateCodes.Num(1) <> 0
                                        End If

                                    End If

                                End If
                                twr = Nothing
                            End If
                        End If

                        If msgCaseHasAStripper Then Exit For
                    Next

                End If
                ' Monitor table: units for thermal conductivity and viscosity, then surface
                ' tension on the next line. Rows go to conv_C tray by tray, accepted in sequence
                ' as in the tray tables, and the tower's section ends afterwards, so another tower
                ' header is needed.
                If intCaseStatus = StateCodes.Num(217) Then
                    'Monitor

                    intCaseStatus = Import_Ln_GetPro(numDoc, strLine, StateCodes.Num(1) <> 0)
                    If strThCondUnit <> strariN(StateCodes.Num(1)) Then
                        sngThCondUnit = m_UnitConvert.GetConversionConstant(TextTable.Text(19355), nVapPress, strariN(StateCodes.Num(1)), StateCodes.Num(1) <> 0)
                        strThCondUnit = strariN(StateCodes.Num(1))
                    End If

                    If strViscUnit <> strariN(StateCodes.Num(145)) Then
                        sngViscUnit = m_UnitConvert.GetConversionConstant(TextTable.Text(19373), nVapPress, strariN(StateCodes.Num(145)), StateCodes.Num(1) <> 0)
                        strViscUnit = strariN(StateCodes.Num(145))
                    End If

                    intCaseStatus = Import_Ln_GetPro(numDoc, strLine, StateCodes.Num(1) <> 0)

                    If strSTUnit <> strariN(StateCodes.Num(117)) Then
                        sngSTUnit = m_UnitConvert.GetConversionConstant(TextTable.Text(19350), nVapPress, strariN(StateCodes.Num(117)), StateCodes.Num(1) <> 0)
                        strSTUnit = strariN(StateCodes.Num(117))
                    End If
                    intTrayNum = StateCodes.Num(0)
                    intFlowStripNum = StateCodes.Num(0)

                    msgCaseHasAStripper = StateCodes.Num(0) <> 0
                    For j = StateCodes.Num(1) To StateCodes.Num(355)
                        intCaseStatus = Import_Ln_GetPro(numDoc, strLine, StateCodes.Num(1) <> 0)
                        If intCaseStatus = StateCodes.Num(103) Or intCaseStatus = StateCodes.Num(279) Or intCaseStatus = StateCodes.Num(89) Then Exit For
                        If intCaseStatus = StateCodes.Num(2) Then
                            strAux = Trim(Right(strariN(StateCodes.Num(1)), Len(strariN(StateCodes.Num(1))) - StateCodes.Num(279)))
                            intTrayNum = StateCodes.Num(0)
                            intFlowStripNum = intFlowStripNum + StateCodes.Num(1)
                            If newSimCase(intTot2)(intFlowStripNum).TwrName <> strAux Then
                                intCaseStatus = StateCodes.Num(352)
                                Exit For
                            End If

                        Else
                            If intTrayNum = StateCodes.Num(0) And Val(strariN(StateCodes.Num(1))) = StateCodes.Real(30) Then intTrayNum = StateCodes.Num(1)
                            If Val(strariN(StateCodes.Num(1))) = intTrayNum + StateCodes.Num(1) Then
                                intTrayNum = intTrayNum + StateCodes.Num(1)
                                twr = newSimCase(intTot2)
                                If intFlowStripNum = StateCodes.Num(0) Then
                                    conv_C(twr.TrayD(intTrayNum))
                                    If intTrayNum = twr.NumberOfTrays And twr.NumberOfStrippers = StateCodes.Num(0) Then msgCaseHasAStripper = StateCodes.Num(1) <> 0
                                Else
                                    conv_C(twr(intFlowStripNum)(intTrayNum))
                                    If twr.NumberOfStrippers = intFlowStripNum Then
                                        If intTrayNum = twr(intFlowStripNum).NumberOfTrays Then
                                            msgCaseHasAStripper = StateCodes.Num(1) <> 0
                                        End If
                                    End If
                                End If
                                twr = Nothing
                                If msgCaseHasAStripper Then Exit For
                            End If
                        End If
                    Next

                    ' Leaving the section means the following passes look only for a tower header,
                    ' a stream header or a monitor.
                    msglWasInSection = StateCodes.Num(0) <> 0

                End If
            End If

            ' Stream block: the header lists up to StateCodes.Num(107) stream names after the
            ' first field. TempLine keeps the key in field StateCodes.Num(145), so a later header
            ' with the same key is read as part of the same block.
            If intCaseStatus = StateCodes.Num(279) Then
                'There has been a search or the end of the simulation
                If msglWasInSection Then msglWasInSection = StateCodes.Num(0) <> 0
                intTemp3 = StateCodes.Num(107)
                msgAutoStripperSearch = StateCodes.Num(0) <> 0
                msglAlgExist = StateCodes.Num(1) <> 0
                TempLine = strariN(StateCodes.Num(145))
                For i = StateCodes.Num(1) To StateCodes.Num(107)
                    If Len(strariN(i + StateCodes.Num(1))) > StateCodes.Num(0) Then
                        ' intFindStream is called with its flag off. A column whose result is zero
                        ' or less keeps that index in intarii and is skipped when values are
                        ' stored.
                        intStreamNumber = newSimCase.intFindStream(strariN(i + StateCodes.Num(1)), StateCodes.Num(0) <> 0)
                        intarii(i) = intStreamNumber

                        If intStreamNumber > StateCodes.Num(0) Then msgAutoStripperSearch = StateCodes.Num(1) <> 0
                    Else
                        intTemp3 = i - StateCodes.Num(1)
                        Exit For
                    End If
                    If strariN(i + StateCodes.Num(1)) = TextTable.Text(19356) Then intCaseStatus = StateCodes.Num(0)

                Next

                ' Property rows are read only when at least one header name matched a stream;
                ' otherwise the status is cleared.
                If msgAutoStripperSearch Then

                    msgConvergedCase = StateCodes.Num(0) <> 0

                    intCaseStatus = Import_Ln_GetPro(numDoc, strLine, StateCodes.Num(1) <> 0)
                    For j = StateCodes.Num(1) To StateCodes.Num(355)
                        ' Statuses below StateCodes.Num(97), other than a stream header, are
                        ' replaced by a fresh read, while a property-block status left by the
                        ' inner loop is dispatched as it is.
                        If intCaseStatus < StateCodes.Num(97) And intCaseStatus <> StateCodes.Num(279) Then intCaseStatus = Import_Ln_GetPro(numDoc, strLine, StateCodes.Num(1) <> 0)
                        If intCaseStatus = StateCodes.Num(352) Or intCaseStatus = StateCodes.Num(211) Then Exit For

                        ' A stream header with the same key continues the block; a different key
                        ' ends it and stays set for the main loop.
                        If intCaseStatus = StateCodes.Num(279) Then
                            If TempLine <> strariN(StateCodes.Num(145)) Then Exit For
                            intCaseStatus = StateCodes.Num(0)
                        End If

                        Select Case intCaseStatus
                            ' Stream descriptor row: phases are stored only until one has been
                            ' written, so a continuation header does not overwrite them.
                            Case StateCodes.Num(124)
                                'Stream Descriptor
                                If Not msgConvergedCase Then
                                    For i = StateCodes.Num(1) To intTemp3
                                        If intarii(i) > StateCodes.Num(0) Then
                                            newSimCase.StreamP(intarii(i)).StreamPhase = strariN(i + StateCodes.Num(1))
                                            msgConvergedCase = StateCodes.Num(1) <> 0
                                        End If
                                    Next
                                End If
                            ' A property block: intTemp2 keeps its status, whose offset from
                            ' StateCodes.Num(97) or StateCodes.Num(79) chooses which stream field
                            ' each row fills. Rows are read until a stream header, end of file, or
                            ' a status above StateCodes.Num(211).
                            Case StateCodes.Num(97) To StateCodes.Num(97) + StateCodes.Num(252)
                                intTemp2 = intCaseStatus
                                msgStrDone = StateCodes.Num(0) <> 0
                                For jj = StateCodes.Num(1) To StateCodes.Num(355)
                                    intCaseStatus = Import_Ln_GetPro(numDoc, strLine, StateCodes.Num(1) <> 0)
                                    Import_Ln_Conv(strLine, StateCodes.Num(0) <> 0)

                                    If intCaseStatus = StateCodes.Num(279) Or intCaseStatus = StateCodes.Num(352) _
                                      Or intCaseStatus > StateCodes.Num(211) Then Exit For
                                    ' A first field containing TextTable.Text(19328) ends the
                                    ' block. The next three tests map several label spellings onto
                                    ' one label each, so that a single Case handles them.
                                    If InStr(StateCodes.Num(1), strariN(StateCodes.Num(1)), TextTable.Text(19328), StateCodes.Num(0)) > StateCodes.Num(0) Then Exit For
                                    If InStr(StateCodes.Num(1), strariN(StateCodes.Num(1)), TextTable.Text(19332), StateCodes.Num(0)) > StateCodes.Num(0) Then strariN(StateCodes.Num(1)) = TextTable.Text(19341)
                                    If InStr(StateCodes.Num(1), strariN(StateCodes.Num(1)), TextTable.Text(19450), StateCodes.Num(0)) > StateCodes.Num(0) Then strariN(StateCodes.Num(1)) = TextTable.Text(19425)
                                    If InStr(StateCodes.Num(1), strariN(StateCodes.Num(1)), TextTable.Text(19414), StateCodes.Num(0)) > StateCodes.Num(0) _
                                        Or InStr(StateCodes.Num(1), strariN(StateCodes.Num(1)), TextTable.Text(19395), StateCodes.Num(0)) > StateCodes.Num(0) Then strariN(StateCodes.Num(1)) = TextTable.Text(19403)

                                    Select Case strariN(StateCodes.Num(1))
                                        ' Every labelled row clears msgStrDone, ending any rate
                                        ' block opened by the TextTable.Text(19629) label.
                                        Case TextTable.Text(19504)
                                            msgStrDone = StateCodes.Num(0) <> 0
                                            ' Temperatures are taken only in blocks with status
                                            ' StateCodes.Num(97), StateCodes.Num(278) or
                                            ' StateCodes.Num(79).
                                            If intTemp2 = StateCodes.Num(97) Or intTemp2 = StateCodes.Num(278) Or intTemp2 = StateCodes.Num(79) Then
                                                If strTempUnit <> strariN(StateCodes.Num(145)) Then
                                                    sngTempUnit = m_UnitConvert.GetConversionConstant(TextTable.Text(19291), nVapPress, strariN(StateCodes.Num(145)), StateCodes.Num(1) <> 0)
                                                    newSimCase.intTempUnitID = nVapPress
                                                    strTempUnit = strariN(StateCodes.Num(145))
                                                End If
                                                For i = StateCodes.Num(1) To intTemp3
                                                    If intarii(i) > StateCodes.Num(0) Then newSimCase.StreamP(intarii(i)).Temperature = tempConv(sngTempUnit, ParseNumber(strariN(i + StateCodes.Num(145))))
                                                Next
                                            End If
                                        Case TextTable.Text(19516)
                                            msgStrDone = StateCodes.Num(0) <> 0
                                            ' Enthalpy: intCol is the field just before the
                                            ' values. The code tries the cached label, then the
                                            ' labels on the next line, then field
                                            ' StateCodes.Num(145), then a label SearchWUnit left
                                            ' in strariS, and accepts the first label whose factor
                                            ' is above zero.
                                            intCol = StateCodes.Num(0)
                                            strariS(StateCodes.Num(145)) = Nothing
                                            If mstrMolWtVap = strariN(StateCodes.Num(145)) Then
                                                intCol = StateCodes.Num(145)
                                            Else
                                                SearchWUnit(StateCodes.Num(1))
                                                intCaseStatus = Import_Ln_GetPro(numDoc, strLine, StateCodes.Num(1) <> 0)
                                                If strariN(StateCodes.Num(1)) = TextTable.Text(19516) Then
                                                    If mstrMolWtVap = strariN(StateCodes.Num(145)) Then intCol = StateCodes.Num(145)
                                                Else
                                                    If mstrMolWtVap = strariN(StateCodes.Num(1)) Then
                                                        intCol = StateCodes.Num(1)
                                                    Else
                                                        msngMolWtVap = m_UnitConvert.GetConversionConstant(TextTable.Text(19624), nVapPress, strariN(StateCodes.Num(1)), StateCodes.Num(1) <> 0)
                                                        If msngMolWtVap > StateCodes.Real(0) Then
                                                            intCol = StateCodes.Num(1)
                                                            mstrMolWtVap = strariN(StateCodes.Num(1))
                                                        End If
                                                    End If
                                                End If
                                            End If
                                            If intCol = StateCodes.Num(0) Then
                                                msngMolWtVap = m_UnitConvert.GetConversionConstant(TextTable.Text(19624), nVapPress, strariN(StateCodes.Num(145)), StateCodes.Num(1) <> 0)
                                                If msngMolWtVap > StateCodes.Real(0) Then
                                                    intCol = StateCodes.Num(145)
                                                    mstrMolWtVap = strariN(StateCodes.Num(145))
                                                End If
                                            End If
                                            If intCol = StateCodes.Num(0) Then
                                                msngMolWtVap = m_UnitConvert.GetConversionConstant(TextTable.Text(19624), nVapPress, strariS(StateCodes.Num(145)), StateCodes.Num(1) <> 0)
                                                If msngMolWtVap > StateCodes.Real(0) Then
                                                    intCol = StateCodes.Num(145)
                                                    mstrMolWtVap = strariS(StateCodes.Num(145))
                                                    SearchWUnit(-1)
                                                End If
                                            End If
                                            ' Stream i reads field intCol + i; nothing is stored
                                            ' when no label was accepted.
                                            If intCol > StateCodes.Num(0) Then
                                                For i = StateCodes.Num(1) To intTemp3
                                                    If intarii(i) > StateCodes.Num(0) Then
                                                        sngValue = ParseNumber(strariN(intCol + i)) * msngMolWtVap
                                                        newSimCase.StreamP(intarii(i)).Enthalpy = sngValue
                                                    End If
                                                Next
                                            End If
                                        Case TextTable.Text(19493)
                                            msgStrDone = StateCodes.Num(0) <> 0
                                            If strPresUnit <> strariN(StateCodes.Num(145)) Then
                                                sngPresUnit = m_UnitConvert.GetConversionConstant(TextTable.Text(19292), nVapPress, strariN(StateCodes.Num(145)), StateCodes.Num(1) <> 0)
                                                newSimCase.intPresUnitID = nVapPress
                                                strPresUnit = strariN(StateCodes.Num(145))
                                            End If
                                            For i = StateCodes.Num(1) To intTemp3
                                                If intarii(i) > StateCodes.Num(0) Then newSimCase.StreamP(intarii(i)).Pressure = ParseNumber(strariN(i + StateCodes.Num(145))) * sngPresUnit
                                            Next
                                        Case TextTable.Text(19474)
                                            msgStrDone = StateCodes.Num(0) <> 0
                                            For i = StateCodes.Num(1) To intTemp3
                                                If intarii(i) > StateCodes.Num(0) Then
                                                    sngValue = ParseNumber(strariN(i + StateCodes.Num(145)))
                                                    With newSimCase.StreamP(intarii(i))
                                                        ' The offset from StateCodes.Num(97) selects total,
                                                        ' vapour, liquid or dry molecular weight.
                                                        Select Case intTemp2 - StateCodes.Num(97)
                                                            Case 0, 1
                                                                .MW = sngValue
                                                            Case 2
                                                                .VapMW = sngValue
                                                            Case 3
                                                                .LiqMW = sngValue
                                                            Case 4
                                                                .DryMW = sngValue
                                                            Case 5
                                                                .DryVapMW = sngValue
                                                            Case 6
                                                                .DryLiqMW = sngValue
                                                        End Select
                                                    End With
                                                End If
                                            Next
                                        Case TextTable.Text(19425)
                                            msgStrDone = StateCodes.Num(0) <> 0
                                            ' Gravity values start after field StateCodes.Num(1),
                                            ' or after StateCodes.Num(145) when the line contains
                                            ' TextTable.Text(19450). The offset from
                                            ' StateCodes.Num(79) picks the field.
                                            intCol = StateCodes.Num(1)
                                            If InStr(StateCodes.Num(1), strLine, TextTable.Text(19450), StateCodes.Num(0)) > StateCodes.Num(0) Then intCol = StateCodes.Num(145)
                                            For i = StateCodes.Num(1) To intTemp3
                                                If intarii(i) > StateCodes.Num(0) Then
                                                    sngValue = ParseNumber(strariN(intCol + i))
                                                    With newSimCase.StreamP(intarii(i))
                                                        Select Case intTemp2 - StateCodes.Num(79)
                                                            Case 2
                                                                .SpecGravity = sngValue
                                                            Case 0, 3
                                                                .VapSpecGravity = sngValue
                                                            Case 1, 4
                                                                .LiqSpecGravity = sngValue
                                                        End Select
                                                    End With
                                                End If
                                            Next
                                        Case TextTable.Text(19459), TextTable.Text(19341)
                                            msgStrDone = StateCodes.Num(0) <> 0
                                            ' Density rows are used only in the StateCodes.Num(79)
                                            ' block (vapour) and the StateCodes.Num(138) block
                                            ' (liquid). A row carrying the mapped label
                                            ' TextTable.Text(19341) overwrites the value; any
                                            ' other density label only fills a zero value.
                                            If intTemp2 = StateCodes.Num(79) Or intTemp2 = StateCodes.Num(138) Then
                                                If strDens <> strariN(StateCodes.Num(145)) Then
                                                    sngDens = m_UnitConvert.GetConversionConstant(TextTable.Text(19368), nVapPress, strariN(StateCodes.Num(145)), StateCodes.Num(1) <> 0)
                                                    newSimCase.intDensUnitID = nVapPress
                                                    strDens = strariN(StateCodes.Num(145))
                                                End If
                                                For i = StateCodes.Num(1) To intTemp3
                                                    If intarii(i) > StateCodes.Num(0) Then
                                                        sngValue = ParseNumber(strariN(i + StateCodes.Num(145))) * sngDens
                                                        With newSimCase.StreamP(intarii(i))
                                                            Select Case intTemp2
                                                                Case StateCodes.Num(79)
                                                                    If strariN(StateCodes.Num(1)) = TextTable.Text(19341) Or .VapDens = StateCodes.Real(0) Then .VapDens = sngValue
                                                                Case StateCodes.Num(138)
                                                                    If strariN(StateCodes.Num(1)) = TextTable.Text(19341) Or .LiqDens = StateCodes.Real(0) Then .LiqDens = sngValue
                                                            End Select
                                                        End With
                                                    End If
                                                Next
                                            End If
                                        Case TextTable.Text(19403)
                                            msgStrDone = StateCodes.Num(0) <> 0
                                            If strThCondUnit <> strariN(StateCodes.Num(145)) Then
                                                sngThCondUnit = m_UnitConvert.GetConversionConstant(TextTable.Text(19355), nVapPress, strariN(StateCodes.Num(145)), StateCodes.Num(1) <> 0)
                                                strThCondUnit = strariN(StateCodes.Num(145))
                                            End If
                                            For i = StateCodes.Num(1) To intTemp3
                                                If intarii(i) > StateCodes.Num(0) Then
                                                    sngValue = ParseNumber(strariN(i + StateCodes.Num(145))) * sngThCondUnit
                                                    With newSimCase.StreamP(intarii(i))
                                                        ' Offsets 0 and 3 from StateCodes.Num(79) give
                                                        ' vapour values and offsets 1 and 4 give liquid
                                                        ' values; other offsets store nothing.
                                                        Select Case intTemp2 - StateCodes.Num(79)
                                                            Case 0, 3
                                                                .VapThcond = sngValue
                                                            Case 1, 4
                                                                .LiqThCond = sngValue
                                                        End Select
                                                    End With
                                                End If
                                            Next
                                        Case TextTable.Text(19467)
                                            msgStrDone = StateCodes.Num(0) <> 0
                                            If strViscUnit <> strariN(StateCodes.Num(145)) Then
                                                sngViscUnit = m_UnitConvert.GetConversionConstant(TextTable.Text(19373), nVapPress, strariN(StateCodes.Num(145)), StateCodes.Num(1) <> 0)
                                                strViscUnit = strariN(StateCodes.Num(145))
                                            End If
                                            For i = StateCodes.Num(1) To intTemp3
                                                If intarii(i) > StateCodes.Num(0) Then
                                                    sngValue = ParseNumber(strariN(i + StateCodes.Num(145))) * sngViscUnit
                                                    With newSimCase.StreamP(intarii(i))
                                                        Select Case intTemp2 - StateCodes.Num(79)
                                                            Case 0, 3
                                                                .VapVisc = sngValue
                                                            Case 1, 4
                                                                .LiqVisc = sngValue
                                                        End Select
                                                    End With
                                                End If
                                            Next
                                        Case TextTable.Text(19569)
                                            msgStrDone = StateCodes.Num(0) <> 0
                                            If strSTUnit <> strariN(StateCodes.Num(145)) Then
                                                sngSTUnit = m_UnitConvert.GetConversionConstant(TextTable.Text(19350), nVapPress, strariN(StateCodes.Num(145)), StateCodes.Num(1) <> 0)
                                                strSTUnit = strariN(StateCodes.Num(145))
                                            End If
                                            For i = StateCodes.Num(1) To intTemp3
                                                If intarii(i) > StateCodes.Num(0) Then newSimCase.StreamP(intarii(i)).SurfTen = ParseNumber(strariN(i + StateCodes.Num(145))) * sngSTUnit
                                            Next
                                        Case TextTable.Text(19553)
                                            msgStrDone = StateCodes.Num(0) <> 0
                                            If strTempUnit <> strariN(StateCodes.Num(145)) Then
                                                sngTempUnit = m_UnitConvert.GetConversionConstant(TextTable.Text(19291), nVapPress, strariN(StateCodes.Num(145)), StateCodes.Num(1) <> 0)
                                                strTempUnit = strariN(StateCodes.Num(145))
                                            End If
                                            For i = StateCodes.Num(1) To intTemp3
                                                If intarii(i) > StateCodes.Num(0) Then newSimCase.StreamP(intarii(i)).FlashPoint = tempConv(sngTempUnit, ParseNumber(strariN(i + StateCodes.Num(145))))
                                            Next
                                        ' Four labels share the standard-volume unit; the offset
                                        ' from StateCodes.Num(79) selects which standard rate is
                                        ' filled.
                                        Case TextTable.Text(19565), TextTable.Text(19546), TextTable.Text(19530), TextTable.Text(19638)
                                            msgStrDone = StateCodes.Num(0) <> 0
                                            If strVCUnit <> strariN(StateCodes.Num(145)) Then
                                                sngVCUnit = m_UnitConvert.GetConversionConstant(TextTable.Text(19367), nVapPress, strariN(StateCodes.Num(145)), StateCodes.Num(1) <> 0)
                                                strVCUnit = strariN(StateCodes.Num(145))
                                            End If
                                            For i = StateCodes.Num(1) To intTemp3
                                                If intarii(i) > StateCodes.Num(0) Then
                                                    sngValue = ParseNumber(strariN(i + StateCodes.Num(145))) * sngVCUnit
                                                    With newSimCase.StreamP(intarii(i))
                                                        Select Case intTemp2 - StateCodes.Num(79)
                                                            Case 0
                                                                .StdVapRate = sngValue
                                                            Case 1
                                                                .StdLiqRate = sngValue
                                                            Case 2
                                                                .StdDryRate = sngValue
                                                            Case 3
                                                                .StdDryVapRate = sngValue
                                                            Case 4
                                                                .StdDryLiqRate = sngValue
                                                        End Select
                                                    End With
                                                End If
                                            Next
                                        Case TextTable.Text(19619)
                                            msgStrDone = StateCodes.Num(0) <> 0
                                        ' Unlabelled rows: the TextTable.Text(19629) label opens a
                                        ' rate block by setting msgStrDone and looks for its unit
                                        ' as the enthalpy rows do. The rows that follow carry the
                                        ' rate values, and their first field is tried as the unit
                                        ' label when it differs from the cache.
                                        Case Else
                                            If strariN(StateCodes.Num(1)) = TextTable.Text(19629) Then
                                                msgStrDone = StateCodes.Num(1) <> 0
                                                intCol = StateCodes.Num(0)
                                                strariS(StateCodes.Num(145)) = Nothing
                                                strariO(StateCodes.Num(145)) = Nothing

                                                If strMaSR = strariN(StateCodes.Num(145)) Then
                                                    intCol = StateCodes.Num(145)
                                                Else
                                                    SearchWUnit(StateCodes.Num(1))
                                                End If
                                            Else
                                                If msgStrDone Then
                                                    If strMaSR = strariN(StateCodes.Num(1)) Then
                                                        intCol = StateCodes.Num(1)
                                                    Else
                                                        sngMaSR = m_UnitConvert.GetConversionConstant(TextTable.Text(19379), nVapPress, strariN(StateCodes.Num(1)), StateCodes.Num(0) <> 0)
                                                        If sngMaSR > StateCodes.Real(0) Then intCol = StateCodes.Num(1)
                                                        strMaSR = strariN(StateCodes.Num(1))
                                                    End If
                                                End If
                                            End If
                                            ' Unit search order: SearchWUnit(StateCodes.Num(145)),
                                            ' then field StateCodes.Num(145), then the label in
                                            ' strariS, then the one in strariO. The first label
                                            ' with a positive factor fixes intCol.
                                            If msgStrDone Then
                                                If intCol = StateCodes.Num(0) Then SearchWUnit(StateCodes.Num(145))

                                                If intCol = StateCodes.Num(0) Then
                                                    sngMaSR = m_UnitConvert.GetConversionConstant(TextTable.Text(19379), nVapPress, strariN(StateCodes.Num(145)), StateCodes.Num(0) <> 0)
                                                    If sngMaSR > StateCodes.Real(0) Then intCol = StateCodes.Num(145)
                                                    strMaSR = strariN(StateCodes.Num(145))
                                                    newSimCase.intMasrUnitID = nVapPress
                                                End If

                                                If intCol = StateCodes.Num(0) Then
                                                    sngMaSR = m_UnitConvert.GetConversionConstant(TextTable.Text(19379), nVapPress, strariS(StateCodes.Num(145)), StateCodes.Num(0) <> 0)
                                                    If sngMaSR > StateCodes.Real(0) Then
                                                        intCol = StateCodes.Num(145)
                                                        strMaSR = strariS(StateCodes.Num(145))
                                                        SearchWUnit(-1)
                                                    Else
                                                        sngMaSR = m_UnitConvert.GetConversionConstant(TextTable.Text(19379), nVapPress, strariO(StateCodes.Num(145)), StateCodes.Num(0) <> 0)
                                                        If sngMaSR > StateCodes.Real(0) Then
                                                            intCol = StateCodes.Num(145)
                                                            SearchWUnit(StateCodes.Num(353))
                                                        End If
                                                        strMaSR = strariO(StateCodes.Num(145))
                                                    End If
                                                    newSimCase.intMasrUnitID = nVapPress
                                                End If
                                                ' Rates are written only with a found column and a
                                                ' positive factor. Total, vapour and liquid rates
                                                ' fill only zero values, so rates from the stream
                                                ' rate table take precedence; dry rates are
                                                ' overwritten.
                                                If intCol > StateCodes.Num(0) And sngMaSR > StateCodes.Real(0) Then
                                                    For i = StateCodes.Num(1) To intTemp3
                                                        If intarii(i) > StateCodes.Num(0) Then
                                                            sngValue = ParseNumber(strariN(intCol + i)) * sngMaSR

                                                            With newSimCase.StreamP(intarii(i))
                                                                Select Case intTemp2 - StateCodes.Num(97)
                                                                    Case 0, 1
                                                                        If .Rate = StateCodes.Real(0) Then .Rate = sngValue
                                                                    Case 2
                                                                        If .VapRate = StateCodes.Real(0) Then .VapRate = sngValue
                                                                    Case 3
                                                                        If .LiqRate = StateCodes.Real(0) Then .LiqRate = sngValue
                                                                    Case 4
                                                                        .DryRate = sngValue
                                                                    Case 5
                                                                        .DryVapRate = sngValue
                                                                    Case 6
                                                                        .DryLiqRate = sngValue
                                                                End Select
                                                            End With
                                                        End If
                                                    Next
                                                End If
                                            End If
                                    End Select
                                Next
                        End Select
                    Next
                Else
                    intCaseStatus = StateCodes.Num(0)
                End If
            End If

        Next

        ' A single message is shown for the whole import, however many times Import_Ln_GetPro set
        ' the flag.
        If msgNoStripProd Then MsgBox(TextTable.Text(19606), StateCodes.Num(0))

    End Sub

    ''' <summary>
    ''' Reads lines until one matches a known marker and returns its status, leaving that line or
    ''' one a fixed number of lines later in strLineB and, for many statuses, its fields in strariN.
    ''' Outside a section only one line is examined, for a tower header, a stream header or a
    ''' monitor. Inside a section the tests run in a fixed order and the first match wins. A line
    ''' with a non-empty first field that matches nothing ends the scan with status zero as a data
    ''' row, and blank-field lines are skipped. End of file gives StateCodes.Num(352).
    ''' </summary>
    Private Function Import_Ln_GetPro(ByVal numDoc As Short, ByRef strLineB As String, Optional ByVal msgInSection As Boolean = True) As Short
        'Reads lines until a known section or table is found
        Dim intStatus As Short = StateCodes.Num(0)
        Dim i As Short
        Dim intLine As Short
        Dim strSaved As String

        For intLine = StateCodes.Num(1) To StateCodes.Num(348)
            If EOF(numDoc) Then
                intStatus = StateCodes.Num(352)
                Exit For
            End If
            strLineB = LineInput(numDoc)

            ' Outside a section the scan stops after this first line whether or not it matched,
            ' returning zero when nothing did.
            If Not msgInSection Then
                ' A tower header spans two lines: the marker line and a following line containing
                ' TextTable.Text(19713).
                If InStr(StateCodes.Num(1), strLineB, TextTable.Text(19734), StateCodes.Num(0)) > StateCodes.Num(0) Then
                    strLineB = LineInput(numDoc)
                    If InStr(StateCodes.Num(1), strLineB, TextTable.Text(19713), StateCodes.Num(0)) > StateCodes.Num(0) Then intStatus = StateCodes.Num(1)
                End If
                If InStr(StateCodes.Num(1), strLineB, TextTable.Text(19724), StateCodes.Num(0)) > StateCodes.Num(0) Then
                    Import_Ln_Conv(strLineB, StateCodes.Num(0) <> 0)
                    If InStr(StateCodes.Num(1), strariN(StateCodes.Num(1)), TextTable.Text(19724), StateCodes.Num(0)) > StateCodes.Num(0) Then
                        ' Outside a section a stream header needs its second and third fields
                        ' shorter than StateCodes.Num(350) characters; inside a section the limit
                        ' is StateCodes.Num(89).
                        If Len(strariN(StateCodes.Num(145))) < StateCodes.Num(350) And Len(strariN(StateCodes.Num(2))) < StateCodes.Num(350) Then intStatus = StateCodes.Num(279)
                    End If
                End If
                If InStr(StateCodes.Num(1), strLineB, TextTable.Text(19834), StateCodes.Num(0)) > StateCodes.Num(0) Then
                    strLineB = LineInput(numDoc)
                    strLineB = LineInput(numDoc)
                    intStatus = StateCodes.Num(217)
                End If
                Exit For
            End If

            ' This marker skips StateCodes.Num(252) lines, and the last line read is then tested
            ' against the markers below.
            If InStr(StateCodes.Num(1), strLineB, TextTable.Text(19792), StateCodes.Num(0)) > StateCodes.Num(0) Then
                For i = StateCodes.Num(1) To StateCodes.Num(252)
                    strLineB = LineInput(numDoc)
                Next
            End If
            ' Single-line markers that end the scan: stream assignments, stream rates, and two
            ' statuses that close the tables of ProcessCurrentCase.
            If InStr(StateCodes.Num(1), strLineB, TextTable.Text(19797), StateCodes.Num(0)) > StateCodes.Num(0) Then
                intStatus = StateCodes.Num(107)
                Exit For
            End If
            If InStr(StateCodes.Num(1), strLineB, TextTable.Text(19890), StateCodes.Num(0)) > StateCodes.Num(0) Then
                intStatus = StateCodes.Num(86)
                Exit For
            End If
            If InStr(StateCodes.Num(1), strLineB, TextTable.Text(19884), StateCodes.Num(0)) > StateCodes.Num(0) Then
                intStatus = StateCodes.Num(112)
                Exit For
            End If
            If InStr(StateCodes.Num(1), strLineB, TextTable.Text(19871), StateCodes.Num(0)) > StateCodes.Num(0) Then
                intStatus = StateCodes.Num(4)
                Exit For
            End If
            ' The tray temperature table is recognised only when the marker line is followed by a
            ' line containing TextTable.Text(19964).
            If InStr(StateCodes.Num(1), strLineB, TextTable.Text(19853), StateCodes.Num(0)) > StateCodes.Num(0) Then
                strLineB = LineInput(numDoc)
                If InStr(strLineB, TextTable.Text(19964), CType(StateCodes.Num(0), CompareMethod)) > StateCodes.Num(0) Then
                    intStatus = StateCodes.Num(145)
                    Exit For
                End If
            End If
            ' The monitor marker skips two lines so that the caller starts at the units line.
            If InStr(StateCodes.Num(1), strLineB, TextTable.Text(19834), StateCodes.Num(0)) > StateCodes.Num(0) Then
                strLineB = LineInput(numDoc)
                strLineB = LineInput(numDoc)
                intStatus = StateCodes.Num(217)
                Exit For
            End If
            ' One family of tray tables: the marker decides the status and how many lines are
            ' skipped before the header row is split, and two of the markers are matched on the
            ' upper-cased line. A line with TextTable.Text(20020) sets msgNoStripProd.
            If InStr(StateCodes.Num(1), strLineB, TextTable.Text(19937), StateCodes.Num(0)) > StateCodes.Num(0) Or InStr(StateCodes.Num(1), UCase(strLineB), TextTable.Text(19930), StateCodes.Num(0)) > StateCodes.Num(0) Or InStr(StateCodes.Num(1), UCase(strLineB), TextTable.Text(19914), StateCodes.Num(0)) > StateCodes.Num(0) Or InStr(StateCodes.Num(1), strLineB, TextTable.Text(20020), StateCodes.Num(0)) > StateCodes.Num(0) Then
                If InStr(StateCodes.Num(1), strLineB, TextTable.Text(20020), StateCodes.Num(0)) > StateCodes.Num(0) Then msgNoStripProd = StateCodes.Num(1) <> 0
                If InStr(StateCodes.Num(1), strLineB, TextTable.Text(19937), StateCodes.Num(0)) > StateCodes.Num(0) Then
                    For i = StateCodes.Num(1) To StateCodes.Num(107)
                        strLineB = LineInput(numDoc)
                    Next
                    Import_Ln_Conv(strLineB, StateCodes.Num(0) <> 0)
                    intStatus = StateCodes.Num(281)
                    msgLiqCuts = StateCodes.Num(0) <> 0
                    Exit For
                End If
                If InStr(StateCodes.Num(1), UCase(strLineB), TextTable.Text(19930), StateCodes.Num(0)) > StateCodes.Num(0) Then
                    For i = StateCodes.Num(1) To StateCodes.Num(2)
                        strLineB = LineInput(numDoc)
                    Next
                    Import_Ln_Conv(strLineB, StateCodes.Num(0) <> 0)
                    intStatus = StateCodes.Num(243)
                    Exit For
                End If
                If InStr(StateCodes.Num(1), UCase(strLineB), TextTable.Text(19914), StateCodes.Num(0)) > StateCodes.Num(0) Then
                    For i = StateCodes.Num(1) To StateCodes.Num(2)
                        strLineB = LineInput(numDoc)
                    Next
                    Import_Ln_Conv(strLineB, StateCodes.Num(0) <> 0)
                    intStatus = StateCodes.Num(251)
                    Exit For
                End If
            End If
            ' And binds tighter than Or: the block runs for TextTable.Text(20010), for either
            ' upper-cased marker on a line without TextTable.Text(19983), or for
            ' TextTable.Text(20069), which sets msgNoStripProd.
            If InStr(StateCodes.Num(1), strLineB, TextTable.Text(20010), StateCodes.Num(0)) > StateCodes.Num(0) Or InStr(StateCodes.Num(1), UCase(strLineB), TextTable.Text(19996), StateCodes.Num(0)) > StateCodes.Num(0) And InStr(StateCodes.Num(1), strLineB, TextTable.Text(19983), StateCodes.Num(0)) = StateCodes.Num(0) Or InStr(StateCodes.Num(1), UCase(strLineB), TextTable.Text(20084), StateCodes.Num(0)) > StateCodes.Num(0) And InStr(StateCodes.Num(1), strLineB, TextTable.Text(19983), StateCodes.Num(0)) = StateCodes.Num(0) Or InStr(StateCodes.Num(1), strLineB, TextTable.Text(20069), StateCodes.Num(0)) > StateCodes.Num(0) Then
                If InStr(StateCodes.Num(1), strLineB, TextTable.Text(20069), StateCodes.Num(0)) > StateCodes.Num(0) Then msgNoStripProd = StateCodes.Num(1) <> 0
                If InStr(StateCodes.Num(1), strLineB, TextTable.Text(20010), StateCodes.Num(0)) > StateCodes.Num(0) Then
                    For i = StateCodes.Num(1) To StateCodes.Num(107)
                        strLineB = LineInput(numDoc)
                    Next
                    Import_Ln_Conv(strLineB, StateCodes.Num(0) <> 0)
                    intStatus = StateCodes.Num(102)
                    msgLiqCuts = StateCodes.Num(0) <> 0
                    Exit For
                End If
                If InStr(StateCodes.Num(1), UCase(strLineB), TextTable.Text(19996), StateCodes.Num(0)) > StateCodes.Num(0) Then
                    For i = StateCodes.Num(1) To StateCodes.Num(2)
                        strLineB = LineInput(numDoc)
                    Next
                    Import_Ln_Conv(strLineB, StateCodes.Num(0) <> 0)
                    intStatus = StateCodes.Num(250)
                    Exit For
                End If
                If InStr(StateCodes.Num(1), UCase(strLineB), TextTable.Text(20084), StateCodes.Num(0)) > StateCodes.Num(0) Then
                    For i = StateCodes.Num(1) To StateCodes.Num(2)
                        strLineB = LineInput(numDoc)
                    Next
                    Import_Ln_Conv(strLineB, StateCodes.Num(0) <> 0)
                    intStatus = StateCodes.Num(242)
                    Exit For
                End If
            End If
            ' These two markers end the tray and monitor tables in ProcessCurrentCase.
            If InStr(StateCodes.Num(1), strLineB, TextTable.Text(20059), StateCodes.Num(0)) > StateCodes.Num(0) Then
                intStatus = StateCodes.Num(103)
                Exit For
            End If
            If InStr(StateCodes.Num(1), strLineB, TextTable.Text(20036), StateCodes.Num(0)) > StateCodes.Num(0) Then
                intStatus = StateCodes.Num(89)
                Exit For
            End If
            ' This status ends the import once a stream block has been read; a line that also
            ' holds TextTable.Text(20152) is not taken.
            If InStr(StateCodes.Num(1), strLineB, TextTable.Text(20144), StateCodes.Num(0)) > StateCodes.Num(0) Then
                If InStr(StateCodes.Num(1), strLineB, TextTable.Text(20152), StateCodes.Num(0)) = StateCodes.Num(0) Then
                    Import_Ln_Conv(strLineB, StateCodes.Num(0) <> 0)
                    intStatus = StateCodes.Num(211)
                    Exit For
                End If
            End If
            ' The markers from here to the stream descriptor give the statuses of stream property
            ' blocks, which ProcessCurrentCase reads while a stream block is active.
            If InStr(StateCodes.Num(1), strLineB, TextTable.Text(20131), StateCodes.Num(0)) > StateCodes.Num(0) Then
                intStatus = StateCodes.Num(97)
                Exit For
            End If
            If InStr(StateCodes.Num(1), strLineB, TextTable.Text(20122), StateCodes.Num(0)) > StateCodes.Num(0) Then
                intStatus = StateCodes.Num(278)
                Exit For
            End If
            If InStr(StateCodes.Num(1), strLineB, TextTable.Text(20209), StateCodes.Num(0)) > StateCodes.Num(0) Or InStr(StateCodes.Num(1), strLineB, TextTable.Text(20203), StateCodes.Num(0)) > StateCodes.Num(0) Or InStr(StateCodes.Num(1), strLineB, TextTable.Text(20161), StateCodes.Num(0)) > StateCodes.Num(0) Then
                intStatus = StateCodes.Num(79)
                Exit For
            End If
            If InStr(StateCodes.Num(1), strLineB, TextTable.Text(20281), StateCodes.Num(0)) > StateCodes.Num(0) Or InStr(StateCodes.Num(1), strLineB, TextTable.Text(20240), StateCodes.Num(0)) > StateCodes.Num(0) Or InStr(StateCodes.Num(1), strLineB, TextTable.Text(20239), StateCodes.Num(0)) > StateCodes.Num(0) Then
                intStatus = StateCodes.Num(138)
                Exit For
            End If
            If InStr(StateCodes.Num(1), strLineB, TextTable.Text(20324), StateCodes.Num(0)) > StateCodes.Num(0) Or InStr(StateCodes.Num(1), strLineB, TextTable.Text(20319), StateCodes.Num(0)) > StateCodes.Num(0) Then
                intStatus = StateCodes.Num(144)
                Exit For
            End If
            If InStr(StateCodes.Num(1), strLineB, TextTable.Text(20400), StateCodes.Num(0)) > StateCodes.Num(0) Or InStr(StateCodes.Num(1), strLineB, TextTable.Text(20394), StateCodes.Num(0)) > StateCodes.Num(0) Then
                intStatus = StateCodes.Num(88)
                Exit For
            End If
            If InStr(StateCodes.Num(1), strLineB, TextTable.Text(20382), StateCodes.Num(0)) > StateCodes.Num(0) Or InStr(StateCodes.Num(1), strLineB, TextTable.Text(20465), StateCodes.Num(0)) > StateCodes.Num(0) Then
                intStatus = StateCodes.Num(52)
                Exit For
            End If
            ' Tested on the first StateCodes.Num(109) characters only, and rejected when the line
            ' also holds the exclusion marker.
            If InStr(StateCodes.Num(1), Left(strLineB, StateCodes.Num(109)), TextTable.Text(20458), StateCodes.Num(0)) > StateCodes.Num(0) Then
                If InStr(StateCodes.Num(1), strLineB, TextTable.Text(20462), StateCodes.Num(0)) = StateCodes.Num(0) Then
                    intStatus = StateCodes.Num(133)
                    Exit For
                End If
            End If
            If InStr(StateCodes.Num(1), Left(strLineB, StateCodes.Num(109)), TextTable.Text(20439), StateCodes.Num(0)) > StateCodes.Num(0) Then
                If InStr(StateCodes.Num(1), strLineB, TextTable.Text(20440), StateCodes.Num(0)) = StateCodes.Num(0) Then
                    intStatus = StateCodes.Num(143)
                    Exit For
                End If
            End If
            ' The stream descriptor is looked for in the first StateCodes.Num(278) characters, and
            ' its fields are split for the phase row.
            If InStr(StateCodes.Num(1), Left(strLineB, StateCodes.Num(278)), TextTable.Text(20422), StateCodes.Num(0)) > StateCodes.Num(0) Then
                Import_Ln_Conv(strLineB, StateCodes.Num(0) <> 0)
                intStatus = StateCodes.Num(124)
                Exit For
            End If

            ' No section marker matched, so the line is split and its first field decides the row
            ' kind: stripper heading, feed row, product row, pumparound header and others.
            Import_Ln_Conv(strLineB, StateCodes.Num(0) <> 0)
            If InStr(StateCodes.Num(1), strariN(StateCodes.Num(1)), TextTable.Text(20424), StateCodes.Num(0)) > StateCodes.Num(0) Then
                intStatus = StateCodes.Num(2)
                Exit For
            End If
            If InStr(StateCodes.Num(1), strariN(StateCodes.Num(1)), TextTable.Text(28720), StateCodes.Num(0)) > StateCodes.Num(0) Then
                intStatus = StateCodes.Num(117)
                Exit For
            End If
            If InStr(StateCodes.Num(1), strariN(StateCodes.Num(1)), TextTable.Text(28725), StateCodes.Num(0)) > StateCodes.Num(0) Then
                intStatus = StateCodes.Num(252)
                Exit For
            End If
            If InStr(StateCodes.Num(1), strariN(StateCodes.Num(1)), TextTable.Text(28734), StateCodes.Num(0)) > StateCodes.Num(0) Then
                intStatus = StateCodes.Num(10)
                Exit For
            End If
            ' Pumparound header: up to StateCodes.Num(117) further lines are read for one
            ' containing TextTable.Text(19964), which becomes the split header row.
            If InStr(StateCodes.Num(1), strariN(StateCodes.Num(1)), TextTable.Text(28710), StateCodes.Num(0)) > StateCodes.Num(0) Then
                For i = StateCodes.Num(1) To StateCodes.Num(117)
                    strLineB = LineInput(numDoc)
                    If InStr(strLineB, TextTable.Text(19964), CType(StateCodes.Num(0), CompareMethod)) > StateCodes.Num(0) Then
                        Import_Ln_Conv(strLineB, StateCodes.Num(0) <> 0)
                        intStatus = StateCodes.Num(109)
                        Exit For
                    End If
                Next
            End If
            If InStr(StateCodes.Num(1), strariN(StateCodes.Num(1)), TextTable.Text(28717), StateCodes.Num(0)) > StateCodes.Num(0) Then
                intStatus = StateCodes.Num(350)
                Exit For
            End If
            If InStr(StateCodes.Num(1), strariN(StateCodes.Num(1)), TextTable.Text(28692), StateCodes.Num(0)) > StateCodes.Num(0) Then
                intStatus = StateCodes.Num(347)
                Exit For
            End If
            ' Inside a section a stream-header field ends the scan, with status
            ' StateCodes.Num(279) only when the next two fields are shorter than
            ' StateCodes.Num(89) characters.
            If InStr(StateCodes.Num(1), strariN(StateCodes.Num(1)), TextTable.Text(19724), StateCodes.Num(0)) > StateCodes.Num(0) Then
                If Len(strariN(StateCodes.Num(145))) < StateCodes.Num(89) And Len(strariN(StateCodes.Num(2))) < StateCodes.Num(89) Then intStatus = StateCodes.Num(279)
                Exit For
            End If
            ' A heading line followed by one containing TextTable.Text(28672) is a liquid-cuts
            ' stripper heading. The heading line is put back in strLineB with its fields still in
            ' strariN, while the following line is consumed.
            If InStr(StateCodes.Num(1), strLineB, TextTable.Text(28703), StateCodes.Num(0)) > StateCodes.Num(0) Then
                Import_Ln_Conv(strLineB, StateCodes.Num(0) <> 0)
                strSaved = strLineB
                strLineB = LineInput(numDoc)
                If InStr(StateCodes.Num(1), strLineB, TextTable.Text(28672), StateCodes.Num(0)) > StateCodes.Num(0) Then
                    intStatus = StateCodes.Num(276)
                    strLineB = strSaved
                    Exit For
                End If
            End If
            ' A non-blank first field that matched nothing ends the scan as a plain data row with
            ' status zero.
            If strariN(StateCodes.Num(1)) <> vbNullString Then Exit For
        Next

        Import_Ln_GetPro = intStatus
    End Function

    ''' <summary>
    ''' Stores the stream name in field StateCodes.Num(145) of the current row on a tray, choosing
    ''' the slot from the type in field StateCodes.Num(2). For feeds, a type containing
    ''' TextTable.Text(28788) gives a vapour feed; otherwise the name goes to LiqFeedName if it is
    ''' blank, else to Feed2Name. For products, TextTable.Text(28793) gives a water stream,
    ''' TextTable.Text(28788) a vapour product, and anything else a liquid product.
    ''' </summary>
    Private Sub SetTrayStreamName(ByVal msgFeed As Boolean, ByRef trayTemp As TrayPar)
        'Sets the feed or product stream names of a tray
        With trayTemp
            If msgFeed Then
                If InStr(StateCodes.Num(1), strariN(StateCodes.Num(2)), TextTable.Text(28788), StateCodes.Num(0)) > StateCodes.Num(0) Then
                    .VapFeedName = strariN(StateCodes.Num(145))
                ElseIf Len(Trim(.LiqFeedName)) = StateCodes.Num(0) Then
                    .LiqFeedName = strariN(StateCodes.Num(145))
                Else
                    .Feed2Name = strariN(StateCodes.Num(145))
                End If
            Else
                If strariN(StateCodes.Num(2)) = TextTable.Text(28793) Then
                    .WaterStrName = strariN(StateCodes.Num(145))
                ElseIf InStr(StateCodes.Num(1), strariN(StateCodes.Num(2)), TextTable.Text(28788), StateCodes.Num(0)) > StateCodes.Num(0) Then
                    .VapProductName = strariN(StateCodes.Num(145))
                Else
                    .LiqProductName = strariN(StateCodes.Num(145))
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' Copies one tray row from strariN into a tray's liquid or vapour fields, scaling by the
    ''' factors cached from the table header, so it must run only after those units were read.
    ''' From/to tables and net tables keep values at different field positions. Density and rate go
    ''' to the to-tray, from-tray or net pair chosen by the flags; for example, a density field of
    ''' 800 with sngDens 1 stores 800 in LiqNetDens for a net liquid row. Molecular weight is set
    ''' only while still zero, so the first table that gives it takes precedence.
    ''' </summary>
    Private Sub tempC(ByVal msgLiquid As Boolean, ByVal msgToTray As Boolean, ByVal msgFromTray As Boolean, ByRef trayTemp As TrayPar)
        'Sets the liquid or vapor loads of a tray
        Dim sngDensVal, sngRateVal As Double

        With trayTemp
            ' From/to rows carry viscosity and, for liquid, surface tension; net rows carry a
            ' standard-volume rate scaled by sngVCUnit instead.
            If msgLiquid Then
                If msgToTray Or msgFromTray Then
                    sngDensVal = Val(strariN(StateCodes.Num(117))) * sngDens
                    sngRateVal = Val(strariN(StateCodes.Num(107))) * sngMaSR
                    If .LiqMW = StateCodes.Real(0) Then .LiqMW = Val(strariN(StateCodes.Num(2)))
                    .LiqVisc = Val(strariN(StateCodes.Num(252))) * sngViscUnit
                    .SurfTen = Val(strariN(StateCodes.Num(10))) * sngSTUnit
                Else
                    sngDensVal = Val(strariN(StateCodes.Num(2))) * sngDens
                    sngRateVal = Val(strariN(StateCodes.Num(117))) * sngMaSR
                    If .LiqMW = StateCodes.Real(0) Then .LiqMW = Val(strariN(StateCodes.Num(145)))
                    .DryStdLiqRate = Val(strariN(StateCodes.Num(252))) * sngVCUnit
                End If

                ' msgToTray is tested first, so if both flags were set the values would go to the
                ' to-tray pair.
                If msgToTray Then
                    .LiqToTrayDens = sngDensVal
                    .LiqToTrayRate = sngRateVal
                ElseIf msgFromTray Then
                    .LiqFromTrayDens = sngDensVal
                    .LiqFromTrayRate = sngRateVal
                Else
                    .LiqNetDens = sngDensVal
                    .LiqNetRate = sngRateVal
                End If
            Else
                If msgToTray Or msgFromTray Then
                    sngDensVal = Val(strariN(StateCodes.Num(252))) * sngDens
                    sngRateVal = Val(strariN(StateCodes.Num(117))) * sngMaSR
                    .VapVisc = Val(strariN(StateCodes.Num(10))) * sngViscUnit
                    If .VapMW = StateCodes.Real(0) Then .VapMW = Val(strariN(StateCodes.Num(107)))
                Else
                    sngDensVal = Val(strariN(StateCodes.Num(2))) * sngDens
                    sngRateVal = Val(strariN(StateCodes.Num(117))) * sngMaSR
                    .StdVapRate = Val(strariN(StateCodes.Num(252))) * sngVCUnit
                    If .VapMW = StateCodes.Real(0) Then .VapMW = Val(strariN(StateCodes.Num(145)))
                End If

                If msgToTray Then
                    .VapToTrayDens = sngDensVal
                    .VapToTrayRate = sngRateVal
                ElseIf msgFromTray Then
                    .VapFromTrayDens = sngDensVal
                    .VapFromTrayRate = sngRateVal
                Else
                    .VapNetDens = sngDensVal
                    .VapNetRate = sngRateVal
                End If
            End If
        End With
    End Sub
End Class
