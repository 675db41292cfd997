' Turns clicks on the form's chevron and packing-size menus into SetChevronDevice and
' SetPackingStyle events, and asks the user for a .kgf file name to save to. Each chevron menu
' group reads the clicked item's numeric Tag and uses it to index one row of intChevDeviceID.
' Paired groups use fixed rows 1 to 4, the W group uses row 5, and the N group uses the row held
' in mChevronCategory. SetChevSizeList fills the N items' captions and Tags for one category and
' style and records that category, so it must run before an N click gives a meaningful device.
' Packing-size clicks are routed by mPackingType to a per-family method that turns the clicked Tag
' into a packing style code. A type or index with no matching case raises no event.
Partial Public Class frmGlobalMenus
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Asks for a save file name up to ten times. It returns the accepted path, or an empty string
    ''' when the dialog is cancelled or every attempt is rejected. The dialog's DialogResult is
    ''' never checked; a cancel is detected only through FileName, which is cleared before each
    ''' showing.
    ''' </summary>
    Public Function strNewFileName(ByVal mTextFilesPath As String) As String
        Dim fncRetVal As String
        ' An empty return is how the caller learns that no name was chosen.
        fncRetVal = ""
        ' Bounds how often a rejected name reopens the dialog. After the tenth rejected attempt
        ' the loop ends with fncRetVal still empty.
        For i As Int16 = 1 To 10
            With SaveFileDialog1
                .Title = "Please specify BRINEVAN file name."
                .InitialDirectory = mTextFilesPath
                .DefaultExt = "kgf"
                .Filter = "BRINEVAN files (*.kgf)|*.kgf"
                ' Clearing the name first stops a name from an earlier attempt from surviving a
                ' cancelled dialog, so the check below still sees the cancel.
                .FileName = ""
                .ShowDialog()
                Dim strFName As String
                strFName = .FileName
                ' In VB, comparing a string to Nothing with = also matches an empty string, so a
                ' cancelled dialog that leaves FileName empty ends the loop here with an empty
                ' result.
                If strFName = Nothing Then
                    Exit For
                Else
                    ' A leading asterisk means the file-name box still held a wildcard pattern
                    ' instead of a typed name. The user is told and the dialog opens again on the
                    ' next pass.
                    If Strings.Left(strFName, 1) = "*" Then
                        MsgBox("Please specify file name.")
                    Else
                        ' The extension check trims and lowercases only the last four characters.
                        ' For example, "run1.KGF" is kept as typed, while "run1" becomes
                        ' "run1.kgf". The suffix is appended to the untrimmed name.
                        If LCase(Strings.Right(Trim(strFName), 4)) <> ".kgf" Then
                            strFName = strFName & ".kgf"
                        End If
                        ' Only this branch sets a non-empty result, and it leaves the loop at
                        ' once.
                        fncRetVal = strFName
                        Exit For
                    End If
                End If
            End With
        Next i
        Return fncRetVal
    End Function
    ''' <summary>
    ''' W items pass their own Tag as the second event argument. The first argument always comes
    ''' from row 5 of intChevDeviceID, at the column held in mStyleFGD, not at the clicked item's
    ''' position.
    ''' </summary>
    Private Sub cmnuW_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmnuW0.Click, cmnuW1.Click, cmnuW2.Click, cmnuW3.Click, cmnuW4.Click
        ' The sender must be a MenuItem whose Tag converts to Int16; the same cast pattern is used
        ' in every chevron handler below.
        RaiseEvent SetChevronDevice(intChevDeviceID(5, mStyleFGD), CShort(CType(eventSender, System.Windows.Forms.MenuItem).Tag))
    End Sub

    ''' <summary>
    ''' V items look up row 1 of intChevDeviceID at their own Tag and pass 0 as the second argument.
    ''' The VA handler below uses the same row, so a V item and a VA item with equal Tags raise the
    ''' same device.
    ''' </summary>
    Private Sub cmnuV_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmnuV0.Click, cmnuV1.Click, cmnuV2.Click, cmnuV3.Click, cmnuV4.Click, cmnuV5.Click, cmnuV6.Click, cmnuV7.Click, cmnuV8.Click, cmnuV9.Click, cmnuV10.Click, cmnuV11.Click, cmnuV12.Click, cmnuV13.Click, cmnuV14.Click, cmnuV15.Click, cmnuV16.Click, cmnuV17.Click, cmnuV18.Click, cmnuV19.Click, cmnuV20.Click, cmnuV21.Click, cmnuV22.Click, cmnuV23.Click, cmnuV24.Click, cmnuV25.Click, cmnuV26.Click, cmnuV27.Click, cmnuV28.Click, cmnuV29.Click, cmnuV30.Click
        RaiseEvent SetChevronDevice(intChevDeviceID(1, CShort(CType(eventSender, System.Windows.Forms.MenuItem).Tag)), 0)
    End Sub

    ''' <summary>
    ''' Shares row 1 with the V handler; the two differ only in which menu items they listen to. A
    ''' new VA item must be added to this Handles list to raise anything.
    ''' </summary>
    Private Sub cmnuVA_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmnuVA0.Click, cmnuVA1.Click, cmnuVA2.Click, cmnuVA3.Click, cmnuVA4.Click, cmnuVA5.Click, cmnuVA6.Click, cmnuVA7.Click, cmnuVA8.Click, cmnuVA9.Click, cmnuVA10.Click, cmnuVA11.Click, cmnuVA12.Click, cmnuVA13.Click, cmnuVA14.Click, cmnuVA15.Click, cmnuVA16.Click, cmnuVA17.Click, cmnuVA18.Click, cmnuVA19.Click, cmnuVA20.Click, cmnuVA21.Click, cmnuVA22.Click, cmnuVA23.Click, cmnuVA24.Click, cmnuVA25.Click, cmnuVA26.Click, cmnuVA27.Click, cmnuVA28.Click, cmnuVA29.Click, cmnuVA30.Click
        RaiseEvent SetChevronDevice(intChevDeviceID(1, CShort(CType(eventSender, System.Windows.Forms.MenuItem).Tag)), 0)
    End Sub

    ''' <summary>
    ''' H and HA items both use row 2. The Handles list names items 0 to 17 out of numeric order, so
    ''' check it in full before adding or removing an item.
    ''' </summary>
    Private Sub cmnuHA_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmnuHA0.Click, cmnuHA1.Click, cmnuHA2.Click, cmnuHA3.Click, cmnuHA4.Click, cmnuHA5.Click, cmnuHA7.Click, cmnuHA9.Click, cmnuHA12.Click, cmnuHA13.Click, cmnuHA14.Click, cmnuHA17.Click, cmnuHA6.Click, cmnuHA8.Click, cmnuHA10.Click, cmnuHA11.Click, cmnuHA15.Click, cmnuHA16.Click
        RaiseEvent SetChevronDevice(intChevDeviceID(2, CShort(CType(eventSender, System.Windows.Forms.MenuItem).Tag)), 0)
    End Sub

    ''' <summary>
    ''' Same row 2 lookup as the HA handler, for the H items 0 to 17.
    ''' </summary>
    Private Sub cmnuH_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmnuH1.Click, cmnuH2.Click, cmnuH3.Click, cmnuH4.Click, cmnuH5.Click, cmnuH0.Click, cmnuH7.Click, cmnuH9.Click, cmnuH12.Click, cmnuH13.Click, cmnuH14.Click, cmnuH17.Click, cmnuH6.Click, cmnuH8.Click, cmnuH10.Click, cmnuH11.Click, cmnuH15.Click, cmnuH16.Click
        RaiseEvent SetChevronDevice(intChevDeviceID(2, CShort(CType(eventSender, System.Windows.Forms.MenuItem).Tag)), 0)
    End Sub

    ''' <summary>
    ''' C and CA items both use row 3, for item indexes 0 to 16.
    ''' </summary>
    Private Sub cmnuCA_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmnuCA0.Click, cmnuCA1.Click, cmnuCA2.Click, cmnuCA3.Click, cmnuCA4.Click, cmnuCA5.Click, cmnuCA6.Click, cmnuCA7.Click, cmnuCA8.Click, cmnuCA9.Click, cmnuCA10.Click, cmnuCA11.Click, cmnuCA12.Click, cmnuCA13.Click, cmnuCA14.Click, cmnuCA15.Click, cmnuCA16.Click
        RaiseEvent SetChevronDevice(intChevDeviceID(3, CShort(CType(eventSender, System.Windows.Forms.MenuItem).Tag)), 0)
    End Sub

    Private Sub cmnuC_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmnuC0.Click, cmnuC1.Click, cmnuC2.Click, cmnuC3.Click, cmnuC4.Click, cmnuC5.Click, cmnuC6.Click, cmnuC7.Click, cmnuC8.Click, cmnuC9.Click, cmnuC10.Click, cmnuC11.Click, cmnuC12.Click, cmnuC13.Click, cmnuC14.Click, cmnuC15.Click, cmnuC16.Click
        RaiseEvent SetChevronDevice(intChevDeviceID(3, CShort(CType(eventSender, System.Windows.Forms.MenuItem).Tag)), 0)
    End Sub

    ''' <summary>
    ''' N items use the row last stored in mChevronCategory by SetChevSizeList, so a Tag only has
    ''' meaning within the category that set it. Example: after SetChevSizeList(2, "Style IV"),
    ''' clicking cmnuN1 (Tag 5) raises SetChevronDevice(intChevDeviceID(2, 5), 0).
    ''' </summary>
    Private Sub cmnuN_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmnuN0.Click, cmnuN1.Click, cmnuN2.Click, cmnuN3.Click, cmnuN4.Click, cmnuN5.Click, cmnuN6.Click, cmnuN7.Click, cmnuN8.Click, cmnuN9.Click, cmnuN10.Click, cmnuN11.Click, cmnuN12.Click, cmnuN13.Click, cmnuN14.Click, cmnuN15.Click, cmnuN16.Click, cmnuN17.Click, cmnuN18.Click, cmnuN19.Click, cmnuN20.Click
        RaiseEvent SetChevronDevice(intChevDeviceID(mChevronCategory, CShort(CType(eventSender, System.Windows.Forms.MenuItem).Tag)), 0)
    End Sub

    ''' <summary>
    ''' The 23S items and the S items in the next handler both use row 4. They differ in item count:
    ''' thirteen here against twelve there.
    ''' </summary>
    Private Sub cmnu23S_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmnu23S0.Click, cmnu23S1.Click, cmnu23S2.Click, cmnu23S3.Click, cmnu23S4.Click, cmnu23S5.Click, cmnu23S6.Click, cmnu23S7.Click, cmnu23S8.Click, cmnu23S9.Click, cmnu23S10.Click, cmnu23S11.Click, cmnu23S12.Click
        RaiseEvent SetChevronDevice(intChevDeviceID(4, CShort(CType(eventSender, System.Windows.Forms.MenuItem).Tag)), 0)
    End Sub

    Private Sub cmnuS_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmnuS0.Click, cmnuS1.Click, cmnuS2.Click, cmnuS3.Click, cmnuS4.Click, cmnuS5.Click, cmnuS6.Click, cmnuS7.Click, cmnuS8.Click, cmnuS9.Click, cmnuS10.Click, cmnuS11.Click
        RaiseEvent SetChevronDevice(intChevDeviceID(4, CShort(CType(eventSender, System.Windows.Forms.MenuItem).Tag)), 0)
    End Sub

    ''' <summary>
    ''' Relabels the shared N menu for one chevron category and product style. Each shown item's Tag
    ''' is set to its column in intChevDeviceID for that category, and only the first intCnt items
    ''' are left visible.
    ''' </summary>
    Public Sub SetChevSizeList(ByVal intCategoryID As Int16, ByVal strProductStyle As String)
        ' A local Int16 starts at 0, so an unrecognised category or style leaves every N item
        ' hidden.
        Dim intCnt As Int16
        ' Stored before the style match, so later N clicks use this row even when no style below
        ' matches.
        mChevronCategory = intCategoryID
        ' Tags are numbered per category: category 1 runs 0 to 30 across its styles, category 2
        ' runs 0 to 17 and category 3 runs 0 to 16. The same Tag therefore names different devices
        ' in different categories.
        Select Case intCategoryID
            Case 1
                ' Style strings must match exactly, including case and spacing; a near miss falls
                ' through with intCnt left at 0.
                Select Case strProductStyle
                    Case "Style I"
                        intCnt = 4
                        cmnuN0.Text = "I 3-C-1 (M):V"
                        cmnuN1.Text = "I 3-C-2 (M):V"
                        cmnuN2.Text = "I 4-C-1 (M):V"
                        cmnuN3.Text = "I 4-C-2 (M):V"
                        cmnuN0.Tag = 0
                        cmnuN1.Tag = 1
                        cmnuN2.Tag = 2
                        cmnuN3.Tag = 3
                    Case "Style II"
                        intCnt = 3
                        cmnuN0.Text = "II 2X-12 (M):V"
                        cmnuN1.Text = "II 2Y-12 (M):V"
                        cmnuN2.Text = "II 2Y-12 (P):V"
                        cmnuN0.Tag = 4
                        cmnuN1.Tag = 5
                        cmnuN2.Tag = 6
                    Case "Style VIII"
                        ' Eighteen items is the largest set any style uses. The 21 N items leave
                        ' three spare for this style.
                        intCnt = 18
                        cmnuN0.Text = "VIII-2-0.75 (FRP):V"
                        cmnuN1.Text = "VIII-2-1.0 (FRP):V"
                        cmnuN2.Text = "VIII-2-1.5 (FRP):V"
                        cmnuN3.Text = "VIII-2-0.75 (PP):V"
                        cmnuN4.Text = "VIII-2-1.0 (PP):V"
                        cmnuN5.Text = "VIII-2-1.5 (PP):V"
                        cmnuN6.Text = "VIII-2-0.75 (M):V"
                        cmnuN7.Text = "VIII-2-1.0 (M):V"
                        cmnuN8.Text = "VIII-2-1.5 (M):V"
                        cmnuN9.Text = "VIII-3-1.0 (PP):V"
                        cmnuN10.Text = "VIII-3-0.75 (PP):V"
                        cmnuN11.Text = "VIII-3-1.5 (PP):V"
                        cmnuN12.Text = "VIII-3-0.75 (FRP):V"
                        cmnuN13.Text = "VIII-3-1.0 (FRP):V"
                        cmnuN14.Text = "VIII-3-1.5 (FRP):V"
                        cmnuN15.Text = "VIII-3-0.75 (M):V"
                        cmnuN16.Text = "VIII-3-1.0 (M):V"
                        cmnuN17.Text = "VIII-3-1.5 (M):V"
                        cmnuN0.Tag = 7
                        cmnuN1.Tag = 8
                        cmnuN2.Tag = 9
                        cmnuN3.Tag = 10
                        cmnuN4.Tag = 11
                        cmnuN5.Tag = 12
                        cmnuN6.Tag = 13
                        cmnuN7.Tag = 14
                        cmnuN8.Tag = 15
                        cmnuN9.Tag = 16
                        cmnuN10.Tag = 17
                        cmnuN11.Tag = 18
                        cmnuN12.Tag = 19
                        cmnuN13.Tag = 20
                        cmnuN14.Tag = 21
                        cmnuN15.Tag = 22
                        cmnuN16.Tag = 23
                        cmnuN17.Tag = 24
                    Case "Style XII"
                        intCnt = 3
                        cmnuN0.Text = "XII-2-1.0 (M):V"
                        cmnuN1.Text = "XII-2-1.5 (M):V"
                        cmnuN2.Text = "XII-2-2.0 (M):V"
                        cmnuN0.Tag = 25
                        cmnuN1.Tag = 26
                        cmnuN2.Tag = 27
                    Case "Style XXVII"
                        intCnt = 3
                        cmnuN0.Text = "XXVII-7/8 (PP):V"
                        cmnuN1.Text = "XXVII-1-1/8 (PP):V"
                        cmnuN2.Text = "XXVII-1-5/8 (PP):V"
                        cmnuN0.Tag = 28
                        cmnuN1.Tag = 29
                        cmnuN2.Tag = 30
                End Select
            ' Category 2 reuses Tags 0 to 3 for its first style, exactly as category 1 does. They
            ' still reach different devices, because cmnuN_Click looks them up in row 2.
            Case 2
                Select Case strProductStyle
                    Case "Style I"
                        intCnt = 4
                        cmnuN0.Text = "I 3-C-1 (M):H"
                        cmnuN1.Text = "I 3-C-2 (M):H"
                        cmnuN2.Text = "I 4-C-1 (M):H"
                        cmnuN3.Text = "I 4-C-2 (M):H"
                        cmnuN0.Tag = 0
                        cmnuN1.Tag = 1
                        cmnuN2.Tag = 2
                        cmnuN3.Tag = 3
                    Case "Style IV"
                        intCnt = 2
                        cmnuN0.Text = "IV-2-S-0.75 (M):H"
                        cmnuN1.Text = "IV-2-S-1.0 (M):H"
                        cmnuN0.Tag = 4
                        cmnuN1.Tag = 5
                    Case "Style VIII"
                        intCnt = 12
                        cmnuN0.Text = "VIII-2-0.75 (PP):H"
                        cmnuN1.Text = "VIII-2-1.0 (PP):H"
                        cmnuN2.Text = "VIII-2-1.5 (PP):H"
                        cmnuN3.Text = "VIII-3-0.75 (PP):H"
                        cmnuN4.Text = "VIII-3-1.0 (PP):H"
                        cmnuN5.Text = "VIII-3-1.5 (PP):H"
                        cmnuN6.Text = "VIII-3-0.75 (FRP):H"
                        cmnuN7.Text = "VIII-3-1.0 (FRP):H"
                        cmnuN8.Text = "VIII-3-1.5 (FRP):H"
                        cmnuN9.Text = "VIII-3-0.75 (M):H"
                        cmnuN10.Text = "VIII-3-1.0 (M):H"
                        cmnuN11.Text = "VIII-3-1.5 (M):H"
                        cmnuN0.Tag = 6
                        cmnuN1.Tag = 7
                        cmnuN2.Tag = 8
                        cmnuN3.Tag = 9
                        cmnuN4.Tag = 10
                        cmnuN5.Tag = 11
                        cmnuN6.Tag = 12
                        cmnuN7.Tag = 13
                        cmnuN8.Tag = 14
                        cmnuN9.Tag = 15
                        cmnuN10.Tag = 16
                        cmnuN11.Tag = 17
                End Select
            ' Category 3 is chosen by manufacturer name rather than by a numbered style, but Tags
            ' follow the same rule of a running column index within row 3.
            Case 3
                Select Case strProductStyle
                    Case "Brentwood"
                        intCnt = 2
                        cmnuN0.Text = "BRENTWOOD 12-(P):V"
                        cmnuN1.Text = "BRENTWOOD 6-(P):V"
                        cmnuN0.Tag = 0
                        cmnuN1.Tag = 1
                    Case "Ceilcote"
                        intCnt = 1
                        cmnuN0.Text = "CEILCOTE 4 PASS (M):V"
                        cmnuN0.Tag = 2
                    Case "Heil Heilex"
                        intCnt = 3
                        cmnuN0.Text = "HEIL HEILEX EB1.25 (FRP):V"
                        cmnuN1.Text = "HEIL HEILEX EB1.75 (FRP):V"
                        cmnuN2.Text = "HEIL GW-4 (FRP):V"
                        cmnuN0.Tag = 3
                        cmnuN1.Tag = 4
                        cmnuN2.Tag = 5
                    Case "Munters"
                        intCnt = 9
                        cmnuN0.Text = "MUNTERS T-271 (M):V"
                        cmnuN1.Text = "MUNTERS T-271 (P):V"
                        cmnuN2.Text = "MUNTERS T-272 (P):V"
                        cmnuN3.Text = "MUNTERS D-31:V"
                        cmnuN4.Text = "MUNTERS 8801 (M):V"
                        cmnuN5.Text = "MUNTERS 8802 (M):V"
                        cmnuN6.Text = "MUNTERS 8800 2St (M):V"
                        cmnuN7.Text = "MUNTERS T-125 P:H"
                        cmnuN8.Text = "MUNTERS T-125-2 P:H"
                        cmnuN0.Tag = 6
                        cmnuN1.Tag = 7
                        cmnuN2.Tag = 8
                        cmnuN3.Tag = 9
                        cmnuN4.Tag = 10
                        cmnuN5.Tag = 11
                        cmnuN6.Tag = 12
                        cmnuN7.Tag = 13
                        cmnuN8.Tag = 14
                    Case "UOP"
                        intCnt = 2
                        cmnuN0.Text = "UOP 3 PASS (P):V"
                        cmnuN1.Text = "UOP 4 PASS (PP):V"
                        cmnuN0.Tag = 15
                        cmnuN1.Tag = 16
                End Select
        End Select
        ' Walks all 21 N items, cmnuN0 to cmnuN20, so that items set for a larger earlier style
        ' are hidden. Hidden items keep their old Text and Tag but cannot be clicked. Example:
        ' going from category 1 "Style VIII" (18 items) to "Style XII" (3 items) hides items 3 to
        ' 20.
        For i As Int16 = 0 To 20
            If i < intCnt Then
                cmnuN(i).Visible = True
            Else
                cmnuN(i).Visible = False
            End If
        Next i
    End Sub
    ''' <summary>
    ''' Routes a packing-size click by mPackingType to the mapping for that packing family. The
    ''' clicked item's Tag gives its position in that family's list.
    ''' </summary>
    Private Sub cmnuPSize_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnuPSize0.Click, cmnuPSize1.Click, cmnuPSize2.Click, cmnuPSize3.Click, cmnuPSize4.Click, cmnuPSize5.Click, cmnuPSize6.Click, cmnuPSize7.Click, cmnuPSize8.Click, cmnuPSize9.Click, cmnuPSize10.Click, cmnuPSize11.Click, cmnuPSize12.Click, cmnuPSize13.Click, cmnuPSize14.Click, cmnuPSize15.Click, cmnuPSize16.Click, cmnuPSize17.Click, cmnuPSize18.Click, cmnuPSize19.Click
        Dim intIndex As Int16
        ' These items are ToolStripMenuItem controls, unlike the MenuItem senders in the chevron
        ' handlers. The cast must match the item type, or it throws.
        intIndex = CShort(CType(sender, System.Windows.Forms.ToolStripMenuItem).Tag)
        ' Types 8 and 20 share SetFSPacking, and types 15 and 22 are mapped inline here. A type
        ' with no case raises nothing, and the case order does not matter because each value
        ' appears once.
        Select Case mPackingType
            Case 0
                SetFMPacking(intIndex)
            Case 10
                SetWireGauzePacking(intIndex)
            Case 1
                SetFPHCPacking(intIndex)
            Case 2
                SetFPPacking(intIndex)
            Case 19
                SetFPSPacking(intIndex)
            Case 3
                SetCMRPacking(intIndex)
            Case 4
                SetFRCPacking(intIndex)
            Case 5
                SetFGridPacking(intIndex)
            Case 23
                SetProfluxPacking(intIndex)
            Case 6
                SetFRPacking(intIndex)
            Case 7
                SetISPacking(intIndex)
            Case 8
                SetFSPacking(intIndex)
            Case 20
                SetFSPacking(intIndex)
            Case 9
                SetHyPakPacking(intIndex)
            Case 12
                SetIMTPPacking(intIndex)
            Case 13
                SetISPPacking(intIndex)
            Case 14
                SetGPPacking(intIndex)
            Case 15
                ' Indexes 0 and 1 have their own codes. Every other index falls to the Case Else
                ' code.
                Select Case intIndex
                    Case 0
                        RaiseEvent SetPackingStyle(40)
                    Case 1
                        RaiseEvent SetPackingStyle(503)
                    Case Else
                        RaiseEvent SetPackingStyle(504)
                End Select
            Case 16
                SetCompPacking(intIndex)
            Case 17
                SetAminePacking(intIndex)
            Case 18
                SetBetaPacking(intIndex)
            Case 22
                ' Indexes 0 to 4 each map to their own code, and any index from 5 up gets the Case
                ' Else code. This differs from the per-family methods below, which ignore unlisted
                ' indexes.
                Select Case intIndex
                    Case 0
                        RaiseEvent SetPackingStyle(864)
                    Case 1
                        RaiseEvent SetPackingStyle(861)
                    Case 2
                        RaiseEvent SetPackingStyle(859)
                    Case 3
                        RaiseEvent SetPackingStyle(860)
                    Case 4
                        RaiseEvent SetPackingStyle(862)
                    Case Else
                        RaiseEvent SetPackingStyle(863)
                End Select
        End Select
    End Sub
    ''' <summary>
    ''' Maps indexes 0 to 19, one for each cmnuPSize item wired to the click handler, to style
    ''' codes. The codes are not in index order, so the order of the menu list is fixed by this
    ''' table alone. Any other index raises nothing.
    ''' </summary>
    Private Sub SetFPHCPacking(ByVal Index As Int16)
        Select Case Index
            Case 0
                RaiseEvent SetPackingStyle(101)
            Case 1
                RaiseEvent SetPackingStyle(100)
            Case 2
                RaiseEvent SetPackingStyle(109)
            Case 3
                RaiseEvent SetPackingStyle(91)
            Case 4
                RaiseEvent SetPackingStyle(92)
            Case 5
                RaiseEvent SetPackingStyle(94)
            Case 6
                RaiseEvent SetPackingStyle(95)
            Case 7
                RaiseEvent SetPackingStyle(93)
            Case 8
                RaiseEvent SetPackingStyle(193)
            Case 9
                RaiseEvent SetPackingStyle(115)
            Case 10
                RaiseEvent SetPackingStyle(114)
            Case 11
                RaiseEvent SetPackingStyle(111)
            Case 12
                RaiseEvent SetPackingStyle(108)
            Case 13
                RaiseEvent SetPackingStyle(112)
            Case 14
                RaiseEvent SetPackingStyle(118)
            Case 15
                RaiseEvent SetPackingStyle(113)
            Case 16
                RaiseEvent SetPackingStyle(48)
            Case 17
                RaiseEvent SetPackingStyle(148)
            Case 18
                RaiseEvent SetPackingStyle(116)
            Case 19
                RaiseEvent SetPackingStyle(117)
        End Select
    End Sub
    'Styles of Full Plate Packing
    Private Sub SetFPPacking(ByVal Index As Int16)
        ' Covers indexes 0 to 23. That is more than the twenty cmnuPSize items wired to the click
        ' handler, so indexes 20 to 23 are reached only when an item's Tag holds that value.
        Select Case Index
            Case 0
                RaiseEvent SetPackingStyle(39)
            Case 1
                RaiseEvent SetPackingStyle(106)
            Case 2
                RaiseEvent SetPackingStyle(24)
            Case 3
                RaiseEvent SetPackingStyle(25)
            Case 4
                RaiseEvent SetPackingStyle(26)
            Case 5
                RaiseEvent SetPackingStyle(90)
            Case 6
                RaiseEvent SetPackingStyle(27)
            Case 7
                RaiseEvent SetPackingStyle(49)
            Case 8
                RaiseEvent SetPackingStyle(28)
            Case 9
                RaiseEvent SetPackingStyle(603)
            Case 10
                RaiseEvent SetPackingStyle(29)
            Case 11
                RaiseEvent SetPackingStyle(30)
            Case 12
                RaiseEvent SetPackingStyle(102)
            Case 13
                RaiseEvent SetPackingStyle(103)
            Case 14
                RaiseEvent SetPackingStyle(104)
            Case 15
                RaiseEvent SetPackingStyle(31)
            Case 16
                RaiseEvent SetPackingStyle(105)
            Case 17
                RaiseEvent SetPackingStyle(32)
            Case 18
                RaiseEvent SetPackingStyle(47)
            Case 19
                RaiseEvent SetPackingStyle(50)
            Case 20
                RaiseEvent SetPackingStyle(42)
            Case 21
                RaiseEvent SetPackingStyle(33)
            Case 22
                RaiseEvent SetPackingStyle(43)
            Case 23
                RaiseEvent SetPackingStyle(251)
        End Select
    End Sub
    'Full Plate Spiral Packing
    Private Sub SetFPSPacking(ByVal Index As Int16)
        ' Handles indexes 0 to 7; a larger index raises no event. SetFPSPacking is reached from
        ' type 19 only.
        Select Case Index
            Case 0
                RaiseEvent SetPackingStyle(249)
            Case 1
                RaiseEvent SetPackingStyle(228)
            Case 2
                RaiseEvent SetPackingStyle(613)
            Case 3
                RaiseEvent SetPackingStyle(229)
            Case 4
                RaiseEvent SetPackingStyle(205)
            Case 5
                RaiseEvent SetPackingStyle(232)
            Case 6
                RaiseEvent SetPackingStyle(247)
            Case 7
                RaiseEvent SetPackingStyle(250)
        End Select
    End Sub
    ''' <summary>
    ''' Handles indexes 0 to 15. The codes come from two separate ranges mixed together, so
    ''' reordering the menu items means reordering these cases to match.
    ''' </summary>
    Private Sub SetCMRPacking(ByVal Index As Int16)
        Select Case Index
            Case 0
                RaiseEvent SetPackingStyle(65)
            Case 1
                RaiseEvent SetPackingStyle(98)
            Case 2
                RaiseEvent SetPackingStyle(66)
            Case 3
                RaiseEvent SetPackingStyle(99)
            Case 4
                RaiseEvent SetPackingStyle(67)
            Case 5
                RaiseEvent SetPackingStyle(68)
            Case 6
                RaiseEvent SetPackingStyle(96)
            Case 7
                RaiseEvent SetPackingStyle(526)
            Case 8
                RaiseEvent SetPackingStyle(97)
            Case 9
                RaiseEvent SetPackingStyle(540)
            Case 10
                RaiseEvent SetPackingStyle(72)
            Case 11
                RaiseEvent SetPackingStyle(541)
            Case 12
                RaiseEvent SetPackingStyle(542)
            Case 13
                RaiseEvent SetPackingStyle(539)
            Case 14
                RaiseEvent SetPackingStyle(519)
            Case 15
                RaiseEvent SetPackingStyle(521)
        End Select
    End Sub
    'Full Random Crimped
    Private Sub SetFRCPacking(ByVal Index As Int16)
        ' Only indexes 0 to 2 have codes, and they run in step with the index. Any other Tag is
        ' ignored.
        Select Case Index
            Case 0
                RaiseEvent SetPackingStyle(34)
            Case 1
                RaiseEvent SetPackingStyle(35)
            Case 2
                RaiseEvent SetPackingStyle(36)
        End Select
    End Sub
    ''' <summary>
    ''' Handles indexes 0 to 5; any other index raises no event. Reached when mPackingType is 5.
    ''' </summary>
    Private Sub SetFGridPacking(ByVal Index As Int16)
        Select Case Index
            Case 0
                RaiseEvent SetPackingStyle(55)
            Case 1
                RaiseEvent SetPackingStyle(22)
            Case 2
                RaiseEvent SetPackingStyle(56)
            Case 3
                RaiseEvent SetPackingStyle(57)
            Case 4
                RaiseEvent SetPackingStyle(23)
            Case 5
                RaiseEvent SetPackingStyle(58)
        End Select
    End Sub
End Class
