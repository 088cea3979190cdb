''' <summary>
''' Lets the user choose up to three email addresses and sends them, together with a PDF estimate,
''' to SendEmail. When the form is shown, the address boxes are filled from myPreferences. Editing
''' an address box ticks its check box. Send checks the ticks, builds the PDF through a hidden
''' frmPrint, gathers the ticked addresses and closes the form. The PDFname field carries the report
''' path from the PDF step to the send step.
''' </summary>
Public Class frmEmail

    Dim PDFname As String = ""
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub frmEmail_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        chkEmail1.Checked = False
        chkEmail2.Checked = False
        chkEmail3.Checked = False
        ' Any preference address may be Nothing, so it is turned into an empty string first. The
        ' Length checks below would throw on Nothing, and VB's And evaluates both sides anyway.
        If myPreferences.Email1 Is Nothing Then
            myPreferences.Email1 = ""
        End If
        If myPreferences.Email2 Is Nothing Then
            myPreferences.Email2 = ""
        End If
        If myPreferences.Email3 Is Nothing Then
            myPreferences.Email3 = ""
        End If
        If myPreferences.Email1.Length > 0 And myPreferences.Email1.Contains("@") Then
            ' Assigning Text raises TextChanged, which ticks the box as well, so the box ends up
            ' ticked even without the next line.
            txtEmail1.Text = myPreferences.Email1
            chkEmail1.Checked = True
        End If
        If myPreferences.Email2.Length > 0 And myPreferences.Email2.Contains("@") Then
            txtEmail2.Text = myPreferences.Email2
            chkEmail2.Checked = True
        End If
        If myPreferences.Email3.Length > 0 And myPreferences.Email3.Contains("@") Then
            txtEmail3.Text = myPreferences.Email3
            chkEmail3.Checked = True
        End If
    End Sub

    Private Sub btnSend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSend.Click
        ' Returning here leaves the form open so the user can tick a box and try again.
        If chkEmail1.Checked = False And chkEmail2.Checked = False And chkEmail3.Checked = False Then
            MsgBox("Check the box against at least one of the email addresses")
            Exit Sub
        End If

        Try
            Dim frmReport As New frmPrint

            ' A stored index outside the combo's item range throws; the outer Catch reports it
            ' before the form closes.
            frmReport.cboPicturesPerPage.SelectedIndex = myPreferences.ReportsPicturesPerPage
            frmReport.chkIncludeCosts.Checked = myPreferences.ReportsShowCosts
            ' Any failure while building the report is swallowed. PDFname then keeps its earlier
            ' value, which is empty on first use, so the length check below reports the failure.
            Try
                PDFname = frmReport.MakePDFReport(False)
            Catch ex As Exception
            End Try
            If PDFname.Length = 0 Then
                MsgBox("Either the Report is empty or it cannot be accessed because it is open somewhere else", MsgBoxStyle.Exclamation, "File : " & PDFname)
                ' Exiting here skips the Close at the end, so the form stays open.
                Exit Sub
            End If
            If Not myPreferences.EmailUseWebMail Then
                MsgBox("Your Estimate has been prepared as a PDF report and can be found here:" & vbCrLf & vbCrLf & PDFname & vbCrLf & vbCrLf & "You will have to attach it to your email manually", MsgBoxStyle.Information, "PDF created")
            End If
            ' Disabling the button stops a second send while the mail is being prepared.
            btnSend.Enabled = False
            ' Only ticked boxes holding an address are used; the first of them is the recipient and
            ' any others are passed as copies.
            Dim addresses As New System.Collections.Generic.List(Of String)
            If txtEmail1.TextLength > 0 And txtEmail1.Text.Contains("@") And chkEmail1.Checked = True Then addresses.Add(txtEmail1.Text)
            If txtEmail2.TextLength > 0 And txtEmail2.Text.Contains("@") And chkEmail2.Checked = True Then addresses.Add(txtEmail2.Text)
            If txtEmail3.TextLength > 0 And txtEmail3.Text.Contains("@") And chkEmail3.Checked = True Then addresses.Add(txtEmail3.Text)
            If addresses.Count > 0 Then
                ' SendEmail always takes three addresses, so unused slots are padded with empty
                ' strings. For example, ticking only boxes 2 and 3 gives (email2, email3, "").
                While addresses.Count < 3
                    addresses.Add("")
                End While
                SendEmail(addresses(0), addresses(1), addresses(2), PDFname)
            Else
                MsgBox("None of the ticked boxes holds a valid email address, so nothing was sent", MsgBoxStyle.Exclamation)
            End If
        Catch ex As Exception
            MsgBox("The estimate could not be sent:" & vbCrLf & ex.Message, MsgBoxStyle.Exclamation)
        End Try


        ' Reached after a send, after the "nothing sent" message, or after a caught error. Only
        ' the earlier exits keep the form open.
        Me.Close()
    End Sub

    ''' <summary>
    ''' Any edit ticks the matching box, but clearing the text never unticks it.
    ''' </summary>
    Private Sub txtEmail1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEmail1.TextChanged
        chkEmail1.Checked = True
    End Sub

    Private Sub txtEmail2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEmail2.TextChanged
        chkEmail2.Checked = True
    End Sub

    Private Sub txtEmail3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEmail3.TextChanged
        chkEmail3.Checked = True
    End Sub

End Class
