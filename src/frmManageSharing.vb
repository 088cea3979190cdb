' Lists the sharing groups the current customer belongs to, read from the iScopeShareGroups table,
' and lets the customer add, rename, delete and edit membership of the groups they manage. Each
' database action opens its own connection and runs a parameterized command. After add, rename or
' delete, DisplayMemberships reloads the list and disables the selection-dependent buttons. Those
' buttons, and the matching context-menu items, are re-enabled only when the selected group's
' manager from modCloud.GroupManager equals the current CustomerNo. A connection that fails to
' open ends the action silently, while a failed command shows a message box.
Imports System.Data.SqlClient

Public Class frmManageSharing

    Private Sub DisplayMemberships()

        Dim SQL As String
        Dim Cmd As SqlCommand
        Dim rdr As SqlDataReader
        Dim I As Integer
        Dim MyCount As Integer

        ' The list is cleared first so a reload after add, rename or delete does not duplicate
        ' rows. Clearing also drops the selection.
        lvwGroups.Items.Clear()

        Using cnSql As New SqlConnection(modCloud.SQLConnectionString)
            Try
                cnSql.Open()
            Catch ex As Exception
                Exit Sub
            End Try

            I = 0
            Try
                ' Rows with a null GroupName or Status are skipped. Only rows whose UserID is this
                ' customer are returned, so each row is one of the customer's memberships.
                SQL = "SELECT * FROM iScopeShareGroups WHERE GroupName IS NOT NULL AND Status IS NOT NULL AND UserID=@UserID"

                Cmd = New SqlCommand(SQL, cnSql)
                Cmd.Parameters.AddWithValue("@UserID", modMain.mySettings.CustomerNo)

                rdr = Cmd.ExecuteReader(CommandBehavior.Default)
                Do While rdr.Read
                    lvwGroups.Items.Add(rdr.Item("GroupName"))
                    ' The manager column shows "You" for the customer's own groups. For any other
                    ' group, the manager's name is looked up from ManagedBy.
                    If rdr.Item("ManagedBy") = modMain.mySettings.CustomerNo Then
                        lvwGroups.Items(I).SubItems.Add("You")
                    Else
                        lvwGroups.Items(I).SubItems.Add(modCloud.UserName(rdr.Item("ManagedBy")))
                    End If
                    MyCount = modCloud.UserCount(rdr.Item("GroupName"))
                    ' The count column shows one less than UserCount, floored at zero: 3 becomes
                    ' 2, and 0 stays 0.
                    If MyCount > 0 Then MyCount -= 1
                    lvwGroups.Items(I).SubItems.Add(MyCount)

                    I += 1
                Loop
                ' If an exception is thrown mid-loop, this close is skipped, and the rows already
                ' added stay in the list.
                rdr.Close()
                rdr = Nothing
            Catch ex As Exception
                MsgBox("The sharing groups could not all be loaded: " & ex.Message, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Sharing Groups")
            End Try
        End Using
        ' Items.Clear removed the selection, so these buttons stay off until SelectedIndexChanged
        ' re-enables them.
        btnDeleteGroup.Enabled = False
        btnRenameGroup.Enabled = False
        btnGroupMembership.Enabled = False

    End Sub

    Private Sub frmManageSharing_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        DisplayMemberships()
        ' This text is set only when the list is empty on first show and is not changed by later
        ' reloads.
        If lvwGroups.Items.Count = 0 Then lblMembership.Text = "You are not a member of any groups right now"
    End Sub

    Private Sub mnuGroups_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles mnuGroups.Opening
        If lvwGroups.SelectedItems.Count = 0 Then
            RenameThisGroupToolStripMenuItem.Enabled = False
            DeleteThisGroupToolStripMenuItem.Enabled = False
            EditTheMembershipOfThisGroupToolStripMenuItem.Enabled = False
        Else
            ' The menu items are enabled only when the first selected group is managed by the
            ' current customer.
            If modCloud.GroupManager(lvwGroups.SelectedItems.Item(0).Text) = modMain.mySettings.CustomerNo Then
                RenameThisGroupToolStripMenuItem.Enabled = True
                DeleteThisGroupToolStripMenuItem.Enabled = True
                EditTheMembershipOfThisGroupToolStripMenuItem.Enabled = True
            Else
                RenameThisGroupToolStripMenuItem.Enabled = False
                DeleteThisGroupToolStripMenuItem.Enabled = False
                EditTheMembershipOfThisGroupToolStripMenuItem.Enabled = False
            End If
        End If
    End Sub

    Private Sub RenameSharingGroup(ByVal OldName As String, ByVal NewName As String)
        Dim c As SqlCommand
        Dim I As Integer
        Dim SQL As String

        Using cnSql As New SqlConnection(modCloud.SQLConnectionString)
            Try
                cnSql.Open()
            Catch ex As Exception
                Exit Sub
            End Try


            Try
                ' The statement renames every row carrying the old name and this manager, not just
                ' the customer's own row. Groups managed by someone else are left unchanged.
                SQL = "UPDATE iScopeShareGroups SET GroupName=@NewName WHERE GroupName=@OldName AND ManagedBy=@ManagedBy"
                c = New SqlCommand(SQL, cnSql)
                c.Parameters.AddWithValue("@NewName", NewName)
                c.Parameters.AddWithValue("@OldName", OldName)
                c.Parameters.AddWithValue("@ManagedBy", modMain.mySettings.CustomerNo)
                ' The affected-row count is not checked, so a rename that matches no rows finishes
                ' without any message.
                c.ExecuteNonQuery()
            Catch ex As Exception
                MsgBox("The group could not be renamed: " & ex.Message, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Rename Group")
            End Try
        End Using

    End Sub

    Private Sub DeleteSharingGroup(ByVal GroupName As String)

        Dim c As SqlCommand
        Dim I As Integer
        Dim SQL As String

        Using cnSql As New SqlConnection(modCloud.SQLConnectionString)
            Try
                cnSql.Open()
            Catch ex As Exception
                Exit Sub
            End Try

            Try
                ' The statement deletes every row with this group name that the customer manages,
                ' so the group's other rows go too.
                SQL = "DELETE FROM iScopeShareGroups WHERE GroupName=@GroupName AND ManagedBy=@ManagedBy"
                c = New SqlCommand(SQL, cnSql)
                c.Parameters.AddWithValue("@GroupName", GroupName)
                c.Parameters.AddWithValue("@ManagedBy", modMain.mySettings.CustomerNo)
                c.ExecuteNonQuery()
            Catch ex As Exception
                MsgBox("The group could not be deleted: " & ex.Message, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Delete Group")
            End Try
        End Using
    End Sub

    Private Sub AddSharingGroup(ByVal NewName As String)
        Dim c As SqlCommand
        Dim I As Integer
        Dim SQL As String

        Using cnSql As New SqlConnection(modCloud.SQLConnectionString)
            Try
                cnSql.Open()
            Catch ex As Exception
                Exit Sub
            End Try

            Try
                ' The creator is stored as both member (UserID) and manager, with Status 1. That
                ' lets the new group pass the DisplayMemberships filter.
                SQL = "INSERT INTO iScopeShareGroups (GroupName,UserID,ManagedBy,Status) VALUES (@GroupName,@UserID,@ManagedBy,1)"
                c = New SqlCommand(SQL, cnSql)
                c.Parameters.AddWithValue("@GroupName", NewName)
                c.Parameters.AddWithValue("@UserID", modMain.mySettings.CustomerNo)
                c.Parameters.AddWithValue("@ManagedBy", modMain.mySettings.CustomerNo)
                c.ExecuteNonQuery()
            Catch ex As Exception
                MsgBox("The group could not be created: " & ex.Message, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Add Group")
            End Try
        End Using
    End Sub

    Private Sub RenameThisGroupToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles RenameThisGroupToolStripMenuItem.Click
        ' The menu items forward to the buttons so both paths share the same prompts and checks.
        btnRenameGroup.PerformClick()
    End Sub
    Private Sub DeleteThisGroupToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles DeleteThisGroupToolStripMenuItem.Click
        btnDeleteGroup.PerformClick()
    End Sub
    Private Sub AddANewGroupToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles AddANewGroupToolStripMenuItem.Click
        btnAddGroup.PerformClick()
    End Sub

    Private Sub EditMemberships(ByVal GroupName As String)
        Dim DG As frmEditMemberships

        DG = New frmEditMemberships
        ' The group name reaches the dialog only through its label. ShowDialog blocks until the
        ' dialog closes, and the dialog is then disposed.
        DG.lblGroup.Text = GroupName
        DG.ShowDialog()
        DG.Dispose()
    End Sub

    Private Sub EditTheMembershipOfThisGroupToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles EditTheMembershipOfThisGroupToolStripMenuItem.Click
        EditMemberships(lvwGroups.SelectedItems(0).Text)
    End Sub

    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub lvwGroups_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles lvwGroups.SelectedIndexChanged
        btnDeleteGroup.Enabled = False
        btnRenameGroup.Enabled = False
        btnGroupMembership.Enabled = False
        ' The buttons are reset first, so a deselection or multi-selection leaves them disabled.
        If lvwGroups.SelectedItems.Count <> 1 Then Exit Sub
        If modCloud.GroupManager(lvwGroups.SelectedItems(0).Text) = modMain.mySettings.CustomerNo Then
            btnDeleteGroup.Enabled = True
            btnRenameGroup.Enabled = True
            btnGroupMembership.Enabled = True
        End If
    End Sub

    Private Sub btnAddGroup_Click(sender As System.Object, e As System.EventArgs) Handles btnAddGroup.Click
        Dim NewName As String

        NewName = InputBox("Enter a name for your new group")

        ' A blank or whitespace-only name aborts the add, and so does Cancel, since InputBox then
        ' returns an empty string.
        If Trim(NewName).Length = 0 Then Exit Sub
        ' Uniqueness is checked by name together with the customer number before inserting.
        If modCloud.GroupNameExists(NewName, modMain.mySettings.CustomerNo) Then
            MsgBox("A sharing group with this name already exists", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Group Names must be unique")
            Exit Sub
        End If
        AddSharingGroup(NewName)
        ' AddSharingGroup returns no status, so the group's existence is checked again. Membership
        ' editing opens only if the insert actually took effect.
        If Not modCloud.GroupNameExists(NewName, modMain.mySettings.CustomerNo) Then Exit Sub
        EditMemberships(NewName)
        DisplayMemberships()
    End Sub

    Private Sub btnDeleteGroup_Click(sender As System.Object, e As System.EventArgs) Handles btnDeleteGroup.Click
        ' Only Yes proceeds; No and Cancel both abort.
        If MsgBox("Are you sure you want to DELETE this sharing group", MsgBoxStyle.Question + MsgBoxStyle.YesNoCancel, "Confirm Delete") <> MsgBoxResult.Yes Then Exit Sub
        ' The first selected item is used, and the button is enabled only while exactly one item
        ' is selected.
        DeleteSharingGroup(lvwGroups.SelectedItems(0).Text)
        DisplayMemberships()
    End Sub

    Private Sub btnRenameGroup_Click(sender As System.Object, e As System.EventArgs) Handles btnRenameGroup.Click
        Dim NewName As String
        NewName = InputBox("Enter new name for group " & lvwGroups.SelectedItems(0).Text)
        If Trim(NewName).Length = 0 Then Exit Sub
        ' This is the same duplicate-name check as for adding, applied to the new name.
        If modCloud.GroupNameExists(NewName, modMain.mySettings.CustomerNo) Then
            MsgBox("A sharing group with this name already exists", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Group Names must be unique")
            Exit Sub
        End If
        RenameSharingGroup(lvwGroups.SelectedItems(0).Text, NewName)
        DisplayMemberships()
    End Sub

    Private Sub btnGroupMembership_Click(sender As System.Object, e As System.EventArgs) Handles btnGroupMembership.Click
        ' The list is not reloaded afterwards, so the member count column keeps its old value
        ' until the next reload.
        EditMemberships(lvwGroups.SelectedItems(0).Text)
    End Sub
End Class
