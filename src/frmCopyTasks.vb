''' <summary>
''' Lets the user pick target rooms and appends a copy of every task in the shared colCopyTasks
''' collection to each picked room. DisplayRooms fills lstRooms when the form is shown. btnOK_Click
''' splits those list labels back into building and room names, so the two methods must agree on the
''' label format. Both OK with a selection and Cancel clear colCopyTasks and dispose the form, so
''' the caller must fill the collection before showing it.
''' </summary>
Public Class frmCopyTasks

#Region "Global Variables"
    Private fTasksHelp As New frmTasksHelp
#End Region

#Region "Properties"
    ''' <summary>
    ''' Read only by DisplayRooms on Shown, so it must be set before the form appears; False leaves
    ''' the current room out of the list.
    ''' </summary>
    Public ShowAllRooms As Boolean = False
#End Region

#Region "Methods"
    ''' <summary>
    ''' A room "Lab" in building "North" is listed as "North . Lab" when the project has two or more
    ''' buildings, and as just "Lab" when it has one.
    ''' </summary>
    Private Sub DisplayRooms()

        Try
            lstRooms.Items.Clear()

            If ShowAllRooms = False Then
                For Each bValue As clsBuilding In myProject.Buildings
                    For Each rValue As clsRoom In bValue.Rooms
                        'Prevent copy to current building and room
                        If myBuilding.Name = bValue.Name And myRoom.Name = rValue.Name Then
                            'Condition not required
                        ElseIf myProject.Buildings.Count > 1 Then
                            lstRooms.Items.Add(bValue.Name & " . " & rValue.Name)
                        Else
                            lstRooms.Items.Add(rValue.Name)
                        End If

                    Next
                Next

            Else
                For Each bValue As clsBuilding In myProject.Buildings
                    For Each rValue As clsRoom In bValue.Rooms
                        If myProject.Buildings.Count > 1 Then
                            lstRooms.Items.Add(bValue.Name & " . " & rValue.Name)
                        Else
                            lstRooms.Items.Add(rValue.Name)
                        End If
                    Next
                Next

            End If

        Catch
        End Try

    End Sub
#End Region

#Region "Form Interaction Events"
    Private Sub frmCopyTasks_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        DisplayRooms()
    End Sub


    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        colCopyTasks.Clear()
        Me.Dispose()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        ' With nothing selected the form stays open and colCopyTasks keeps its tasks.
        If lstRooms.SelectedItems.Count = 0 Then Exit Sub
        Me.Enabled = False
        Me.Cursor = Cursors.WaitCursor

        Dim bName As String = ""
        Dim rName As String = ""


        For Each item As String In lstRooms.SelectedItems()

            Dim items() As String = Split(item, " . ")
            ' A label with no " . " splits into one element (UBound 0). DisplayRooms only writes
            ' such labels when there is a single building, so the room is looked up in myBuilding.
            If UBound(items) > 0 Then
                'Copy to another building
                bName = items(0)
                rName = items(1)

            Else
                'Copy to room of same building
                bName = myBuilding.Name
                rName = items(0)

            End If
            ' Matching is by name, so every building and room whose names match receives the
            ' copies.
            For Each bValue As clsBuilding In myProject.Buildings
                If bValue.Name = bName Then
                    For Each rValue As clsRoom In bValue.Rooms
                        If rValue.Name = rName Then

                            Dim room As New clsRoom
                            room = rValue

                            'Add new tasks
                            For Each t As clsTask In colCopyTasks
                                ' Each room gets its own copy. Index is the count before adding,
                                ' so a room holding 3 tasks gives the new task Index 3 and key "T3".
                                Dim tc As clsTask = t.Copy
                                tc.Index = room.colTasks.Count
                                room.colTasks.Add(tc, "T" & CStr(tc.Index))
                            Next
                            ' Runs once per room, after all tasks are added, so each room
                            ' recalculates only once.
                            room.MarkAsDirty()
                            room.Calculate()
                        End If
                    Next
                End If
            Next

        Next

        Me.Enabled = True
        Me.Cursor = Cursors.Arrow
        ' Cleared so a later copy starts from an empty collection.
        colCopyTasks.Clear()
        Me.Dispose()

    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        'Load up the help article for tasks.

        If fTasksHelp.IsDisposed Then
            ' A closed help form is disposed and cannot be shown again, so a fresh instance
            ' replaces it.
            fTasksHelp = New frmTasksHelp
        End If
        fTasksHelp.Show()

    End Sub
#End Region

End Class
