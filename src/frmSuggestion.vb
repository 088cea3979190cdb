' Appends the user's name and license number from mySettings to the suggestion, sends it to a web
' service as one encrypted pipe-delimited string, and shows the service's reply or the connection
' error before closing the form.
Option Strict On
Option Explicit On

Imports System.Web.Services.Protocols
Imports iScopeDLL

Public Class frmSuggestion

    Private Sub btnSubmit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSubmit.Click

        ' An empty box sends nothing and leaves the form open.
        If txtSuggestion.TextLength = 0 Then Exit Sub

        txtSuggestion.Text = txtSuggestion.Text & " " & "Suggested by " & mySettings.FirstName & " " & mySettings.LastName & " (license # " & mySettings.CustomerNo & ")"

        Dim m As New iScopeDLL.Security
        ' Pipes in the text become semicolons, so "|" still separates exactly three fields.
        Dim formInputs As String = mySettings.CustomerNo & "|" & _
         "Suggestion Box" & "|" & Replace(Me.txtSuggestion.Text, "|", ";")
        formInputs = m.EncryptText(formInputs, WebKey & "KEY_PART_PLACEHOLDER" & m.WebKey)
        m = Nothing

        Dim result As String = ""
        Try
            Dim wsk As New iScopeWebService.iScopeWebService()
            wsk.Url = My.Settings.iScope_iScopeWebService_iScopeWebService
            ' Timeout is 10000 ms (10 seconds); a timeout lands in the Catch below.
            wsk.Timeout = 10000
            wsk.SoapVersion = SoapProtocolVersion.Soap12
            wsk.Credentials = System.Net.CredentialCache.DefaultCredentials
            result = wsk.SendEmail(formInputs)

            ' Only the exact reply "OK" counts as success; any other text is shown as a warning.
            If result = "OK" Then
                MsgBox("Thanks again! Your suggestion has been noted", MsgBoxStyle.Information, "Suggestion Box")
            Else
                MsgBox(result, MsgBoxStyle.Exclamation, "Suggestion Box")
            End If
        Catch ex As Exception
            MsgBox("Sorry, but we cannot connect to the email service right now" & vbNewLine & ex.Message, MsgBoxStyle.Exclamation, "Suggestion Box")
        End Try

        ' Closes whether or not the send succeeded.
        Me.Close()
    End Sub

End Class
