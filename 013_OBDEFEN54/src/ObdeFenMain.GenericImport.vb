' Writes the rows of a DataTable to a keyed text file under mTextFilesPath and then reloads the
' quote list. The first row also supplies a version line and header keys taken from its quote,
' creation, order, customer and tower columns. Every row then writes zone-level keys column by
' column and ends with $ENDZONE. The file ends with $OUT and $ENDF and is closed before
' LoadAndRefreshQuotes runs.
Partial Module ObdeFenMain
	Public Sub ImportGenericFile(ImportedData As Data.DataTable, ByVal strFileNameGenericImport As String)
		Dim FileOutID As Short
		Dim ZoneName As String = ""
		Dim QuoteNR As String = ""
		' Callers pass a bare file name, and it is joined with "/", so "q1.txt" becomes
		' mTextFilesPath & "/q1.txt".
		strFileNameGenericImport = mTextFilesPath & "/" & strFileNameGenericImport
		' A missing file is created empty first. OpenMode.Output then truncates any existing file,
		' so earlier content is always replaced.
		If _fileUtility.isFile(strFileNameGenericImport) = False Then
			Dim fs As System.IO.FileStream = System.IO.File.Create(strFileNameGenericImport)
			fs.Close()
		End If
		FileOutID = FreeFile()

		FileOpen(FileOutID, strFileNameGenericImport, OpenMode.Output)

		For Each ROW As System.Data.DataRow In ImportedData.Rows
			' The row's position comes from IndexOf, and only position 0 emits the version line.
			If ImportedData.Rows.IndexOf(ROW) = 0 Then
				WriteLine(FileOutID, "VERSION = EVROVEL-DESIGN 4.8.2")

			End If
			For cc As Integer = 0 To ImportedData.Columns.Count - 1

				' Header keys are read only from row 0, and the same columns in later rows are
				' ignored. Because this check runs per column, row 0's header and zone keys come
				' out interleaved in column order.
				If ImportedData.Rows.IndexOf(ROW) = 0 Then
					Dim name As String = ImportedData.Columns(cc).ToString
					Select Case name
						Case "QuoteNumber"
							WriteLine(FileOutID, "NMPX = " & ROW(cc).ToString)
						Case "CreatedDay"
							WriteLine(FileOutID, "NCDD = " & ROW(cc).ToString)
						Case "CreatedMonth"
							WriteLine(FileOutID, "NCDM = " & ROW(cc).ToString)
						Case "CreatedYear"
							WriteLine(FileOutID, "NCDY = " & ROW(cc).ToString)
						Case "OrderNumber"
							WriteLine(FileOutID, "NMOX = " & ROW(cc).ToString)
						Case "Customer"
							WriteLine(FileOutID, "NMZX = " & ROW(cc).ToString)
						Case "User"
							WriteLine(FileOutID, "NMUX = " & ROW(cc).ToString)
						Case "TowerName"
							WriteLine(FileOutID, "NMTX = " & ROW(cc).ToString)
						Case "Revision"
							WriteLine(FileOutID, "NMRX = " & ROW(cc).ToString)

					End Select
				End If


				Dim Name2 = ImportedData.Columns(cc).ToString
				Select Case Name2
					Case "CaseName"
						' A separating $ENDZONE is added here only past row 0, when the case name
						' differs from ZoneName and ZoneName is non-empty.
						If ImportedData.Rows.IndexOf(ROW) > 0 And ROW(cc).ToString <> ZoneName And ZoneName <> "" Then
							WriteLine(FileOutID, "$ENDZONE")
							ZoneName = ROW(cc).ToString
						End If
						WriteLine(FileOutID, "NMCX = " & ROW(cc).ToString)
					Case "EquipType"
						' The value is uppercased, so "tray" is written as "NCQX = TRAY".
						WriteLine(FileOutID, "NCQX = " & ROW(cc).ToString.ToUpper)
					Case "ModifiedDay"
						WriteLine(FileOutID, "NDDD = " & ROW(cc).ToString)
					Case "ModifiedMonth"
						WriteLine(FileOutID, "NDDM = " & ROW(cc).ToString)
					Case "ModifiedYear"
						WriteLine(FileOutID, "NDDY = " & ROW(cc).ToString)
					Case "Order"
						WriteLine(FileOutID, "ZSOR = " & ROW(cc).ToString)
					Case "Zone"
						' The row index is written instead of the cell value, so the third row
						' gives "ZONE = 2".
						WriteLine(FileOutID, "ZONE = " & ImportedData.Rows.IndexOf(ROW).ToString)
					Case "ZoneBed"
						WriteLine(FileOutID, "ZOID = " & ROW(cc).ToString)
					Case "VaporMassRate"
						WriteLine(FileOutID, "WVXX = " & ROW(cc).ToString)
					Case "VaporDensity"
						WriteLine(FileOutID, "DVXX = " & ROW(cc).ToString)
					Case "LiquitMassRate"
						WriteLine(FileOutID, "VLXX = " & ROW(cc).ToString)
					Case "LiquitDensity"
						WriteLine(FileOutID, "DLXX = " & ROW(cc).ToString)
					Case "VaporViscosity"
						WriteLine(FileOutID, "XMUV = " & ROW(cc).ToString)
					Case "LiquitViscosity"
						WriteLine(FileOutID, "LVIX = " & ROW(cc).ToString)
					Case "LiquitSurfaceTension"
						WriteLine(FileOutID, "STNX = " & ROW(cc).ToString)
					Case "VaportMax"
						WriteLine(FileOutID, "VSFX = " & ROW(cc).ToString)
					Case "VaporMin"
						WriteLine(FileOutID, "LSFX = " & ROW(cc).ToString)
					Case "LiquitMax"
						WriteLine(FileOutID, "LMAX = " & ROW(cc).ToString)
					Case "LiquitMin"
						WriteLine(FileOutID, "LMIN = " & ROW(cc).ToString)
					Case "TrayBedNumber"
						WriteLine(FileOutID, "ZTBN = " & ROW(cc).ToString)
					Case "ZoneDescription"
						WriteLine(FileOutID, "ZDSC = " & ROW(cc).ToString)

				End Select

			Next
			' Each row closes its own block, so N rows produce N $ENDZONE lines.
			WriteLine(FileOutID, "$ENDZONE")

		Next

		' The trailer follows all rows. An empty table yields only these two lines, with no
		' version line.
		WriteLine(FileOutID, "$OUT")
		WriteLine(FileOutID, "$ENDF")

		' The file is closed before the reload so that the reload reads the completed output.
		FileClose(FileOutID)

		LoadAndRefreshQuotes(True, "")
	End Sub

End Module
