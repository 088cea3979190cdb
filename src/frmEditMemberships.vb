''' <summary>
''' Lists the members of the sharing group named in lblGroup, and adds or removes members. Only
''' the group's manager (the current customer) can change it: every change is filtered on
''' ManagedBy, as in frmManageSharing.
''' </summary>
Public Class frmEditMemberships

    Private Sub DisplayMembers()
        Dim SQL As String
        Dim Cmd As SqlClient.SqlCommand
        Dim rdr As SqlClient.SqlDataReader
        Dim I As Integer = 0

        lvwMembers.Items.Clear()

        Using cnSql As New SqlClient.SqlConnection(modCloud.SQLConnectionString)
            Try
                cnSql.Open()
            Catch ex As Exception
                Exit Sub
            End Try

            Try
                ' Rows with a NULL Status are left out. Ordering by UserID lists members by
                ' customer number.
                SQL = "SELECT UserID,Status FROM iScopeShareGroups WHERE GroupName=@GroupName AND Status IS NOT NULL ORDER BY UserID"
                Cmd = New SqlClient.SqlCommand(SQL, cnSql)
                Cmd.Parameters.AddWithValue("@GroupName", lblGroup.Text)
                rdr = Cmd.ExecuteReader(CommandBehavior.Default)
                Do While rdr.Read
                    lvwMembers.Items.Add(rdr.Item("UserID").ToString)
                    lvwMembers.Items(I).SubItems.Add(modCloud.UserName(rdr.Item("UserID")))
                    ' Status 0 is an invitation not yet accepted (see frmSharingInvitation).
                    lvwMembers.Items(I).SubItems.Add(IIf(rdr.Item("Status") = 0, "Invited", "Member"))
                    I += 1
                Loop
                rdr.Close()
                rdr = Nothing
            Catch ex As Exception
            End Try
        End Using
    End Sub

    Private Sub frmEditMemberships_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        DisplayMembers()
    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        If Not IsNumeric(txtUserID.Text) Then
            MsgBox("Enter the customer number of the user to invite", MsgBoxStyle.Exclamation, "Add Member")
            Exit Sub
        End If
        ' IsNumeric also accepts decimals, and CInt rounds them, so "12.6" becomes user 13.
        Dim UserID As Integer = CInt(txtUserID.Text)
        ' The check runs against the listed rows, not the table, so it depends on DisplayMembers
        ' having run. Both sides are integer text, so "007" is read as 7 and matches the row "7".
        For Each lvi As ListViewItem In lvwMembers.Items
            If lvi.Text = CStr(UserID) Then
                MsgBox("This user is already in the group", MsgBoxStyle.Exclamation, "Add Member")
                Exit Sub
            End If
        Next

        Using cnSql As New SqlClient.SqlConnection(modCloud.SQLConnectionString)
            Try
                cnSql.Open()
            Catch ex As Exception
                MsgBox("Cannot connect to the cloud database right now" & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, "Add Member")
                Exit Sub
            End Try

            Try
                ' Status 0 invites the user, who accepts or declines in frmSharingInvitation.
                Dim c As New SqlClient.SqlCommand("INSERT INTO iScopeShareGroups (GroupName,UserID,ManagedBy,Status) VALUES (@GroupName,@UserID,@ManagedBy,0)", cnSql)
                c.Parameters.AddWithValue("@GroupName", lblGroup.Text)
                c.Parameters.AddWithValue("@UserID", UserID)
                ' The current customer is recorded as the manager. The ManagedBy filter in
                ' btnRemove_Click then matches this row.
                c.Parameters.AddWithValue("@ManagedBy", modMain.mySettings.CustomerNo)
                c.ExecuteNonQuery()
            Catch ex As Exception
                MsgBox("Failed to add the member" & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, "Add Member")
            End Try
        End Using
        ' The list is refreshed whether or not the insert succeeded, so it shows the rows the
        ' table now holds.
        txtUserID.Text = ""
        DisplayMembers()
    End Sub

    Private Sub btnRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemove.Click
        ' Removing needs exactly one selected member. No selection or a multiple selection does
        ' nothing.
        If lvwMembers.SelectedItems.Count <> 1 Then Exit Sub
        ' Column 0 holds the user ID as text, so it converts back to the integer stored in the
        ' table.
        Dim UserID As Integer = CInt(lvwMembers.SelectedItems(0).Text)
        ' The manager's own row holds the group, so it is not removed here.
        If UserID = modMain.mySettings.CustomerNo Then
            MsgBox("You manage this group. Delete the group instead", MsgBoxStyle.Exclamation, "Remove Member")
            Exit Sub
        End If

        Using cnSql As New SqlClient.SqlConnection(modCloud.SQLConnectionString)
            Try
                cnSql.Open()
            Catch ex As Exception
                MsgBox("Cannot connect to the cloud database right now" & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, "Remove Member")
                Exit Sub
            End Try

            Try
                Dim c As New SqlClient.SqlCommand("DELETE FROM iScopeShareGroups WHERE GroupName=@GroupName AND UserID=@UserID AND ManagedBy=@ManagedBy", cnSql)
                c.Parameters.AddWithValue("@GroupName", lblGroup.Text)
                c.Parameters.AddWithValue("@UserID", UserID)
                c.Parameters.AddWithValue("@ManagedBy", modMain.mySettings.CustomerNo)
                ' The affected row count is not checked. When no row matches, nothing is deleted
                ' and no message appears.
                c.ExecuteNonQuery()
            Catch ex As Exception
                MsgBox("Failed to remove the member" & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, "Remove Member")
            End Try
        End Using
        ' Refreshing from the table shows the outcome, including an unchanged list when the delete
        ' matched nothing.
        DisplayMembers()
    End Sub
End Class
