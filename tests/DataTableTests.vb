''' <summary>
''' Tests frmDataTable with FileIO: importing a CSV file, saving it as XML, opening it again, and
''' the New Table menu item. Show attaches each window to Main as an MDI child so that its Load
''' handler runs, and Rows flattens the table into comma-joined strings for comparison.
''' </summary>
Public Class DataTableTests
    Inherits ProgramTest

    ''' <summary>
    ''' xUnit builds a new class instance for each test, so each test gets its own random folder
    ''' under the temp path.
    ''' </summary>
    Private ReadOnly Folder As String = IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())).FullName

    ' Shows a data table window as the Data Tables menu does.
    Private Function Show(Table As frmDataTable) As frmDataTable
        Table.MdiParent = Main
        Table.Show()
        Return Table
    End Function

    Private Function Rows(Table As frmDataTable) As String()
        ' Fields are joined without quoting, so the three fields "Pump B, north", "9" and "1.1"
        ' read as "Pump B, north,9,1.1".
        Return Table.Data.Table.Rows.Cast(Of DataRow)().Select(Function(r) String.Join(",", r.ItemArray)).ToArray()
    End Function

    <Fact>
    Public Sub ImportedPCMDataSavesAndOpensAgain()
        Dim CSV As String = IO.Path.Combine(Folder, "pumps.csv")
        ' The quoted "Pump B, north" contains a comma; TextFieldParser treats quoted fields as
        ' enclosed by default, so it stays one field.
        IO.File.WriteAllText(CSV, "Pump Name,Flow,Vibration" & vbCrLf & "Pump A,12.5,0.3" & vbCrLf & """Pump B, north"",9,1.1" & vbCrLf)
        Dim Imported = Show(New frmDataTable With {.ImportFromCSV = CSV})
        Assert.Equal({"Pump A,12.5,0.3", "Pump B, north,9,1.1"}, Rows(Imported))
        ' The grid's placeholder new row is excluded, so the count matches the two data lines of
        ' the file.
        Assert.Equal(2, Imported.DataGridView1.Rows.Cast(Of DataGridViewRow)().Count(Function(r) Not r.IsNewRow))

        ' Setting FileName first makes btnSave skip the SaveFileDialog, so there is no modal
        ' dialog to answer.
        Imported.Data.FileName = IO.Path.Combine(Folder, "pumps.xml")
        Imported.btnSave.PerformClick()
        Dim Opened As New frmDataTable
        Opened.Data.FileName = Imported.Data.FileName
        Assert.Equal(Rows(Imported), Rows(Show(Opened)))
        Assert.Equal("Pump Name", Opened.Data.Table.Columns(0).ColumnName)

        Opened.DataGridView1.Focus()
        ' Down moving the current cell from row 0 to row 1 shows that the grid still gets the key.
        PressKey("Down")    ' the main window sees each key first, for Home
        Assert.Equal(1, Opened.DataGridView1.CurrentCell.RowIndex)
    End Sub

    <Fact>
    Public Sub NewTableIsEmpty()
        Run(Main.mnuitemNewTable)
        Dim Table = Main.MdiChildren.OfType(Of frmDataTable)().Single()
        Assert.Equal(0, Table.Data.Table.Columns.Count + Table.Data.Table.Rows.Count)
    End Sub

    <Fact>
    Public Sub TextBeforePumpNameLineFailsTheImportWithAMessage()
        Dim CSV As String = IO.Path.Combine(Folder, "export.csv")
        IO.File.WriteAllText(CSV, "PCM I export" & vbCrLf & "Pump Name,Flow" & vbCrLf & "Pump A,12.5" & vbCrLf)
        Dim Seen = Run(Sub() Show(New frmDataTable With {.ImportFromCSV = CSV}), "OK")
        Assert.EndsWith("Error reading the data table", Seen.Single())
        ' ImportCSV assigns Table only after reading the whole file, so after the failure the
        ' window keeps its initial empty table.
        Assert.Equal(0, Main.MdiChildren.OfType(Of frmDataTable)().Single().Data.Table.Rows.Count)
    End Sub

End Class
