''' <summary>
''' A quick button on the task screen: QuickButton within GroupButton of a Category, applying the
''' macro MacroName of MacroGroup.
''' </summary>
Public Class clsMacroQuickKey
    Public Category As String = ""
    Public Group As String = ""
    Public GroupButton As Integer = 0
    Public QuickButton As Integer = 0
    Public QuickButtonText As String = ""
    Public MacroGroup As String = ""
    Public MacroName As String = ""

End Class
