''' <summary>
''' A data table file: its name and its table. The table is saved as XML with its schema, and can
''' be filled from the CSV text file that the PCM I exports.
''' </summary>
Public Class FileIO

    Public Const FileFilterText As String = "Data Table Files (*.xml)|*.xml|All Files (*.*)|*.*"
    Public Const TxtFilterText As String = "PCM I Data (*.csv;*.txt)|*.csv;*.txt|All Files (*.*)|*.*"

    Public FileName As String = ""
    Public Table As New DataTable("PumpData")

    ' Reads the table from FileName.
    Public Sub Load()
        Table = New DataTable()
        Table.ReadXml(FileName)
    End Sub

    ' Writes the table and its schema to FileName.
    Public Sub Save()
        Table.WriteXml(FileName, XmlWriteMode.WriteSchema)
    End Sub

    ' Reads a PCM I CSV file: the first line holds the column names, starting with "Pump Name", and
    ' each line below is a row. The table is replaced only when the whole file is read.
    Public Sub ImportCSV(ByVal CSVFile As String)
        Dim NewTable As New DataTable("PumpData")

        Using Parser As New Microsoft.VisualBasic.FileIO.TextFieldParser(CSVFile)
            Parser.SetDelimiters(",")
            For Each ColumnName As String In Parser.ReadFields()
                NewTable.Columns.Add(ColumnName)
            Next
            While Not Parser.EndOfData
                NewTable.Rows.Add(Parser.ReadFields())
            End While
        End Using

        Table = NewTable
    End Sub

End Class
