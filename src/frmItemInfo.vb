''' <summary>
''' Builds an image-search query from the caller-set KeyWords text when the form is shown. Each
''' listed job phrase is checked in order, case-insensitively, and stripped from the front, so
''' "REMOVE &amp; REPLACE DOOR" becomes "DOOR". Ampersands are rewritten as "and", and the escaped
''' result is loaded into the browser. KeyWords must be set before the form is shown, and resizing
''' keeps the browser inset from the form's edges.
''' </summary>
Public Class frmItemInfo

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Dispose()
    End Sub

    Private Sub frmItemInfo_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        myWebBrowser.Height = Me.Height - 200
        myWebBrowser.Width = Me.Width - 50
    End Sub

    Private Sub frmItemInfo_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        Dim col As New Collection
        col.Add("REMOVE & REPLACE")
        col.Add("REMOVE AND REPLACE")
        col.Add("REMOVE AND REINSTALL")
        col.Add("REMOVE & REINSTALL")
        col.Add("REMOVE")
        col.Add("REPLACE")
        col.Add("ADDED COST FOR")
        col.Add("MINIMUM CHARGE FOR")
        Dim S As String
        For Each S In col
            If UCase(KeyWords).StartsWith(S) Then KeyWords = Trim(Mid(KeyWords, S.Length + 1))
        Next
        KeyWords = Replace(KeyWords, " & ", " and ")
        KeyWords = Replace(KeyWords, "&", " and ")
        myWebBrowser.Navigate("http://google.com/images?q=" & Uri.EscapeDataString(KeyWords))
    End Sub
    Public KeyWords As String = ""
End Class
