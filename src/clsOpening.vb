''' <summary>
''' A door, window or missing wall of a room, kept in clsRoom.colOpenings under Index. Sizes are
''' kept as entered (e*) and rebuilt into imp* and dec* by Calculate, as clsRoom does.
''' </summary>
Public Class clsOpening
    ''' <summary>
    ''' RoomName|OpensTo|number, see clsRoom.AddOpening.
    ''' </summary>
    Public Index As String = ""
    ''' <summary>
    ''' "Door", "Window" or "Missing Wall".
    ''' </summary>
    Public Type As String = ""
    Public OpensTo As String = ""
    ''' <summary>
    ''' 0 neither floor nor ceiling, 1 ceiling only, 2 floor only, 3 both.
    ''' </summary>
    Public Meets As Integer = 0
    Public eWidth As String = ""
    Public eHeight As String = ""
    Public impWidth As String = ""
    Public impHeight As String = ""
    Public decWidth As Single = 0
    Public decHeight As Single = 0
    Public SF As Single = 0 'Square Feet

    Public Sub Calculate()
        If Trim(eWidth).Length = 0 Then eWidth = "0"
        If Trim(eHeight).Length = 0 Then eHeight = "0"
        If eWidth.Contains(",") Then
            'Decimal (,) format
            decWidth = ToDecimal(eWidth)
        Else
            decWidth = eWidth
        End If
        If eHeight.Contains(",") Then
            'Decimal (,) format
            decHeight = ToDecimal(eHeight)
        Else
            decHeight = eHeight
        End If

        impWidth = ToImperial(decWidth)
        impHeight = ToImperial(decHeight)
        SF = decWidth * decHeight
    End Sub

End Class
