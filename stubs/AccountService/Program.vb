' Stand-in for the account and licence web service whose SOAP 1.1 client is src/syvirpcd/Reference.vb
' (namespace https://www.pcd-service.example/, document/literal). It is a licence server, so this
' stand-in always refuses: each known operation answers False, an unknown SOAPAction gets a SOAP Fault.
' Usage: AccountService.exe [port]   (default 8731; any path is accepted). Runs until killed.
Module Program

    Const Ns As String = "https://www.pcd-service.example/"
    ReadOnly Operations() As String = {"Log", "Zenvetix_getcmauth", "Zenvetix_setcname", "Zenvetix_setauth"}

    Sub Main(args() As String)
        Dim port As Integer = 8731
        If args.Length > 0 Then port = Integer.Parse(args(0))
        Dim prefix As String = "http://localhost:" & port & "/"
        Dim listener As New HttpListener()
        listener.Prefixes.Add(prefix)
        listener.Start()
        Console.WriteLine("Account service stand-in listening on " & prefix)
        Do
            Dim context As HttpListenerContext = listener.GetContext()
            Try
                Answer(context)
            Catch ex As Exception
                Console.Error.WriteLine(ex.Message)
            End Try
        Loop
    End Sub

    Sub Answer(context As HttpListenerContext)
        Using reader As New StreamReader(context.Request.InputStream)
            reader.ReadToEnd()
        End Using
        Dim response As HttpListenerResponse = context.Response
        If context.Request.HttpMethod <> "POST" Then
            response.StatusCode = 405
            response.Close()
            Return
        End If
        Dim action As String = If(context.Request.Headers("SOAPAction"), "").Trim(""""c)
        Dim op As String = If(action.StartsWith(Ns, StringComparison.Ordinal), action.Substring(Ns.Length), "")
        Dim body As String
        If Array.IndexOf(Operations, op) >= 0 Then
            response.StatusCode = 200
            body = "<" & op & "Response xmlns=""" & Ns & """><" & op & "Result>false</" & op & "Result></" & op & "Response>"
        Else
            response.StatusCode = 500
            body = "<soap:Fault><faultcode>soap:Client</faultcode><faultstring>Unknown SOAPAction: " &
                System.Security.SecurityElement.Escape(action) & "</faultstring></soap:Fault>"
        End If
        Dim envelope As String = "<?xml version=""1.0"" encoding=""utf-8""?>" &
            "<soap:Envelope xmlns:soap=""http://schemas.xmlsoap.org/soap/envelope/"">" &
            "<soap:Body>" & body & "</soap:Body></soap:Envelope>"
        Dim bytes() As Byte = New UTF8Encoding(False).GetBytes(envelope)
        response.ContentType = "text/xml; charset=utf-8"
        response.ContentLength64 = bytes.Length
        response.OutputStream.Write(bytes, 0, bytes.Length)
        response.Close()
    End Sub

End Module
