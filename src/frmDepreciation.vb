' A form that sets a whole-number depreciation value for the whole project, for chosen rooms or
' for chosen section/code pairs, saving it to a Depreciation table through OleDb and copying it
' onto the matching tasks held in myProject. The combo box index (0 project, 1 rooms, 2 codes)
' decides which list view is shown and which branch btnApply_Click takes. DisplayRooms and
' DisplayCodes build their lists from myProject and fill the value column through RoomDepreciation
' or CodeDepreciation. Each table row is keyed by a Level letter ('E', 'R' or 'C') plus a Data
' string that joins the project name and item names with "|".
Imports System.Windows.Forms
Imports System.Data.OleDb

Public Class frmDepreciation

    Private Sub frmDepreciation_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Both lists sit at top 80 and take the form height minus 200, and the buttons and label
        ' go 20 below the list bottom; for a form 600 high the lists are 400 high and the buttons
        ' sit at 500.
        lvwRooms.Height = Me.Height - 200
        lvwRooms.Top = 80
        lvwCodes.Top = 80
        lvwCodes.Height = Me.Height - 200
        btnApply.Top = lvwRooms.Top + lvwRooms.Height + 20
        btnClose.Top = btnApply.Top
        lblMessage.Top = btnApply.Top
    End Sub

    Private Sub frmDepreciation_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Nothing is chosen in the combo box yet, so neither list is shown until a selection picks
        ' one.
        lvwRooms.Visible = False
        lvwCodes.Visible = False
        lblMessage.Text = ""
    End Sub

    Private Sub cboApplyTo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboApplyTo.SelectedIndexChanged
        ' Each selection rebuilds the chosen list, so its value column shows what is stored at
        ' that moment; index 0 (whole project) needs no list.
        Select Case cboApplyTo.SelectedIndex
            Case 0
                lvwRooms.Visible = False
                lvwCodes.Visible = False
            Case 1
                lvwRooms.Visible = True
                lvwCodes.Visible = False
                DisplayRooms()
            Case 2
                lvwCodes.Visible = True
                lvwRooms.Visible = False
                DisplayCodes()

        End Select
    End Sub

    Private Sub DisplayRooms()
        Dim x As Integer = 0
        Dim Dep As Integer
        ' Clearing first keeps x equal to the index of the row just added, starting at 0.
        lvwRooms.Items.Clear()
        ' One row per room, with the building name in the first column and the room name in the
        ' second, which is the pair btnApply_Click later reads back to build the room key.
        For Each b As clsBuilding In myProject.Buildings
            For Each r As clsRoom In b.Rooms
                lvwRooms.Items.Add(b.Name)
                lvwRooms.Items(x).SubItems.Add(r.Name)
                Dep = RoomDepreciation(b.Name, r.Name)
                ' A stored 0 and a missing row both come back as 0, so both show as a blank cell.
                lvwRooms.Items(x).SubItems.Add(IIf(Dep = 0, "", Dep))
                x += 1
            Next
        Next
    End Sub

    Private Sub DisplayCodes()
        Dim x As Integer = 0
        Dim Dep As Integer
        Dim cData As String
        Dim aData() As String
        ' The collection is keyed by "Section|Code", so each section/code pair is listed once,
        ' with the definition of the first task that has it.
        Dim cCodes As New Collection

        For Each b As clsBuilding In myProject.Buildings
            For Each r As clsRoom In b.Rooms
                For Each t As clsTask In r.colTasks
                    Try
                        ' Errors while adding are swallowed, so a task that fails here is simply
                        ' left out of the list.
                        If Not cCodes.Contains(t.Section & "|" & t.Code) Then
                            cCodes.Add(t.Section & "|" & t.Code & "|" & t.Definition, t.Section & "|" & t.Code)
                        End If
                    Catch
                    End Try
                Next
            Next
        Next

        lvwCodes.Items.Clear()

        For Each cData In cCodes
            ' The stored string splits back into section, code and definition for the three text
            ' columns.
            aData = Split(cData, "|")
            lvwCodes.Items.Add(aData(0))
            lvwCodes.Items(x).SubItems.Add(aData(1))
            lvwCodes.Items(x).SubItems.Add(aData(2))
            Dep = CodeDepreciation(aData(0), aData(1))
            lvwCodes.Items(x).SubItems.Add(IIf(Dep = 0, "", Dep))
            x += 1
        Next

    End Sub

    Private Function CodeDepreciation(ByVal Section As String, ByVal Code As String) As Integer
        Dim cComm As OleDbCommand
        Dim nResult As Integer = 0
        Dim cSQL As String = ""
        Dim cSectionCode As String
        ' A connection that will not open ends the function with the Integer default of 0, the
        ' same value as "no row found".
        Using Conn As New OleDbConnection(ConnectionString)
            Try
                Conn.Open()
            Catch ex As Exception
                Exit Function
            End Try
            Try
                ' The key joins project, section and code with "|"; for project "P1", section "A"
                ' and code "10" it is "P1|A|10", the same string btnApply_Click writes for level
                ' 'C'.
                cSectionCode = myProject.ProjectName & "|" & Section & "|" & Code
                cSQL = "SELECT DepPercentage FROM Depreciation WHERE [Level]='C' AND Data=?"
                cComm = New OleDbCommand(cSQL, Conn)
                cComm.Parameters.AddWithValue("@Data", cSectionCode)
                Dim myReader As OleDbDataReader = cComm.ExecuteReader(CommandBehavior.Default)
                ' Only the first matching row is read, and any query error is swallowed, leaving
                ' nResult at 0.
                If myReader.HasRows Then
                    myReader.Read()
                    nResult = myReader.Item(0)
                End If
                myReader.Close()
                myReader = Nothing
            Catch ex As Exception
            End Try

        End Using
        Return nResult
    End Function

    Private Function RoomDepreciation(ByVal BuildingName As String, ByVal RoomName As String) As Integer
        Dim cComm As OleDbCommand
        Dim nResult As Integer = 0
        Dim cSQL As String = ""
        Dim cRoomName As String
        Using Conn As New OleDbConnection(ConnectionString)
            Try
                Conn.Open()
            Catch ex As Exception
                Exit Function
            End Try
            Try
                ' The key joins project, building and room, matching what btnApply_Click writes
                ' for level 'R' from the first two columns of lvwRooms.
                cRoomName = myProject.ProjectName & "|" & BuildingName & "|" & RoomName
                cSQL = "SELECT DepPercentage FROM Depreciation WHERE [Level]='R' AND Data=?"
                cComm = New OleDbCommand(cSQL, Conn)
                cComm.Parameters.AddWithValue("@Data", cRoomName)
                Dim myReader As OleDbDataReader = cComm.ExecuteReader(CommandBehavior.Default)
                If myReader.HasRows Then
                    myReader.Read()
                    nResult = myReader.Item(0)
                End If
                myReader.Close()
                myReader = Nothing
            Catch ex As Exception
            End Try

        End Using
        Return nResult
    End Function


    Private Sub btnApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApply.Click

        Dim cComm As OleDbCommand
        Dim cSQL As String = ""
        Dim cProjectName, cRoomName, cSectionCode As String

        ' Nothing is chosen in the combo box, so there is no level to apply to.
        If cboApplyTo.SelectedIndex < 0 Then
            Exit Sub
        End If

        ' The rooms and codes levels need at least one selected row; the whole-project level needs
        ' none.
        If (cboApplyTo.SelectedIndex = 1 And lvwRooms.SelectedItems.Count = 0) Or (cboApplyTo.SelectedIndex = 2 And lvwCodes.SelectedItems.Count = 0) Then
            MsgBox("No items selected from the list")
            Exit Sub
        End If

        If txtDep.Value = 0 Then
            ' No and Cancel both abort; only Yes goes on to store a zero.
            If MsgBox("Update to Zero depreciation. Is this OK?", MsgBoxStyle.Question + MsgBoxStyle.YesNoCancel, "Continue?") <> MsgBoxResult.Yes Then
                Exit Sub
            End If
        End If


        ' The first connection only tries to create the table; the error raised when it already
        ' exists is ignored, so later statements can count on the table being there.
        Using Conn As New OleDbConnection(ConnectionString)
            Try
                Conn.Open()
            Catch ex As Exception
                Exit Sub
            End Try

            Try
                cSQL = "CREATE Table [Depreciation] ([Level] text, Data text, DepPercentage int)"
                cComm = New OleDbCommand(cSQL, Conn)
                cComm.ExecuteNonQuery()
            Catch ex As Exception
            End Try
        End Using

        Using Conn As New OleDbConnection(ConnectionString)
            Try
                Conn.Open()
            Catch ex As Exception
                Exit Sub
            End Try
            ' At every level an existing row is deleted before the new one is inserted, so
            ' repeated applies leave one row per level and key.
            Select Case cboApplyTo.SelectedIndex
                Case 0
                    cProjectName = myProject.ProjectName
                    Try
                        ' Project rows use level 'E' and the project name alone; neither lookup in
                        ' this form reads 'E' rows, so the new value reaches the screen only
                        ' through the tasks updated below.
                        cSQL = "DELETE FROM [Depreciation] WHERE [Level]='E' AND Data=?"
                        cComm = New OleDbCommand(cSQL, Conn)
                        cComm.Parameters.AddWithValue("@Data", cProjectName)
                        cComm.ExecuteNonQuery()
                    Catch ex As Exception
                    End Try
                    Try
                        cSQL = "INSERT INTO [Depreciation] VALUES ('E',?,?)"
                        cComm = New OleDbCommand(cSQL, Conn)
                        cComm.Parameters.AddWithValue("@Data", cProjectName)
                        cComm.Parameters.AddWithValue("@Dep", txtDep.Value)
                        cComm.ExecuteNonQuery()
                    Catch ex As Exception
                    End Try
                    ' The project level overwrites the value on every task in every room,
                    ' including tasks that earlier got their own room or code value.
                    For Each b As clsBuilding In myProject.Buildings
                        For Each r As clsRoom In b.Rooms
                            For Each t As clsTask In r.colTasks
                                t.Dep = CInt(txtDep.Value)
                                r.MarkAsDirty()
                            Next
                        Next
                    Next

                Case 1
                    For Each lvi As ListViewItem In lvwRooms.SelectedItems
                        ' Rebuilt from the row's building and room columns so it matches the key
                        ' RoomDepreciation looks up.
                        cRoomName = myProject.ProjectName & "|" & lvi.SubItems.Item(0).Text & "|" & lvi.SubItems.Item(1).Text
                        Try
                            cSQL = "DELETE FROM [Depreciation] WHERE [Level]='R' AND Data=?"
                            cComm = New OleDbCommand(cSQL, Conn)
                            cComm.Parameters.AddWithValue("@Data", cRoomName)
                            cComm.ExecuteNonQuery()
                        Catch ex As Exception
                        End Try
                        Try
                            cSQL = "INSERT INTO [Depreciation] VALUES ('R',?,?)"
                            cComm = New OleDbCommand(cSQL, Conn)
                            cComm.Parameters.AddWithValue("@Data", cRoomName)
                            cComm.Parameters.AddWithValue("@Dep", txtDep.Value)
                            cComm.ExecuteNonQuery()
                        Catch ex As Exception
                        End Try
                        ' Only tasks in rooms whose building and room names match the selected row
                        ' are changed; if names repeat, every match is changed.
                        For Each b As clsBuilding In myProject.Buildings
                            If b.Name = lvi.SubItems.Item(0).Text Then
                                For Each r As clsRoom In b.Rooms
                                    If r.Name = lvi.SubItems(1).Text Then
                                        For Each t As clsTask In r.colTasks
                                            t.Dep = CInt(txtDep.Value)
                                            r.MarkAsDirty()
                                        Next
                                    End If
                                Next
                            End If
                        Next
                    Next
                Case 2
                    For Each lvi As ListViewItem In lvwCodes.SelectedItems
                        ' Rebuilt from the row's section and code columns so it matches the key
                        ' CodeDepreciation looks up.
                        cSectionCode = myProject.ProjectName & "|" & lvi.SubItems.Item(0).Text & "|" & lvi.SubItems.Item(1).Text
                        Try
                            cSQL = "DELETE FROM [Depreciation] WHERE [Level]='C' AND Data=?"
                            cComm = New OleDbCommand(cSQL, Conn)
                            cComm.Parameters.AddWithValue("@Data", cSectionCode)
                            cComm.ExecuteNonQuery()
                        Catch ex As Exception
                        End Try

                        Try
                            cSQL = "INSERT INTO [Depreciation] VALUES ('C',?,?)"
                            cComm = New OleDbCommand(cSQL, Conn)
                            cComm.Parameters.AddWithValue("@Data", cSectionCode)
                            cComm.Parameters.AddWithValue("@Dep", txtDep.Value)
                            cComm.ExecuteNonQuery()
                        Catch ex As Exception
                        End Try
                        ' A code is not tied to one room, so every room is scanned and each task
                        ' with that section and code is updated wherever it sits.
                        For Each b As clsBuilding In myProject.Buildings
                            For Each r As clsRoom In b.Rooms
                                For Each t As clsTask In r.colTasks
                                    If t.Section = lvi.SubItems.Item(0).Text And t.Code = lvi.SubItems.Item(1).Text Then
                                        t.Dep = CInt(txtDep.Value)
                                        r.MarkAsDirty()
                                    End If
                                Next
                            Next
                        Next
                    Next
            End Select
        End Using

        ' The list is rebuilt so the value column shows what was just stored; the project level
        ' has no list to refresh.
        Select Case cboApplyTo.SelectedIndex
            Case 0
            Case 1
                DisplayRooms()
            Case 2
                DisplayCodes()
        End Select

        Try
            ' Any error while refreshing the main form's results is ignored, so the confirmation
            ' below still appears.
            fMain.DisplayResults()
        Catch
        End Try

        lblMessage.Text = "Depreciation Applied"
        ' The timer clears the message on its first tick.
        tmrMessage.Enabled = True

    End Sub

    Private Sub frmDepreciation_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub tmrMessage_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrMessage.Tick
        ' Turning the timer off first makes it fire once per apply.
        tmrMessage.Enabled = False
        lblMessage.Text = ""
    End Sub
End Class
