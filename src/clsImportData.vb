''' <summary>
''' One cell of an imported spreadsheet row: its column name and value.
''' </summary>
Public Class clsImportData
    Public ColumnName As String = ""
    Public ColumnData As String = ""

End Class
