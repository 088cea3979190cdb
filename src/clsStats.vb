''' <summary>
''' How often a price list item occurs in the estimate, for the shared statistics.
''' </summary>
Public Class clsStats
    Public Section As String = ""
    Public Code As String = ""
    Public Process As String = ""
    Public Definition As String = ""
    Public Occurs As Integer = 0

End Class
