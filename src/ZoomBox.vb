''' <summary>
''' Shows an image file beside the mouse cursor, offset nWidth pixels to the right, at one of three
''' fixed sizes (other nSizeOption values keep the current size). The old image is disposed after
''' the new one loads, and the form is then re-shown with frm as its owner.
''' </summary>
Public Class ZoomBox

    Public Sub DisplayImage(ByVal sPath As String, ByVal Title As String, ByRef frm As Form, ByVal nWidth As Integer, ByVal nSizeOption As Integer)
        Dim NewPos As Point

        NewPos = System.Windows.Forms.Cursor.Position
        NewPos.X += nWidth
        Me.Location = NewPos
        Select Case nSizeOption
            Case 1
                Me.Size = New Size(290, 248)
            Case 2
                Me.Size = New Size(460, 395)
            Case 3
                Me.Size = New Size(640, 545)
        End Select
        Dim oldImage As System.Drawing.Image = Me.PictureBox1.Image
        Me.PictureBox1.Image = System.Drawing.Image.FromFile(sPath)
        If oldImage IsNot Nothing Then oldImage.Dispose()
        Me.lblFileName.Text = Title
        Me.Hide()
        Me.Show(frm)
    End Sub
    
End Class
