' Lets the user email the exception text in txtDetail to a support address. The send button is
' disabled while sending and re-enabled on every failure path, so the report can be retried. Only
' a successful send thanks the user and closes the form. SMTP settings come from a pipe-delimited
' string returned by EmailDetails.
Imports system.Net.Mail

Public Class frmException
    Private Sub btnSendError_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSendError.Click
        btnSendError.Enabled = False

        Dim Det As String
        Dim bAns As String = GetSupportEmail()

        If bAns.Length = 0 Then
            btnSendError.Enabled = True
            Exit Sub
        End If

        Det = EmailDetails()

        If Det.Length = 0 Then
            MsgBox("iScope cannot access the server right now. Emails are unavailable.", MsgBoxStyle.Information, "No Server Connection")
            btnSendError.Enabled = True
            Exit Sub
        End If

        ' Fields by position are 0 host, 1 port, 2 SSL flag, 3 sender address that is also the
        ' login name, and 4 password. If fields are missing, or the port or SSL text will not
        ' convert, the Try below fails and the error is shown there.
        Dim CheckArray() As String = Split(Det, "|")

        Try
            Dim oNetCred As System.Net.NetworkCredential
            Dim mailClient As SmtpClient
            ' Create and configure mail client.
            Using oMessage As New MailMessage(CheckArray(3), bAns, "iScope Exception from User " & mySettings.CustomerNo, txtDetail.Text)
            mailClient = New SmtpClient
            Using mailClient
            oNetCred = New System.Net.NetworkCredential(CheckArray(3), CheckArray(4))

            mailClient.Host = CheckArray(0)
            mailClient.DeliveryMethod = SmtpDeliveryMethod.Network
            mailClient.Port = CInt(CheckArray(1))
            mailClient.EnableSsl = CBool(CheckArray(2))
            mailClient.UseDefaultCredentials = False
            mailClient.Credentials = oNetCred
            mailClient.Send(oMessage)
            End Using
            End Using
        Catch ex As Exception
            MsgBox("Email failed" & vbCrLf & ex.Message, MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, "Email Error")
            btnSendError.Enabled = True
            Exit Sub
        End Try
        MsgBox("Thanks for reporting the error")
        Me.Close()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Me.Close()
    End Sub
End Class
