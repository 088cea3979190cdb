' Manages the pictures attached to the current project. It keeps a list of image records in
' colImages and stores them in Images.txt in the project's E_ folder, one path|title|description
' line per record. It rebuilds a grid of thumbnail panels from that list. Selection lives only in
' each panel's BackColor, which SelectedImages counts and copies onto the panel's checkbox. Edits
' change colImages or the files, then call SaveImagesToFile, LoadImagesFromFile and DisplayImages
' in that order, which renumbers the records and drops those whose file is gone.
Option Strict Off
Option Explicit On

Imports System.IO

Public Class frmPictures

    ''' <summary>
    ''' Image records in load order. LoadImagesFromFile numbers them 1, 2, 3..., so a record's
    ''' Sequence matches its 1-based position for colImages.Item.
    ''' </summary>
    Private colImages As New Collection
    ''' <summary>
    ''' Single hover preview reused for every thumbnail; ShowZoom fills it and HideZoom hides it.
    ''' </summary>
    Private c_zoomBox As New ZoomBox
    ''' <summary>
    ''' Sequence number of the last panel turned on by a click, used as the anchor for Shift+click
    ''' ranges. 0 means no anchor yet, and then Shift+click just toggles the clicked panel.
    ''' </summary>
    Private LastSelectedImage As Integer = 0
    ''' <summary>
    ''' A panel counts as selected exactly when its BackColor equals this colour; unselected panels
    ''' are White.
    ''' </summary>
    Private SelectedColor As Color = Color.Blue

    Private colMacroNotes As New Collection
    ''' <summary>
    ''' Macro window, recreated in btnMacro_Click if the user closed it, and disposed when this form
    ''' closes.
    ''' </summary>
    Private f As New frmPictureMacros

    ''' <summary>
    ''' Frees the thumbnail image held by each panel's picture box. The empty Catch lets closing go
    ''' on if a picture box has no image.
    ''' </summary>
    Private Sub frmPictures_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            For Each ctl As Control In Me.pnlFlow.Controls
                For Each child As Control In ctl.Controls
                    If child.Name = "PictureBox" Then
                        Dim pic As PictureBox = CType(child, PictureBox)
                        pic.Image.Dispose()
                    End If
                Next
            Next

        Catch
        End Try
        f.Dispose()
    End Sub


    ''' <summary>
    ''' Ctrl+A selects every panel. Ctrl+X and Delete remove the selected pictures only when no text
    ''' box has focus, so those keys keep their editing meaning while typing titles or notes.
    ''' </summary>
    Private Sub frmPictures_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.Control And e.KeyCode = Keys.A Then
            Try
                For Each ctl As Control In Me.pnlFlow.Controls
                    ctl.BackColor = SelectedColor
                Next
            Catch
            End Try
            ' SelectedImages also ticks each panel's checkbox to match the new colours before the
            ' action buttons are enabled.
            If SelectedImages() > 0 Then
                btnDelete.Enabled = True
                btnShrink.Enabled = True
                grpRename.Enabled = True
                txtNotes.Enabled = True
                btnApply.Enabled = True
            Else
                btnDelete.Enabled = False
                btnShrink.Enabled = False
                grpRename.Enabled = False
                txtNotes.Enabled = False
                btnApply.Enabled = False
            End If
        End If
        If e.Control And e.KeyCode = Keys.X And Not TypeOf Me.ActiveControl Is TextBox Then
            DeleteImages()
        End If
        If e.KeyCode = Keys.Delete And Not TypeOf Me.ActiveControl Is TextBox Then
            DeleteImages()
        End If
    End Sub

    ''' <summary>
    ''' Keeps the buttons on the right edge and the grid filling the height below the menu, then
    ''' rebuilds all thumbnails, which reads every image file again.
    ''' </summary>
    Private Sub frmPictures_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Me.btnClose.Left = Me.Width - 100
        Me.btnRefresh.Left = Me.btnClose.Left
        Me.pnlFlow.Height = Me.Height - Me.pnlMenu.Height - 50
        DisplayImages()
    End Sub

    Private Sub frmPictures_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Me.Text = "Add Pictures to Estimate - " & myProject.ProjectName

        ' Makes sure the project's picture folder exists before Images.txt is read or written
        ' there; a failure here is ignored.
        Try
            If System.IO.Directory.Exists(myPath & "\E_" & myProject.ProjectName) = False Then
                System.IO.Directory.CreateDirectory(myPath & "\E_" & myProject.ProjectName)
            End If
        Catch ex As Exception

        End Try

        ' Loading and then saving at once rewrites Images.txt without lines whose picture file no
        ' longer exists or that lack exactly three fields.
        LoadImagesFromFile(myProject.ProjectName)
        SaveImagesToFile(myProject.ProjectName)

        DisplayImages()

        ' Index 0 of the size list turns the hover zoom off (see ShowZoom).
        cboSize.SelectedIndex = 0
        If SelectedImages() > 0 Then
            btnDelete.Enabled = True
            btnShrink.Enabled = True
            grpRename.Enabled = True
            txtNotes.Enabled = True
            btnApply.Enabled = True
        Else
            btnDelete.Enabled = False
            btnShrink.Enabled = False
            grpRename.Enabled = False
            txtNotes.Enabled = False
            btnApply.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Rebuilds colImages from Images.txt. A line is kept only if it splits into exactly three
    ''' pipe-separated fields and the file in the first field still exists. Kept lines get
    ''' consecutive sequence numbers from 1: lines for a.jpg, a missing b.jpg and c.jpg give a.jpg
    ''' sequence 1 and c.jpg sequence 2. A missing or unreadable Images.txt leaves colImages empty.
    ''' </summary>
    Public Sub LoadImagesFromFile(ByVal ProjectName As String)
        Try
            colImages.Clear()
            Dim fileStr As String
            Dim sequence As Integer = 1
            fileStr = System.IO.File.ReadAllText(myPath & "\E_" & ProjectName & "\Images.txt")
            ' Save ends every record with a newline, so the last element is empty; it has one
            ' field and is skipped.
            Dim lines() As String = Split(fileStr, vbNewLine)
            For i As Integer = 0 To UBound(lines)
                Dim fields() As String = Split(lines(i), "|")
                Dim imgItem As New clsImage
                If UBound(fields) = 2 AndAlso IO.File.Exists(fields(0)) Then
                    imgItem.Sequence = sequence
                    imgItem.Path = fields(0)
                    imgItem.Title = fields(1)
                    imgItem.Description = fields(2)
                    Try
                        colImages.Add(imgItem)
                    Catch ex As Exception

                    End Try
                    sequence += 1
                End If
            Next
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Rewrites Images.txt from colImages in collection order. Titles and notes entered on this
    ''' form have pipes replaced by spaces first, so the three-field split in LoadImagesFromFile
    ''' stays valid.
    ''' </summary>
    Public Sub SaveImagesToFile(ByVal ProjectName As String)
        Try
            ' Deleting first and ignoring errors means a missing file is not a problem at this
            ' step.
            IO.File.Delete(myPath & "\E_" & ProjectName & "\Images.txt")
        Catch ex As Exception

        End Try
        Dim outStr As String = ""
        For Each ci As clsImage In colImages
            outStr &= ci.Path & "|" & ci.Title & "|" & ci.Description & vbNewLine
        Next
        Try
            IO.File.WriteAllText(myPath & "\E_" & ProjectName & "\Images.txt", outStr)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Discards the current panels and builds one panel per record with a JPG, JPEG, PNG or GIF
    ''' extension, in any case. Records of other types get no panel but still count in lblCount. New
    ''' panels start unselected, so every rebuild clears the selection.
    ''' </summary>
    Private Sub DisplayImages()
        ' Panels are copied out before Clear so they can still be reached to free their images and
        ' be disposed.
        Dim oldPanels(Me.pnlFlow.Controls.Count - 1) As Control
        Me.pnlFlow.Controls.CopyTo(oldPanels, 0)
        Me.pnlFlow.Controls.Clear()
        For Each oldPnl As Control In oldPanels
            For Each child As Control In oldPnl.Controls
                If TypeOf child Is PictureBox AndAlso CType(child, PictureBox).Image IsNot Nothing Then
                    CType(child, PictureBox).Image.Dispose()
                End If
            Next
            oldPnl.Dispose()
        Next
        Try
            For Each clsIm As clsImage In colImages
                ' An error on one record, such as an unreadable file, skips only that record. The
                ' panel is added to pnlFlow last, so a failure part way leaves no half-built
                ' panel.
                Try
                    Dim fi As New System.IO.FileInfo(clsIm.Path)
                    Dim ext As String = Replace(fi.Extension, ".", "")
                    Select Case UCase(ext)
                        Case "JPG", "JPEG", "PNG", "GIF"

                            Dim pnl As New Panel
                            pnl.BorderStyle = BorderStyle.FixedSingle
                            pnl.Width = 315
                            pnl.Height = 100
                            pnl.BackColor = Color.White
                            ' The panel Tag carries the sequence number that SelectImage compares
                            ' for Shift ranges and that btnRename_Click and btnApply_Click pass to
                            ' colImages.Item.
                            pnl.Tag = clsIm.Sequence
                            AddHandler pnl.Click, AddressOf Me.SelectImage

                            Dim pic As New PictureBox
                            ' FormClosing, DeleteImages and ShrinkImages find the thumbnail by
                            ' this name.
                            pic.Name = "PictureBox"
                            pic.SetBounds(15, 5, 104, 90)
                            pic.SizeMode = PictureBoxSizeMode.Zoom
                            'Image.FromFile will lock file (so it cannot be changed)
                            pic.Image = LoadOriginalImage(fi.FullName)


                            ' Tag packs path|title. ShowZoom, EditImage, DeleteImages and
                            ' ShrinkImages split it on the pipe and use the path in part 0.
                            pic.Tag = fi.FullName & "|" & clsIm.Title
                            AddHandler pic.MouseEnter, AddressOf Me.ShowZoom
                            AddHandler pic.MouseLeave, AddressOf Me.HideZoom
                            AddHandler pic.Click, AddressOf Me.SelectImage
                            AddHandler pic.DoubleClick, AddressOf Me.EditImage
                            pnl.Controls.Add(pic)

                            Dim chk As New CheckBox
                            chk.Text = ""
                            chk.SetBounds(0, 0, 15, 15)
                            ' Ticking the box selects the panel through ImageCheckSelected, just
                            ' as a click does.
                            AddHandler chk.CheckedChanged, AddressOf ImageCheckSelected
                            pnl.Controls.Add(chk)

                            Dim tb As New TextBox
                            pnl.Controls.Add(tb)
                            tb.SetBounds(125, 5, 175, 20)
                            tb.MaxLength = 50
                            tb.Text = clsIm.Title
                            ' TitleChanged and DescriptionChanged use this tag to find the record.
                            ' They save only after the box loses focus and validates.
                            tb.Tag = clsIm.Sequence
                            tb.BackColor = Color.LightYellow
                            AddHandler tb.Validated, AddressOf Me.TitleChanged

                            Dim tb2 As New TextBox
                            pnl.Controls.Add(tb2)
                            tb2.Multiline = True
                            tb2.SetBounds(125, 30, 175, 50)
                            tb2.MaxLength = 200
                            tb2.ScrollBars = ScrollBars.Vertical
                            tb2.Text = clsIm.Description
                            tb2.Tag = clsIm.Sequence
                            tb2.Name = "Notes"
                            AddHandler tb2.Validated, AddressOf Me.DescriptionChanged

                            Dim lblSequence As New Label
                            pnl.Controls.Add(lblSequence)
                            lblSequence.Text = clsIm.Sequence
                            lblSequence.SetBounds(265, 80, 50, 20)
                            lblSequence.TextAlign = ContentAlignment.MiddleRight
                            Dim lblSize As New Label
                            pnl.Controls.Add(lblSize)
                            ' The size label loads the file a second time. It shows ImageSize, the
                            ' size of a JPEG re-encoding in memory, which can differ from the
                            ' file's size on disk.
                            Dim flImage As Image = LoadOriginalImage(fi.FullName)
                            lblSize.Text = Format(ImageSize(flImage), "###,##0") & " KB"
                            lblSize.SetBounds(120, 80, 50, 20)
                            lblSize.TextAlign = ContentAlignment.MiddleLeft
                            flImage = Nothing
                            Me.pnlFlow.Controls.Add(pnl)
                    End Select
                Catch

                End Try
            Next
        Catch ex As Exception
        End Try

        ' Counts every record, including those with no panel.
        Me.lblCount.Text = Me.colImages.Count & " pictures"
        If SelectedImages() > 0 Then
            btnDelete.Enabled = True
            btnShrink.Enabled = True
            grpRename.Enabled = True
            txtNotes.Enabled = True
            btnApply.Enabled = True
        Else
            btnDelete.Enabled = False
            btnShrink.Enabled = False
            grpRename.Enabled = False
            txtNotes.Enabled = False
            btnApply.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Returns the image decoded from the file's bytes held in memory, or Nothing if the bytes are
    ''' not a readable image. If the file cannot be opened, the exception goes to the caller.
    ''' </summary>
    Private Function LoadOriginalImage(ByVal FilePath As String) As Image
        Dim outImage As Image = Nothing
        'Image.FromFile will lock file (so it cannot be changed)
        'It's better to read bytes so the file can change or be deleted.
        Dim fs As System.IO.FileStream = New System.IO.FileStream(FilePath, IO.FileMode.Open, IO.FileAccess.Read)
        Dim bar(fs.Length) As Byte
        fs.Read(bar, 0, fs.Length)
        fs.Close()
        fs = Nothing
        Try
            outImage = Image.FromStream(New MemoryStream(bar))
        Catch

        End Try
        Return outImage
    End Function

    ''' <summary>
    ''' Returns the size in whole KB of the image re-encoded as JPEG, by integer division: 150,000
    ''' bytes gives 146. The encoding runs on every call, and btnAdd_Click calls this several times
    ''' per loop pass.
    ''' </summary>
    Private Function ImageSize(ByVal img As Image) As Integer
        Dim ms As New System.IO.MemoryStream
        img.Save(ms, System.Drawing.Imaging.ImageFormat.Jpeg)
        Return ms.Length \ 1024
    End Function

    ''' <summary>
    ''' Replaces img with a new bitmap whose width and height are each multiplied by factor. Factor
    ''' 0.5 turns 2000x1500 into 1000x750, about a quarter of the pixels. On failure img keeps its
    ''' old value.
    ''' </summary>
    Private Sub ReduceImage(ByRef img As Image, ByVal factor As Double)
        Try
            img = New Bitmap(img, New Size(CInt(img.Size.Width * factor), CInt(img.Size.Height * factor)))
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Checkbox handler: colours the checkbox's panel to match its tick, then recounts to enable or
    ''' disable the action buttons.
    ''' </summary>
    Private Sub ImageCheckSelected(ByVal sender As Object, ByVal e As System.EventArgs)
        If sender.checked Then
            sender.parent.backcolor = SelectedColor
        Else
            sender.parent.backcolor = Color.White
        End If
        If SelectedImages() > 0 Then
            btnDelete.Enabled = True
            btnShrink.Enabled = True
            grpRename.Enabled = True
            txtNotes.Enabled = True
            btnApply.Enabled = True
        Else
            btnDelete.Enabled = False
            btnShrink.Enabled = False
            grpRename.Enabled = False
            txtNotes.Enabled = False
            btnApply.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Writes img to SavePath as JPEG bytes whatever the path's extension, replacing any existing
    ''' file. The image is encoded to memory first, then written in one call. Failures are shown to
    ''' the user, not thrown.
    ''' </summary>
    Private Sub SaveResizedImage(ByVal img As Image, ByVal SavePath As String)
        Try
            Dim ms As New System.IO.MemoryStream()
            img.Save(ms, Imaging.ImageFormat.Jpeg)
            Dim bytes(ms.Length - 1) As Byte
            ms.Position = 0
            ms.Read(bytes, 0, ms.Length)
            Dim fs As New System.IO.FileStream(SavePath, IO.FileMode.Create, IO.FileAccess.Write)
            fs.Write(bytes, 0, bytes.Length)
            fs.Close()
        Catch ex As Exception
            MsgBox("Failed to save picture '" & SavePath & "'" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Save Picture Failed")
        End Try
    End Sub

    ''' <summary>
    ''' Counts the panels whose BackColor is SelectedColor and sets each panel's checkbox to match,
    ''' so colour decides and the checkboxes follow. Changing a box here raises ImageCheckSelected.
    ''' That handler recolours the same panel to the colour it already has and calls this method
    ''' again. Each nested call finds one fewer mismatched box, so the nesting ends.
    ''' </summary>
    Private Function SelectedImages() As Integer
        Dim key As Integer = 0
        For Each ctl As Control In pnlFlow.Controls
            For Each child As Control In ctl.Controls
                If child.GetType().Name = "CheckBox" Then
                    If ctl.BackColor = SelectedColor Then
                        key += 1
                        Dim chk As CheckBox = CType(child, CheckBox)
                        chk.Checked = True
                    Else
                        Dim chk As CheckBox = CType(child, CheckBox)
                        chk.Checked = False
                    End If

                End If


            Next
        Next
        Return key
    End Function

    ''' <summary>
    ''' Click handler for panels and thumbnails; for a thumbnail, the panel is its parent. A plain
    ''' click selects only the clicked panel and Ctrl+click toggles one panel. Shift+click selects
    ''' the inclusive range of sequence numbers between the anchor and the clicked panel.
    ''' </summary>
    Private Sub SelectImage(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            ' With no modifier, clearing everything first means the toggle below always turns the
            ' clicked panel on.
            If Not My.Computer.Keyboard.CtrlKeyDown And Not My.Computer.Keyboard.ShiftKeyDown AndAlso Me.SelectedImages() > 0 Then
                Dim ctl As Control
                For Each ctl In pnlFlow.Controls
                    If ctl.BackColor = SelectedColor Then
                        ctl.BackColor = Color.White
                    End If
                Next
            End If

            ' Shift with an anchor replaces the whole selection with a range. Anchor 3 and
            ' Shift+click on 7 selects 3 to 7. A later Shift+click on 5 selects 5 to 7, because
            ' the anchor has moved to 7.
            If My.Computer.Keyboard.ShiftKeyDown And LastSelectedImage > 0 Then
                Dim ctl As Control
                For Each ctl In pnlFlow.Controls
                    If ctl.BackColor = SelectedColor Then
                        ctl.BackColor = Color.White
                    End If
                Next
                Dim Selected As Integer = 0
                If sender.GetType().Name = "PictureBox" Then
                    Selected = sender.parent.tag
                Else
                    Selected = sender.tag
                End If
                If Selected > LastSelectedImage Then
                    For Each ctl In pnlFlow.Controls
                        If ctl.Tag >= LastSelectedImage And ctl.Tag <= Selected Then
                            ctl.BackColor = SelectedColor
                        End If
                    Next
                Else
                    For Each ctl In pnlFlow.Controls
                        If ctl.Tag <= LastSelectedImage And ctl.Tag >= Selected Then
                            ctl.BackColor = SelectedColor
                        End If
                    Next
                End If
                LastSelectedImage = Selected
                ' Exit Try skips the single-panel toggle but still reaches the button update
                ' below.
                Exit Try
            End If

            If sender.GetType().Name = "PictureBox" Then
                If sender.parent.backcolor <> SelectedColor Then
                    sender.parent.backcolor = SelectedColor
                    ' Only selecting a panel moves the anchor; deselecting leaves it where it was.
                    LastSelectedImage = sender.parent.tag
                Else
                    sender.parent.backcolor = Color.White
                End If
            Else
                If sender.backcolor <> SelectedColor Then
                    sender.backcolor = SelectedColor
                    LastSelectedImage = sender.tag
                Else
                    sender.backcolor = Color.White
                End If
            End If
        Catch
        End Try
        If SelectedImages() > 0 Then
            btnDelete.Enabled = True
            btnShrink.Enabled = True
            grpRename.Enabled = True
            txtNotes.Enabled = True
            btnApply.Enabled = True
        Else
            btnDelete.Enabled = False
            btnShrink.Enabled = False
            grpRename.Enabled = False
            txtNotes.Enabled = False
            btnApply.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Shows the hover preview for the thumbnail under the mouse and passes the zoom choice from
    ''' cboSize; index 0 turns previews off.
    ''' </summary>
    Private Sub ShowZoom(ByVal sender As Object, ByVal e As System.EventArgs)
        If cboSize.SelectedIndex < 1 Then Exit Sub
        Try
            Dim parts() As String = Split(sender.tag, "|")
            c_zoomBox.DisplayImage(parts(0), parts(1), Me, sender.Width, cboSize.SelectedIndex)
        Catch
        End Try
    End Sub

    Private Sub HideZoom(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            c_zoomBox.Hide()
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Double-click opens the picture file through the shell, in the program tied to its extension;
    ''' errors are ignored.
    ''' </summary>
    Private Sub EditImage(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            Dim parts() As String = Split(sender.tag, "|")
            Process.Start(parts(0))
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Stores the edited title, with pipes replaced by spaces, in the record at the box's tag and
    ''' saves Images.txt at once. The grid is not rebuilt, so the box keeps the text as typed.
    ''' </summary>
    Private Sub TitleChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            Dim ci As clsImage = colImages.Item(sender.Tag)
            ci.Title = Replace(sender.Text, "|", " ")
            SaveImagesToFile(myProject.ProjectName)
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Same as TitleChanged, for the notes box and the record's description.
    ''' </summary>
    Sub DescriptionChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            Dim ci As clsImage = colImages.Item(sender.Tag)
            ci.Description = Replace(sender.Text, "|", " ")
            SaveImagesToFile(myProject.ProjectName)
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Imports every JPG, JPEG, PNG or GIF file at the top level of the chosen folder by copying it
    ''' into the project folder, shrinking it first when a KB limit applies. A first pass only
    ''' counts matching files, to give the progress text its total and to stop early when there are
    ''' none.
    ''' </summary>
    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        If dlgFiles.ShowDialog <> Windows.Forms.DialogResult.OK Then Exit Sub
        Dim files() As String = Directory.GetFiles(dlgFiles.SelectedPath)
        If fpw Is Nothing Then fpw = New frmPleaseWait
        fpw.lblMessage.Text = "Loading images ..."
        fpw.Show()
        Me.Cursor = Cursors.WaitCursor

        Dim count As Integer = 0
        For Each file As String In files
            Try
                Dim fi As New System.IO.FileInfo(file)
                Dim ext As String = Replace(fi.Extension, ".", "")
                Select Case UCase(ext)
                    Case "JPG", "JPEG", "PNG", "GIF"
                        count += 1
                End Select
                fi = Nothing
            Catch

            End Try
        Next

        If count = 0 Then
            fpw.Hide()
            MsgBox("There are no JPG, PNG or GIF images in the folder you selected", MsgBoxStyle.Exclamation, "No images to import")
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        Dim key As Integer = 0
        Dim resizeMaximum As Integer = myPreferences.AutoShrinkPicturesKB
        ' With more than 50 pictures the limit is forced to 50 KB, even when the preference is 0,
        ' which would otherwise turn shrinking off.
        If count > 50 Then
            resizeMaximum = 50
        End If
        For Each file As String In files
            Try
                Dim fi As New System.IO.FileInfo(file)
                Dim ext As String = Replace(fi.Extension, ".", "")
                Select Case UCase(ext)
                    Case "JPG", "JPEG", "PNG", "GIF"
                        key += 1
                        fpw.lblMessage.Text = "Loading image " & key & " of " & count
                        Try
                            ' A picture of the same name already in the project folder is deleted
                            ' first, so File.Copy below does not fail and the import replaces it.
                            System.IO.File.Delete(myPath & "\E_" & myProject.ProjectName & "\" & fi.Name)
                            If resizeMaximum > 0 Then
                                Dim img As Image = LoadOriginalImage(fi.FullName)
                                Dim lastImageSize As Integer = 0
                                ' Each pass scales by limit divided by current size, raised to at
                                ' least 0.1. With a 50 KB limit, a 400 KB image gives 0.125, and a
                                ' 2,000 KB image gives 0.025, raised to 0.1. The factor applies to
                                ' both sides, so one pass often lands well under the limit. The
                                ' loop stops when the size is at or under the limit or unchanged
                                ' since the last pass.
                                While ImageSize(img) > resizeMaximum
                                    Dim factor As Double = resizeMaximum / ImageSize(img)
                                    If factor < 0.1 Then factor = 0.1
                                    If ImageSize(img) = lastImageSize Then Exit While 'in case we can't reduce it further
                                    lastImageSize = ImageSize(img)
                                    ReduceImage(img, factor)
                                End While
                                System.IO.File.Delete(myPath & "\E_" & myProject.ProjectName & "\" & fi.Name)
                                SaveResizedImage(img, myPath & "\E_" & myProject.ProjectName & "\" & fi.Name)
                                img = Nothing
                            Else
                                'no shrinking - user preference set to 0.
                                System.IO.File.Copy(fi.FullName, myPath & "\E_" & myProject.ProjectName & "\" & fi.Name)
                            End If
                            Dim ci As New clsImage
                            ' New records are numbered after the current last one; the Save and
                            ' Load at the end renumber everything anyway.
                            ci.Sequence = colImages.Count + 1
                            ci.Path = myPath & "\E_" & myProject.ProjectName & "\" & fi.Name
                            ' The title defaults to the file name without extension.
                            ci.Title = System.IO.Path.GetFileNameWithoutExtension(ci.Path)
                            ci.Description = ""

                            Try
                                colImages.Add(ci)
                            Catch ex As Exception
                                MsgBox(ex.Message)
                            End Try
                        Catch ex As Exception
                            MsgBox(ex.Message)
                        End Try
                End Select
                fi = Nothing

            Catch

            End Try
            ' Lets the wait form repaint and the progress text update between files.
            Application.DoEvents()
        Next
        fpw.Hide()
        Me.Cursor = Cursors.Default

        ' Save then Load drops records whose file was not written and renumbers the rest.
        SaveImagesToFile(myProject.ProjectName)
        LoadImagesFromFile(myProject.ProjectName)
        DisplayImages()
    End Sub

    ''' <summary>
    ''' Asks for confirmation, then deletes from disk the picture file of each selected panel.
    ''' Records are not removed from colImages here; the closing Save and Load drop them because
    ''' their files no longer exist. When a delete fails, Cancel stops the remaining deletions and
    ''' OK goes on.
    ''' </summary>
    Private Sub DeleteImages()
        Try
            Dim images As Integer = SelectedImages()
            Select Case images
                Case 0
                    Exit Sub
                Case 1
                    If MsgBox("Are you sure you want to delete this picture?", MsgBoxStyle.YesNoCancel Or MsgBoxStyle.Question, _
                        "Delete 1 picture") <> MsgBoxResult.Yes Then Exit Sub
                Case Else
                    If MsgBox("Are you sure you want to delete these " & images & " pictures?", MsgBoxStyle.YesNoCancel Or MsgBoxStyle.Question, _
                        "Delete " & images & " pictures") <> MsgBoxResult.Yes Then Exit Sub
            End Select
            Dim cancelDelete As Boolean = False
            For Each ctl As Control In Me.pnlFlow.Controls
                If ctl.BackColor = SelectedColor Then
                    For Each child As Control In ctl.Controls
                        If child.Name = "PictureBox" Then
                            Dim path As String = ""
                            Try
                                Dim parts() As String = Split(child.Tag, "|")
                                path = parts(0)
                                System.IO.File.Delete(path)
                            Catch ex As Exception
                                If MsgBox("iScope failed to delete picture '" & path & "'" & vbCrLf & ex.Message & vbCrLf, _
                                    MsgBoxStyle.Critical Or MsgBoxStyle.OkCancel, "Delete Picture Failed") = MsgBoxResult.Cancel Then
                                    cancelDelete = True
                                    ' Exit For leaves only the inner loop; cancelDelete then stops
                                    ' the outer loop.
                                    Exit For
                                End If
                            End Try
                        End If
                    Next
                    If cancelDelete Then Exit For
                End If
            Next
        Catch
        End Try
        SaveImagesToFile(myProject.ProjectName)
        LoadImagesFromFile(myProject.ProjectName)
        DisplayImages()
    End Sub

    ''' <summary>
    ''' Halves the width and height of each selected picture and overwrites its file in place as
    ''' JPEG. It then rebuilds the grid so thumbnails and size labels show the new files.
    ''' LoadOriginalImage leaves the file unlocked, which lets the overwrite succeed.
    ''' </summary>
    Private Sub ShrinkImages()
        Try
            For Each ctl As Control In Me.pnlFlow.Controls
                If ctl.BackColor = SelectedColor Then
                    For Each child As Control In ctl.Controls
                        If child.Name = "PictureBox" Then
                            Try
                                Dim img As Image
                                Dim parts() As String = Split(child.Tag, "|")
                                img = LoadOriginalImage(parts(0))
                                ReduceImage(img, 0.5)
                                SaveResizedImage(img, parts(0))
                            Catch ex As Exception

                            End Try
                        End If
                    Next
                End If
            Next
        Catch
        End Try
        DisplayImages()
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        DeleteImages()
    End Sub

    ''' <summary>
    ''' Gives each selected picture the title from txtTitle plus _N, continuing after the highest
    ''' number already used with that title.
    ''' </summary>
    Private Sub btnRename_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRename.Click
        'auto rename with increment number...
        If Trim(txtTitle.Text).Length = 0 Then Exit Sub
        Try
            Dim selected As Integer = SelectedImages()
            If selected = 0 Then
                MsgBox("Select the pictures that you want to rename. Use CTRL+A to select All", MsgBoxStyle.Exclamation, "Select pictures first")
                Exit Sub
            End If
            txtTitle.Text = Replace(txtTitle.Text, "|", " ")
            Dim iNumber As Integer = 0
            ' Finds the highest N among titles of the exact form base_N with the same base,
            ' ignoring case. Titles with a second underscore or a non-numeric suffix are skipped.
            ' With Roof_2 and roof_5 present and Roof typed, numbering starts at 6, in panel
            ' order.
            For Each ci As clsImage In colImages
                Dim parts() As String = Split(ci.Title, "_")
                If UBound(parts) = 1 And UCase(parts(0)) = UCase(txtTitle.Text) Then
                    If IsNumeric(parts(1)) Then
                        If parts(1) > iNumber Then iNumber = parts(1)
                    End If
                End If
            Next
            For Each ctl As Control In pnlFlow.Controls
                If ctl.BackColor = SelectedColor Then
                    iNumber += 1
                    Dim ci As clsImage = colImages.Item(ctl.Tag)
                    ci.Title = txtTitle.Text & "_" & iNumber
                End If
            Next
        Catch
        End Try
        SaveImagesToFile(myProject.ProjectName)
        LoadImagesFromFile(myProject.ProjectName)
        DisplayImages()
    End Sub

    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        LoadImagesFromFile(myProject.ProjectName)
        DisplayImages()
    End Sub

    ''' <summary>
    ''' Recreates the macro window if it was closed, gives it a reference to this form and shows it
    ''' without blocking.
    ''' </summary>
    Private Sub btnMacro_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMacro.Click
        LoadPictureMacros()
        If f.IsDisposed Then f = New frmPictureMacros
        f.PicturesForm = Me
        f.Show()
    End Sub

    ''' <summary>
    ''' Copies txtNotes, with pipes replaced by spaces, into the description of every selected
    ''' picture, asking first if the notes are blank. It then saves, reloads and rebuilds the grid.
    ''' </summary>
    Private Sub btnApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApply.Click
        Try

            Dim selected As Integer = SelectedImages()
            If selected = 0 Then
                MsgBox("Select the pictures that you want to rename. Use CTRL+A to select All", MsgBoxStyle.Exclamation, "Select pictures first")
                Exit Sub
            ElseIf Trim(txtNotes.Text).Length = 0 Then
                If MsgBox("Apply blank Notes?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "Notes are empty") = MsgBoxResult.No Then Exit Sub
            End If
            txtNotes.Text = Replace(txtNotes.Text, "|", " ")
            For Each ctl As Control In pnlFlow.Controls
                If ctl.BackColor = SelectedColor Then
                    Dim ci As clsImage = colImages.Item(ctl.Tag)
                    ci.Description = txtNotes.Text
                End If
            Next
        Catch
        End Try
        SaveImagesToFile(myProject.ProjectName)
        LoadImagesFromFile(myProject.ProjectName)
        DisplayImages()
    End Sub

    ''' <summary>
    ''' A click on empty grid space clears the whole selection and disables the action buttons.
    ''' </summary>
    Private Sub pnlFlow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pnlFlow.Click
        If SelectedImages() > 0 Then
            Dim ctl As Control
            For Each ctl In pnlFlow.Controls
                If ctl.BackColor = SelectedColor Then
                    ctl.BackColor = Color.White
                End If
            Next
        End If
        btnDelete.Enabled = False
        btnShrink.Enabled = False
        grpRename.Enabled = False
        txtNotes.Enabled = False
        btnApply.Enabled = False
    End Sub

    Private Sub pnlFlow_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pnlFlow.Paint

    End Sub

    Private Sub btnShrink_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShrink.Click
        ShrinkImages()
    End Sub

    ''' <summary>
    ''' Ticks or clears every panel's checkbox. Each change runs ImageCheckSelected, which recolours
    ''' that panel, so the selection follows the box.
    ''' </summary>
    Private Sub chkAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAll.CheckedChanged
        For Each ctl As Control In pnlFlow.Controls
            For Each child As Control In ctl.Controls
                If child.GetType().Name = "CheckBox" Then
                    Dim chk As CheckBox = CType(child, CheckBox)
                    chk.Checked = chkAll.Checked
                End If
            Next
        Next
        If SelectedImages() > 0 Then
            btnDelete.Enabled = True
            btnShrink.Enabled = True
            grpRename.Enabled = True
            txtNotes.Enabled = True
            btnApply.Enabled = True
        Else
            btnDelete.Enabled = False
            btnShrink.Enabled = False
            grpRename.Enabled = False
            txtNotes.Enabled = False
            btnApply.Enabled = False
        End If
    End Sub
End Class
