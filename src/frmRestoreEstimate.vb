' Lists the projects held in a backup Jet database and restores either the whole database file or
' chosen estimates from it. The Shown handler builds the connection string from myPath and
' BackUpFile, fills the checked list box and selects full restore, so BackUpFile must be set
' before the form is shown. A full restore takes a timestamped safety copy, replaces the DBName
' file with the backup and exits the application. A partial restore exports each checked project
' from the backup and imports it under the project name plus "_Restored", counting failures.
Imports System.Data.OleDb
Imports System.IO

Public Class frmRestoreEstimate

    ''' <summary>
    ''' A file name relative to myPath, not a full path.
    ''' </summary>
    Public BackUpFile As String = ""

    ''' <summary>
    ''' Set in the Shown handler; DisplayEstimates reads it.
    ''' </summary>
    Private rConn As String = ""

    Private Sub DisplayEstimates()
        Dim myCmd As OleDbCommand
        Dim sSQL As String = ""

        ' Clearing first keeps repeated calls from listing projects twice.
        lstEstimates.Items.Clear()

        'Define the connection to the database
        Using rConnection As New OleDbConnection(rConn)
            'Open the database connection 
            Try
                rConnection.Open()
            Catch ex As Exception
                MsgBox("Unable to open database" + vbCrLf + ex.Message, MsgBoxStyle.Critical, "Database Error")
                ' Leaving inside the Using block still disposes the connection.
                Exit Sub
            End Try

            'Set the SQL string
            Try
                sSQL = "SELECT ProjectName FROM Projects ORDER BY ProjectName"
                myCmd = New OleDbCommand(sSQL, rConnection)

                'Execute query
                Dim myReader As OleDbDataReader
                myReader = myCmd.ExecuteReader(CommandBehavior.Default)

                'List each project in the list box
                Do While myReader.Read()
                    ' Column 0 is ProjectName; the checked entries are read back in
                    ' btnRestore_Click as project names.
                    lstEstimates.Items.Add(myReader(0))
                Loop
                'Close the reader
                myReader.Close()
                myReader = Nothing
            Catch ex As Exception
                MsgBox("Unable to read estimates from backup" + vbCrLf + ex.Message, MsgBoxStyle.Critical, "Database Error")
                Exit Sub
            End Try
        End Using
    End Sub

    Private Sub frmRestoreEstimate_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' For example, myPath "C:\Data" and BackUpFile "b.mdb" give Data Source=C:\Data\b.mdb.
        rConn = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & myPath & "\" & BackUpFile & ";Persist Security Info=False"

        'Estimate(s)
        DisplayEstimates()

        ' Changing this state raises rdoComplete_CheckedChanged, which hides the list for a full
        ' restore.
        rdoComplete.Checked = True

    End Sub

    Private Sub chkAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAll.CheckedChanged
        Dim i As Integer = 0

        'Select or De-select all the Items in the listbox
        For i = 0 To lstEstimates.Items.Count - 1
            lstEstimates.SetItemChecked(i, chkAll.Checked)
        Next
    End Sub

    Private Sub btnRestore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRestore.Click

        Dim Reply As MsgBoxResult

        'Are we restoring the entire database?
        If rdoComplete.Checked = True Then
            'Confirm
            Reply = MsgBox("This will overwrite your existing database (all estimates and preferences) with this backup - is this OK ?", MsgBoxStyle.Question + MsgBoxStyle.YesNoCancel, "Confirm Full Restore")

            ' Both No and Cancel abort the restore.
            If Reply <> MsgBoxResult.Yes Then
                Exit Sub
            End If

            'Take out a safety copy   
            Try
                ' The name is stamped to the second, so a copy made in the same second fails and
                ' cancels this restore.
                Dim sName As String = "iScope5_AutoBackUp_" & Format(Now, "yyMMdd") & "_" & Format(Now, "HHmmss") & ".mdb"
                File.Copy(myPath & "\" & DBName, myPath & "\" & sName)
            Catch ex As Exception
                'Do not go on without a safety copy of a database that is there
                If File.Exists(myPath & "\" & DBName) Then
                    ' Reached only when the database exists; if it is missing, the copy failure is
                    ' ignored and the restore goes on.
                    MsgBox("Unable to take a safety copy of the database. Restore cancelled." + vbCrLf + ex.Message, MsgBoxStyle.Critical, "Error")
                    Exit Sub
                End If
            End Try

            'Now force restore of the entire database
            Try
                ' File.Copy without overwrite throws if the target exists, so the old file is
                ' deleted first.
                File.Delete(myPath & "\" & DBName)
                File.Copy(myPath & "\" & BackUpFile, myPath & "\" & DBName)
            Catch ex As Exception
                MsgBox("Restore failed. " + ex.Message, MsgBoxStyle.Critical, "Error")
                Exit Sub
            End Try
            MsgBox("Database has been restored. iScope will now close. Please restart iScope to start working with your restored database", MsgBoxStyle.Information, "Restore Complete")
            bRestoreExit = True
            Application.Exit()
            Exit Sub
        End If

        'Make sure at least one estimate is selected
        If lstEstimates.CheckedItems.Count = 0 Then
            MsgBox("Choose at least one estimate to restore", MsgBoxStyle.Exclamation, "No estimates selected")
            Exit Sub
        End If
        ' Blocks a second click while the loop runs; it is enabled again after the loop.
        btnRestore.Enabled = False

        'take out a safety copy
        Try
            ' A name that already exists makes File.Copy throw, which is ignored, and the restore
            ' goes on without a fresh safety copy.
            Dim sName As String = "iScope5_AutoBackUp_" & Format(Now, "yyMMdd") & "_" & Format(Now, "HHmmss") & ".mdb"
            File.Copy(myPath & "\" & DBName, myPath & "\" & sName)
        Catch ex As Exception
            'Ignore backup failure
        End Try

        Dim k As Integer = 0
        Dim bDoRestore As Boolean
        Dim sProject As String
        Dim j As Integer
        For j = 0 To lstEstimates.CheckedItems.Count - 1
            ' The Object in CheckedItems is converted to String on assignment.
            sProject = lstEstimates.CheckedItems.Item(j)

            'check for existing Project
            bDoRestore = True
            For Each rProject As clsProject In colProjects
                ' A project named, for example, "Kitchen_Restored" blocks "Kitchen"; answering No
                ' or Cancel skips only this estimate.
                If rProject.ProjectName = sProject & "_Restored" Then
                    Reply = MsgBox("Estimate '" & sProject & "_Restored' already exists and will be over-written" + vbCrLf + "Is this OK ?", MsgBoxStyle.Question + MsgBoxStyle.YesNoCancel, "Confirm Restore")
                    If Reply <> MsgBoxResult.Yes Then
                        bDoRestore = False
                        Exit For
                    End If
                End If
            Next
            If bDoRestore = True Then
                ' The import reads myPath\E_<project>\<project>.mdb, so "Kitchen" is read from
                ' E_Kitchen\Kitchen.mdb and imported as "Kitchen_Restored".
                Try
                    'Export this Project to a temp Database
                    ExportDatabase(sProject, myPath & "\" & BackUpFile)

                    'Now import it back
                    ImportDatabase(myPath & "\E_" & sProject & "\" & sProject & ".mdb", sProject, sProject & "_Restored")
                Catch ex As Exception
                    ' Counts failed estimates only; skipped ones are not counted.
                    k += 1
                End Try

            End If
        Next j

        btnRestore.Enabled = True

        ' Skipped estimates still lead to the success message when none failed.
        If k = 0 Then
            MsgBox("Your estimate(s) have been restored", MsgBoxStyle.Information, "Restore Complete")
        Else
            MsgBox("Restore failed with errors", MsgBoxStyle.Exclamation, "Restore Incomplete")
        End If

        ' Set even when some estimates failed.
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub rdoComplete_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoComplete.CheckedChanged
        ' Only rdoComplete's event is handled, but visibility follows rdoEstimates, so the list
        ' shows only for a per-estimate restore.
        chkAll.Visible = rdoEstimates.Checked
        lstEstimates.Visible = rdoEstimates.Checked
    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Setting DialogResult closes a form shown modally.
        Me.DialogResult = DialogResult.Cancel
    End Sub

End Class
