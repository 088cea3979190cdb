' Handles part of the room form: entering room dimensions in the grid, applying a default height,
' pulling existing rooms into the grid, and editing a room's offsets and fixtures. The grid's
' columns are fixed by position: 0 is the name, 1 to 3 are length, width and height, 4 is the
' ceiling type, 5 is the report flag, and 6 to 8 are the opening, offset and fixture counts. Room
' objects live in colNewRooms, keyed by room name. The offset and fixture handlers rely on
' grpFixtures.Text holding the name of the room being edited.
Option Explicit On

Imports System.Windows.Forms.DataGridView
Imports System.Data.OleDb
Imports System.Drawing.Printing

Partial Public Class frmAddRoom
    Inherits System.Windows.Forms.Form

    Private Sub dgvRooms_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvRooms.RowEnter
        Try
            ' A row with a blank name cell gets the cursor sent back to column 0. The move is left
            ' to the timer because setting CurrentCell from inside RowEnter raises a reentrancy
            ' error.
            If dgvRooms.Rows(e.RowIndex).Cells(0).Value Is Nothing Or Trim(dgvRooms.Rows(e.RowIndex).Cells(0).Value).Length = 0 Then
                tmrJumpCell.Enabled = True
            End If
        Catch

        End Try
    End Sub

    Private Sub tmrJumpCell_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrJumpCell.Tick
        ' Disabling the timer first makes it fire once per RowEnter request.
        Me.tmrJumpCell.Enabled = False
        Try
            dgvRooms.CurrentCell = dgvRooms.Rows(dgvRooms.CurrentCell.RowIndex).Cells(0)
            dgvRooms.Focus()
        Catch

        End Try
    End Sub

    Private Sub txtDefaultHeight_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDefaultHeight.TextChanged
        Dim cRow As DataGridViewRow

        Try
            ' Text containing a comma goes through ToDecimal. Other text is assigned directly,
            ' relying on VB's implicit string-to-decimal conversion.
            If txtDefaultHeight.Text.Contains(",") Then
                nHeight.Value = ToDecimal(txtDefaultHeight.Text)
            Else
                nHeight.Value = txtDefaultHeight.Text
            End If


            ' Only rows whose height cell already holds a value take the new default, so rows left
            ' empty stay empty.
            For Each cRow In dgvRooms.Rows
                If cRow.Cells(3).Value IsNot Nothing Then
                    cRow.Cells(3).Value = txtDefaultHeight.Text
                End If
            Next

        Catch

        End Try

    End Sub

    Private Sub nHeight_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nHeight.ValueChanged
        Try
            ' The comma format is kept when the text already uses it. This handler and TextChanged
            ' feed each other, but the exchange stops once the value and text no longer change.
            If txtDefaultHeight.Text.Contains(",") Then
                txtDefaultHeight.Text = ToComma(Convert.ToSingle(nHeight.Value))
            Else
                txtDefaultHeight.Text = nHeight.Value
            End If

        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnMoveToGrid_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMoveToGrid.Click
        Dim cRoom As clsRoom
        Dim sRoom As String
        Dim lCount As Integer

        If lstExistingRooms.SelectedItems.Count = 0 Then
            MsgBox("Highlight the rooms that you want to re-dimension before clicking the 'Move to Grid' button", vbInformation, "No Rooms selected")
            Exit Sub
        End If

        ' Names already in colNewRooms are skipped, so selecting a room twice never adds a second
        ' grid row.
        For Each sRoom In lstExistingRooms.SelectedItems
            cRoom = New clsRoom
            cRoom.Name = sRoom
            If Not colNewRooms.Contains(cRoom.Name) Then
                cRoom.Load(myProject.ProjectName, myBuilding.Name)

                Try
                    colNewRooms.Add(cRoom, cRoom.Name)
                Catch ex As Exception

                End Try

                dgvRooms.Rows.Add()

                ' The new row is filled by taking the first row whose name cell is Nothing. That
                ' is usually the row just added, but it can be an earlier blank row.
                For lCount = 0 To dgvRooms.Rows.Count - 1
                    If dgvRooms.Rows(lCount).Cells(0).Value Is Nothing Then
                        ' The row tag marks the row as a loaded room, and the name cell's tag
                        ' keeps the name the room was loaded under.
                        dgvRooms.Rows.Item(lCount).Tag = "ExistingRoom"
                        dgvRooms.Rows(lCount).Cells(0).Value = cRoom.Name
                        dgvRooms.Rows(lCount).Cells(0).Tag = cRoom.Name
                        dgvRooms.Rows(lCount).Cells(1).Value = cRoom.eLength
                        dgvRooms.Rows(lCount).Cells(2).Value = cRoom.eWidth
                        dgvRooms.Rows(lCount).Cells(3).Value = cRoom.eHeight
                        ' Ceiling codes 0, 1 and 2 map to text. Any other code leaves cell 4
                        ' empty.
                        Select Case cRoom.CeilingType
                            Case 0 : dgvRooms.Rows(lCount).Cells(4).Value = "Flat"
                            Case 1 : dgvRooms.Rows(lCount).Cells(4).Value = "Peaked"
                            Case 2 : dgvRooms.Rows(lCount).Cells(4).Value = "Sloped"
                        End Select

                        dgvRooms.Rows(lCount).Cells(5).Value = cRoom.ShowMeasurementsInReport
                        dgvRooms.Rows(lCount).Cells(6).Value = cRoom.colOpenings.Count
                        dgvRooms.Rows(lCount).Cells(7).Value = cRoom.colOffsets.Count
                        dgvRooms.Rows(lCount).Cells(8).Value = cRoom.colFixtures.Count

                        Exit For
                    End If
                Next
            End If

        Next

        DisplayRoomCount(-1, 0.0F, 0.0F, 0.0F, 0.0F)

    End Sub

    Private Sub lvwOffsets_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvwOffsets.SelectedIndexChanged
        Dim sDims As String
        Dim sSplit() As String

        If lvwOffsets.SelectedItems.Count <> 1 Then Exit Sub

        txtOffsetName.Text = lvwOffsets.SelectedItems(0).Text

        sDims = lvwOffsets.SelectedItems(0).SubItems(1).Text
        ' Dimensions are stored as "L x W x H". For example, "10 x 12 x 8" fills length 10, width
        ' 12 and height 8. If a part is missing, the split comes up short and the fields after it
        ' keep their previous text.
        sSplit = Split(sDims, " x ")


        Try
            txtLength.Text = sSplit(0)

            txtWidth.Text = sSplit(1)

            txtHeight.Text = sSplit(2)
        Catch ex As Exception
        End Try

    End Sub

    Private Sub btnAddOffset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddOffset.Click
        ' Each failed check returns silently, with no message to the user.
        If Not ValidChars(txtLength.Text) Then Exit Sub
        If Not ValidChars(txtHeight.Text) Then Exit Sub
        If Not ValidChars(txtWidth.Text) Then Exit Sub

        If txtLength.TextLength = 0 Or txtWidth.TextLength = 0 Or txtHeight.TextLength = 0 Then
            Exit Sub
        End If

        If Trim(txtOffsetName.Text).Length = 0 Then Exit Sub

        AddOffset()
        txtOffsetName.Focus()
    End Sub

    Private Sub lvwFixtures_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvwFixtures.SelectedIndexChanged
        Dim sDims As String
        Dim sSplit() As String

        If lvwFixtures.SelectedItems.Count <> 1 Then Exit Sub

        txtFixtureName.Text = lvwFixtures.SelectedItems(0).Text

        sDims = lvwFixtures.SelectedItems(0).SubItems(1).Text
        ' The fixture's size text holds length, depth and height in that order, separated by " x
        ' ".
        sSplit = Split(sDims, " x ")


        Try
            txtFLength.Text = sSplit(0)

            txtFDepth.Text = sSplit(1)

            txtFHeight.Text = sSplit(2)

        Catch ex As Exception

        End Try

        ' The walls count comes from the third column and is converted implicitly into the numeric
        ' control.
        nWalls.Value = lvwFixtures.SelectedItems(0).SubItems(2).Text

    End Sub

    Private Sub btnDeleteFixture_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeleteFixture.Click
        Dim colRemove As New Collection
        Dim lviItem As ListViewItem
        Dim cRoom As clsRoom

        Try
            If lvwFixtures.SelectedItems.Count > 0 Then
                For Each lviItem In lvwFixtures.SelectedItems
                    cRoom = New clsRoom
                    ' The room is fetched by the name shown as the fixture group's caption. Each
                    ' selected fixture is then removed from it by its list text, which serves as
                    ' the collection key.
                    cRoom = colNewRooms(grpFixtures.Text)
                    cRoom.colFixtures.Remove(lviItem.Text)
                Next
            End If

            ' The list is redrawn from the room's collection, so removed fixtures disappear from
            ' view.
            DisplayFixtures(grpFixtures.Text)

        Catch

        End Try
    End Sub

    Private Sub btnAddFixture_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddFixture.Click
        If Not ValidChars(txtFLength.Text) Then Exit Sub
        If Not ValidChars(txtFHeight.Text) Then Exit Sub
        If Not ValidChars(txtFDepth.Text) Then Exit Sub

        If Trim(txtFixtureName.Text).Length = 0 Then Exit Sub

        AddFixture()
        txtFixtureName.Focus()
    End Sub

    Private Sub cboFixturesGroup_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboFixturesGroup.SelectedIndexChanged
        DisplayStandardFixtures(cboFixturesGroup.Text)
    End Sub

    Private Sub dgvRooms_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles dgvRooms.DataError
        ' Handling the event suppresses the grid's default error dialog when a cell value cannot
        ' be converted.
        e.Cancel = True
    End Sub

    Private Sub btnAddOffset_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAddOffset.LostFocus
        ' Focus goes back to the name box so the next offset can be typed straight away.
        Me.txtOffsetName.Focus()
    End Sub

    Private Sub btnAddFixture_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAddFixture.LostFocus
        Me.txtFixtureName.Focus()
    End Sub
End Class
