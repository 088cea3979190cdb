''' <summary>
''' Edits one offset, a clsRoom held in myOffset that belongs to myRoom in myBuilding. The three
''' dimension boxes are checked, copied into the offset, recalculated and shown again along with the
''' offset's openings. Openings are added from preset buttons built from preference strings or
''' through the frmOpening dialog, and edits and deletes are repeated on the room or offset named in
''' OpensTo so both copies keep the same Index. DisplayResults is the refresh step after each
''' dimension or opening change; it rebuilds the list view and stores each clsOpening in its item's
''' Tag, which edit and delete read back. Saving checks the name across the building, attaches the
''' offset to myRoom, saves the room and closes the form.
''' </summary>
Public Class frmOffset

    ''' <summary>
    ''' Fields are checked in order, and the first one that fails stops the update; DisplayResults
    ''' then rewrites all three boxes from myOffset, so the bad text is replaced by the stored
    ''' value. Fields before the bad one are already kept: if only the width is invalid, the new
    ''' length is stored and the width and height are not.
    ''' </summary>
    Private Sub Calculate(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLength.Validated, txtWidth.Validated, _
        txtHeight.Validated
        If ValidChars(txtLength.Text) = False Then
            DisplayResults()
            Exit Sub
        Else
            myOffset.eLength = txtLength.Text
        End If
        If ValidChars(txtWidth.Text) = False Then
            DisplayResults()
            Exit Sub
        Else
            myOffset.eWidth = txtWidth.Text
        End If
        If ValidChars(txtHeight.Text) = False Then
            DisplayResults()
            Exit Sub
        Else
            myOffset.eHeight = txtHeight.Text
        End If
        ' Calculate runs only after all three values have been accepted, so results are never
        ' computed from a partly rejected set.
        myOffset.Calculate()
        myOffset.MarkAsDirty()
        DisplayResults()
    End Sub
    Private Sub FieldHighlight(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        txtLength.MouseDown, txtLength.GotFocus, txtWidth.MouseDown, txtWidth.GotFocus, txtHeight.MouseDown, _
        txtHeight.GotFocus
        ' sender is an Object, so these members are resolved at run time and only make sense for
        ' text boxes. Selecting the whole value lets typing replace it.
        sender.SelectionStart = 0
        sender.SelectionLength = sender.TextLength
    End Sub
    Private Sub DisplayResults()
        Dim m_Opening As clsOpening
        Dim Meet As String

        'Results
        lblLength.Text = myOffset.impLength
        lblWidth.Text = myOffset.impWidth
        lblHeight.Text = myOffset.impHeight
        'Inputs
        txtLength.Text = myOffset.eLength
        txtWidth.Text = myOffset.eWidth
        txtHeight.Text = myOffset.eHeight
        'Openings
        Dim i As Integer = 0

        ' The list is cleared first so that counter i matches the index of the item just added,
        ' which the SubItems calls rely on.
        lvwOpenings.Items.Clear()
        ' The columns are type, width x height, what the opening leads to, and which of floor and
        ' ceiling it meets.
        For Each m_Opening In myOffset.colOpenings


            lvwOpenings.Items.Add(m_Opening.Type) '1
            'Description

            lvwOpenings.Items(i).SubItems.Add(m_Opening.impWidth & " x " & _
                    m_Opening.impHeight) '2
            'W x H
            Dim Parent As String = "Exterior"
            ' A missing or empty OpensTo is shown as "Exterior".
            If Not IsNothing(m_Opening.OpensTo) Then
                If m_Opening.OpensTo.Length > 0 Then Parent = m_Opening.OpensTo
            End If
            lvwOpenings.Items(i).SubItems.Add(Parent) '3
            'OpensTo
            Meet = ""
            ' Meets codes 0 to 3 map to the texts below; any other value leaves the column empty.
            Select Case m_Opening.Meets
                Case 0
                    Meet = "Neither Floor nor Ceiling"
                Case 1
                    Meet = "Ceiling only"
                Case 2
                    Meet = "Floor only"
                Case 3
                    Meet = "Both Floor and Ceiling"
            End Select
            lvwOpenings.Items(i).SubItems.Add(Meet) '4
            'Meets
            lvwOpenings.Items(i).Tag = m_Opening ' Add the object to the tag as well.

            i = i + 1
        Next
    End Sub
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Dim m_Room As clsRoom, m_Offset As clsRoom, m_Exists As Boolean = False
        'Check to make sure that there is a unique name if the item is new.
        If Trim(txtRoom.Text).Length = 0 Then
            MsgBox("Your offset must have a name", MsgBoxStyle.Exclamation, "Missing a Name")
            Exit Sub
        End If
        ' Names are compared without regard to case, against every room and every offset of every
        ' room. For example, "Bay" is refused if a room is called "BAY".
        For Each m_Room In myBuilding.Rooms
            If UCase(m_Room.Name) = UCase(txtRoom.Text) Then
                MsgBox("Your estimate already has a room with this name", MsgBoxStyle.Exclamation, "Room names must be unique")
                Exit Sub
            Else
                For Each m_Offset In m_Room.colOffsets

                    ' Skips the offset being saved, so an existing offset can be saved under its
                    ' own name.
                    If Not m_Offset Is myOffset Then

                        If UCase(m_Offset.Name) = UCase(txtRoom.Text) Then
                            MsgBox("Your estimate already has a room with this name", MsgBoxStyle.Exclamation, "Room names must be unique")
                            Exit Sub
                        End If
                    End If
                Next
            End If
        Next
        myOffset.Name = txtRoom.Text
        myOffset.Parent = myRoom.Name
        myOffset.Calculate()
        ' myOffset.Name was just set, so an offset myRoom already holds matches itself here and
        ' isn't added a second time. The match is case-sensitive.
        For Each m_Offset In myRoom.colOffsets
            If m_Offset.Name = myOffset.Name Then
                m_Exists = True
            End If
        Next
        If Not m_Exists Then
            myRoom.colOffsets.Add(myOffset, myOffset.Name)
        End If
        myOffset.MarkAsDirty()
        myRoom.MarkAsDirty()
        ' The room is recalculated after the offset is attached so its figures take the offset
        ' into account, and then it is saved under the building name.
        myRoom.Calculate()
        myRoom.Save(myBuilding.Name, True)
        Me.Dispose()
        ' The form is disposed before the main window is refreshed.
        fMain.DisplayResults()
    End Sub
  
    Private Sub frmOffset_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Fixed pixel offsets keep the list and buttons inside the form. With a form 700 high, the
        ' group is 427, the list 346, the preset panels 324, and the buttons sit 15 below the
        ' list's bottom edge.
        grpOpenings.Height = Me.Height - 273
        lvwOpenings.Height = grpOpenings.Height - 81
        pnlDoors.Height = lvwOpenings.Height - 22
        pnlWindows.Height = pnlDoors.Height
        pnlOpenings.Height = pnlDoors.Height
        btnAddOpening.Top = lvwOpenings.Top + lvwOpenings.Height + 15
        btnEditOpening.Top = btnAddOpening.Top
        btnDeleteOpening.Top = btnAddOpening.Top
    End Sub
    Private Sub frmOffset_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown
        Me.WindowState = FormWindowState.Maximized
        lblBuilding.Text = myBuilding.Name
        txtRoom.Text = myOffset.Name
     
        ' Rebuilding the preset buttons here means preference changes show up each time the form
        ' is opened.
        DisplayStandardDoorsAndWindows()
        DisplayResults()
    End Sub
    Private Sub btnCalcs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalcs.Click
        Dim m_Calcs As frmRoomCalcs
        myOffset.Calculate()
        m_Calcs = New frmRoomCalcs
        m_Calcs.Room = myOffset
        m_Calcs.ShowDialog()
        m_Calcs.Dispose()
    End Sub
    Private Sub DisplayStandardDoorsAndWindows()
        ' Clearing each panel first stops buttons from piling up if this runs again.
        pnlDoors.Controls.Clear()
        ' Each preference string is a "|"-separated list. Blank entries are skipped and each other
        ' entry becomes a button whose text is the preset itself. For example, "30 x 80|36 x 80"
        ' gives two door buttons.
        Dim m_Stds() As String = Split(myPreferences.StandardDoors, "|")
        Dim i As Integer = 0
        For i = 0 To UBound(m_Stds)
            If Trim(m_Stds(i)).Length > 0 Then
                Dim m_Btn As New Windows.Forms.Button
                AddHandler m_Btn.Click, AddressOf AddStandardDoor
                m_Btn.Width = 75
                m_Btn.Height = btnAddOpening.Height
                m_Btn.Text = m_Stds(i)
                pnlDoors.Controls.Add(m_Btn)
            End If
        Next
        pnlWindows.Controls.Clear()
        m_Stds = Split(myPreferences.StandardWindows, "|")
        i = 0
        For i = 0 To UBound(m_Stds)
            If Trim(m_Stds(i)).Length > 0 Then
                Dim m_Btn As New Windows.Forms.Button
                AddHandler m_Btn.Click, AddressOf AddStandardWindow
                m_Btn.Width = 75
                m_Btn.Height = btnAddOpening.Height
                m_Btn.Text = m_Stds(i)
                pnlWindows.Controls.Add(m_Btn)
            End If
        Next
        pnlOpenings.Controls.Clear()
        m_Stds = Split(myPreferences.StandardOpenings, "|")
        i = 0
        For i = 0 To UBound(m_Stds)
            If Trim(m_Stds(i)).Length > 0 Then
                Dim m_Btn As New Windows.Forms.Button
                AddHandler m_Btn.Click, AddressOf AddStandardOpening
                m_Btn.Width = 75
                m_Btn.Height = btnAddOpening.Height
                m_Btn.Text = m_Stds(i)
                pnlOpenings.Controls.Add(m_Btn)
            End If
        Next
    End Sub

    ''' <summary>
    ''' The button's own text carries the size. "30 x 80" splits into "30" and "80", which are
    ''' passed as width and height, and anything after a second " x " is ignored. The handler is
    ''' also tied to the form's Click, where sender is the form itself, so only text containing " x
    ''' " gets through.
    ''' </summary>
    Private Sub AddStandardDoor(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Click

        If sender.text.Contains(" x ") Then
            Dim p() As String = Split(sender.text, " x ")
            myOffset.AddOpening("", p(0), p(1), eOp.Door, "Exterior", "Door")
            myOffset.MarkAsDirty()
            myOffset.Calculate()
            DisplayResults()
        End If
    End Sub
    Private Sub AddStandardWindow(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Click

        If sender.text.Contains(" x ") Then
            Dim p() As String = Split(sender.text, " x ")
            myOffset.AddOpening("", p(0), p(1), eOp.Window, "Exterior", "Window")
            myOffset.MarkAsDirty()
            myOffset.Calculate()
            DisplayResults()
        End If
    End Sub
    ''' <summary>
    ''' Works like AddStandardDoor but adds a "Missing Wall" opening.
    ''' </summary>
    Private Sub AddStandardOpening(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Click

        If sender.text.Contains(" x ") Then
            Dim p() As String = Split(sender.text, " x ")
            myOffset.AddOpening("", p(0), p(1), 3, "Exterior", "Missing Wall")
            myOffset.MarkAsDirty()
            myOffset.Calculate()
            DisplayResults()
        End If
    End Sub
    Private Sub btnAddOpening_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddOpening.Click
        Dim m_Dialog As frmOpening, m_Opening As clsOpening, m_Room As clsRoom
        Dim myResult As String
        'Add a door, window, or opening 
        m_Dialog = New frmOpening
        ' The new opening starts with the offset's own width and height and Meets 3, which the
        ' list shows as both floor and ceiling. It opens to the parent room, or "Exterior" when
        ' there is no parent name.
        m_Dialog.Opening = New clsOpening
        m_Dialog.RoomName = myOffset.Name
        m_Dialog.Opening.eHeight = myOffset.eHeight
        m_Dialog.Opening.eWidth = myOffset.eWidth
        m_Dialog.Opening.Meets = 3
        If Not myOffset.Parent Is Nothing Then
            If myOffset.Parent.Length > 0 Then
                m_Dialog.Opening.OpensTo = myOffset.Parent
            Else
                m_Dialog.Opening.OpensTo = "Exterior"
            End If
        Else
            m_Dialog.Opening.OpensTo = "Exterior"
        End If
        m_Dialog.ShowDialog()
        If m_Dialog.Cancelled = False Then

            ' The string AddOpening returns is reused as the index of the copy in the other room,
            ' so both copies share an Index that edit and delete later look up.
            myResult = myOffset.AddOpening("", m_Dialog.Opening.eWidth, m_Dialog.Opening.eHeight, _
                       m_Dialog.Opening.Meets, m_Dialog.Opening.OpensTo, m_Dialog.Opening.Type)
            ' Only top-level rooms are searched here, and only the first one whose name matches
            ' exactly gets the copy, with this offset's name as its OpensTo.
            For Each m_Room In myBuilding.Rooms
                If m_Room.Name = m_Dialog.Opening.OpensTo Then
                    m_Room.AddOpening(myResult, m_Dialog.Opening.eWidth, m_Dialog.Opening.eHeight, _
                          m_Dialog.Opening.Meets, myOffset.Name, m_Dialog.Opening.Type)
                    m_Room.MarkAsDirty()
                    Exit For
                End If
            Next
        End If
        m_Dialog.Dispose()
        ' The offset is marked dirty and redisplayed even when the dialog was cancelled.
        myOffset.MarkAsDirty()
        DisplayResults()
    End Sub

    Private Sub btnEditOpening_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEditOpening.Click
        Dim m_Dialog As frmOpening, m_Room As clsRoom, m_Offset As clsRoom
        If lvwOpenings.SelectedItems.Count <> 1 Then Exit Sub
        'Edit Opening
        m_Dialog = New frmOpening
        ' The dialog gets the clsOpening from the selected item's Tag, the object DisplayResults
        ' stored there.
        m_Dialog.Opening = lvwOpenings.SelectedItems(0).Tag
        m_Dialog.RoomName = myOffset.Name
        m_Dialog.ShowDialog()
        If m_Dialog.Cancelled = False Then
            ' The opening is replaced by deleting and re-adding it under the same Index, which
            ' keeps it paired with its copy.
            myOffset.DeleteOpening(m_Dialog.Opening.Index)
            myOffset.AddOpening(m_Dialog.Opening.Index, m_Dialog.Opening.eWidth, m_Dialog.Opening.eHeight, _
                       m_Dialog.Opening.Meets, m_Dialog.Opening.OpensTo, m_Dialog.Opening.Type)
            ' Each room is checked first, then its offsets. Exit For inside the inner loop leaves
            ' only that loop, so the outer search goes on through the remaining rooms.
            For Each m_Room In myBuilding.Rooms
                If m_Room.Name = m_Dialog.Opening.OpensTo Then
                    m_Room.DeleteOpening(m_Dialog.Opening.Index)
                    m_Room.AddOpening(m_Dialog.Opening.Index, m_Dialog.Opening.eWidth, m_Dialog.Opening.eHeight, _
                          m_Dialog.Opening.Meets, myOffset.Name, m_Dialog.Opening.Type)
                    m_Room.MarkAsDirty()
                    Exit For
                Else
                    For Each m_Offset In m_Room.colOffsets
                        If m_Offset.Name = m_Dialog.Opening.OpensTo Then
                            m_Offset.DeleteOpening(m_Dialog.Opening.Index)
                            m_Offset.AddOpening(m_Dialog.Opening.Index, m_Dialog.Opening.eWidth, m_Dialog.Opening.eHeight, _
                                  m_Dialog.Opening.Meets, myOffset.Name, m_Dialog.Opening.Type)
                            m_Offset.MarkAsDirty()
                            Exit For
                        End If
                    Next
                End If
            Next
        End If
        m_Dialog.Dispose()
        myOffset.MarkAsDirty()
        DisplayResults()
    End Sub

    Private Sub btnDeleteOpening_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeleteOpening.Click
        Dim m_Opening As clsOpening, m_OpensTo As clsRoom, m_Room As clsRoom
        If lvwOpenings.SelectedItems.Count = 0 Then Exit Sub
        ' Each selected opening is removed from this offset by Index, and then from the first
        ' room, or an offset within a room, whose name matches its OpensTo.
        For Each m_Item As ListViewItem In lvwOpenings.SelectedItems
            m_Opening = New clsOpening
            m_Opening = m_Item.Tag
            myOffset.DeleteOpening(m_Opening.Index)
            For Each m_OpensTo In myBuilding.Rooms
                If m_OpensTo.Name = m_Opening.OpensTo Then
                    m_OpensTo.DeleteOpening(m_Opening.Index)
                    m_OpensTo.MarkAsDirty()
                    Exit For
                Else
                    For Each m_Room In m_OpensTo.colOffsets
                        If m_Room.Name = m_Opening.OpensTo Then
                            m_Room.DeleteOpening(m_Opening.Index)
                            m_Room.MarkAsDirty()
                            Exit For
                        End If
                    Next
                End If
            Next
        Next
        myOffset.MarkAsDirty()
        DisplayResults()
    End Sub
    Private Sub lvwOpenings_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lvwOpenings.MouseDoubleClick
        ' A double-click goes through the edit button, so the same single-selection rule applies.
        If lvwOpenings.SelectedItems.Count <> 1 Then
            Exit Sub
        Else
            btnEditOpening.PerformClick()
        End If
    End Sub
    Private Sub lvwOpenings_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvwOpenings.SelectedIndexChanged
    End Sub
    Private Sub txtLength_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLength.TextChanged

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Closes without saving, but dimension and opening changes already written into myOffset
        ' by the other handlers are not undone.
        Me.Dispose()
    End Sub


End Class
