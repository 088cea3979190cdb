''' <summary>
''' A fixture of the catalogue (StandardFixtures), grouped by GroupName, from which room fixtures
''' are made.
''' </summary>
Public Class clsStandardFixture
    Public FixtureName As String = ""
    Public GroupName As String = ""
    Public Level As Integer = 0
    Public eLength As String = ""
    Public eDepth As String = ""
    Public eHeight As String = ""
    Public Walls As Decimal = 0
    Public Deleted As Boolean = False

End Class
