' A stand-in for the vendor's web servers (update check, update download, credit account, bug report),
' which this machine can't reach. It listens on http://127.0.0.1:PORT/ and answers by the file name asked:
' LatestVersion.hwl, CALRENO.exe, debug.php, credits.php; POST /test/pay is for tests only.
' Start: VendorServer PORT [--latest 3.1] [--exe path\CALRENO.exe] [--data DIR]
Public Module Server
    Public Latest As String = ""
    Public ExeFile As String = ""
    Public DataDir As String = IO.Path.Combine(IO.Path.GetTempPath(), "VendorServer")
    ' Every account starts unknown and unpaid; only POST /test/pay (a test's own call) makes one paid.
    ReadOnly Passwords As New Dictionary(Of String, String)
    ReadOnly Paid As New Dictionary(Of String, Integer)
    ReadOnly Answers As New Dictionary(Of String, String)

    Sub Main(args As String())
        Dim port = 8080
        For i = 0 To args.Length - 1
            Select Case args(i)
                Case "--port" : port = CInt(args(i + 1))
                Case "--latest" : Latest = args(i + 1)
                Case "--exe" : ExeFile = args(i + 1)
                Case "--data" : DataDir = args(i + 1)
                Case Else : If i = 0 Then port = CInt(args(0))
            End Select
        Next
        Start(port)
        Console.WriteLine($"Vendor server on http://127.0.0.1:{port}/ (latest {Latest}, exe {ExeFile}, data {DataDir})")
        Threading.Thread.Sleep(Threading.Timeout.Infinite)
    End Sub

    ''' <summary>Listens on 127.0.0.1:port and answers on a background thread until the listener is stopped.</summary>
    Public Function Start(port As Integer) As HttpListener
        Dim listener As New HttpListener()
        listener.Prefixes.Add($"http://127.0.0.1:{port}/")
        listener.Start()
        Dim t As New Threading.Thread(Sub() Serve(listener)) With {.IsBackground = True}
        t.Start()
        Return listener
    End Function

    Sub Serve(listener As HttpListener)
        Do
            Dim c As HttpListenerContext
            Try
                c = listener.GetContext()
            Catch ex As Exception
                Exit Do
            End Try
            Dim status = 200, body As Byte() = {}
            Try
                Dim f = c.Request.QueryString
                If c.Request.HttpMethod = "POST" Then f = Web.HttpUtility.ParseQueryString(New IO.StreamReader(c.Request.InputStream).ReadToEnd())
                Select Case If(c.Request.Url.AbsolutePath = "/test/pay", "pay", IO.Path.GetFileName(c.Request.Url.AbsolutePath))
                    Case "LatestVersion.hwl" : body = Text.Encoding.UTF8.GetBytes(Latest)
                    Case "CALRENO.exe" : If IO.File.Exists(ExeFile) Then body = IO.File.ReadAllBytes(ExeFile) Else status = 404
                    Case "debug.php"
                        IO.Directory.CreateDirectory(DataDir)
                        IO.File.AppendAllText(IO.Path.Combine(DataDir, "bugreports.txt"), $"{Now:s} {f("f")} {f("txt")}{Environment.NewLine}")
                        body = Text.Encoding.UTF8.GetBytes("text written")
                    Case "credits.php" : body = Text.Encoding.UTF8.GetBytes(Credits(f))
                    Case "pay"
                        Passwords(f("username")) = f("password")
                        Paid(f("username")) = CInt(f("credits"))
                        body = Text.Encoding.UTF8.GetBytes(Json("status", "ok", "credits", f("credits")))
                    Case Else : status = 404
                End Select
            Catch ex As Exception
                status = 500 : body = Text.Encoding.UTF8.GetBytes(ex.Message)
            End Try
            Console.WriteLine($"{Now:T} {c.Request.HttpMethod} {c.Request.Url.PathAndQuery} -> {status} {If(body.Length > 200, body.Length & " bytes", Text.Encoding.UTF8.GetString(body))}")
            Try
                c.Response.StatusCode = status
                c.Response.ContentLength64 = body.Length
                c.Response.OutputStream.Write(body, 0, body.Length)
                c.Response.Close()
            Catch ex As Exception
            End Try
        Loop
    End Sub

    ''' <summary>The credit account: action balance or transfer, answered as a flat JSON object of strings.</summary>
    Function Credits(f As NameValueCollection) As String
        Dim user = If(f("username"), "")
        Dim known = Passwords.ContainsKey(user) AndAlso Passwords(user) = f("password")
        Select Case f("action")
            Case "balance"
                If known Then Return Json("status", "ok", "credits", Paid(user).ToString())
                Return Json("status", "error", "message", "Unknown account or wrong password.")
            Case "transfer"
                Dim amount = CInt(Val(f("amount"))), id = If(f("requestId"), ""), key = user & vbTab & id
                If known AndAlso id <> "" AndAlso Answers.ContainsKey(key) Then Return Answers(key)
                If Not known OrElse amount <= 0 OrElse Paid(user) < amount Then Return Json("status", "error", "message", "No paid credits on this account.")
                Paid(user) -= amount
                Dim answer = Json("status", "ok", "credits", amount.ToString(), "requestId", id)
                If id <> "" Then Answers(key) = answer
                Return answer
        End Select
        Return Json("status", "error", "message", "Unknown action.")
    End Function

    Function Json(ParamArray kv As String()) As String
        Dim parts As New List(Of String)
        For i = 0 To kv.Length - 1 Step 2
            parts.Add($"""{kv(i)}"":""{kv(i + 1).Replace("\", "\\").Replace("""", "\""")}""")
        Next
        Return "{" & String.Join(",", parts) & "}"
    End Function
End Module
