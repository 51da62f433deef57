<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>Starts the built program the way a user does: mono PreRec.exe args.</summary>
Module Helpers
    ''' <summary>
    ''' The built program is expected in the folder the test assembly runs from.
    ''' </summary>
    Public ReadOnly ExePath As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "PreRec.exe")

    Public Function StartProgram(ByVal arguments As String, Optional ByVal environment As Dictionary(Of String, String) = Nothing) As Process
        ' The path is quoted so that a folder with spaces stays one argument. With UseShellExecute
        ' off, EnvironmentVariables starts as a copy of this process's environment, so the child
        ' inherits the proxy, PATH and log variables that StubServer.Ensure sets.
        Dim info As New ProcessStartInfo("mono", """" & ExePath & """ " & arguments) With {.UseShellExecute = False}
        ' This is set before the caller's entries, so a caller can override it.
        info.EnvironmentVariables("MONO_IOMAP") = "all"
        If environment IsNot Nothing Then
            For Each pair In environment
                info.EnvironmentVariables(pair.Key) = pair.Value
            Next
        End If
        ' The method does not wait for the process, and the caller must dispose the returned
        ' object.
        Return Process.Start(info)
    End Function

    ''' <summary>Ids of the running copies of the program whose arguments are exactly arguments.</summary>
    Public Function RunningCopies(ByVal arguments As String) As List(Of Integer)
        Dim found As New List(Of Integer)
        ' Each numeric folder under /proc is one process, and its cmdline file holds that
        ' process's arguments separated by NUL characters.
        For Each folder As String In Directory.GetDirectories("/proc")
            Dim id As Integer
            If Not Integer.TryParse(Path.GetFileName(folder), id) Then Continue For
            Try
                ' For "mono\0/x/PreRec.exe\0protocol3\0", trimming the last NUL and splitting
                ' gives three parts, and only the last two are checked. Only the final entry is
                ' compared with arguments, so only a single-word argument string can match.
                ' Processes that end or refuse access while being read raise an exception and are
                ' skipped.
                Dim parts As String() = File.ReadAllText(Path.Combine(folder, "cmdline")).TrimEnd(ChrW(0)).Split(ChrW(0))
                If parts.Length >= 2 AndAlso parts(parts.Length - 2).EndsWith("PreRec.exe") AndAlso parts(parts.Length - 1) = arguments Then found.Add(id)
            Catch ex As Exception
            End Try
        Next
        Return found
    End Function

    ''' <summary>Waits until condition holds or seconds pass, pumping messages meanwhile.</summary>
    Public Function WaitFor(ByVal condition As Func(Of Boolean), ByVal seconds As Integer) As Boolean
        ' The condition is checked before the deadline. A condition that already holds returns
        ' True at once, and there is always at least one check, even with zero seconds.
        Dim until As DateTime = DateTime.Now.AddSeconds(seconds)
        Do Until condition()
            If DateTime.Now > until Then Return False
            ' Pumping messages lets Windows Forms timers and form events on this thread run while
            ' waiting, which AnswerMessageBoxes and the windows under test rely on.
            Application.DoEvents()
            Threading.Thread.Sleep(50)
        Loop
        Return True
    End Function
End Module

''' <summary>
''' One stand-in server for the whole test run, on a free port, reached through http_proxy by this
''' process and by every copy of the program that it starts.
''' </summary>
Module StubServer
    ''' <summary>
    ''' The folder is new for each test run, so logs and request counts start empty.
    ''' </summary>
    Public ReadOnly DataFolder As String = Path.Combine(Path.GetTempPath(), "prerec-tests-" & Guid.NewGuid().ToString("N"))
    Public ReadOnly BrowserLog As String = Path.Combine(DataFolder, "browser.log")
    Public ReadOnly SetupLog As String = Path.Combine(DataFolder, "setup.log")
    ''' <summary>
    ''' Port and Listener are shared by all tests. A test that stops the listener starts it again on
    ''' the same Port, because http_proxy already names that port.
    ''' </summary>
    Public Port As Integer
    Public Listener As Net.HttpListener

    Public Sub Ensure()
        ' xUnit builds a new test object for each test and each constructor calls this method, so
        ' only the first call does the setup.
        If Listener IsNot Nothing Then Return
        Directory.CreateDirectory(DataFolder)
        ' Binding port 0 lets the system pick a free port. The probe is stopped at once so the
        ' server can bind the same number.
        Dim probe As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        probe.Start()
        Port = CType(probe.LocalEndpoint, Net.IPEndPoint).Port
        probe.Stop()
        ' release.txt must exist before the server answers its first request.
        WriteRelease("3.5.0.0")
        Listener = ServerStub.Server.Start(Port, DataFolder)
        Dim stubs As String = AppDomain.CurrentDomain.BaseDirectory
        ' Walks up the parent folders of the test output until one of them holds stubs/xdg-open.
        Do Until File.Exists(Path.Combine(stubs, "stubs", "xdg-open"))
            stubs = Path.GetDirectoryName(stubs.TrimEnd("/"c))
        Loop
        ' These are set on this process so every program started later inherits them. The stubs
        ' folder goes first on PATH, so its commands are found before any system ones.
        Environment.SetEnvironmentVariable("http_proxy", "http://127.0.0.1:" & Port)
        Environment.SetEnvironmentVariable("PATH", Path.Combine(stubs, "stubs") & ":" & Environment.GetEnvironmentVariable("PATH"))
        Environment.SetEnvironmentVariable("PREREC_BROWSER_LOG", BrowserLog)
        Environment.SetEnvironmentVariable("PREREC_SETUP_LOG", SetupLog)
    End Sub

    Public Sub WriteRelease(ByVal version As String, Optional ByVal releaseDate As String = "1797465600")
        ' Each entry is one Key=Value line. SetupFile points at SetupStub.exe beside the tests,
        ' and the server tests expect that file's length back as SetupSize.
        File.WriteAllLines(Path.Combine(DataFolder, "release.txt"), {"Version=" & version, "ReleaseDate=" & releaseDate,
            "WhatsNewSS=What is new", "SetupFile=" & Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "SetupStub.exe")})
    End Sub

    ''' <summary>The text of a file the server or a stand-in writes, or "" before it exists.</summary>
    Public Function ReadLog(ByVal name As String) As String
        Dim file As String = Path.Combine(DataFolder, name)
        ' A missing file reads as "", so Contains checks fail as assertions instead of throwing.
        If Not IO.File.Exists(file) Then Return ""
        Return IO.File.ReadAllText(file)
    End Function

    ''' <summary>Runs action, closing each message box it opens; returns the boxes' texts.</summary>
    Public Function AnswerMessageBoxes(ByVal action As Action) As List(Of String)
        Dim texts As New List(Of String)
        ' A Windows Forms timer ticks on this thread only while messages are pumped, which happens
        ' inside a modal box's own loop or inside a WaitFor within action.
        Dim closer As New Timer With {.Interval = 100}
        AddHandler closer.Tick, Sub()
                                    ' The forms are copied to a list first because closing a form
                                    ' changes OpenForms during the loop.
                                    For Each box As Form In Application.OpenForms.Cast(Of Form).ToList()
                                        If TypeOf box Is UF_MsgBox Then
                                            texts.Add(CType(box, UF_MsgBox).Label2.Text)
                                            CType(box, UF_MsgBox).OKButton.PerformClick()
                                        End If
                                        ' The platform's own message box form keeps its text in a
                                        ' non-public field, which is read through reflection.
                                        If box.GetType().Name <> "MessageBoxForm" Then Continue For
                                        texts.Add(CStr(box.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(box)))
                                        box.Close()
                                    Next
                                End Sub
        closer.Start()
        Try
            action()
        Finally
            ' The timer is stopped even when action throws, so no stray timer closes boxes in
            ' later tests.
            closer.Stop()
        End Try
        Return texts
    End Function
End Module

Module RunValues
    ''' <summary>
    ''' This is the per-user start-up list. Tests read it to check what install, uninstall and the
    ''' start-with-computer option wrote.
    ''' </summary>
    Public Const RunKey As String = "Software\Microsoft\Windows\CurrentVersion\Run"

    ''' <summary>A start-up value as the registry holds it now ("" when missing).</summary>
    Public Function RunValue(ByVal name As String) As String
        Using key As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(RunKey)
            ' A missing key reads as "", the same as a missing value.
            If key Is Nothing Then Return ""
            Return CStr(key.GetValue(name, ""))
        End Using
    End Function
End Module
