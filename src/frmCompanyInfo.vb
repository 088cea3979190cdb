''' <summary>
''' Edits the company info records in colCompanyInfo: choosing an abbreviation in the combo fills
''' the fields, and choosing "Add New" blanks them. Saving writes the fields through SaveCompany and
''' reloads them with LoadCompanies. Deleting is refused while any project in colProjects uses the
''' code. A chosen logo is copied into the Pictures folder under myPath, and the lnkImage text holds
''' the path that gets saved. mRemovedImagePath carries a removed image from btnRemoveImage_Click to
''' btnSave_Click, which deletes that file from disk only after saving.
''' </summary>
Public Class frmCompanyInfo

    ''' <summary>
    ''' Path of the image most recently removed with btnRemoveImage. It is cleared on every combo
    ''' selection and after each save, so it never outlives the record being edited.
    ''' </summary>
    Private mRemovedImagePath As String = ""

    ''' <summary>
    ''' The link starts hidden, and the example label is built once here so that it shows before any
    ''' field changes.
    ''' </summary>
    Private Sub frmCompanyInfo_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' populate the cboCode combo
        PopulateCombo()
        lnkImage.Visible = False
        ExamplePDF()
    End Sub

    ''' <summary>
    ''' Item 0 is always "Add New", and the companies follow in collection order. Items are later
    ''' matched to companies by abbreviation text, not by index. The group stays hidden until a
    ''' selection is made.
    ''' </summary>
    Private Sub PopulateCombo()
        grpCompany.Visible = False
        cboCode.Items.Clear()
        cboCode.Items.Add("Add New")
        Dim c As clsCompanyInfo
        For Each c In colCompanyInfo

            cboCode.Items.Add(c.Abbrev)

        Next
    End Sub

    Private Sub cboCode_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboCode.SelectedIndexChanged

        ' Clearing Items in PopulateCombo can fire this handler with index -1.
        If cboCode.SelectedIndex = -1 Then Exit Sub
        mRemovedImagePath = ""

        ' The fields are blanked, and EditInfo still runs. It finds no match unless a company's
        ' abbreviation is literally "Add New".
        If cboCode.SelectedIndex = 0 Then
            btnDelete.Visible = False
            txtCode.Text = ""
            txtName.Text = ""
            txtInfo.Text = ""
            txtPDFSuffix.Text = ""
            chkIncludeDollarValue.Checked = False
            chkIncludeStreetAddress.Checked = False
            chkIncludeBillTo.Checked = False
            lnkImage.Text = ""
            picImage.Image = Nothing
        Else
            btnDelete.Visible = True
        End If

        EditInfo()

    End Sub

    ''' <summary>
    ''' Every company is checked against the selected text, so if abbreviations repeat, the last
    ''' match wins. Stored flags equal to 1 tick the boxes, and any other value leaves them clear.
    ''' </summary>
    Private Sub EditInfo()
        grpCompany.Visible = True
        Dim c As clsCompanyInfo
        For Each c In colCompanyInfo
            If c.Abbrev = cboCode.SelectedItem Then
                txtCode.Text = c.Abbrev
                txtName.Text = c.CompanyName
                txtInfo.Text = c.Info
                txtPDFSuffix.Text = c.PDFSuffix
                chkIncludeDollarValue.Checked = IIf(c.DollarInPDF = 1, True, False)
                chkIncludeStreetAddress.Checked = IIf(c.StreetAddressInPDF = 1, True, False)
                chkIncludeBillTo.Checked = IIf(c.BillToInPDF = 1, True, False)

                If Len(c.ImagePath) > 0 Then
                    ' dont load the image from here as it will stay locked
                    Try
                        ' The image is copied into a new Bitmap, and the stream is then closed.
                        ' This leaves the file unlocked, so it can later be deleted or overwritten
                        ' in the Pictures folder.
                        Dim w As Integer = 0
                        Dim H As Integer = 0
                        Dim img As Image
                        Using fs As New IO.FileStream(c.ImagePath, IO.FileMode.Open, IO.FileAccess.Read)
                            Using src As Image = Image.FromStream(fs)
                                img = New Bitmap(src)
                            End Using
                        End Using
                        w = img.Width
                        H = img.Height
                        Dim resize As Double = 0
                        ' Width is capped first, then height, keeping the aspect ratio inside 500
                        ' x 100. For example, 1000x300 is divided by 2 to 500x150, then by 1.5 to
                        ' 333x100. The Integer assignments round the results.
                        If w > 500 Then
                            resize = (w / 500)
                            w /= resize
                            H /= resize
                        End If
                        If H > 100 Then
                            resize = (H / 100)
                            w /= resize
                            H /= resize
                        End If
                        picImage.Size = New Size(w, H)
                        picImage.SizeMode = PictureBoxSizeMode.StretchImage
                        picImage.Image = img
                        img = Nothing
                    Catch
                        picImage.Image = Nothing
                    End Try
                    lnkImage.Text = c.ImagePath
                Else
                    lnkImage.Text = ""
                    picImage.Image = Nothing
                End If
            End If
        Next

    End Sub

    ''' <summary>
    ''' The sample values are fixed text. Only the suffix comes from the form, and it is passed
    ''' through StripInvalidFileNameChars.
    ''' </summary>
    Private Sub ExamplePDF()

        lblExample.Text = "Example PDF file name:" & vbNewLine & "<Your estimate name> - " & _
                          StripInvalidFileNameChars(txtPDFSuffix.Text)
        If chkIncludeStreetAddress.Checked Then lblExample.Text &= " - 1022 Elm Street"
        If chkIncludeBillTo.Checked Then lblExample.Text &= " - For Jones Law Firm"
        If chkIncludeDollarValue.Checked Then lblExample.Text &= " - $12,345.67"

    End Sub

    ''' <summary>
    ''' The code must be non-blank after trimming, and the suffix must pass ValidFileNameCharacters
    ''' before anything is written. The checkboxes are stored as 1 or 0, matching what EditInfo
    ''' reads.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.Click
        If Len(Trim(txtCode.Text)) = 0 Then
            MsgBox("You need to enter an abbreviation or code for this company info", MsgBoxStyle.Information, "Data missing")
            Exit Sub
        End If

        If Not ValidFileNameCharacters(txtPDFSuffix.Text) Then
            MsgBox("Your PDF suffix contains a character that is not valid for a file name" & vbNewLine & _
                   "Please do not use \ / ? : * " & Chr(34) & " < > or |", MsgBoxStyle.Exclamation, "Invalid character")
            Exit Sub
        End If

        SaveCompany(txtCode.Text, txtName.Text, txtInfo.Text, lnkImage.Text, txtPDFSuffix.Text, _
                    IIf(chkIncludeDollarValue.Checked, 1, 0), IIf(chkIncludeStreetAddress.Checked, 1, 0), _
                    IIf(chkIncludeBillTo.Checked, 1, 0))

        ' The removed file is deleted only if the current link does not point to it again, for
        ' example after the same image was removed and then chosen again. Any failure to delete is
        ' ignored.
        If Len(mRemovedImagePath) > 0 AndAlso Not String.Equals(mRemovedImagePath, lnkImage.Text, StringComparison.OrdinalIgnoreCase) Then
            Try
                My.Computer.FileSystem.DeleteFile(mRemovedImagePath)
            Catch ex As Exception

            End Try
        End If
        mRemovedImagePath = ""

        LoadCompanies()

        picImage.Image = Nothing
        Me.Close()

    End Sub

    Private Sub btnDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Dim p As clsProject
        For Each p In colProjects
            ' The current code text is compared exactly with each project's CompanyInfo, and the
            ' first match stops the delete.
            If p.CompanyInfo = txtCode.Text Then
                MsgBox("This Company Info is used in project " & p.ProjectName & " and cannot be deleted", MsgBoxStyle.Exclamation, "Cannot delete Company Info that is in use")
                Exit Sub
            End If
        Next

        ' Only Yes goes ahead; No and Cancel both abort.
        If MsgBox("Are you sure you want to DELETE this Company Info ?" & vbNewLine & _
                  "This action is permanent", _
                  MsgBoxStyle.YesNoCancel Or MsgBoxStyle.Question, "Confirm Delete") <> MsgBoxResult.Yes Then
            Exit Sub
        End If

        DeleteCompany(txtCode.Text)
        LoadCompanies()
        grpCompany.Visible = False
        ' The combo is rebuilt, which also hides the group, so the deleted record cannot stay on
        ' screen.
        PopulateCombo()

    End Sub

    Private Sub btnImage_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnImage.Click

        If Len(txtCode.Text) = 0 Then
            MsgBox("Before choosing an image you need to enter an abbreviation or code for this company info", _
                   MsgBoxStyle.Information, "Data missing")
            Exit Sub
        End If

        dlgImage.Title = "Company Info - browse for image"
        dlgImage.Filter = "JPG files|*.jpg|PNG files|*.png|GIF files|*.gif|BMP files|*.bmp|All files|*.*"
        dlgImage.FileName = lnkImage.Text
        dlgImage.Multiselect = False

        If dlgImage.ShowDialog <> Windows.Forms.DialogResult.OK Then Exit Sub

        ' The preview is released before the Pictures copy is replaced.
        picImage.Image = Nothing

        ' make sure the Pictures folder exists
        Try
            IO.Directory.CreateDirectory(myPath & "\Pictures")
        Catch ex As Exception
            ' probably already exists
        End Try

        ' Picking a file that already sits in the Pictures folder gives the same full path. In
        ' that case the delete and copy are skipped, because deleting would destroy the source.
        Dim samePath As Boolean = String.Equals(IO.Path.GetFullPath(dlgImage.FileName), _
            IO.Path.GetFullPath(myPath & "\Pictures\" & dlgImage.SafeFileName), StringComparison.OrdinalIgnoreCase)

        ' delete any existing image with this name

        Try
            ' An existing file with the same name is replaced, so any other company whose link
            ' names that file shows the new image.
            If Not samePath Then My.Computer.FileSystem.DeleteFile(myPath & "\Pictures\" & dlgImage.SafeFileName)
        Catch ex As Exception
            ' no file to delete ?
        End Try

        ' copy the image
        Try
            ' If the copy fails, the link keeps its previous value.
            If Not samePath Then FileCopy(dlgImage.FileName, myPath & "\Pictures\" & dlgImage.SafeFileName)
        Catch ex As Exception
            MsgBox("iScope failed to copy your chosen image into the iScope folder" & vbNewLine & ex.Message, MsgBoxStyle.Critical, "File Copy Error")
            Exit Sub
        End Try

        ' The link is set before loading, so even if the preview fails, the copied path is still
        ' what gets saved.
        lnkImage.Text = myPath & "\Pictures\" & dlgImage.SafeFileName

        Try
            ' load the new image
            Using fs As New IO.FileStream(myPath & "\Pictures\" & dlgImage.SafeFileName, IO.FileMode.Open, IO.FileAccess.Read)
                Using src As Image = Image.FromStream(fs)
                    picImage.Image = New Bitmap(src)
                End Using
            End Using
            ' Zoom fits the image into the box's current size. EditInfo instead resizes the box
            ' and stretches the image.
            picImage.SizeMode = PictureBoxSizeMode.Zoom
        Catch ex As Exception
            MsgBox("Failed to load your chosen image" & vbNewLine & _
                   "Error : " & ex.Message, MsgBoxStyle.Exclamation, "Image error")
            Exit Sub
        End Try

        ' This is only a warning; the image is kept as it is.
        If picImage.Image.Width > 500 Or picImage.Image.Height > 100 Then MsgBox("This image is larger than the space available on the report and will be shrunk to fit", _
                                               MsgBoxStyle.Information, "Image is larger than 500 x 100 pixels")

    End Sub

    Private Sub btnRemoveImage_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRemoveImage.Click
        picImage.Image = Nothing
        ' The copy in the Pictures folder is deleted when the company is saved; other companies
        ' pointing at the same file lose it too.
        If Len(lnkImage.Text) > 0 Then mRemovedImagePath = lnkImage.Text
        ' Clearing the link makes the save store an empty image path.
        lnkImage.Text = ""
    End Sub

    Private Sub txtPDFSuffix_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPDFSuffix.TextChanged
        ExamplePDF()
    End Sub

    ''' <summary>
    ''' This one handler serves all three checkboxes, so each toggle rebuilds the example.
    ''' </summary>
    Private Sub chkIncludeDollarValue_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkIncludeDollarValue.CheckedChanged, chkIncludeStreetAddress.CheckedChanged, chkIncludeBillTo.CheckedChanged
        ExamplePDF()
    End Sub
End Class
