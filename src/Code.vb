' Two plain data holders: one keeps a keyed report row's material and labor RCV and ACV totals
' with a percentage, the other pairs a QCode with a scope code.
Imports System.Data.OleDb

Public Class clsReportTotals
    Public Key, Definition As String
    Public TotalMatRCV, TotalLabRCV As Double
    Public TotalMatACV, TotalLabACV As Double
    Public Percentage As Single
    Sub New()
        Key = "" : Definition = ""
        TotalMatRCV = 0.0 : TotalLabRCV = 0.0
        TotalMatACV = 0.0 : TotalLabACV = 0.0
        ' Percentage starts at -1, not 0 like the totals.
        Percentage = -1
    End Sub
End Class
Public Class clsQCode
    Public QCode As String
    Public iScopeCode As String
    Sub New()
        QCode = ""
        iScopeCode = ""
    End Sub
End Class
