''' <summary>
''' Dialog that edits one clsOpening belonging to the room named by RoomName; the caller must set
''' both before showing it. On Shown it fills the controls from Opening, and it recalculates sizes
''' as the length and height fields are validated. The meets radios write to Opening as soon as they
''' change. OK writes the kind and destination back, clears Cancelled and hides the form, so the
''' caller can still read the results. Cancelled stays True otherwise, though size and meets edits
''' are already in Opening.
''' </summary>
Public Class frmOpening

    Public Opening As clsOpening
    Public RoomName As String
    Public Cancelled As Boolean = True

    ''' <summary>
    ''' If either field has invalid characters, Opening is left untouched. An empty field keeps its
    ''' previous value. After Opening.Calculate, both boxes and labels reload from the object so the
    ''' user sees the recalculated values.
    ''' </summary>
    Private Sub Calculate(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLength.Validated, txtHeight.Validated

        ' Validate imperial updates
        If Not ValidChars(txtLength.Text) Then Exit Sub
        If Not ValidChars(txtHeight.Text) Then Exit Sub
        ' Validations
        If Len(txtLength.Text) > 0 Then Opening.eWidth = txtLength.Text
        If Len(txtHeight.Text) > 0 Then Opening.eHeight = txtHeight.Text
        Opening.Calculate()

        txtLength.Text = Opening.eWidth
        txtHeight.Text = Opening.eHeight
        lblLength.Text = Opening.impWidth
        lblHeight.Text = Opening.impHeight

    End Sub

    Private Sub FieldHighlight(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLength.GotFocus, txtHeight.GotFocus, txtLength.MouseDown, txtHeight.MouseDown
        ' Selects the whole entry so typing replaces the old value.
        sender.SelectionStart = 0
        sender.SelectionLength = sender.TextLength
    End Sub

    Private Sub frmOpening_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown

        ' Filled before cboOpensTo.Text is set so the stored destination can match a listed entry.
        PopulatecboOpensTo()

        Opening.Calculate()
        txtLength.Text = Opening.eWidth
        txtHeight.Text = Opening.eHeight
        lblLength.Text = Opening.impWidth
        lblHeight.Text = Opening.impHeight


        ' Values 0 to 2 pick their own button and anything else picks rdoType3. Checking a button
        ' raises Type_CheckedChanged and OpeningLogic.
        Select Case Opening.Meets
            Case Is = 0
                rdoType0.Checked = True
            Case Is = 1
                rdoType1.Checked = True
            Case Is = 2
                rdoType2.Checked = True
            Case Else
                rdoType3.Checked = True
        End Select

        ' Any type other than Door or Window shows as a missing wall.
        Select Case Opening.Type
            Case Is = "Door"
                rdoDoor.Checked = True
            Case Is = "Window"
                rdoWindow.Checked = True
            Case Else
                rdoMissingWall.Checked = True
        End Select

        cboOpensTo.Text = Opening.OpensTo

    End Sub

    Private Sub PopulatecboOpensTo()

        cboOpensTo.Items.Clear()
        cboOpensTo.Items.Add("Exterior")

        ' Lists top-level rooms and each room's colOffsets rooms, skipping only entries whose name
        ' equals RoomName.
        For Each item As clsRoom In myBuilding.Rooms

            If Not item.Name = RoomName Then
                cboOpensTo.Items.Add(item.Name)
            End If

            For Each BottomItem As clsRoom In item.colOffsets

                If Not BottomItem.Name = RoomName Then
                    cboOpensTo.Items.Add(BottomItem.Name)
                End If

            Next

        Next

    End Sub

    Private Sub btnOK_Click(sender As System.Object, e As System.EventArgs) Handles btnOK.Click

        ' Validate imperial updates
        If Not ValidChars(txtLength.Text) Then
            MsgBox("Missing Length !")
            Exit Sub
        End If
        If Not ValidChars(txtHeight.Text) Then
            MsgBox("Missing Height !")
            Exit Sub
        End If

        Opening.OpensTo = cboOpensTo.Text
        ' Default, overwritten below when Door or Window is checked.
        Opening.Type = "Missing Wall"

        If rdoDoor.Checked = True Then
            Opening.Type = "Door"
        End If

        If rdoWindow.Checked = True Then
            Opening.Type = "Window"
        End If

        Cancelled = False
        Me.Hide()

    End Sub

    Private Sub Type_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoType0.CheckedChanged, rdoType1.CheckedChanged, rdoType2.CheckedChanged, rdoType3.CheckedChanged
        ' Runs both for the button losing the check and the one gaining it, each writing its own
        ' Tag.
        Opening.Meets = sender.tag
    End Sub

    Private Sub OpeningLogic() _
                                        Handles rdoType0.CheckedChanged, _
                                                rdoType1.CheckedChanged, _
                                                rdoType2.CheckedChanged, _
                                                rdoType3.CheckedChanged, _
                                                rdoDoor.CheckedChanged, _
                                                rdoWindow.CheckedChanged, _
                                                rdoMissingWall.CheckedChanged

        ' A door forces meets type 2 and locks the group. A window cannot use type 3 and falls
        ' back to 0. Changing a button here raises CheckedChanged again, re-entering this handler.
        grpMeets.Enabled = True

        If rdoDoor.Checked = True Then
            rdoType2.Checked = True
            grpMeets.Enabled = False
        End If

        If rdoWindow.Checked = True Then
            If rdoType3.Checked = True Then
                rdoType0.Checked = True
            End If
        End If

    End Sub

End Class
