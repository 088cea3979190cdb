''' <summary>
''' A dialog that renames either a building (or a unit inside one) or a room of the current project,
''' chosen by the public Building flag, which the caller sets before showing it. On Shown it fills
''' the label and the from/to boxes from myProject, myBuilding and myRoom; a building name holding a
''' pipe is read as "building|unit", and only the unit part is edited. On OK it rejects blank or
''' clashing names (compared case-insensitively), and for buildings names with a pipe. It then calls
''' RenameBuilding or RenameRoom and disposes itself.
''' </summary>
Public Class frmRename
    Public Building As Boolean
    ''' <summary>
    ''' Set only in frmRename_Shown, so btnOK_Click depends on Shown having run first.
    ''' </summary>
    Private Unit As Boolean = False

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click

        If Building Then
            If Len(Trim(txtTo.Text)) = 0 Then
                If Unit Then
                    MsgBox("A unit cannot have a blank name", MsgBoxStyle.Exclamation, "Unit name cannot be spaces")
                Else
                    MsgBox("A building cannot have a blank name", MsgBoxStyle.Exclamation, "Building name cannot be spaces")
                End If
                Exit Sub
            End If

            If txtTo.Text.Contains("|") Then
                MsgBox("The new name cannot contain the pipe character (|)", MsgBoxStyle.Exclamation, "Building name error")
                Exit Sub
            End If


            ' The comparison is exact, so a change only in letter case is still renamed rather
            ' than skipped.
            If txtFrom.Text = txtTo.Text Then Me.Dispose() : Exit Sub

            Dim s As String = txtTo.Text

            ' First see if the name is already in use
            If Unit = True Then
                Dim ss() As String = Split(myBuilding.Name, "|")
                ' Rebuilds the full stored name: renaming unit "A" of "North|A" to "B" gives s =
                ' "North|B".
                s = ss(0) & "|" & txtTo.Text
            End If

            For Each b As clsBuilding In myProject.Buildings
                ' Skipping the building's own current name lets a case-only rename pass the
                ' uniqueness check.
                If UCase(b.Name) <> UCase(myBuilding.Name) _
                        AndAlso UCase(b.Name) = UCase(s) Then
                    MsgBox("A Building or Unit with this name already exists. Please choose a different name", MsgBoxStyle.Exclamation, "Building already exists")
                    Exit Sub
                End If
            Next

            RenameBuilding(myProject.ProjectName, myBuilding.Name, s)
            Me.Dispose()
        Else
            If Len(Trim(txtTo.Text)) = 0 Then
                MsgBox("A room cannot have a blank name", MsgBoxStyle.Exclamation, "Room name cannot be spaces")
                Exit Sub
            End If
            If txtFrom.Text = txtTo.Text Then Me.Dispose() : Exit Sub

            Dim l = 0
            For Each r As clsRoom In myBuilding.Rooms
                ' The room being renamed is found by its old name and left out of the clash test.
                If UCase(r.Name) <> UCase(txtFrom.Text) Then
                    If UCase(r.Name) = UCase(txtTo.Text) Then
                        MsgBox("A Room with this name already exists. Please choose a different name", MsgBoxStyle.Exclamation, "Room already exists")
                        Exit Sub
                    End If
                Else
                    l = r.Index
                End If
            Next


            RenameRoom(myProject.ProjectName, myBuilding.Name, txtFrom.Text, txtTo.Text)
            Me.Dispose()

        End If
    End Sub

    Private Sub frmRename_Shown(sender As Object, e As EventArgs) Handles Me.Shown

        If Building Then
            lblProperty.Text = myProject.ProjectName
            Dim ss() As String = Split(myBuilding.Name, "|")
            ' At least one pipe means a unit, so for "North|A" only "A" is shown for editing.
            If UBound(ss) > 0 Then
                Unit = True
                txtFrom.Text = ss(1)
                txtTo.Text = ss(1)
            Else
                txtFrom.Text = ss(0)
                txtTo.Text = ss(0)
            End If
        Else
            lblProperty.Text = myBuilding.Name
            txtFrom.Text = myRoom.Name
            txtTo.Text = myRoom.Name
        End If
    End Sub
End Class
