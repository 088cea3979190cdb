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
            ' Mono's X11 cursors are black and white, a whole number of bytes wide.
            Dim bmp As New Bitmap(((Math.Max(32, textSize.Width + 26) + 7) \ 8) * 8, Math.Max(32, textSize.Height + 22))
            Using g As Graphics = Graphics.FromImage(bmp)
                g.Clear(Color.Transparent)
                Dim arrow() As Point = {New Point(0, 0), New Point(0, 16), New Point(4, 12), New Point(7, 18), New Point(9, 17), New Point(6, 11), New Point(11, 11)}
                g.FillPolygon(Brushes.White, arrow)
                g.DrawPolygon(Pens.Black, arrow)
                If ShowText Then
                    Dim box As New Rectangle(14, 18, textSize.Width + 6, textSize.Height + 2)
                    g.FillRectangle(Brushes.White, box)
                    g.DrawRectangle(Pens.Gray, box)
                    g.DrawString(gText, gFont, Brushes.Black, box.X + 3, box.Y + 1)
                End If
            End Using
            Try
                madeCursor = New Cursor(CursorFile(bmp))
            Catch
                madeCursor = Cursors.Default
            End Try
            bmp.Dispose()
        End Sub

        ''' <summary>
        ''' The bitmap as a cursor file (.cur) with its hot spot at the top left: 32-bit colours and
        ''' a mask of the transparent pixels. Mono takes no icon handle for a cursor (X11 BadCursor).
        ''' </summary>
        Private Shared Function CursorFile(ByVal bmp As Bitmap) As IO.Stream
            Dim w As Integer = bmp.Width, h As Integer = bmp.Height
            Dim maskRow As Integer = ((w + 31) \ 32) * 4
            Dim ms As New IO.MemoryStream()
            Dim wr As New IO.BinaryWriter(ms)
            wr.Write(0S) : wr.Write(2S) : wr.Write(1S)
            wr.Write(CByte(w And 255)) : wr.Write(CByte(h And 255)) : wr.Write(0S) : wr.Write(0S) : wr.Write(0S)
            wr.Write(40 + h * (w * 4 + maskRow)) : wr.Write(22)
            wr.Write(40) : wr.Write(w) : wr.Write(h * 2) : wr.Write(1S) : wr.Write(32S) : wr.Write(New Byte(23) {})
            For y As Integer = h - 1 To 0 Step -1
                For x As Integer = 0 To w - 1
                    wr.Write(bmp.GetPixel(x, y).ToArgb())
                Next
            Next
            For y As Integer = h - 1 To 0 Step -1
                Dim mask(maskRow - 1) As Byte
                For x As Integer = 0 To w - 1
                    If bmp.GetPixel(x, y).A = 0 Then mask(x \ 8) = mask(x \ 8) Or CByte(128 >> (x Mod 8))
                Next
                wr.Write(mask)
            Next
            ms.Position = 0
            Return ms
        End Function

    End Class

End Namespace
