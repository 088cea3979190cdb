''' <summary>
''' A fixture placed in a room (clsRoom.colFixtures, keyed by Name). Its floor and wall prints are
''' taken off the room's floor and wall areas. Sizes are entered as feet or feet,inches.
''' </summary>
Public Class clsFixture
    Public Name As String = ""
    Public eLength As String = ""
    Public eDepth As String = ""
    Public eHeight As String = ""
    ''' <summary>
    ''' Number of walls the fixture stands against, 0 to 3: the back wall, then one or both ends.
    ''' </summary>
    Public Walls As Decimal = 0
    Public FootPrint As Single = 0 'Floor area covered
    Public WallPrint As Single = 0 'Wall area covered

    Public Sub Calculate()
        Dim decLength As Single = ToFeet(eLength)
        Dim decDepth As Single = ToFeet(eDepth)
        Dim decHeight As Single = ToFeet(eHeight)

        FootPrint = decLength * decDepth
        ' A 5 long, 2.5 deep, 1.5 high tub against 3 walls covers 7.5 + 3.75 + 3.75 = 15 SF.
        WallPrint = 0
        If Walls >= 1 Then WallPrint += decLength * decHeight
        If Walls >= 2 Then WallPrint += decDepth * decHeight
        If Walls >= 3 Then WallPrint += decDepth * decHeight
    End Sub

    Private Function ToFeet(ByVal Entered As String) As Single
        If Trim(Entered).Length = 0 Then Return 0
        If Entered.Contains(",") Then
            'Decimal (,) format
            Return ToDecimal(Entered)
        End If
        Return Entered
    End Function

End Class
