' Stand-in for the maker's web server (www.galretor.example and www.milerex.example), reached
' through http_proxy=http://127.0.0.1:PORT. It serves the two texts that name the protocol script,
' the protocol script itself, the error-report script and the setup download. Its state lives in
' the data folder: release.txt (Version, ReleaseDate, WhatsNewSS, SetupFile) and the files it
' writes there (requests.log, feedback.log, errors.log, subscribers.txt). Licence requests are
' always refused.
'
' Start: mono ServerStub.exe PORT DATAFOLDER
Public Module Server

    ''' <summary>
    ''' Start opens an HttpListener on every host name at the given port and hands it to one
    ''' background thread, so requests are answered one at a time in the order they arrive, while
    ''' Main blocks forever. Handle rebuilds a full address, reads the form fields, logs the
    ''' request, then routes by host and path. The answers come from files read again on each
    ''' request, so release.txt can change while the server runs. An exception while handling
    ''' becomes a 500 reply carrying its message, and the loop ends once the listener stops.
    ''' </summary>
    Public Const ScriptAddress As String = "http://www.galretor.example/core-system/uframework.pl"
    Public Const SetupAddress As String = "http://www.galretor.example/download/prerec-setup.exe"

    Sub Main(ByVal args As String())
        Start(CInt(args(0)), args(1))
        Console.WriteLine("Listening on port " & args(0))
        Threading.Thread.Sleep(Threading.Timeout.Infinite)
    End Sub

    Public Function Start(ByVal port As Integer, ByVal dataFolder As String) As HttpListener
        Dim listener As New HttpListener()
        listener.Prefixes.Add("http://*:" & port & "/")
        listener.Start()
        Dim worker As New Threading.Thread(Sub() Serve(listener, dataFolder)) With {.IsBackground = True}
        worker.Start()
        Return listener
    End Function

    Private Sub Serve(ByVal listener As HttpListener, ByVal dataFolder As String)
        Do While listener.IsListening
            Dim context As HttpListenerContext
            Try
                context = listener.GetContext()
            Catch ex As Exception
                Exit Do
            End Try
            Try
                Handle(context, dataFolder)
            Catch ex As Exception
                Reply(context, ex.Message, 500)
            End Try
        Loop
    End Sub

    Private Sub Handle(ByVal context As HttpListenerContext, ByVal dataFolder As String)
        Dim rawUrl As String = context.Request.RawUrl
        ' A request sent through the proxy carries the full address; a direct one only its path.
        If rawUrl.StartsWith("/") Then rawUrl = "http://" & context.Request.Headers("Host") & rawUrl
        Dim address As New Uri(rawUrl)
        Dim fields As Dictionary(Of String, String) = ReadForm(context.Request)
        File.AppendAllText(Path.Combine(dataFolder, "requests.log"), context.Request.HttpMethod & " " & rawUrl & " " & If(fields.ContainsKey("request"), fields("request"), "") & vbLf)

        Select Case address.Host & address.AbsolutePath
            Case "www.galretor.example/uframework-url.txt", "www.milerex.example/galretor-uframework-update-script-down.txt"
                Reply(context, ScriptAddress)
            Case "www.galretor.example/core-system/uframework.pl"
                If context.Request.HttpMethod <> "POST" Then
                    Reply(context, "Page " & address.Query)
                ElseIf fields("request") = "DeActivation" Then
                    Reply(context, "The licence server refuses this request.", 403)
                Else
                    Reply(context, Answer(fields, dataFolder))
                End If
            Case "www.galretor.example/core-system/uframework-uerrors.pl"
                File.AppendAllText(Path.Combine(dataFolder, "errors.log"), String.Join(" | ", fields.Select(Function(f) f.Key & "=" & f.Value)) & vbLf)
                Reply(context, "Received=1")
            Case "www.galretor.example/download/prerec-setup.exe"
                Dim setup As Byte() = File.ReadAllBytes(SetupFile(dataFolder))
                context.Response.ContentLength64 = setup.Length
                context.Response.OutputStream.Write(setup, 0, setup.Length)
                context.Response.Close()
            Case Else
                Reply(context, "Not found", 404)
        End Select
    End Sub

    ''' <summary>The answer lines Key=Value to a request of the protocol script.</summary>
    Private Function Answer(ByVal fields As Dictionary(Of String, String), ByVal dataFolder As String) As String
        Dim request As String = fields("request")
        Select Case True
            Case request = "Updates", request = "WinStartup", request = "Install"
                Dim release As String = String.Join(vbLf, File.ReadAllLines(Path.Combine(dataFolder, "release.txt")).Where(Function(l) Not l.StartsWith("SetupFile=")))
                Return release & vbLf & "SetupEXE=" & SetupAddress & vbLf & "SetupSize=" & New FileInfo(SetupFile(dataFolder)).Length
            Case request = "Uninstall"
                Return "Uninstalled=1"
            Case request.StartsWith("Activation: ")
                Return "ActivationResult=2"
            Case request.StartsWith("Feedback: ")
                File.AppendAllText(Path.Combine(dataFolder, "feedback.log"), fields("pcid") & " " & request & vbLf)
                Return "FeedbackResult=1"
            Case request.StartsWith("Subscription: ")
                Dim email As String = request.Substring("Subscription: ".Length)
                If Not Text.RegularExpressions.Regex.IsMatch(email, "^[^@\s]+@[^@\s]+\.[^@\s]+$") Then Return "SubscriptionStatus=0"
                Dim subscribers As String = Path.Combine(dataFolder, "subscribers.txt")
                If File.Exists(subscribers) AndAlso File.ReadAllLines(subscribers).Contains(email) Then Return "SubscriptionStatus=3"
                File.AppendAllText(subscribers, email & vbLf)
                Return "SubscriptionStatus=1"
        End Select
        Return ""
    End Function

    Private Function SetupFile(ByVal dataFolder As String) As String
        Dim line As String = File.ReadAllLines(Path.Combine(dataFolder, "release.txt")).First(Function(l) l.StartsWith("SetupFile="))
        Return Path.Combine(dataFolder, line.Substring("SetupFile=".Length))
    End Function

    Private Function ReadForm(ByVal request As HttpListenerRequest) As Dictionary(Of String, String)
        Dim fields As New Dictionary(Of String, String)
        If Not request.HasEntityBody Then Return fields
        Using reader As New StreamReader(request.InputStream)
            For Each pair As String In reader.ReadToEnd().Split("&"c)
                Dim parts As String() = pair.Split("="c)
                If parts.Length = 2 Then fields(Uri.UnescapeDataString(parts(0).Replace("+", " "))) = Uri.UnescapeDataString(parts(1).Replace("+", " "))
            Next
        End Using
        Return fields
    End Function

    Private Sub Reply(ByVal context As HttpListenerContext, ByVal text As String, Optional ByVal status As Integer = 200)
        Dim body As Byte() = System.Text.Encoding.UTF8.GetBytes(text)
        context.Response.StatusCode = status
        context.Response.ContentLength64 = body.Length
        context.Response.OutputStream.Write(body, 0, body.Length)
        context.Response.Close()
    End Sub

End Module
