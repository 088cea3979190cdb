''' <summary>
''' Shows up to nine checkable room lists loaded from the RoomList table and keeps the names of the
''' checked rooms in colAddRoomsList. Each time the form is shown, colAddRoomsList is cleared and
''' DisplayLists refills the lists: a row with Sequence 0 supplies a group label, and every other
''' row becomes a list entry. Every selection change in any list rebuilds colAddRoomsList from the
''' checked items across all nine lists. Closing the form only hides it, so the instance, its
''' checked items and Cancelled all survive between showings.
''' </summary>
Public Class frmRoomList
    ''' <summary>
    ''' Set to False only in btnOK_Click, and only after the check for at least one checked room
    ''' passes.
    ''' </summary>
    Public Cancelled As Boolean = True

    ''' <summary>
    ''' Clears all nine lists first so that a second showing does not append duplicates. Group
    ''' labels are not cleared; a label changes only when its list has a Sequence 0 row.
    ''' </summary>
    Private Sub DisplayLists()
        lstRooms1.Items.Clear()
        lstRooms2.Items.Clear()
        lstRooms3.Items.Clear()
        lstRooms4.Items.Clear()
        lstRooms5.Items.Clear()
        lstRooms6.Items.Clear()
        lstRooms7.Items.Clear()
        lstRooms8.Items.Clear()
        lstRooms9.Items.Clear()

        Dim strSQL As String = ""
        ' Using disposes the connection on every exit path, including the Exit Sub in each Catch.
        Using cnConnection As New OleDb.OleDbConnection(ConnectionString)
            Try
                cnConnection.Open()
            Catch ex As Exception
                ' When the open fails, the method returns here and all nine lists stay empty.
                MsgBox("Unable to open database" & vbNewLine & ex.Message, MsgBoxStyle.Critical, "Database Error")
                Exit Sub
            End Try

            Try
                ' Sorting by ListNumber and then Sequence puts each list's header row first and
                ' adds rooms in Sequence order. For example, rows (2,0,West), (2,2,Hall) and
                ' (2,1,Kitchen) set lblGroup2 to West and list Kitchen before Hall.
                strSQL = "SELECT * FROM RoomList ORDER BY ListNumber, Sequence"
                Dim cmdSelect As New OleDb.OleDbCommand(strSQL, cnConnection)
                Dim drReader As OleDb.OleDbDataReader
                drReader = cmdSelect.ExecuteReader(CommandBehavior.Default)
                Do While drReader.Read
                    ' A row whose ListNumber is outside 1 to 9 matches no Case and is skipped.
                    Select Case drReader("ListNumber")
                        Case 1
                            If drReader("Sequence") = 0 Then
                                lblGroup1.Text = drReader("RoomName")
                            Else
                                lstRooms1.Items.Add(drReader("RoomName"))
                            End If
                        Case 2
                            If drReader("Sequence") = 0 Then
                                lblGroup2.Text = drReader("RoomName")
                            Else
                                lstRooms2.Items.Add(drReader("RoomName"))
                            End If
                        Case 3
                            If drReader("Sequence") = 0 Then
                                lblGroup3.Text = drReader("RoomName")
                            Else
                                lstRooms3.Items.Add(drReader("RoomName"))
                            End If
                        Case 4
                            If drReader("Sequence") = 0 Then
                                lblGroup4.Text = drReader("RoomName")
                            Else
                                lstRooms4.Items.Add(drReader("RoomName"))
                            End If
                        Case 5
                            If drReader("Sequence") = 0 Then
                                lblGroup5.Text = drReader("RoomName")
                            Else
                                lstRooms5.Items.Add(drReader("RoomName"))
                            End If
                        Case 6
                            If drReader("Sequence") = 0 Then
                                lblGroup6.Text = drReader("RoomName")
                            Else
                                lstRooms6.Items.Add(drReader("RoomName"))
                            End If
                        Case 7
                            If drReader("Sequence") = 0 Then
                                lblGroup7.Text = drReader("RoomName")
                            Else
                                lstRooms7.Items.Add(drReader("RoomName"))
                            End If
                        Case 8
                            If drReader("Sequence") = 0 Then
                                lblGroup8.Text = drReader("RoomName")
                            Else
                                lstRooms8.Items.Add(drReader("RoomName"))
                            End If
                        Case 9
                            If drReader("Sequence") = 0 Then
                                lblGroup9.Text = drReader("RoomName")
                            Else
                                lstRooms9.Items.Add(drReader("RoomName"))
                            End If
                    End Select
                Loop
                ' If reading fails partway, control jumps to the Catch, and the rooms added up to
                ' that point stay in the lists.
                drReader.Close()
                drReader = Nothing
            Catch ex As Exception
                MsgBox("Error in DisplayRoomList" & vbNewLine & ex.Message, MsgBoxStyle.Critical, "Database Error")
                Exit Sub
            End Try

        End Using
    End Sub

    Private Sub frmRoomList_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Cancelling the close and hiding the form keeps this instance alive. The window's close
        ' button, btnCancel and btnOK therefore all just hide it.
        e.Cancel = True
        Me.Hide()
    End Sub

    ''' <summary>
    ''' Moves groups 6 to 9 into a second row at about half the form's height and sizes every list
    ''' to fill its row. For example, with Height 600 the lower labels go to 275 and the lower lists
    ''' to 290; if lstRooms1.Top is 30, every list becomes 275 - 30 - 15 = 230 high, btnCancel goes
    ''' to 290 + 230 - 50 = 470 and btnOK to 420.
    ''' </summary>
    Private Sub frmRoomList_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        lblGroup6.Top = Me.Height / 2 - 25
        lblGroup7.Top = lblGroup6.Top
        lblGroup8.Top = lblGroup6.Top
        lblGroup9.Top = lblGroup6.Top

        lstRooms6.Top = lblGroup6.Top + 15
        lstRooms7.Top = lstRooms6.Top
        lstRooms8.Top = lstRooms6.Top
        lstRooms9.Top = lstRooms6.Top

        lstRooms1.Height = lblGroup6.Top - lstRooms1.Top - 15
        lstRooms2.Height = lstRooms1.Height
        lstRooms3.Height = lstRooms1.Height
        lstRooms4.Height = lstRooms1.Height
        lstRooms5.Height = lstRooms1.Height
        lstRooms6.Height = lstRooms1.Height
        lstRooms7.Height = lstRooms1.Height
        lstRooms8.Height = lstRooms1.Height
        lstRooms9.Height = lstRooms1.Height

        ' Lines the buttons up with the bottom of the lower row of lists, one above the other.
        btnCancel.Top = lstRooms9.Top + lstRooms9.Height - 50
        btnOK.Top = btnCancel.Top - 50
    End Sub

    Private Sub frmRoomList_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' DisplayLists rebuilds the lists with nothing checked, so the collection is emptied here
        ' to match.
        colAddRoomsList.Clear()
        DisplayLists()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' This test reads each list's CheckedItems; when all nine counts are zero, the warning
        ' shows, the form stays open and Cancelled keeps its value.
        If lstRooms1.CheckedItems.Count = 0 And lstRooms2.CheckedItems.Count = 0 And lstRooms3.CheckedItems.Count = 0 And lstRooms4.CheckedItems.Count = 0 And lstRooms5.CheckedItems.Count = 0 And lstRooms6.CheckedItems.Count = 0 And lstRooms7.CheckedItems.Count = 0 And lstRooms8.CheckedItems.Count = 0 And lstRooms9.CheckedItems.Count = 0 Then
            MsgBox("You have no rooms selected", MsgBoxStyle.Exclamation, "Select Rooms")
            Exit Sub
        End If
        ' Reached only when at least one list has a checked item.
        Cancelled = False
        Me.Close()
    End Sub

    ''' <summary>
    ''' Handles SelectedIndexChanged for all nine lists. The first loop drops any name that is no
    ''' longer checked in any list. The loops after it add every checked item, using its own text as
    ''' the key, so a name stays in the collection only once.
    ''' </summary>
    Private Sub lstRooms1_SelectedIndexChanged_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstRooms1.SelectedIndexChanged, lstRooms2.SelectedIndexChanged, lstRooms3.SelectedIndexChanged, lstRooms4.SelectedIndexChanged, lstRooms5.SelectedIndexChanged, lstRooms6.SelectedIndexChanged, lstRooms7.SelectedIndexChanged, lstRooms8.SelectedIndexChanged, lstRooms9.SelectedIndexChanged
        For Each strKey As String In colAddRoomsList
            If lstRooms1.CheckedItems.Contains(strKey) Or lstRooms2.CheckedItems.Contains(strKey) Or lstRooms3.CheckedItems.Contains(strKey) Or lstRooms4.CheckedItems.Contains(strKey) Or lstRooms5.CheckedItems.Contains(strKey) Or lstRooms6.CheckedItems.Contains(strKey) Or lstRooms7.CheckedItems.Contains(strKey) Or lstRooms8.CheckedItems.Contains(strKey) Or lstRooms9.CheckedItems.Contains(strKey) Then
            Else
                Try
                    ' Any error raised by Remove is swallowed, and the loop goes on to the next
                    ' key.
                    colAddRoomsList.Remove(strKey)
                Catch
                End Try
            End If
        Next

        ' Adding a key that already exists throws, and the empty Catch ignores it. A name already
        ' in the collection, or checked in more than one list, is therefore kept only once. For
        ' example, Kitchen checked in both list 1 and list 3 is stored once.
        For intCount As Integer = 0 To lstRooms1.CheckedItems.Count - 1
            Try
                colAddRoomsList.Add(lstRooms1.CheckedItems(intCount), lstRooms1.CheckedItems(intCount))
            Catch ex As Exception
            End Try
        Next
        For intCount As Integer = 0 To lstRooms2.CheckedItems.Count - 1
            Try
                colAddRoomsList.Add(lstRooms2.CheckedItems(intCount), lstRooms2.CheckedItems(intCount))
            Catch ex As Exception
            End Try
        Next
        For intCount As Integer = 0 To lstRooms3.CheckedItems.Count - 1
            Try
                colAddRoomsList.Add(lstRooms3.CheckedItems(intCount), lstRooms3.CheckedItems(intCount))
            Catch ex As Exception
            End Try
        Next
        For intCount As Integer = 0 To lstRooms4.CheckedItems.Count - 1
            Try
                colAddRoomsList.Add(lstRooms4.CheckedItems(intCount), lstRooms4.CheckedItems(intCount))
            Catch ex As Exception
            End Try
        Next
        For intCount As Integer = 0 To lstRooms5.CheckedItems.Count - 1
            Try
                colAddRoomsList.Add(lstRooms5.CheckedItems(intCount), lstRooms5.CheckedItems(intCount))
            Catch ex As Exception
            End Try
        Next
        For intCount As Integer = 0 To lstRooms6.CheckedItems.Count - 1
            Try
                colAddRoomsList.Add(lstRooms6.CheckedItems(intCount), lstRooms6.CheckedItems(intCount))
            Catch ex As Exception
            End Try
        Next
        For intCount As Integer = 0 To lstRooms7.CheckedItems.Count - 1
            Try
                colAddRoomsList.Add(lstRooms7.CheckedItems(intCount), lstRooms7.CheckedItems(intCount))
            Catch ex As Exception
            End Try
        Next
        For intCount As Integer = 0 To lstRooms8.CheckedItems.Count - 1
            Try
                colAddRoomsList.Add(lstRooms8.CheckedItems(intCount), lstRooms8.CheckedItems(intCount))
            Catch ex As Exception
            End Try
        Next
        ' This is the last of the nine add loops; when it finishes, colAddRoomsList holds the
        ' names checked across all the lists.
        For intCount As Integer = 0 To lstRooms9.CheckedItems.Count - 1
            Try
                colAddRoomsList.Add(lstRooms9.CheckedItems(intCount), lstRooms9.CheckedItems(intCount))
            Catch ex As Exception
            End Try
        Next
    End Sub

End Class
