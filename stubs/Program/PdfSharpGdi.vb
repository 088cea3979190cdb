' Stands in for the System.Drawing bridge of the GDI+ build of PDFsharp 1.50 (package PDFsharp-gdi),
' which the referenced core build (PDFsharp 1.50.4000-beta3b) lacks: drawing on an XGraphics with a
' System.Drawing Brush, Pen or Image, and the fonts that the GDI+ build takes from Windows (here
' from Debian's fonts-dejavu-core, since the core build has no fonts of its own).

''' <summary>
''' XGraphics drawing calls that take System.Drawing brushes, pens and images, as frmPrint makes them.
''' </summary>
Module PdfSharpGdi

    Private Function ToXBrush(ByVal brush As Brush) As PdfSharp.Drawing.XBrush
        Return New PdfSharp.Drawing.XSolidBrush(PdfSharp.Drawing.XColor.FromArgb(DirectCast(brush, SolidBrush).Color.ToArgb()))
    End Function

    <System.Runtime.CompilerServices.Extension()>
    Public Sub DrawString(ByVal gfx As PdfSharp.Drawing.XGraphics, ByVal s As String, ByVal font As PdfSharp.Drawing.XFont, ByVal brush As Brush, ByVal x As Double, ByVal y As Double)
        gfx.DrawString(s, font, ToXBrush(brush), x, y)
    End Sub

    <System.Runtime.CompilerServices.Extension()>
    Public Sub DrawString(ByVal gfx As PdfSharp.Drawing.XGraphics, ByVal s As String, ByVal font As PdfSharp.Drawing.XFont, ByVal brush As Brush, ByVal x As Double, ByVal y As Double, ByVal format As PdfSharp.Drawing.XStringFormat)
        gfx.DrawString(s, font, ToXBrush(brush), x, y, format)
    End Sub

    <System.Runtime.CompilerServices.Extension()>
    Public Sub DrawLine(ByVal gfx As PdfSharp.Drawing.XGraphics, ByVal pen As Pen, ByVal x1 As Double, ByVal y1 As Double, ByVal x2 As Double, ByVal y2 As Double)
        gfx.DrawLine(New PdfSharp.Drawing.XPen(PdfSharp.Drawing.XColor.FromArgb(pen.Color.ToArgb()), pen.Width), x1, y1, x2, y2)
    End Sub

    ''' <summary>
    ''' The core build reads only BMP and JPEG, so the image goes over as a BMP.
    ''' </summary>
    <System.Runtime.CompilerServices.Extension()>
    Public Sub DrawImage(ByVal gfx As PdfSharp.Drawing.XGraphics, ByVal image As Image, ByVal x As Double, ByVal y As Double, ByVal width As Double, ByVal height As Double)
        Dim ms As New IO.MemoryStream()
        image.Save(ms, Imaging.ImageFormat.Bmp)
        ms.Position = 0
        gfx.DrawImage(PdfSharp.Drawing.XImage.FromStream(ms), x, y, width, height)
    End Sub

    ''' <summary>
    ''' XImage.FromFile as the GDI+ build reads it: any image that System.Drawing reads. JPEG with a
    ''' resolution goes to the core build as it is; other images (of which it cannot draw some, e.g.
    ''' a palette PNG, and to a JPEG without a resolution it gives no size) go over as a 32-bit
    ''' bitmap, which the core build sizes at 96 dpi, as GDI+ sizes an image without a resolution.
    ''' </summary>
    Public Function XImageFromFile(ByVal path As String) As PdfSharp.Drawing.XImage
        ' Opened through System.IO, where MONO_IOMAP maps the backslashes of the path.
        Using file As IO.Stream = IO.File.OpenRead(path), img As Image = Image.FromStream(file)
            If img.RawFormat.Equals(Imaging.ImageFormat.Jpeg) AndAlso img.HorizontalResolution > 0 Then Return PdfSharp.Drawing.XImage.FromFile(path)
            Dim ms As New IO.MemoryStream()
            Using bmp As New Bitmap(img)
                bmp.Save(ms, Imaging.ImageFormat.Png)
            End Using
            ms.Position = 0
            Return PdfSharp.Drawing.XImage.FromStream(ms)
        End Using
    End Function

End Module

''' <summary>
''' Serves every font family the reports ask for (Tahoma) from the DejaVu Sans faces.
''' </summary>
Class DejaVuFontResolver
    Implements PdfSharp.Fonts.IFontResolver

    Private Const FontFolder As String = "/usr/share/fonts/truetype/dejavu/"

    Public Function ResolveTypeface(ByVal familyName As String, ByVal isBold As Boolean, ByVal isItalic As Boolean) As PdfSharp.Fonts.FontResolverInfo Implements PdfSharp.Fonts.IFontResolver.ResolveTypeface
        Dim faceName As String = "DejaVuSans"
        If isBold AndAlso isItalic Then
            faceName &= "-BoldOblique"
        ElseIf isBold Then
            faceName &= "-Bold"
        ElseIf isItalic Then
            faceName &= "-Oblique"
        End If
        Return New PdfSharp.Fonts.FontResolverInfo(faceName)
    End Function

    Public Function GetFont(ByVal faceName As String) As Byte() Implements PdfSharp.Fonts.IFontResolver.GetFont
        Return IO.File.ReadAllBytes(FontFolder & faceName & ".ttf")
    End Function

End Class

Partial Class frmPrint

    ''' <summary>
    ''' The font resolver must be in place before the form's XFont fields are made.
    ''' </summary>
    Shared Sub New()
        PdfSharp.Fonts.GlobalFontSettings.FontResolver = New DejaVuFontResolver()
    End Sub

End Class
