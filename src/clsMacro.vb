''' <summary>
''' One task line of a macro: a named set of tasks in a macro group, applied to a room at once.
''' </summary>
Public Class clsMacro
    Public ID As Integer = 0
    Public Name As String = ""
    Public Group As String = ""
    Public Shortcut As String = ""
    Public Section As String = ""
    Public Code As String = ""
    Public Process As String = ""
    Public Definition As String = ""
    Public Quantifier As String = ""
    Public Measure As String = ""
    Public MaterialCostPer As Single = 0
    Public LaborCostPer As Single = 0
    Public Notes As String = ""
    Public NotesInternal As Boolean = False

End Class
