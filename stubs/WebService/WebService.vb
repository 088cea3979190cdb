' Stand-in for the outside SOAP web service (iScopeWebService.asmx) and its cloud database: answers the calls of src/Reference.vb on 127.0.0.1.

Module WebService

    Const ServiceNamespace As String = "http://iScopeWebService.com/"
    Const Soap11Namespace As String = "http://schemas.xmlsoap.org/soap/envelope/"
    Const Soap12Namespace As String = "http://www.w3.org/2003/05/soap-envelope"
    ' The program's modMain.WebKey and the fixed middle part of the key its callers pass.
    Const ProgramWebKey As String = "YOUR_WEB_KEY"
    Const KeyPart As String = "KEY_PART_PLACEHOLDER"
    Const SmtpHost As String = "127.0.0.1"
    Const SmtpPort As Integer = 587

    Private DataFolder As String
    Private CloudDB As String

    Function Main(ByVal args() As String) As Integer
        Dim port As Integer = 8731
        If args.Length > 0 Then port = CInt(args(0))
        DataFolder = Path.GetFullPath(If(args.Length > 1, args(1), "webservice-data"))
        Directory.CreateDirectory(DataFolder)
        CloudDB = Path.Combine(DataFolder, "cloud.db")
        If Not File.Exists(CloudDB) Then CreateCloudDB()

        Dim listener As New HttpListener
        listener.Prefixes.Add("http://127.0.0.1:" & port & "/")
        listener.Start()
        Console.WriteLine("Web service on http://127.0.0.1:" & port & "/, data in " & DataFolder)
        Do
            Dim context As HttpListenerContext = listener.GetContext()
            Try
                Answer(context)
            Catch ex As Exception
                Console.WriteLine("Error: " & ex.Message)
            End Try
            context.Response.Close()
        Loop
    End Function

    ''' <summary>
    ''' Builds cloud.db from cloud.sql (copied beside the exe), one statement at a time.
    ''' </summary>
    Sub CreateCloudDB()
        Dim script As String = File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "cloud.sql"))
        Using cn As New SqliteConnection("Data Source=" & CloudDB)
            cn.Open()
            For Each statement As String In SplitStatements(script)
                Using cmd As New SqliteCommand(statement, cn)
                    cmd.ExecuteNonQuery()
                End Using
            Next
        End Using
    End Sub

    ''' <summary>
    ''' Splits a script at semicolons that are outside quotes and -- comments.
    ''' </summary>
    Function SplitStatements(ByVal script As String) As List(Of String)
        Dim list As New List(Of String)
        Dim sb As New StringBuilder
        Dim quote As Char = Nothing
        Dim i As Integer = 0
        While i < script.Length
            Dim c As Char = script(i)
            If quote <> Nothing Then
                If c = quote Then quote = Nothing
            ElseIf c = "'"c OrElse c = """"c Then
                quote = c
            ElseIf c = "-"c AndAlso i + 1 < script.Length AndAlso script(i + 1) = "-"c Then
                Dim eol As Integer = script.IndexOf(vbLf, i)
                If eol < 0 Then eol = script.Length
                i = eol
                Continue While
            ElseIf c = ";"c Then
                If sb.ToString.Trim <> "" Then list.Add(sb.ToString)
                sb.Clear()
                i += 1
                Continue While
            End If
            sb.Append(c)
            i += 1
        End While
        If sb.ToString.Trim <> "" Then list.Add(sb.ToString)
        Return list
    End Function

    Sub Answer(ByVal context As HttpListenerContext)
        Dim response As HttpListenerResponse = context.Response
        ' Any request other than a POST gets only this one plain-text line, where an ASP.NET .asmx
        ' service answers a GET with an HTML help page listing its web methods.
        If context.Request.HttpMethod <> "POST" Then
            ' The service page, for a plain GET.
            Send(response, 200, "text/plain; charset=utf-8", "iScopeWebService")
            Return
        End If

        Dim body As String
        Using reader As New StreamReader(context.Request.InputStream, Encoding.UTF8)
            body = reader.ReadToEnd()
        End Using
        Dim soapNamespace As String = Soap11Namespace
        Dim operation As String = ""
        Dim result As String
        Try
            Dim doc As New XmlDocument
            doc.LoadXml(body)
            soapNamespace = doc.DocumentElement.NamespaceURI
            Dim request As XmlNode = Nothing
            For Each n As XmlNode In doc.DocumentElement.ChildNodes
                If n.LocalName = "Body" Then
                    For Each m As XmlNode In n.ChildNodes
                        If m.NodeType = XmlNodeType.Element Then request = m : Exit For
                    Next
                End If
            Next
            operation = request.LocalName
            Dim argument As String = ""
            For Each m As XmlNode In request.ChildNodes
                If m.NodeType = XmlNodeType.Element Then argument = m.InnerText : Exit For
            Next
            Console.WriteLine(Now.ToString("s") & " " & operation)
            Select Case operation
                Case "HelloWorld"
                    result = "Hello World"
                Case "Register"
                    result = Register(argument)
                Case "GetCloudConnectionString"
                    result = "Data Source=" & CloudDB
                Case "SendEmail"
                    result = SendEmail(argument)
                Case "UsageData"
                    result = UsageData(argument)
                Case Else
                    Throw New ApplicationException("Unknown web method " & operation)
            End Select
        Catch ex As Exception
            SendFault(response, soapNamespace, ex.Message)
            Return
        End Try

        Dim xml As String = "<?xml version=""1.0"" encoding=""utf-8""?>" &
            "<soap:Envelope xmlns:soap=""" & soapNamespace & """><soap:Body>" &
            "<" & operation & "Response xmlns=""" & ServiceNamespace & """>" &
            "<" & operation & "Result>" & System.Security.SecurityElement.Escape(result) & "</" & operation & "Result>" &
            "</" & operation & "Response></soap:Body></soap:Envelope>"
        Send(response, 200, ContentType(soapNamespace), xml)
    End Sub

    Function ContentType(ByVal soapNamespace As String) As String
        If soapNamespace = Soap12Namespace Then Return "application/soap+xml; charset=utf-8"
        Return "text/xml; charset=utf-8"
    End Function

    Sub SendFault(ByVal response As HttpListenerResponse, ByVal soapNamespace As String, ByVal message As String)
        Dim text As String = System.Security.SecurityElement.Escape(message)
        Dim fault As String
        If soapNamespace = Soap12Namespace Then
            fault = "<soap:Fault><soap:Code><soap:Value>soap:Receiver</soap:Value></soap:Code>" &
                "<soap:Reason><soap:Text xml:lang=""en"">" & text & "</soap:Text></soap:Reason></soap:Fault>"
        Else
            soapNamespace = Soap11Namespace
            fault = "<soap:Fault><faultcode>soap:Server</faultcode><faultstring>" & text & "</faultstring></soap:Fault>"
        End If
        Send(response, 500, ContentType(soapNamespace), "<?xml version=""1.0"" encoding=""utf-8""?>" &
            "<soap:Envelope xmlns:soap=""" & soapNamespace & """><soap:Body>" & fault & "</soap:Body></soap:Envelope>")
    End Sub

    Sub Send(ByVal response As HttpListenerResponse, ByVal status As Integer, ByVal type As String, ByVal text As String)
        Dim bytes() As Byte = Encoding.UTF8.GetBytes(text)
        response.StatusCode = status
        response.ContentType = type
        response.ContentLength64 = bytes.Length
        response.OutputStream.Write(bytes, 0, bytes.Length)
    End Sub

    ''' <summary>
    ''' Decrypts a payload with the key the program's callers use; Nothing when it cannot be read.
    ''' </summary>
    Function Decrypt(ByVal payload As String) As String
        Try
            Dim sec As New iScopeDLL.Security
            Return sec.DecryptText(payload, ProgramWebKey & KeyPart & sec.WebKey)
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Sign-up: "CustomerNo|First|Last|Company|Addr1|Addr2|Addr3|Addr4|Email|PCID" (CustomerNo 0 when
    ''' new) gives the customer number: the known one for a known e-mail, else a new one, added to
    ''' iScopeCustomers and to registrations.txt ("CustomerNo|Email|PCID" lines). No licence is given.
    ''' </summary>
    Function Register(ByVal payload As String) As String
        Dim s As String = Decrypt(payload)
        Dim f() As String = If(s Is Nothing, New String() {}, s.Split("|"c))
        If f.Length <> 10 OrElse Not IsNumeric(f(0)) OrElse f(8).Trim = "" Then Return "Error: the registration could not be read"

        Dim registrations As String = Path.Combine(DataFolder, "registrations.txt")
        If File.Exists(registrations) Then
            For Each line As String In File.ReadAllLines(registrations)
                Dim r() As String = line.Split("|"c)
                If String.Compare(r(1), f(8).Trim, True) = 0 Then Return r(0)
            Next
        End If

        Dim id As Long
        Using cn As New SqliteConnection("Data Source=" & CloudDB)
            cn.Open()
            Using cmd As New SqliteCommand("INSERT INTO iScopeCustomers (FirstName, LastName, CompanyName) VALUES (?, ?, ?)", cn)
                cmd.Parameters.AddWithValue(Nothing, f(1))
                cmd.Parameters.AddWithValue(Nothing, f(2))
                cmd.Parameters.AddWithValue(Nothing, f(3))
                cmd.ExecuteNonQuery()
            End Using
            Using cmd As New SqliteCommand("SELECT last_insert_rowid()", cn)
                id = CLng(cmd.ExecuteScalar())
            End Using
        End Using
        File.AppendAllText(registrations, id & "|" & f(8).Trim & "|" & f(9) & vbLf)
        Return CStr(id)
    End Function

    ''' <summary>
    ''' Suggestion box: "CustomerNo|Suggestion Box|text" goes by mail to the local SMTP server.
    ''' </summary>
    Function SendEmail(ByVal payload As String) As String
        Dim s As String = Decrypt(payload)
        Dim f() As String = If(s Is Nothing, New String() {}, s.Split("|"c))
        If f.Length <> 3 Then Return "Error: the message could not be read"

        Using mail As New Mail.MailMessage("webservice@localhost", "suggestions@localhost", f(1) & " - customer " & f(0), f(2))
            Using smtp As New Mail.SmtpClient(SmtpHost, SmtpPort)
                smtp.Send(mail)
            End Using
        End Using
        Return "OK"
    End Function

    ''' <summary>
    ''' Usage rows: "CustomerNo|ProjectName|Section^Code^Process^Definition^Occurs|..." are kept, one
    ''' line each, in usage.txt beside cloud.db.
    ''' </summary>
    Function UsageData(ByVal payload As String) As String
        Dim s As String = Decrypt(payload)
        If s Is Nothing OrElse s.Split("|"c).Length < 2 Then Return "Error: the usage data could not be read"
        File.AppendAllText(Path.Combine(DataFolder, "usage.txt"), s & vbLf)
        Return "OK"
    End Function

End Module
