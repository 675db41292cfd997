Imports AlleRio
Imports Microsoft.Office.Interop

''' <summary>
''' Each fact builds fresh objects, so no test depends on another's state; the assembly setting runs
''' the test classes one after another.
''' </summary>
Public Class AlleRioTests

    ''' <summary>
    ''' Builds three lines whose quote numbers, file names and customers each sort differently.
    ''' Quote numbers run Q3, Q2, Q1 against files c, a, b, so a sort by one key can be told from a
    ''' sort by another.
    ''' </summary>
    Private Shared Function NewTable() As clsQinfo
        Dim q As New clsQinfo()
        Dim strFiles() As String = {"c.kgt", "a.kgt", "b.kgt"}
        Dim strCustomers() As String = {"Alpha", "Charlie", "Bravo"}
        For i As Short = 0 To 2
            q.SetQuoteNumber(i, "Q" & (3 - i))
            q.SetTxFileName(i, strFiles(i))
            q.SetCustomer(i, strCustomers(i))
            q.SetRevision(i, "0")
            q.SetTowerName(i, "T1")
            q.SetCaseName(i, "Case1")
            q.SetDateCreated(i, 1, 1, 2020)
            q.SetDateModified(i, 1, 1, 2020)
        Next
        Return q
    End Function

    ''' <summary>
    ''' Reads file names through the default indexer q(i) by position, so the joined result shows
    ''' the order the last sort left.
    ''' </summary>
    Private Shared Function Order(ByVal q As clsQinfo) As String
        Return q.TxFileName(q(0)) & "," & q.TxFileName(q(1)) & "," & q.TxFileName(q(2))
    End Function

    <Fact>
    Public Sub CaseTableSortsFindsAddsAndDeletes()
        Dim q As clsQinfo = NewTable()
        Dim n As Short
        q.SortQuotes(1, n)
        Assert.Equal(CShort(3), n)
        Assert.Equal("b.kgt,a.kgt,c.kgt", Order(q)) ' by quote number Q1, Q2, Q3
        q.SortQuotes(-1, n)
        Assert.Equal("c.kgt,a.kgt,b.kgt", Order(q))
        q.SortQuotes(10, n)
        Assert.Equal("a.kgt,b.kgt,c.kgt", Order(q))
        q.SortQuotes(5, n)
        Assert.Equal("c.kgt,b.kgt,a.kgt", Order(q)) ' by customer Alpha, Bravo, Charlie

        Assert.Equal(q.SortLIndex(1), q.GetIndex(True, "a.kgt", "", "", ""))
        Assert.Equal(CShort(-1), q.GetIndex(False, "Q9", "0", "", ""))

        q.AddCase(0, "TRAY", "Case2", n)
        Assert.Equal(CShort(4), n)
        Assert.Equal("Case2", q.CaseName(3))
        Assert.Equal(q.TxFileName(0), q.TxFileName(3))
        q.DeleteCase(q.SortLIndex(3), n)
        Assert.Equal(CShort(3), n)
        q.ModifyInfo(0, "Delta", "R7", "", "", "Q3", "0", "", "", "", "")
        Assert.Equal("R7", q.CustomerReference(q(0)))

        q = NewTable()
        ' After the sort by file name, a.kgt is first. Deleting quote 0 leaves two lines with
        ' b.kgt at the front.
        q.SortQuotes(10, n)
        q.DeleteQuote(0, n)
        Assert.Equal(CShort(2), n)
        Assert.Equal("b.kgt", q.TxFileName(q(0)))
    End Sub

    <Fact>
    Public Sub CaseAddedAfterASortKeepsEveryLineAndCopiesTheLineItFollows()
        Dim q As clsQinfo = NewTable()
        Dim n As Short
        ' Customer Alpha belongs to c.kgt, so both added cases copy c.kgt, and all three c.kgt
        ' lines sort into positions 0 to 2. Their case names are sorted before comparing because
        ' their order among equal customers is not fixed by the test.
        q.SortQuotes(5, n)
        q.AddCase(0, "TRAY", "Case2", n)
        q.SortQuotes(5, n)
        Assert.Equal(CShort(4), n)
        q.AddCase(0, "TRAY", "Case3", n)
        Dim strCases As New List(Of String)
        For i As Short = 0 To 2
            Assert.Equal("c.kgt", q.TxFileName(q(i)))
            strCases.Add(q.CaseName(q(i)))
        Next
        strCases.Sort()
        Assert.Equal("Case1,Case2,Case3", String.Join(",", strCases))

        ' The new case copies the line it follows in the sorted list.
        q = NewTable()
        ' Sorted by file name, position 0 is a.kgt, so the new case copies a.kgt with its customer
        ' Charlie and sorts right after it: a, a, b.
        q.SortQuotes(10, n)
        q.AddCase(0, "TRAY", "Case2", n)
        Assert.Equal("a.kgt,a.kgt,b.kgt", Order(q))
        Assert.Equal("Charlie", q.Customer(q(1)))
    End Sub

    <Fact>
    Public Sub QuoteDesignNamesCommentsAndOrder()
        ' D1, flagged as used in other cases, counts as multi-design; D2, used only in the current
        ' case, does not. RenameDesign carries D1's flag over to D9.
        Dim q As New Quote()
        q.isDesignUsedInOtherCases("D1") = True
        q.isDesignUsedInCurrentCase("D2") = True
        Assert.True(q.isMultiDesign("D1"))
        Assert.False(q.isMultiDesign("D2"))
        Assert.True(q.isDesignStillInCase("D2"))
        q.RenameDesign("D1", "D9")
        Assert.True(q.isMultiDesign("D9"))
        Assert.False(q.isMultiDesign("D1"))

        ' The comment is compared after RTrim, so trailing padding in the stored text does not
        ' fail the check.
        q.SetQuoteComment(2, "first note")
        Assert.Equal("first note", RTrim(q.GetQuoteComment(2)))

        ' strQuoteOutputText gives the quote number until an order number is set and the order
        ' number after that; isOrder switches at the same point.
        q.strQuoteNumber = "Q-17"
        Assert.False(q.isOrder)
        Assert.Equal("Q-17", q.strQuoteOutputText)
        q.OrderNumber = "O-5"
        Assert.True(q.isOrder)
        Assert.Equal("O-5", q.strQuoteOutputText)
    End Sub

    <Fact>
    Public Sub LineInfoKeysAndLookups()
        Dim ut As New UtType()
        Dim strKey As String = "", strValue As String = ""
        Dim intI As Short, intValue As Short, dblValue As Double
        ' GetLineInfo splits KEY(index)=value. A comma in a number is read as the decimal point,
        ' so 1,5 gives 1.5, while a text value keeps its comma.
        ut.GetLineInfo("DIAM(2)=1,5", strKey, intI, intValue, dblValue, strValue)
        Assert.Equal("DIAM", strKey)
        Assert.Equal(CShort(2), intI)
        Assert.Equal(1.5, dblValue, 6)
        ut.GetLineInfo("ZOID(1)=Top, zone", strKey, intI, intValue, dblValue, strValue)
        Assert.Equal("Top, zone", strValue)

        ' Key codes 65 (A) and 49 (1) both leave the box empty, and 49 also sets isChange. Enter
        ' (13) is consumed by setting the key to 0.
        Dim box As New TextBox With {.Text = "12"}
        Dim isChange As Boolean = False
        Dim intKey As Short = 65
        ut.vbKeyPrs(isChange, intKey, box)
        Assert.Equal("", box.Text)
        box.Text = "12"
        intKey = 49
        ut.vbKeyPrs(isChange, intKey, box)
        Assert.True(isChange)
        Assert.Equal("", box.Text)
        intKey = 13
        ut.vbKeyPrs(isChange, intKey, box)
        Assert.Equal(CShort(0), intKey)

        Assert.Equal("SIEVE TRAY", ut.strTrayType(1, False, False))
        Assert.Equal(CShort(20), ut.intTrayTypeNew(2))
        Assert.Equal("Meshpad", ut.strModuleName(122))
    End Sub

    <Fact>
    Public Sub CopyGlobalAndQuoteInfoCopyEveryField()
        Dim ut As New UtType()
        Dim giFrom As New GlobalInfo(), giTo As New GlobalInfo()
        ' Every Boolean, String and Short property gets a non-default value (True, its own name,
        ' 7). Any property CopyGlobalInfo skips then fails its own assertion, which is labelled
        ' with the property name.
        For Each p In GetType(GlobalInfo).GetProperties()
            If p.PropertyType Is GetType(Boolean) Then p.SetValue(giFrom, True)
            If p.PropertyType Is GetType(String) Then p.SetValue(giFrom, p.Name)
            If p.PropertyType Is GetType(Short) Then p.SetValue(giFrom, 7S)
        Next
        ut.CopyGlobalInfo(giFrom, giTo)
        For Each p In GetType(GlobalInfo).GetProperties()
            Assert.True(Equals(p.GetValue(giFrom), p.GetValue(giTo)), p.Name)
        Next

        Dim qFrom As New Quote(), qTo As New Quote()
        ' Setting TwrName and CaseName twice appends rather than overwrites, since the copy shows
        ' two towers and two cases, with T2 second and C1 first.
        qFrom.TwrName = "T1"
        qFrom.TwrName = "T2"
        qFrom.CaseName = "C1"
        qFrom.CaseName = "C2"
        ut.CopyQuoteInfo(qFrom, qTo)
        Assert.Equal(CShort(2), qTo.intTotalTowers)
        Assert.Equal(CShort(2), qTo.intTotalCasesInTwr)
        Assert.Equal("T2", qTo.strTwrNameI(2))
        Assert.Equal("C1", qTo.strCaseNameInTwrI(1))
    End Sub

    <Fact>
    Public Sub ExcelChartHeaderThroughStandIn()
        Dim ut As New UtType()
        Dim gi As New GlobalInfo With {.isA4Paper = True}
        Dim q As New Quote With {.Customer = "ACME", .CaseName = "Base"}
        ' The workbook takes the file part of the path as its name. The chart gets the title as
        ' its centre header, A4 paper from isA4Paper, and labelled customer and case texts in text
        ' boxes 1 and 5. CloseExcel returns 0.
        Dim wb As Excel.Workbook = ut.OpenExcelNew("/tmp/graph.xls")
        Assert.Equal("graph.xls", wb.Name)
        ut.MakeChartHeader(wb, "Flood", "Chart1", gi, q, "Zone 1", "Top", False)
        Dim sheet = wb.Sheets("Chart1")
        Assert.Equal("Flood", sheet.PageSetup.CenterHeader)
        Assert.Equal(Excel.XlPaperSize.xlPaperA4, sheet.PageSetup.PaperSize)
        Assert.Equal("Customer: ACME", sheet.Chart.TextBoxes(1).Text)
        Assert.Equal("Case: Base", sheet.Chart.TextBoxes(5).Text)
        Assert.Equal(CShort(0), ut.CloseExcel())
    End Sub

    <Fact>
    Public Sub DialogsRaiseTheirEvents()
        ' Each dialog's button raises its event into one shared string, so the final text also
        ' fixes the order. The copy event's third argument reads Cancel after a cancel, and the
        ' PLM and picture buttons are clicked only after their panels are made visible.
        Dim strHeard As String = ""
        Using f As New frmComments()
            AddHandler f.RefreshComment, Sub() strHeard &= "comment;"
            f.Show()
            f.cmdOK.PerformClick()
        End Using
        Using f As New frmLoadCopy()
            AddHandler f.ReturnFromCopy, Sub(s, a, b, d) strHeard &= "copy:" & b & ";"
            f.Show()
            f.cmdCancel.PerformClick()
        End Using
        Using f As New frmLoadDele()
            AddHandler f.ReturnFromLoadDele, Sub(a, b) strHeard &= "dele;"
            f.Show()
            f.cmdCancel.PerformClick()
        End Using
        Using f As New frmDesName()
            AddHandler f.OKToDesignName, Sub() strHeard &= "name;"
            f.Show()
            f.cmdDOK.PerformClick()
        End Using
        Using f As New frmPLMDialogs()
            AddHandler f.ClosePLMFile, Sub(c) strHeard &= "plm;"
            f.pnlCheckIn.Visible = True
            f.Show()
            f.btnKeepLocked.PerformClick()
        End Using
        Using f As New AlleVan.frmPictures()
            AddHandler f.ClosePicture, Sub() strHeard &= "pic;"
            f.fraPicPacking23.Visible = True
            f.Show()
            f.btnPicClose23.PerformClick()
        End Using
        Assert.Equal("comment;copy:Cancel;dele;name;plm;pic;", strHeard)

        Using m As New frmGlobalMenus()
            m.SetPackSizes(0, "METAL", False, False, True)
            Assert.Equal("200", m.cmnuPSize0.Text)
            m.SetChevSizeList(1, "Style II")
            Assert.Equal("II 2X-12 (M):V", m.cmnuN0.Text)
        End Using
    End Sub

    <Fact>
    Public Sub TowerGridSizeShownIsTheSizePicked()
        ' After a second SetPackSizes call with 5, the first menu item reads 2-45, and clicking it
        ' must raise SetPackingStyle with 22. This ties the caption and the style to the same size
        ' list.
        Using m As New frmGlobalMenus()
            Dim intStyle As Short = -1
            AddHandler m.SetPackingStyle, Sub(s) intStyle = s
            m.SetPackSizes(0, "METAL", False, False, True)
            m.SetPackSizes(5, "METAL", False, False, True)
            Assert.Equal("2-45", m.cmnuPSize0.Text)
            m.cmnuPSize0.PerformClick()
            Assert.Equal(CShort(22), intStyle)
        End Using
    End Sub
End Class
