''' <summary>
''' A company whose details head the reports (CompanyInfo table), keyed by Abbrev. The *InPDF
''' fields are 1 when the item is printed.
''' </summary>
Public Class clsCompanyInfo
    Public Abbrev As String = ""
    Public CompanyName As String = ""
    Public Info As String = ""
    Public ImagePath As String = ""
    Public PDFSuffix As String = ""
    Public BillToInPDF As Integer = 0
    Public DollarInPDF As Integer = 0
    Public StreetAddressInPDF As Integer = 0

End Class
