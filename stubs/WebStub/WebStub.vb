' Stand-in for the launcher's web servers (updates.example, servers.example and ecw.example),
' which are not to be had here. The launcher keeps its URLs and reaches this through
' http_proxy=http://127.0.0.1:PORT. Settings (environment): ECW_STUB_PORT (default 8401),
' ECW_STUB_DATA (the data folder, read at each request; default stubs/WebStub/data, beside the build output)
' and ECW_UPDATE_FILE (the launcher build served as update2.exe).
Module WebStub

    Sub Main()
        Dim port = If(Environment.GetEnvironmentVariable("ECW_STUB_PORT"), "8401")
        Dim listener As New HttpListener()
        listener.Prefixes.Add("http://*:" & port & "/")
        listener.Start()
        Console.WriteLine("Web stand-in on port " & port)
        Do
            Dim context = listener.GetContext()
            Dim body = Answer(context.Request)
            If body Is Nothing Then
                context.Response.StatusCode = 404
                body = Encoding.UTF8.GetBytes("Not found")
            End If
            context.Response.OutputStream.Write(body, 0, body.Length)
            context.Response.Close()
        Loop
    End Sub

    Function Answer(request As HttpListenerRequest) As Byte()
        Dim data = If(Environment.GetEnvironmentVariable("ECW_STUB_DATA"), Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "data"))
        Select Case request.Url.Host & request.Url.AbsolutePath
            Case "updates.example/clientservice/update/main/version.php"
                Return Encoding.UTF8.GetBytes(File.ReadAllText(Path.Combine(data, "version.txt")).Trim())
            Case "updates.example/clientservice/update/main/update2.exe"
                Dim update = Environment.GetEnvironmentVariable("ECW_UPDATE_FILE")
                If update <> "" AndAlso File.Exists(update) Then Return File.ReadAllBytes(update)
            Case "servers.example/serverlistxml.php"
                Return File.ReadAllBytes(Path.Combine(data, "servers.xml"))
            Case "ecw.example/admin/User/client/login.php"
                Return Encoding.UTF8.GetBytes(Login(New StreamReader(request.InputStream).ReadToEnd(), Path.Combine(data, "accounts.txt")))
            Case "ecw.example/bug/my_view_page.php"
                Return Encoding.UTF8.GetBytes("<html><body><h1>Bug tracker</h1><p>No issues reported.</p></body></html>")
        End Select
        Return Nothing
    End Function

    ' Checks ucusername and ucpassword (MD5 hex) against the accounts file: name,MD5,admin (yes/no).
    Function Login(form As String, accounts As String) As String
        Dim fields As New Dictionary(Of String, String)
        For Each pair In form.Split("&"c)
            Dim parts = pair.Split({"="c}, 2)
            fields(WebUtility.UrlDecode(parts(0))) = If(parts.Length > 1, WebUtility.UrlDecode(parts(1)), "")
        Next
        If Not fields.ContainsKey("ucusername") OrElse Not fields.ContainsKey("ucpassword") Then Return "Missing username or password"
        For Each line In File.ReadAllLines(accounts)
            Dim account = line.Split(","c)
            If account.Length = 3 AndAlso String.Equals(account(0), fields("ucusername"), StringComparison.OrdinalIgnoreCase) Then
                If Not String.Equals(account(1), fields("ucpassword"), StringComparison.OrdinalIgnoreCase) Then Return "Wrong password"
                Return If(account(2) = "yes", "Successful (A)", "Successful")
            End If
        Next
        Return "Unknown account"
    End Function
End Module
