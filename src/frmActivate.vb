' Shows licence price options and opens a PayPal payment page for the one the user picks. When the
' form is shown it may ask whether to continue if a paid licence is still valid, labels the four
' price options from mySettings and selects the annual one. Clicking Pay first loads the four
' PayPal links from the Config table into the form's fields, then opens the link for the checked
' option in the browser. The link labels open a mail client or a web page.
Imports System.Data.SqlClient

Public Class frmActivate

    ''' <summary>
    ''' These four fields are filled by GetPayPalLinks from the first Config row, and they stay
    ''' empty until a Pay click loads them.
    ''' </summary>
    Dim PaypalAnnual As String = ""
    Dim PaypalQuarterly As String = ""
    Dim PaypalMonthly As String = ""
    Dim PaypalDiscounted As String = ""

    Private Sub frmActivate_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown

        ' Do not proceed if IVe already got a real license and its not about to expire in a month
        If Not mySettings.TrialMode AndAlso DateDiff(DateInterval.Day, DateTime.Today, mySettings.ExpiryDate) > 30 Then
            If MsgBox("You have a valid iScope license until " & Format(mySettings.ExpiryDate, "MMM dd yyyy") & ". Continue anyway?", MsgBoxStyle.Question + MsgBoxStyle.OkCancel + MsgBoxStyle.AbortRetryIgnore, "Current License already") <> MsgBoxResult.Yes Then
                Dispose()
            End If
        End If

        rdoYear.Text = "$" & Format(mySettings.LicenseAnnual, "0.00") & " every 12 months"
        rdoQuarter.Text = "$" & Format(mySettings.LicenseQuarterly, "0.00") & " every 3 months"
        rdoMonth.Text = "$" & Format(mySettings.LicenseMonthly, "0.00") & " per month"
        ' For example, an annual price of 120 and a discounted price of 100 give the label
        ' "$100.00 (with $20.00 discount as explained below)".
        Dim Discount As Single = mySettings.LicenseAnnual - mySettings.LicenseDiscounted
        rdoDiscount.Text = "$" & Format(mySettings.LicenseDiscounted, "0.00") & " (with $" & Format(Discount, "0.00") & " discount as explained below)"

        ' Starts with the annual option selected, so an option is already checked when Pay is
        ' clicked.
        rdoYear.Checked = True

    End Sub

    Private Sub btnClose_Click(sender As System.Object, e As System.EventArgs) Handles btnClose.Click

        Me.Close()

    End Sub

    Private Sub btnPay_Click(sender As System.Object, e As System.EventArgs) Handles btnPay.Click

        ' The links are read again on every click, and GetPayPalLinks has already shown its own
        ' message when it returns False.
        If Not GetPayPalLinks() Then Exit Sub

        MsgBox("A Paypal payments window will now open in your Internet Browser", MsgBoxStyle.Information, "Paypal")

        ' Link stays empty if no option is checked.
        Dim Link As String = ""
        If rdoYear.Checked Then
            Link = PaypalAnnual

        ElseIf rdoQuarter.Checked Then
            Link = PaypalQuarterly

        ElseIf rdoMonth.Checked Then
            Link = PaypalMonthly

        ElseIf rdoDiscount.Checked Then
            Link = PaypalDiscounted

        End If

        Try
            Process.Start(Link)
        Catch
            ' Shows the address so the user can open the payment page by hand when no browser
            ' starts.
            MsgBox("iScope is unable to open your Internet Browser" & vbCrLf & "To pay please open this address : " & Link, MsgBoxStyle.Exclamation, "Paypal Payment")
        End Try

    End Sub

    ''' <summary>
    ''' This has no Handles clause, so it runs only when it is attached to an event elsewhere.
    ''' </summary>
    Private Sub picPayPal_MouseEnter(sender As System.Object, e As System.EventArgs)

        Cursor = Cursors.Hand

    End Sub

    Private Sub picPayPal_MouseLeave(sender As System.Object, e As System.EventArgs)

        Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Returns True only after the connection opens and the link columns are read. Either failure
    ''' shows a message and jumps to Cleanup with rVal still False, and leaving the Using block this
    ''' way still disposes the connection.
    ''' </summary>
    Private Function GetPayPalLinks() As Boolean

        Dim rVal As Boolean = False
        Dim cmdIns As SqlClient.SqlCommand
        Dim Query As String

        'initialize db objects
        Using cnnDB As New SqlClient.SqlConnection(SQLConnectionString)

            'open db connection
            Try
                cnnDB.Open()
            Catch Excptn As Exception
                MsgBox("iScope is unable to connect to the cloud server right now. Please try again later" & vbNewLine &
                       "Error : " & Excptn.Message, MsgBoxStyle.Exclamation, "No cloud connection")
                GoTo Cleanup
            End Try

            'Create Reader
            Try

                Query = "SELECT * FROM Config"
                cmdIns = New SqlClient.SqlCommand(Query, cnnDB)
                Dim drIns As SqlDataReader
                drIns = cmdIns.ExecuteReader(CommandBehavior.Default)
                ' Only the first row of Config is used.
                drIns.Read()

                ' Get and assign values
                PaypalAnnual = drIns("PaypalAnnual")
                PaypalQuarterly = drIns("PaypalQuarterly")
                PaypalMonthly = drIns("PaypalMonthly")
                PaypalDiscounted = drIns("PaypalDiscounted")

                'close the readers
                drIns.Close()
                drIns = Nothing

            Catch Excptn As Exception
                MsgBox("iScope is unable to connect to the cloud server right now. Please try again later" & vbNewLine &
                       "Error : " & Excptn.Message, MsgBoxStyle.Exclamation, "No cloud connection")
                GoTo Cleanup
            End Try

        End Using

        ' Reached only when neither Catch jumped to Cleanup.
        rVal = True

Cleanup:

        Return rVal

    End Function

    Private Sub LinkLabel1_LinkClicked(sender As Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Try
            System.Diagnostics.Process.Start("mailto:partners@licensing.example")
        Catch ex As Exception
            'Do nothing
        End Try
    End Sub

    Private Sub LinkLabel2_LinkClicked(sender As Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked, LinkLabel2.LinkClicked, LinkLabel4.LinkClicked
        Try
            System.Diagnostics.Process.Start("http://" & sender.text)
        Catch ex As Exception
            'Do nothing
        End Try
    End Sub
End Class
