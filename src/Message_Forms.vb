' Two forms send a short text message by SMTP and play a video. The message form addresses a mail
' to an SMS address, splits the SMTP host, port, SSL flag, sender and password out of one
' pipe-separated string, and sends it, turning the send button back on at each return after
' disabling it. The video form, when shown, finds the video whose "ID - Title" matches its label,
' keeps that video's local path and online link in fields, and enables only the play options that
' have a source. The play button then reads those fields to open the local file or show the online
' link in a browser form.
Imports System.Net.Mail
Imports System.Net

Public Class frmTextMessage

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub btnSendMessage_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSendMessage.Click
        ' A blank or whitespace-only message returns before the button is disabled, so nothing
        ' needs to be re-enabled here.
        If Trim(txtMessage.Text).Length = 0 Then Exit Sub
        ' Disabling the button blocks a second send while this one runs.
        btnSendMessage.Enabled = False
        ' get users telephone number
        Dim strTo As String = ""

        strTo = GetSMSAddress()
        If strTo.Length = 0 Then
            btnSendMessage.Enabled = True
            Exit Sub
        End If

        ' get the smtp server/port details
        Dim SmtpSettings() As String
        Dim smtpData As String = EmailDetails()
        If smtpData.Length = 0 Then
            MsgBox("iScope cannot access the server right now. Text Messaging is unavailable.", MsgBoxStyle.Information, "No Server Connection")
            btnSendMessage.Enabled = True
            Exit Sub
        End If
        ' Fields go by position: 0 is the host, 1 the port, 2 the SSL flag, 3 the sender address
        ' (also the user name) and 4 the password. For example, host|587|True|from|pass gives port
        ' 587 with SSL on.
        SmtpSettings = Split(smtpData, "|")

        Try
            ' The body starts with the customer number padded to five digits, so 42 becomes
            ' "ID:00042" ahead of the typed text.
            Using mail As New System.Net.Mail.MailMessage(SmtpSettings(3), strTo, "iScope Support", "ID:" & Format(mySettings.CustomerNo, "00000") & " " & txtMessage.Text)
            Using smtp As New SmtpClient
            Dim Credentials As New NetworkCredential(SmtpSettings(3), SmtpSettings(4))
            smtp.Host = SmtpSettings(0)
            smtp.DeliveryMethod = SmtpDeliveryMethod.Network
            ' A non-numeric port or a non-Boolean SSL field throws here, and the Catch below
            ' reports it.
            smtp.Port = CType(SmtpSettings(1), Integer)
            smtp.EnableSsl = CType(SmtpSettings(2), Boolean)

            smtp.UseDefaultCredentials = False
            smtp.Credentials = Credentials
            smtp.Send(mail)
            End Using
            End Using
        Catch ex As Exception
            MsgBox("Email failed" & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, "Email Error")
            btnSendMessage.Enabled = True
            Exit Sub
        End Try

        MsgBox("Your text message has been sent", MsgBoxStyle.Information, "Message sent")
        btnSendMessage.Enabled = True

    End Sub

End Class

Public Class frmVideo
    ''' <summary>
    ''' These fields are filled by the Shown handler from the matching video and read by the play
    ''' button.
    ''' </summary>
    Dim LocalPath As String = ""
    Dim OnLineLink As String = ""
    Dim DownloadLink As String = ""

    Private Sub frmVideo_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' get a copy of the current video list
        LoadVideoCollection()
        rdoPlayLocal.Checked = False
        rdoOnLine.Checked = False

        Dim vid As clsVideo
        For Each vid In colVideos
            ' The label must equal the ID, " - " and the title, so ID 7 titled Intro matches "7 -
            ' Intro". If several videos match, the last match's paths are kept.
            If CStr(vid.ID) & " - " & vid.Title = lblVideo.Text Then
                LocalPath = vid.LocalPath
                OnLineLink = vid.OnlineLink
                If vid.LocalPath = "" Then rdoPlayLocal.Enabled = False
                If vid.OnlineLink = "" Then rdoOnLine.Enabled = False
            End If
        Next

        If Not rdoPlayLocal.Enabled And Not rdoOnLine.Enabled Then ' error
            MsgBox("This video is not available right now" & vbCrLf & "Try downloading videos to your PC", MsgBoxStyle.Information, "Video not available")
            Exit Sub
        End If

        If rdoOnLine.Enabled Then rdoOnLine.Checked = True
        ' The local option is checked last, so it wins when both sources exist.
        If rdoPlayLocal.Enabled Then rdoPlayLocal.Checked = True

    End Sub

    Private Sub btnPlayVideo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPlayVideo.Click
        ' Any state other than local being checked, including neither option checked, takes the
        ' online branch, which guards against an empty link.
        If rdoPlayLocal.Checked Then
            Try
                ' The shell opens the file with its associated program.
                Process.Start(LocalPath)
            Catch ex As Exception
                MsgBox("Error loading video - " & ex.Message, MsgBoxStyle.Exclamation, "Video Error")
            End Try
        Else
            Try
                If OnLineLink.Length = 0 Then
                    MsgBox("Video is not available", MsgBoxStyle.Exclamation, "Cannot find online video")
                    Exit Sub
                End If
                Using vid As New frmVideoOnline
                ' A malformed link makes New Uri throw, and the Catch below reports it.
                vid.WebBrowser1.Navigate(New Uri(OnLineLink))
                vid.ShowDialog()
                vid.Dispose()
                End Using
            Catch ex As Exception
                MsgBox("Error loading video - " & ex.Message, MsgBoxStyle.Exclamation, "Video Error")
            End Try
        End If

    End Sub

    Private Sub btnDownload_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDownload.Click
        If MsgBox("The iScope video collection consists of a number of large files. The download may take a while." & vbCrLf & _
                  "OK to continue?", MsgBoxStyle.Question + vbAbortRetryIgnore + vbOKCancel, _
                  "Continue with download") <> vbYes Then Exit Sub
        ' The download form runs modally and is disposed once it closes.
        Dim frm As New frmVideoDownload
        frm.ShowDialog()
        frm.Dispose()
    End Sub
End Class
