' Handles the events of the preferences form for backups, logon mode, user accounts, report labels
' and email settings. The backup checkbox and the numeric backup count keep each other in step.
' Each logon radio button writes its mode code into the shared myPreferences object. The user
' buttons check and change users through UserExists, AddUser and DeleteUser, then call
' DisplayPreferences to redraw the form. Filling in any SMTP field selects rdoWeb, and the account
' checkbox fills the SMTP fields from one pipe-delimited string.
Imports System.Security.Cryptography
Imports PdfSharp
Imports PdfSharp.Pdf
Imports PdfSharp.Drawing
Imports Microsoft.Win32
Imports System.Windows.Forms.Application
Imports System.Data.SqlClient

Partial Public Class frmPreferences
    Inherits System.Windows.Forms.Form

    Private Sub BackupEstimate_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkBackup.CheckedChanged
        ' Checking the box with a count of 0 sets the count to 10 so the two controls agree.
        ' Unchecking sets the count to 0. The ValueChanged handler then sets Checked to the value
        ' it already has, so the two handlers do not keep calling each other.
        If chkBackup.Checked Then
            If nBackup.Value = 0 Then nBackup.Value = 10
        Else
            nBackup.Value = 0
        End If
    End Sub

    Private Sub nBackup_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nBackup.ValueChanged
        ' Any count other than 0 means backups are on. For example, 3 checks the box and 0 clears
        ' it.
        If nBackup.Value = 0 Then
            chkBackup.Checked = False
        Else
            chkBackup.Checked = True
        End If
    End Sub

    Private Sub rdoNoLogon_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdoNoLogon.CheckedChanged
        ' Each logon radio button stores its own code: 0 for rdoNoLogon, 1 for rdoLogonUserName
        ' and 2 for rdoFullLogon. The button being cleared also raises CheckedChanged, so the
        ' Checked test keeps it from overwriting the code.
        If rdoNoLogon.Checked Then myPreferences.iScopeLogon = 0
    End Sub

    Private Sub rdoLogonUserName_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdoLogonUserName.CheckedChanged
        If rdoLogonUserName.Checked Then myPreferences.iScopeLogon = 1
    End Sub

    Private Sub rdoFullLogon_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdoFullLogon.CheckedChanged
        If rdoFullLogon.Checked Then myPreferences.iScopeLogon = 2
    End Sub

	Private Sub btnAddUser_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddUser.Click
		'====================================================================================================================================================
		'	Add User
		'====================================================================================================================================================
		Dim sUser As String = InputBox("Enter new User Name")
		' InputBox returns an empty string when the user cancels or enters nothing, so both cases
		' leave without adding a user.
		If sUser.Length = 0 Then Exit Sub

		' Any nonzero result from UserExists is treated as a name clash.
		If UserExists(sUser) <> 0 Then
			MsgBox(" A user with that name already exists - please choose a different name", MsgBoxStyle.Exclamation, "User Exists")
			Exit Sub
		End If

		' The user is added with no password. DisplayPreferences then redraws the form so the new
		' user appears.
		AddUser(sUser)
		MsgBox("User has been added. The user password can be set at first logon", MsgBoxStyle.Information, "User added")
		DisplayPreferences()

	End Sub
	Private Sub btnResetUserPassword_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnResetUserPassword.Click
		'====================================================================================================================================================
		'	Reset the password for the selected user
		'	=========================================
		'	Delete and re-add the user with no password
		'====================================================================================================================================================

		If lvwUsers.SelectedItems.Count <> 1 Then
			' Reset and delete both need exactly one selected user. Zero or several selected users
			' are rejected.
			MsgBox("Select only one user for password reset")
			Exit Sub
		End If
		DeleteUser(lvwUsers.SelectedItems.Item(0).Text)
		' The name is read from the list selection a second time, so the user comes back under the
		' same name.
		AddUser(lvwUsers.SelectedItems.Item(0).Text)
		MsgBox("User password has been reset. A new user password can be set at first logon", MsgBoxStyle.Information, "Password reset")

	End Sub
	Private Sub btnDeleteUser_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDeleteUser.Click
		'====================================================================================================================================================
		'	Delete User
		'====================================================================================================================================================

		If lvwUsers.SelectedItems.Count <> 1 Then
			' Exactly one user must be selected so that only a single account can be deleted per
			' click.
			MsgBox("Select only one user for delete")
			Exit Sub
		End If
		DeleteUser(lvwUsers.SelectedItems.Item(0).Text)
		MsgBox("User has been deleted.", MsgBoxStyle.Information, "User deleted")

		' Redraws the form after the deletion.
		DisplayPreferences()

	End Sub
	Private Sub btnShopSharing_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnShopSharing.Click
		'====================================================================================================================================================
		'	Confirm stop sharing
		'====================================================================================================================================================
		If MsgBox("Are you sure you want to stop sharing your statistsics?", MsgBoxStyle.Question + MsgBoxStyle.OkCancel + MsgBoxStyle.AbortRetryIgnore, "Confirm Stop Sharing") <> MsgBoxResult.Yes Then Exit Sub

		'====================================================================================================================================================
		'	Stop sharing by deleting all the shared stats from iScopeserver
		'====================================================================================================================================================
		' Delete all your shared stats master-slave 
		'====================================================================================================================================================
		DeleteAllSharedStats()

		'====================================================================================================================================================
		'	Set ShareStats local variable
		'====================================================================================================================================================
		myPreferences.ShareStats = 1

		'====================================================================================================================================================
		'	Save the preference
		'====================================================================================================================================================
		SavePreference("S1", myPreferences.ShareStats, False)

		' Redraws the form so it shows the saved sharing state.
		DisplayPreferences()
	End Sub

#Region "Report Preferences"
    Private Sub btnAddCustomerNameLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddCustomerNameLabel.Click
        Try
            Dim sLine As String = InputBox("Enter an alternative label for the 'Customer Name' title on the report")
            ' A cancelled or empty entry adds nothing.
            If sLine.Length = 0 Then Exit Sub
            ' Contains uses string equality, so an exact duplicate is skipped. Labels that differ
            ' only in letter case are both kept.
            If lstCustomerNameLabels.Items.Contains(sLine) = False Then
                lstCustomerNameLabels.Items.Add(sLine)
            End If
        Catch
        End Try
    End Sub

    Private Sub btnRemoveCustomerNameLabel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRemoveCustomerNameLabel.Click
        Try
            ' A label is removed only when exactly one item is selected. Any error in this handler
            ' or the add handler is swallowed by the empty Catch.
            If lstCustomerNameLabels.SelectedItems.Count <> 1 Then Exit Sub
            lstCustomerNameLabels.Items.Remove(lstCustomerNameLabels.SelectedItems(0))
        Catch
        End Try
    End Sub


#End Region

#Region "Email"
    Private Sub txtSMTPHost_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSMTPHost.TextChanged
        ' Typing in any SMTP field selects rdoWeb. Clearing a field does not switch back to
        ' another option.
        If txtSMTPHost.TextLength > 0 Then rdoWeb.Checked = True
    End Sub
    Private Sub txtSMTPEmailAddress_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSMTPEmailAddress.TextChanged
        If txtSMTPEmailAddress.TextLength > 0 Then rdoWeb.Checked = True
    End Sub
    Private Sub txtSMTPEmailPassword_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSMTPEmailPassword.TextChanged
        If txtSMTPEmailPassword.TextLength > 0 Then rdoWeb.Checked = True
    End Sub
    Private Sub txtSMTPHost_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSMTPHost.Validated
        ' The Validated handlers repeat the TextChanged check when focus leaves each field, so
        ' text already in a field when focus leaves it also selects rdoWeb.
        If txtSMTPHost.TextLength > 0 Then rdoWeb.Checked = True
    End Sub
    Private Sub txtSMTPEmailAddress_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSMTPEmailAddress.Validated
        If txtSMTPEmailAddress.TextLength > 0 Then rdoWeb.Checked = True
    End Sub
    Private Sub txtSMTPEmailPassword_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSMTPEmailPassword.Validated
        If txtSMTPEmailPassword.TextLength > 0 Then rdoWeb.Checked = True
    End Sub

    Private Sub chkUseiScopeAccount_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkUseiScopeAccount.CheckedChanged
        If chkUseiScopeAccount.Checked Then
            '====================================================================================================================================================
            'On selecting "Use iScope account" - the email parameters are downloaded for this user and displayed 
            'These parameters can only be changed by the administrator on the server
            '====================================================================================================================================================
            Dim sEmailParams As String = EmailDetails()
            ' An empty result from EmailDetails means the server could not be reached. The SMTP
            ' fields keep their current values and the checkbox stays checked.
            If sEmailParams.Length = 0 Then
                MsgBox("iScope cannot access the server right now. Email details are unavailable.", MsgBoxStyle.Information, "No Server Connection")
                Exit Sub
            End If

            ' The string is split on "|" into five fields: host, port, SSL flag, address and
            ' password. For example, "host|587|True|addr|pw" gives port 587 and SSL on. A string
            ' with fewer than five fields throws IndexOutOfRangeException.
            Dim eParams() As String = Split(sEmailParams, "|")
            txtSMTPHost.Text = eParams(0)
            ' The port text is converted to the numeric box's Decimal value. Text that is not a
            ' number, or a value outside the control's Minimum and Maximum, raises an exception.
            nSMTPPort.Value = eParams(1)
            ' The SSL field must be text that converts to Boolean, such as "True" or "False".
            chkSSL.Checked = eParams(2)
            txtSMTPEmailAddress.Text = eParams(3)
            ' Setting these fields raises their TextChanged handlers, so rdoWeb becomes selected
            ' whenever the downloaded values are not empty.
            txtSMTPEmailPassword.Text = eParams(4)

        End If
    End Sub

#End Region


End Class
