' Stands in for gCursor, an outside drag-cursor library (not available): a mouse cursor that
' shows a text beside the arrow, used while list items are dragged.

Namespace gCursor

    Public Class gCursor

        ''' <summary>The text shown by the cursor (one line per dragged item).</summary>
        Public Property gText As String = ""

        ''' <summary>Font of the text; the list sets its own font here when MatchFont is on.</summary>
        Public Property gFont As Font = SystemFonts.DefaultFont

        ''' <summary>The cursor made by the last MakeCursor call, Nothing before it.</summary>
        Public ReadOnly Property Cursor As Cursor
            Get
                Return madeCursor
            End Get
        End Property

        Private madeCursor As Cursor

        ''' <summary>
        ''' Draws an arrow and, with ShowText, gText in a framed box beside it into a bitmap and
        ''' makes the cursor from it. Where the platform can't make a cursor from a bitmap, a
        ''' standard cursor is used.
        ''' </summary>
        Public Sub MakeCursor(ByVal ShowText As Boolean)
            Dim textSize As Size = If(ShowText, TextRenderer.MeasureText(gText, gFont), Size.Empty)
            Dim bmp As New Bitmap(Math.Max(32, textSize.Width + 26), Math.Max(32, textSize.Height + 22))
            Using g As Graphics = Graphics.FromImage(bmp)
                g.Clear(Color.Transparent)
                Dim arrow() As Point = {New Point(0, 0), New Point(0, 16), New Point(4, 12), New Point(7, 18), New Point(9, 17), New Point(6, 11), New Point(11, 11)}
                g.FillPolygon(Brushes.White, arrow)
                g.DrawPolygon(Pens.Black, arrow)
                If ShowText Then
                    Dim box As New Rectangle(14, 18, textSize.Width + 6, textSize.Height + 2)
                    g.FillRectangle(Brushes.LightYellow, box)
                    g.DrawRectangle(Pens.Gray, box)
                    g.DrawString(gText, gFont, Brushes.Black, box.X + 3, box.Y + 1)
                End If
            End Using
            Try
                madeCursor = New Cursor(bmp.GetHicon())
            Catch
                madeCursor = Cursors.Default
            End Try
            bmp.Dispose()
        End Sub

    End Class

End Namespace
