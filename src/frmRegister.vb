''' <summary>
''' The user's contact details (kept in mySettings) and the calls that send them to the iScope web
''' service: Register hands out the customer number, OnlineCheck confirms it, and
''' GetCloudConnectionString fetches the cloud database connection. None of them changes the
''' trial: TrialMode and ExpiryDate are never set here.
''' </summary>
Public Class frmRegister

    Private Sub frmRegister_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        txtFirstName.Text = mySettings.FirstName
        txtLastName.Text = mySettings.LastName
        txtCompany.Text = mySettings.Company
        txtAddress1.Text = mySettings.Address1
        txtAddress2.Text = mySettings.Address2
        txtAddress3.Text = mySettings.Address3
        txtAddress4.Text = mySettings.Address4
        txtEmail.Text = mySettings.Email
        If mySettings.CustomerNo = 0 Then
            lblCustomerNo.Text = "Not registered yet"
        Else
            lblCustomerNo.Text = "Customer # " & mySettings.CustomerNo
        End If
    End Sub

    ''' <summary>
    ''' CustomerNo|FirstName|LastName|Company|Address1|Address2|Address3|Address4|Email|PCID,
    ''' encrypted as frmSuggestion does. Pipes in the details become ";" to keep the fields apart.
    ''' </summary>
    Private Function RegisterString() As String
        Dim m As New iScopeDLL.Security
        Dim s As String = mySettings.CustomerNo
        For Each f As String In New String() {mySettings.FirstName, mySettings.LastName, mySettings.Company, _
                                              mySettings.Address1, mySettings.Address2, mySettings.Address3, mySettings.Address4, _
                                              mySettings.Email, mySettings.PCID}
            s &= "|" & Replace(f, "|", ";")
        Next
        s = m.EncryptText(s, WebKey & "KEY_PART_PLACEHOLDER" & m.WebKey)
        m = Nothing
        Return s
    End Function

    Private Function NewWebService() As iScopeWebService.iScopeWebService
        ' The address comes from My.Settings through the proxy's constructor.
        Dim wsk As New iScopeWebService.iScopeWebService()
        wsk.Timeout = 10000
        wsk.SoapVersion = System.Web.Services.Protocols.SoapProtocolVersion.Soap12
        wsk.Credentials = System.Net.CredentialCache.DefaultCredentials
        Return wsk
    End Function

    Private Sub btnRegister_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRegister.Click
        If Trim(txtFirstName.Text).Length = 0 Or Trim(txtLastName.Text).Length = 0 Or Trim(txtEmail.Text).Length = 0 Then
            MsgBox("Please enter your name and email address", MsgBoxStyle.Exclamation, "Register")
            Exit Sub
        End If

        mySettings.FirstName = Trim(txtFirstName.Text)
        mySettings.LastName = Trim(txtLastName.Text)
        mySettings.Company = Trim(txtCompany.Text)
        mySettings.Address1 = Trim(txtAddress1.Text)
        mySettings.Address2 = Trim(txtAddress2.Text)
        mySettings.Address3 = Trim(txtAddress3.Text)
        mySettings.Address4 = Trim(txtAddress4.Text)
        mySettings.Email = Trim(txtEmail.Text)

        Dim result As String = ""
        Try
            result = NewWebService().Register(RegisterString())
        Catch ex As Exception
            MsgBox("Sorry, but we cannot connect to the registration service right now" & vbNewLine & ex.Message, MsgBoxStyle.Exclamation, "Register")
            Exit Sub
        End Try

        ' The answer is the customer number; anything else is the service's message.
        If IsNumeric(result) AndAlso CInt(result) > 0 Then
            mySettings.CustomerNo = CInt(result)
            mySettings.Save()
            MsgBox("Thank you for registering" & vbCrLf & "Your customer number is " & mySettings.CustomerNo, MsgBoxStyle.Information, "Register")
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Else
            MsgBox(result, MsgBoxStyle.Exclamation, "Register")
        End If
    End Sub

    ''' <summary>
    ''' Confirms a registered user with the service. A customer number that comes back is kept;
    ''' a failure is reported only when showMessages is True.
    ''' </summary>
    Public Sub OnlineCheck(ByVal showMessages As Boolean)
        Dim result As String = ""
        Try
            result = NewWebService().Register(RegisterString())
        Catch ex As Exception
            If showMessages Then MsgBox("Sorry, but we cannot connect to the registration service right now" & vbNewLine & ex.Message, MsgBoxStyle.Exclamation, "Registration Check")
            Exit Sub
        End Try

        If IsNumeric(result) AndAlso CInt(result) > 0 Then
            If CInt(result) <> mySettings.CustomerNo Then
                mySettings.CustomerNo = CInt(result)
                mySettings.Save()
            End If
        ElseIf showMessages Then
            MsgBox(result, MsgBoxStyle.Exclamation, "Registration Check")
        End If
    End Sub

    ''' <summary>
    ''' Asks the service for the cloud database connection string and keeps it in
    ''' modCloud.SQLConnectionString. Returns "OK", or the error text to show.
    ''' </summary>
    Public Function GetCloudConnectionString() As String
        Dim result As String = ""
        Try
            result = NewWebService().GetCloudConnectionString(RegisterString())
        Catch ex As Exception
            Return "Sorry, but iScope cannot connect to the internet service right now" & vbNewLine & ex.Message
        End Try

        ' A connection string is a list of key=value pairs; any other answer is the service's
        ' error text.
        If result Is Nothing OrElse Not result.Contains("=") Then Return result
        modCloud.SQLConnectionString = result
        Return "OK"
    End Function
End Class
