' Handles several main-form menu and control events: clearing all tasks from the rooms selected in
' the project tree, opening the video download dialog, and editing a room's ceiling shape. The
' ceiling editor works on the shared current room, myRoom. It copies myRoom's measurements into a
' modal frmCeilingType dialog and writes the dialog's results back only when the user confirms
' with OK. Changed rooms are marked dirty, and the task deletion also saves, recalculates and
' refreshes the results at once. Several handlers are wired to tree, text and combo events but
' have empty bodies.
Option Strict Off
Option Explicit On

Imports System.Data.OleDb
Imports System.Data.DataRow
Imports System.Drawing.Point
Imports System.Environment
Imports System.Threading
Imports System.ComponentModel
Imports ICSharpCode.SharpZipLib
Imports ICSharpCode.SharpZipLib.Zip
Imports System.Windows.Forms.Keys


Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region " Controls "

#End Region

#Region " Other Menus "

    Private Sub DeleteAllTasksFromTheseRoomsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteAllTasksFromTheseRoomsToolStripMenuItem.Click
        ' OkCancel (1) Or AbortRetryIgnore (2) gives 3, which is the YesNoCancel button set. That
        ' is why the reply is compared with Yes; choosing No or Cancel leaves every room
        ' untouched.
        If MsgBox("Are you sure you want to delete all the Tasks from these Room(s). This cannot be undone", MsgBoxStyle.OkCancel Or MsgBoxStyle.AbortRetryIgnore Or MsgBoxStyle.Question Or MsgBoxStyle.Critical, "Delete All Tasks") <> MsgBoxResult.Yes Then Exit Sub

        ' Each selected node is compared against every room of every building, so one node can
        ' clear several rooms if building and room names repeat.
        For Each node As ARMSoft.FlexibleTreeView.Nodes.Node In ftvwProject.SelectedNodes

            For Each oBld As clsBuilding In myProject.Buildings
                For Each oRm As clsRoom In oBld.Rooms
                    ' Node tags hold the building and room names joined by either one or two pipe
                    ' characters, and both forms are accepted. For example, for building A and
                    ' room B the tag must be "A|B" or "A||B".
                    If oBld.Name & "|" & oRm.Name = node.Tag _
                    Or oBld.Name & "||" & oRm.Name = node.Tag Then
                        oRm.colTasks.Clear()
                        ' The room is marked dirty before it is saved, then recalculated from its
                        ' now empty task list. The results display is refreshed once for each
                        ' matched room.
                        oRm.MarkAsDirty()
                        oRm.Save(oBld.Name, True)
                        oRm.Calculate()
                        DisplayResults()
                    End If
                Next
            Next

        Next node
    End Sub

    Private Sub DownloadInstructionalVideosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DownloadInstructionalVideosToolStripMenuItem.Click
        ' The same combined style produces Yes/No/Cancel buttons, and only Yes opens the download
        ' dialog.
        If MsgBox("The iScope video collection consists of a number of large files. The download may take a while." & vbNewLine & _
            "OK to continue?", MsgBoxStyle.OkCancel Or MsgBoxStyle.AbortRetryIgnore Or MsgBoxStyle.Question, "Continue with download") <> MsgBoxResult.Yes Then Exit Sub


        Dim frmVideos As New frmVideoDownload
        frmVideos.ShowDialog()
        ' The dialog is disposed explicitly because a form shown with ShowDialog is not disposed
        ' when it closes.
        frmVideos.Dispose()
        frmVideos = Nothing

    End Sub

#End Region

    Private Sub ftvwProject_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ftvwProject.Click

    End Sub

    Private Sub txtLength_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLength.TextChanged

    End Sub

    Private Sub txtLength_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtLength.Validating

    End Sub

    Private Sub cboCeilingType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboCeilingType.SelectedIndexChanged
    End Sub

    Private Sub cboCeilingType_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboCeilingType.Validated
        ' A flat ceiling needs no extra measurements, so it is stored directly without opening the
        ' dialog. Any tall-wall or peak values already stored stay on the room.
        If cboCeilingType.Text = "Flat" Then
            myRoom.CeilingType = eCeilingType.Flat
            myRoom.MarkAsDirty()
            Exit Sub
        End If

        ' Any text other than Peaked or Sloped reaches the dialog with its controls in their
        ' designer state.
        Dim CeilingTypeDialog As New frmCeilingType
        Select Case cboCeilingType.Text
            Case "Peaked"
                CeilingTypeDialog.CeilingType = eCeilingType.Peaked
                CeilingTypeDialog.txtHeightTallWall.Visible = True
                CeilingTypeDialog.lblHeightTallWall.Visible = True
                CeilingTypeDialog.lblMeasure2.Visible = True
                ' The short-wall height is taken from the form's height box. The other
                ' measurements come from the room and are converted to text implicitly under
                ' Option Strict Off.
                CeilingTypeDialog.txtHeightShortWall.Text = txtHeight.Text
                CeilingTypeDialog.txtHeightTallWall.Text = myRoom.eHeightTallWall
                CeilingTypeDialog.txtHeightToPeak.Text = myRoom.eHeightToPeak
                CeilingTypeDialog.txtShortWallToPeak.Text = myRoom.eShortWallToPeak
                CeilingTypeDialog.txtHeightToPeak.Visible = True
                CeilingTypeDialog.lblHeightToPeak.Visible = True
                CeilingTypeDialog.lblMeasure3.Visible = True
                CeilingTypeDialog.txtShortWallToPeak.Visible = True
                CeilingTypeDialog.lblShortWallToPeak.Visible = True
                CeilingTypeDialog.lblMeasure4.Visible = True
                CeilingTypeDialog.picSloped.Visible = False
                CeilingTypeDialog.picFlat.Visible = False
                CeilingTypeDialog.picPeaked.Visible = True
                ' The peaked picture is resized and moved onto the sloped picture's position, so
                ' the image appears in the same place whichever shape is chosen.
                CeilingTypeDialog.picPeaked.Size = New System.Drawing.Size(300, 150)
                CeilingTypeDialog.picPeaked.Top = CeilingTypeDialog.picSloped.Top
                CeilingTypeDialog.picPeaked.Left = CeilingTypeDialog.picSloped.Left

            Case "Sloped"
                CeilingTypeDialog.CeilingType = eCeilingType.Sloped
                CeilingTypeDialog.txtHeightTallWall.Visible = True
                CeilingTypeDialog.lblHeightTallWall.Visible = True
                CeilingTypeDialog.lblMeasure2.Visible = True
                CeilingTypeDialog.txtHeightShortWall.Text = txtHeight.Text
                CeilingTypeDialog.txtHeightTallWall.Text = myRoom.eHeightTallWall
                ' A sloped ceiling has only a short wall and a tall wall, so the peak fields,
                ' their labels and their units are hidden.
                CeilingTypeDialog.txtHeightToPeak.Visible = False
                CeilingTypeDialog.lblHeightToPeak.Visible = False
                CeilingTypeDialog.lblMeasure3.Visible = False
                CeilingTypeDialog.txtShortWallToPeak.Visible = False
                CeilingTypeDialog.lblShortWallToPeak.Visible = False
                CeilingTypeDialog.lblMeasure4.Visible = False
                CeilingTypeDialog.picSloped.Visible = True
                CeilingTypeDialog.picSloped.Size = New System.Drawing.Size(300, 150)
                CeilingTypeDialog.picPeaked.Visible = False
                CeilingTypeDialog.picFlat.Visible = False
        End Select

        ' ValidateEntries runs on the seeded values before the dialog is shown.
        Call CeilingTypeDialog.ValidateEntries()

        ' Any result other than OK discards the dialog and leaves myRoom unchanged.
        If CeilingTypeDialog.ShowDialog <> Windows.Forms.DialogResult.OK Then
            CeilingTypeDialog.Dispose()
            CeilingTypeDialog = Nothing
        Else
            ' On OK, every measurement is copied back, including the short-wall height. That
            ' height also replaces the text in txtHeight, so the form and the room agree.
            myRoom.CeilingType = CeilingTypeDialog.CeilingType
            myRoom.eHeight = CeilingTypeDialog.decHeight
            txtHeight.Text = myRoom.eHeight
            myRoom.eHeightTallWall = CeilingTypeDialog.decHeightTallWall
            myRoom.eHeightToPeak = CeilingTypeDialog.decHeightToPeak
            myRoom.eShortWallToPeak = CeilingTypeDialog.decShortWallToPeak
            myRoom.MarkAsDirty()
            CeilingTypeDialog.Dispose()
            CeilingTypeDialog = Nothing
        End If
    End Sub


End Class
