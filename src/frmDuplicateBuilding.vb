''' <summary>
''' Duplicates the currently selected building or unit (a name containing "|") of the current
''' project a chosen number of times. When the form is shown, its labels switch between building and
''' unit wording, and the naming preview then follows the name box and copy count. On OK, every
''' planned name is checked against the existing buildings and data is saved. Each copy is then
''' inserted in the database, the project is reloaded, and the source's rooms are saved under the
''' new name, followed by copies of units whose names start with the source name plus "|".
''' </summary>
Public Class frmDuplicateBuilding
    ''' <summary>
    ''' Holds "Building" or "Unit" for the wording shown to the user, set once when the form is
    ''' shown.
    ''' </summary>
    Dim UnitsOrBuildings As String = "Building"
    Private Sub frmDuplicateBuilding_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        grpProgress.Visible = False
        lblRoom.Text = ""
        chkTasks.Checked = True
        lblBuilding.Text = "Duplicate : " & modMain.myBuilding.Name
        ' A "|" in the name marks a unit, named as parent|unit.
        If modMain.myBuilding.Name.Contains("|") Then : UnitsOrBuildings = "Unit" : End If
        Label2.Text = "Name of your Duplicate " & UnitsOrBuildings & "s"
        lblDupNames.Text = "Your " & UnitsOrBuildings & "s will be named 'Duplicate 1', 'Duplicate 2', ..."
    End Sub
    Private Sub txtName_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtName.TextChanged

    End Sub
    ''' <summary>
    ''' Handles both leaving the name box and changing the copy count so the preview stays current;
    ''' a single copy gets no number, so the preview is cleared.
    ''' </summary>
    Private Sub txtName_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtName.Validated, nCopies.ValueChanged
        If nCopies.Value > 1 Then
            lblDupNames.Text = "Your " & UnitsOrBuildings & "s will be named '" & txtName.Text & " 1', '" & txtName.Text & " 2', ..."
        Else
            lblDupNames.Text = ""
        End If
    End Sub
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim sName As String
        Dim Parts() As String
        If Trim(txtName.Text).Length = 0 Then
            MsgBox("Please enter a name for your duplicate " & UnitsOrBuildings & "s", MsgBoxStyle.Exclamation, "Missing Name")
            Exit Sub
        End If
        ' Builds each planned name exactly as the copy loop below does and compares it with every
        ' existing building, so a clash stops before anything is written. For example, 3 copies
        ' named "Wing" of unit "Main|A" give "Main|Wing 1" to "Main|Wing 3".
        For Each myBuilding As clsBuilding In modMain.myProject.Buildings
            For i As Decimal = 1 To nCopies.Value
                sName = ""
                ' A single copy uses the name as typed, untrimmed and without a number.
                If nCopies.Value = 1 Then
                    If modMain.myBuilding.Name.Contains("|") Then ' CHECK IF WE ARE A UNIT
                        Parts = Split(modMain.myBuilding.Name, "|")
                        sName = Parts(0) & "|" & txtName.Text
                    Else
                        sName = txtName.Text
                    End If
                Else
                    If modMain.myBuilding.Name.Contains("|") Then ' CHECK IF WE ARE A UNIT
                        Parts = Split(modMain.myBuilding.Name, "|")
                        sName = Parts(0) & "|" & Trim(txtName.Text) & " " & i
                    Else
                        sName = Trim(txtName.Text) & " " & i
                    End If
                End If
                If myBuilding.Name = sName Then
                    MsgBox("You already have a " & UnitsOrBuildings & " with this new name" & vbCrLf & "Please choose a different name", MsgBoxStyle.Exclamation, "Name Conflict")
                    Exit Sub
                End If
            Next
        Next
        ' Saves pending edits before the database inserts and project reloads below.
        SaveAllData()
        ' Disabling the form blocks input while DoEvents keeps the progress display repainting.
        Me.Enabled = False
        grpProgress.Visible = True
        prgDuplicate.Maximum = nCopies.Value
        sName = ""
        For i As Decimal = 1 To nCopies.Value
            lblDuplicate.Text = "Duplicating " & i & " of " & nCopies.Value
            prgDuplicate.Value = i
            If nCopies.Value = 1 Then
                If modMain.myBuilding.Name.Contains("|") Then ' CHECK IF WE ARE A UNIT
                    Parts = Split(modMain.myBuilding.Name, "|")
                    sName = Parts(0) & "|" & txtName.Text
                Else
                    sName = txtName.Text
                End If
            Else
                If modMain.myBuilding.Name.Contains("|") Then ' CHECK IF WE ARE A UNIT
                    Parts = Split(modMain.myBuilding.Name, "|")
                    sName = Parts(0) & "|" & Trim(txtName.Text) & " " & i
                Else
                    sName = Trim(txtName.Text) & " " & i
                End If
            End If
            modDB.InsertBuilding(modMain.myProject.ProjectName, sName)
            ' Reloads so the newly inserted building appears in Buildings as an object to copy
            ' rooms into.
            modMain.myProject.Load(True, False)
            For Each myNewBuilding As clsBuilding In modMain.myProject.Buildings
                If myNewBuilding.Name = sName Then
                    CopyRooms(modMain.myBuilding, myNewBuilding)
                End If
            Next
            ' Copies the source's units too: for source "Main" with unit "Main|A" and copy "Wing
            ' 1", this inserts "Wing 1|A" and reloads before looking it up.
            For Each myUnit As clsBuilding In modMain.myProject.Buildings
                If myUnit.Name.StartsWith(modMain.myBuilding.Name & "|") Then
                    Parts = Split(myUnit.Name, "|")
                    modDB.InsertBuilding(modMain.myProject.ProjectName, sName & "|" & Parts(1))
                    modMain.myProject.Load(True, False)
                    For Each myNewUnit As clsBuilding In modMain.myProject.Buildings
                        If myNewUnit.Name = sName & "|" & Parts(1) Then
                            CopyRooms(myUnit, myNewUnit)
                        End If
                    Next
                End If
            Next
            System.Windows.Forms.Application.DoEvents()
        Next
        grpProgress.Visible = False
        Me.Enabled = True
        MsgBox("Your " & UnitsOrBuildings & " has been duplicated", MsgBoxStyle.Information, "Done")
        ' Reloads so the project reflects all inserted copies.
        modMain.myProject.Load(True, False)
        Me.Close()
    End Sub
    Private Sub CopyRooms(ByRef FromBuilding As clsBuilding, ByRef ToBuilding As clsBuilding)
        ' Gives the target the source's Rooms, then marks each room dirty so Save writes it under
        ' the target's name, passing the tasks checkbox along.
        ToBuilding.Rooms = FromBuilding.Rooms
        For Each myRoom As clsRoom In ToBuilding.Rooms
            myRoom.MarkAsDirty()
            myRoom.Save(ToBuilding.Name, chkTasks.Checked)
            ' Shows the room just saved as progress.
            lblRoom.Text = ToBuilding.Name & "|" & myRoom.Name
            System.Windows.Forms.Application.DoEvents()
        Next
    End Sub

End Class
