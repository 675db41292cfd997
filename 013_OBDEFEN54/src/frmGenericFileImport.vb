#Region "Imports statements"


Imports BrivaRix

#End Region

Public Class frmGenericFileImport
    Dim OrigFilePath As String  'A string to hold directory where the input file is stored
    Dim FileName As String 'A string to hold the Input filename for importing
    ''' <summary>
    ''' OrigFilePath and FileName are not used by the code in this class.
    ''' </summary>
    Private Sub btnOpenImportFile_Click(sender As System.Object, e As System.EventArgs) Handles btnOpenImportFile.Click
        Dim SelectedFilePath As String  'Path of the file selected for importing
        With OpenFileDialog1
            .Title = "Select Generic Input file"
            .FileName = ""
            .DefaultExt = "csv"
            .Filter = "Comma Separated files (*.csv)|*.csv"
            ' The dialog result is not checked. On cancel FileName stays empty, so the existence
            ' check below fails and "File Does Not Exist" is shown.
            .ShowDialog()
            Me.txtboxImportFile.Text = .FileName 'fill the text box
            SelectedFilePath = .FileName
        End With
        Me.prgrsLoadFile.Value = 0     'Reset Progress Bar
        ' Clearing the columns also drops every row, so a second load starts from an empty grid.
        Me.DGVImportFile.Columns.Clear()     'Clear the whole datgridview prior to data loading
        ' The designer makes the grid ReadOnly. It has to be writable so the Import checkboxes can
        ' be ticked.
        DGVImportFile.ReadOnly = False
        DGVImportFile.Enabled = True
        If System.IO.File.Exists(SelectedFilePath) = True Then
            Using oFReader As New Microsoft.VisualBasic.FileIO.TextFieldParser(SelectedFilePath, System.Text.Encoding.UTF8)
                oFReader.SetDelimiters(",")
                oFReader.TrimWhiteSpace = False
                Dim loopcount As Integer = 0
                Do While Not oFReader.EndOfData
                    Dim SplitData As String() = oFReader.ReadFields()    'Split values by comma into a string array 
                    ' The first line is taken as the header. Column 0 is an extra "Import" column
                    ' placed before the file's own columns.
                    If loopcount = 0 Then   'Create datagridview coloumns
                        Dim GVRowCol As New DataGridViewRowCollection(Me.DGVImportFile)    'Create a new collection for data to be ported to datagridview
                        Dim GVColumn As New DataGridViewColumn   'create a datagridview line
                        GVColumn.CellTemplate = New DataGridViewTextBoxCell    'create a textboxcell template
                        GVColumn.HeaderText = "Import"        'give the Control Values
                        DGVImportFile.Columns.Add(GVColumn)
                        For Each ColTitle As String In SplitData
                            GVColumn = New DataGridViewColumn   'create a datagridview line
                            GVColumn.CellTemplate = New DataGridViewTextBoxCell    'create a textboxcell template
                            GVColumn.HeaderText = ColTitle        'give the Control Values
                            DGVImportFile.Columns.Add(GVColumn)
                        Next
                    Else    'Fill Table for other lines
                        'String array is filled in the loop.
                        'Filling the Grid....
                        Dim GVRow As New DataGridViewRow
                        Dim ChkBxCell As New DataGridViewCheckBoxCell
                        ' A ticked cell holds its file line number as its value. For example, the
                        ' third data line gives 3. Data lines start at 1, so a ticked value is
                        ' never 0.
                        ChkBxCell.TrueValue = loopcount       'Use this for index
                        ChkBxCell.Value = False
                        GVRow.Cells.Add(ChkBxCell)
                        For Each RowData As String In SplitData
                            Dim GVTextCell As New DataGridViewTextBoxCell
                            GVTextCell.Value = RowData
                            GVRow.Cells.Add(GVTextCell)
                        Next
                        DGVImportFile.Rows.Add(GVRow)
                        'End of Filling the grid:
                    End If
                    loopcount = loopcount + 1
                Loop
            End Using
        Else
            MsgBox("File Does Not Exist")
        End If
        ' The bar is set to full only once the read ends, whether or not a file was found.
        Me.prgrsLoadFile.Value = 100    'Max value for progress bar
    End Sub

    Private Sub btn_ImportSelected_Click(sender As System.Object, e As System.EventArgs) Handles btn_ImportSelected.Click
        Dim readstring As String = ""       'A string to hold input data
        Dim rowchecker As Integer = 0
        Dim Import2DGV As New DataTable     'This is the data table to fill the grid
        Dim KGTFilename As String
        Dim FileInfo As System.IO.FileInfo
        'Prepare datatable columns from the datagridview for the selected rows....
        For Each col As DataGridViewColumn In DGVImportFile.Columns
            ' The checkbox column is found by its position rather than its header text.
            If col.Index = 0 Then GoTo SkipCheckBox     'Do not insert first column (checkbox column)
            Import2DGV.Columns.Add(col.HeaderText) 'Add a column from the datagridview to datatable
SkipCheckBox:
        Next
        'Fill datatable rows from the datagridview for the selected rows....
        For Each RowData As DataGridViewRow In DGVImportFile.Rows
            ' An unticked cell holds False, so only ticked rows pass this test.
            If RowData.Cells(0).Value <> False Then 'Only add row if it is checked in the datagridview
                Dim RowAdd As DataRow = Import2DGV.NewRow   'Add a new line to Import Data Table
                For Each cell As DataGridViewCell In RowData.Cells    'Check cells in the row
                    If cell.ColumnIndex > 0 Then    'Skip the checkbox column
                        ' DataTable column i matches grid column i + 1.
                        RowAdd.Item(cell.ColumnIndex - 1) = cell.Value  'Adds Value- 1 to compansate for checkbox column
                    End If

                Next
                Import2DGV.Rows.Add(RowAdd) 'Add row to datatable
            End If

        Next
        If txtboxImportFile.Text = "" Then Exit Sub
        FileInfo = New System.IO.FileInfo(txtboxImportFile.Text)
        ' For example, C:\data\feed.csv becomes feed.kgt, with no directory.
        KGTFilename = System.IO.Path.ChangeExtension(FileInfo.Name, ".kgt")
        'Try to Import datatable to KGT:
        ObdeFenMain.ImportGenericFile(Import2DGV, KGTFilename)
        MsgBox("Import Successfully Completed!")
        Me.Close()

    End Sub
End Class
