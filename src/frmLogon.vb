Imports System.Security.Cryptography

Public Class frmLogon

#Region "Properties"
    ''' <summary>
    ''' Hashes the UTF-8 bytes of Text with SHA-512 and returns the 64-byte digest as an
    ''' 88-character Base64 string, the form passed to UpdateUserPassword and compared against
    ''' UserPassword.
    ''' </summary>
    Public Function HashText(ByVal Text As String) As String
        Dim hashed As String = ""
        Try
            Dim bytesToHash() As Byte = System.Text.Encoding.UTF8.GetBytes(Text)
            Dim Algorithm As HashAlgorithm = New SHA512Managed
            Dim bytesHased() As Byte = Algorithm.ComputeHash(bytesToHash)
            hashed = Convert.ToBase64String(bytesHased)
        Catch
            Throw
        End Try
        Return hashed
    End Function
#End Region

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' An unknown user name leaves the dialog open with no message here; the warning is shown
        ' by txtUserName_Validated.
        If Not (UserExists(txtUserName.Text)) Then Exit Sub
        ' With the password group hidden, a known user name alone completes logon and is saved as
        ' the current user.
        If Not grpPassword.Visible Then
            mySettings.CurrentUser = txtUserName.Text
            mySettings.Save()
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
            Exit Sub
        End If
        ' login via password
        If UserPassword(txtUserName.Text) = "" Or UserPassword(txtUserName.Text) = HashText(txtPassword.Text) Then
        Else
            MsgBox("Incorrect password", MsgBoxStyle.Exclamation, "Password is not correct")
            Exit Sub
        End If
        ' update password
        If txtNewPassword.TextLength > 0 Then
            UpdateUserPassword(txtUserName.Text, HashText(txtNewPassword.Text))
            MsgBox("Password has been updated", MsgBoxStyle.Information, "Password updated")
        End If
        ' successful
        mySettings.CurrentUser = txtUserName.Text
        mySettings.Save()
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub chkChangePassword_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkChangePassword.CheckedChanged
        If chkChangePassword.Checked Then
            lblNewPassword.Visible = True
            txtNewPassword.Visible = True
        Else
            lblNewPassword.Visible = False
            txtNewPassword.Visible = False
        End If
    End Sub

    Private Sub txtUserName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtUserName.TextChanged

    End Sub

    ''' <summary>
    ''' Runs when focus leaves the user name box. It warns about unknown users and, in password
    ''' mode, offers to reveal the new-password fields when the stored password is blank.
    ''' </summary>
    Private Sub txtUserName_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtUserName.Validated
        If Not UserExists(txtUserName.Text) Then
            MsgBox("User does not exist", MsgBoxStyle.Exclamation, "Not found")
            Exit Sub
        End If
        If Not grpPassword.Visible Then Exit Sub
        ' logon with password
        If UserPassword(txtUserName.Text) = "" Then
            If MsgBox("Your password is blank - do you want to change it?", MsgBoxStyle.OkCancel Or MsgBoxStyle.AbortRetryIgnore Or MsgBoxStyle.Question, "Change Password") = MsgBoxResult.Yes Then
                chkChangePassword.Checked = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Hides the new-password fields each time the form is shown, matching the unchecked state that
    ''' chkChangePassword_CheckedChanged toggles.
    ''' </summary>
    Private Sub frmLogon_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        lblNewPassword.Visible = False
        txtNewPassword.Visible = False
    End Sub
End Class
