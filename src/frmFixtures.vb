''' <summary>
''' Adds a fixture to myRoom, or edits the one set in Fixture before the form is shown.
''' </summary>
Public Class frmFixtures
    ''' <summary>
    ''' The fixture being edited; Nothing adds a new one.
    ''' </summary>
    Public Fixture As clsFixture

    Private Sub frmFixtures_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        If Fixture Is Nothing Then
            Me.Text = "Add a Fixture"
            nWalls.Value = 0
        Else
            Me.Text = "Edit Fixture"
            txtFixtureName.Text = Fixture.Name
            txtFLength.Text = Fixture.eLength
            txtFDepth.Text = Fixture.eDepth
            txtFHeight.Text = Fixture.eHeight
            nWalls.Value = Fixture.Walls
        End If
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim sName As String = Trim(txtFixtureName.Text)
        If sName.Length = 0 Then
            MsgBox("A fixture must have a name", MsgBoxStyle.Exclamation, "Missing Name")
            Exit Sub
        End If

        ' colFixtures is keyed by name, so a name used by another fixture of the room is refused.
        For Each f As clsFixture In myRoom.colFixtures
            If f IsNot Fixture AndAlso UCase(f.Name) = UCase(sName) Then
                MsgBox("Sorry you already have a fixture with this name", MsgBoxStyle.Exclamation, "Fixture Names must be Unique")
                Exit Sub
            End If
        Next

        If Fixture Is Nothing Then
            Fixture = New clsFixture
        Else
            ' Removed and added again below, so the key follows a changed name.
            myRoom.colFixtures.Remove(Fixture.Name)
        End If
        Fixture.Name = sName
        Fixture.eLength = txtFLength.Text
        Fixture.eDepth = txtFDepth.Text
        Fixture.eHeight = txtFHeight.Text
        Fixture.Walls = nWalls.Value
        Fixture.Calculate()
        myRoom.colFixtures.Add(Fixture, Fixture.Name)

        myRoom.Calculate()
        myRoom.MarkAsDirty()
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub
End Class
