' Stand-in, on this machine, for the four CRM web APIs that the suite's "Post Now" buttons call:
' 003_capsuleCrmapi, 005_WindowsApplication1 (Zoho), 006_lesscrmapi and 007_agilecrmapi. Its
' behaviour comes from what those callers send and read, not from the CRMs' published APIs.
'
' mono crmapi.exe PORT RECORDFILE CAPSULETOKEN LESSUSERCODE LESSAPITOKEN AGILEWEBNAME AGILETOKEN ZOHOAUTHTOKEN
'
' It listens on http://127.0.0.1:PORT/ until it is stopped. AGILETOKEN is the Base64 text that
' 007's "Make Base64 Token" makes. A part posts here when its INI holds apiurl=http://127.0.0.1:PORT
' in [System]. Each accepted record is appended to RECORDFILE as one line: the API's name, a
' space, the record as it arrived.
Module CrmApi
    Dim arg() As String

    Sub Main(args() As String)
        arg = args
        Dim listener As New HttpListener()
        listener.Prefixes.Add("http://127.0.0.1:" & arg(0) & "/")
        listener.Start()
        Console.WriteLine("crmapi listening on 127.0.0.1:" & arg(0))
        Do
            Dim context As HttpListenerContext = listener.GetContext()
            Try
                Answer(context)
            Catch e As Exception
                Console.WriteLine(e.Message)
                context.Response.Abort()
            End Try
        Loop
    End Sub

    Sub Answer(context As HttpListenerContext)
        Dim req As HttpListenerRequest = context.Request
        Dim body As String = New StreamReader(req.InputStream, Encoding.UTF8).ReadToEnd()
        Dim path As String = req.Url.AbsolutePath
        Dim auth As String = req.Headers("Authorization")

        If path = "/api/v2/parties" Then
            ' 003: the JSON record is the body, with "Authorization: Bearer TOKEN". The caller
            ' only needs a success status.
            If auth <> "Bearer " & arg(2) Then
                Send(context, 401, "{""error"":""bad token""}")
            ElseIf Not IsJson(body) Then
                Send(context, 400, "{""error"":""bad record""}")
            Else
                Keep("capsule", body)
                Send(context, 201, body)
            End If
        ElseIf path = "/" And req.QueryString("Function") = "CreateContact" Then
            ' 006: UserCode, APIToken and the JSON record (Parameters) are in the address.
            Dim record As String = req.QueryString("Parameters")
            If req.QueryString("UserCode") <> arg(3) Or req.QueryString("APIToken") <> arg(4) Then
                Send(context, 401, "{""Success"":false,""Error"":""bad user code or token""}")
            ElseIf Not IsJson(record) Then
                Send(context, 400, "{""Success"":false,""Error"":""bad record""}")
            Else
                Keep("less", record)
                Send(context, 200, "{""Success"":true}")
            End If
        ElseIf path = "/" & arg(5) & "/dev/api/contacts" Then
            ' 007: the web name leads the path, the JSON record is the body, with
            ' "Authorization: Basic TOKEN". The caller shows the reply text.
            If auth <> "Basic " & arg(6) Then
                Send(context, 401, "{""error"":""bad token""}")
            ElseIf Not IsJson(body) Then
                Send(context, 400, "{""error"":""bad record""}")
            Else
                Keep("agile", body)
                Send(context, 200, "{""saved"":true}")
            End If
        ElseIf path = "/crm/private/xml/Leads/insertRecords" Then
            ' 005: authtoken is in the address; the form fields scope (crmapi) and xmlData, the XML
            ' record, are the body. The caller reads the element name between "</message></" and
            ' "></response>": "error" is a failure, anything else a success, so both answers are 200.
            Dim form = HttpUtility.ParseQueryString(body)
            Dim record As String = form("xmlData")
            If req.QueryString("authtoken") <> arg(7) Then
                Send(context, 200, "<response><error><message>bad authtoken</message></error></response>")
            ElseIf form("scope") <> "crmapi" Then
                Send(context, 200, "<response><error><message>bad scope</message></error></response>")
            ElseIf Not IsXml(record) Then
                Send(context, 200, "<response><error><message>bad xmlData</message></error></response>")
            Else
                Keep("zoho", record)
                Send(context, 200, "<response><result><message>record added</message></result></response>")
            End If
        Else
            Send(context, 404, "no such API here")
        End If
    End Sub

    ' A JSON object; its names may repeat, as 006 writes "" for each custom field without a name.
    Function IsJson(text As String) As Boolean
        Try
            Using reader = JsonReaderWriterFactory.CreateJsonReader(Encoding.UTF8.GetBytes(text), XmlDictionaryReaderQuotas.Max)
                Return XElement.Load(reader).Attribute("type").Value = "object"
            End Using
        Catch
            Return False
        End Try
    End Function

    Function IsXml(text As String) As Boolean
        Try
            XDocument.Parse(text)
            Return True
        Catch
            Return False
        End Try
    End Function

    Sub Keep(api As String, record As String)
        File.AppendAllText(arg(1), api & " " & record & Environment.NewLine)
    End Sub

    Sub Send(context As HttpListenerContext, status As Integer, text As String)
        Dim bytes() As Byte = Encoding.UTF8.GetBytes(text)
        context.Response.StatusCode = status
        context.Response.OutputStream.Write(bytes, 0, bytes.Length)
        context.Response.Close()
    End Sub
End Module
