''' <summary>
''' Shows a data table in a grid. Set Data.FileName to open a file, or ImportFromCSV to import a
''' PCM I CSV file, before the window is shown; with neither the table starts empty.
''' </summary>
Public Class frmDataTable

    Public Data As New FileIO
    Public ImportFromCSV As String = ""

    Private Sub frmDataTable_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            If Data.FileName <> "" Then
                Data.Load()
                Me.Text = Data.FileName
            ElseIf ImportFromCSV <> "" Then
                Data.ImportCSV(ImportFromCSV)
                Me.Text = ImportFromCSV
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message & vbCrLf & "Error reading the data table", "Data Table", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        DataGridView1.DataSource = Data.Table
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' A table with no file yet asks for a name.
        If Data.FileName = "" Then
            Dim SaveFileDialog1 As New SaveFileDialog()
            SaveFileDialog1.Filter = FileIO.FileFilterText
            SaveFileDialog1.FilterIndex = 1
            SaveFileDialog1.RestoreDirectory = True
            If (SaveFileDialog1.ShowDialog() <> DialogResult.OK) Then
                Exit Sub
            End If
            Data.FileName = SaveFileDialog1.FileName
        End If

        Try
            ' A cell still being edited is written too.
            DataGridView1.EndEdit()
            Me.BindingContext(Data.Table).EndCurrentEdit()
            Data.Save()
            Me.Text = Data.FileName
        Catch ex As Exception
            MessageBox.Show(ex.Message & vbCrLf & "Error saving the data table", "Data Table", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

End Class
