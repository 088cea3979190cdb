' Lists the current customer's pending cloud sharing invitations and records each one as accepted
' or declined. When the form is shown, DisplayInvitesA fills a checked list with rows whose Status
' is 0, each labelled with the group name and its manager. On OK, every listed entry is written
' back through UpdateInviteA. Checked items get Status 1 and unchecked ones get Status NULL, so
' either way they no longer match the pending query next time.
Imports System.Data.SqlClient

Public Class frmSharingInvitation

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub DisplayInvitesA()
        Dim cmd As SqlCommand
        Dim MyReader As SqlDataReader
        Dim sRequest As String
        Dim iCounter As Integer

        ' The list is cleared first so a repeat load adds no duplicates. If the connection or
        ' query fails, the list stays empty or partial and a message is shown.
        lstInvites.Items.Clear()

        Using Master As New SqlConnection(SQLConnectionString)
            Try
                Master.Open()
            Catch myerror As Exception
                MsgBox("Your cloud sharing invitations could not be loaded: " & myerror.Message, MsgBoxStyle.Exclamation, "Load failed")
                Exit Sub
            End Try
            Try
                ' Status 0 marks a pending invitation. Accepted rows (1) and declined rows (NULL)
                ' are left out, because NULL never equals 0 in SQL.
                sRequest = "SELECT * FROM iScopeShareGroups WHERE Status=0 AND UserID=@UserID"
                cmd = New SqlCommand(sRequest, Master)
                cmd.Parameters.AddWithValue("@UserID", mySettings.CustomerNo)
                MyReader = cmd.ExecuteReader(CommandBehavior.Default)
                While MyReader.Read
                    ' The list keeps only this label text, so btnOK_Click later splits on the same
                    ' " - managed by " separator to get the group name back.
                    lstInvites.Items.Add(MyReader("GroupName") & " - managed by " & UserName(CInt(MyReader("ManagedBy"))))
                End While
                MyReader.Close()
                MyReader = Nothing
            Catch myerror As Exception
                MsgBox("Your cloud sharing invitations could not be loaded: " & myerror.Message, MsgBoxStyle.Exclamation, "Load failed")
                Exit Sub
            End Try
        End Using

    End Sub

    Private Sub frmSharingInvitation_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        DisplayInvitesA()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim i As Integer
        Dim MyStrings() As String

        Try
        For i = 0 To lstInvites.Items.Count - 1
            ' Element 0 is the group name. For example, "Team A - managed by X" splits into "Team
            ' A" and "X".
            MyStrings = Split(CStr(lstInvites.Items(i)), " - managed by ")
            If lstInvites.GetItemChecked(i) = True Then
                'invite selected to be accepted
                UpdateInviteA(MyStrings(0), True)
            Else
                ' Unchecked invitations are declined, not left pending.
                UpdateInviteA(MyStrings(0), False)
            End If
        Next
        Catch myerror As Exception
            ' Each update opens its own connection and commits on its own. A failure here leaves
            ' the earlier items in the loop already updated.
            MsgBox("Your cloud sharing invitations could not be updated: " & myerror.Message, MsgBoxStyle.Exclamation, "Update failed")
            Exit Sub
        End Try

        MsgBox("Your cloud sharing invitations have been updated", MsgBoxStyle.Information, "Update complete")

        Me.Close()
    End Sub

    Private Sub UpdateInviteA(ByVal GroupName As String, ByVal Accepted As Boolean)
        Dim mysql As String
        Dim cmd As SqlCommand
        Using Master As New SqlConnection(SQLConnectionString)
            Try
                Master.Open()
            Catch myerror As Exception
                ' Errors are rethrown so btnOK_Click can report them and stop the loop.
                Throw
            End Try
            Try
                If Accepted = True Then
                    mysql = "UPDATE iScopeShareGroups SET Status=1 WHERE GroupName=@GroupName AND UserID=@UserID"
                Else
                    mysql = "UPDATE iScopeShareGroups SET Status=NULL WHERE GroupName=@GroupName AND UserID=@UserID"
                End If
                cmd = New SqlCommand(mysql, Master)
                cmd.Parameters.AddWithValue("@GroupName", GroupName)
                cmd.Parameters.AddWithValue("@UserID", mySettings.CustomerNo)
                cmd.ExecuteNonQuery()
            Catch myerror As Exception
                Throw
            End Try
        End Using 'autmatically disposed
    End Sub
End Class
