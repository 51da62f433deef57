Imports Microsoft.Win32

''' <summary>The jobs that talk to the server, against the stand-in server.</summary>
Public Class ServerTests

    Public Sub New()
        ' This runs for every test, because xUnit creates a new instance each time, but only the
        ' first call starts the server.
        StubServer.Ensure()
    End Sub

    Private Shared Function RequestCount(ByVal request As String) As Integer
        ' Counts requests.log lines that end in a space followed by the request text. "…
        ' Activation: 12345" counts for "Activation: 12345", but "… Activation: 12345678" does
        ' not, because the line must end right after the text.
        Return ReadLog("requests.log").Split(ChrW(10)).Count(Function(line) line.EndsWith(" " & request))
    End Function

    <Fact>
    Public Sub UpdatesTellsNoNewVersionOrShowsTheNewOne()
        ' With the release set to the program's own version, the window shown next must reach the
        ' no-update panel.
        WriteRelease(GetApplicationVersion(True))
        Using window As New UF_FormUpdates()
            window.Show()
            Assert.True(WaitFor(Function() window.ZPanel3.Visible, 20))
        End Using
        ' A different release version must bring up the new-version panel, with its Button2 and
        ' the version in Label3.
        WriteRelease("3.5.0.0")
        Using window As New UF_FormUpdates()
            window.Show()
            Assert.True(WaitFor(Function() window.ZPanel2.Visible, 20))
            Assert.True(window.Button2.Visible)
            Assert.Contains("3.5.0.0", window.Label3.Text)
        End Using
    End Sub

    <Fact>
    Public Sub CallingServerSavesTheAnswerOrReportsTheError()
        Dim results As New List(Of String)
        ' Clears the progress callback and records each finish as "isError:errorText", so a
        ' success with no error text reads "False:".
        sysProgressChangeSub = Nothing
        sysWorkFinishedSub = Sub(isError, errorText) results.Add(isError & ":" & errorText)
        Using window As New Form()
            WriteRelease("3.5.0.0")
            ' The assertions below read results.Last() straight away, so they rely on
            ' callingServer calling the finish callback before it returns.
            callingServer(window, "Updates")
            Assert.Equal("False:", results.Last())
            Assert.Equal("3.5.0.0", SettingsGet("ServerResponse", "Version"))
            ' The saved size must equal the length on disk of the setup file named in
            ' WriteRelease.
            Assert.Equal(CStr(New FileInfo(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "SetupStub.exe")).Length), SettingsGet("ServerResponse", "SetupSize"))

            ' A request name the server does not know must end as an error.
            callingServer(window, "No such request")
            Assert.StartsWith("True:", results.Last())

            ' With the listener stopped the call cannot connect. The Finally restarts the server
            ' on the same Port even if the call throws, so later tests and started programs can
            ' still reach it.
            Listener.Stop()
            Try
                callingServer(window, "Updates")
            Finally
                Listener = ServerStub.Server.Start(Port, DataFolder)
            End Try
            Assert.StartsWith("True:", results.Last())
            ' The result must be longer than "True:", which is five characters, so the error text
            ' is not empty.
            Assert.True(results.Last().Length > 5)
        End Using
    End Sub

    <Fact>
    Public Sub ActivationSendsNoShortKeyAndShowsARefusal()
        Using window As New UF_FormActivation()
            window.Show()
            Assert.True(window.ZPanel3.Visible)
            ' The count is taken before the click so that the check below can compare against it.
            Dim sent As Integer = RequestCount("Activation: 12345")
            ' "12-345" is too short, so no request may be sent.
            window.TextBox1.Text = "12-345"
            window.Button1.PerformClick()
            Assert.Equal(sent, RequestCount("Activation: 12345"))

            ' Dashes are dropped before sending, so "1234-5678" is logged as "Activation:
            ' 12345678". The data folder is new for each run, so exactly one such line is
            ' expected.
            window.TextBox1.Text = "1234-5678"
            Dim messages As List(Of String) = AnswerMessageBoxes(Sub() window.Button1.PerformClick())
            Assert.Equal(1, RequestCount("Activation: 12345678"))
            ' The refusal comes as one message box that starts with its error code. The window
            ' must stay on ZPanel3, the support page must open in the browser log, and the program
            ' must stay unactivated.
            Assert.StartsWith("ERROR #A1", messages.Single())
            Assert.True(window.ZPanel3.Visible)
            Assert.True(WaitFor(Function() ReadLog("browser.log").Contains("jump=Support"), 10))
            Assert.False(VA.IsSoftwareActivated)
        End Using
    End Sub

    <Fact>
    Public Sub FeedbackNeedsAMoodAndIsRecorded()
        Using window As New UF_FormFeedback()
            window.Show()
            ' Sending with no mood chosen must raise one box with text C068 and keep the form on
            ' ZPanel1.
            Dim messages As List(Of String) = AnswerMessageBoxes(Sub() window.Button1.PerformClick())
            Assert.Equal(getTranslation("C068"), messages.Single())
            Assert.True(window.ZPanel1.Visible)

            ' Button2 picks the mood that is recorded as Happy.
            window.Button2.PerformClick()
            window.TextBox1.Text = "wipes well|fast"
            window.Button1.PerformClick()
            ' The pipe character arrives as a space, so "wipes well|fast" is logged as "wipes well
            ' fast".
            Assert.Contains("Feedback: Happy, says: wipes well fast", ReadLog("feedback.log"))
            Assert.True(window.ZPanel3.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub SubscriptionTellsBadNewAndKnownAddresses()
        ' A new address is made for each run, so the server does not know it on the first
        ' subscription and sees it as a repeat on the second.
        Dim address As String = "user" & Guid.NewGuid().ToString("N").Substring(0, 8) & "@example.org"
        Using window As New UF_FormSubscription()
            window.Show()
            window.TextBox1.Text = "not an address"
            ' An invalid address is refused by a message box with text C037.
            Assert.Equal(getTranslation("C037"), AnswerMessageBoxes(Sub() window.Button2.PerformClick()).Single())
        End Using
        ' The order matters: the first submit of the address gives C041, and the same address
        ' again gives C039.
        For Each expected As String In {"C041", "C039"}
            Using window As New UF_FormSubscription()
                window.Show()
                window.TextBox1.Text = address
                window.Button2.PerformClick()
                Assert.Equal(getTranslation(expected), window.Label3.Text)
                Assert.True(window.ZPanel3.Visible)
            End Using
        Next
    End Sub

    <Fact>
    Public Sub StartupCheckDownloadsANewVersionOnceAndThenWaits()
        ' Removing any earlier download and clearing WindowsStartupRun makes the first protocol3
        ' start do a full check.
        KillFileIfExists(UpdatesFileName_ForAutoDownload())
        SettingsSave("MayIrun", "WindowsStartupRun", "")
        WriteRelease("3.5.0.0")
        Using check As Process = StartProgram("protocol3")
            Assert.True(check.WaitForExit(60000))
        End Using
        ' Polls for the downloaded file after the process exits instead of checking once, for up
        ' to 60 seconds.
        Assert.True(WaitFor(Function() CheckFile(UpdatesFileName_ForAutoDownload()), 60))
        ' The file version of the download must match the release the server offered.
        Assert.Equal("3.5.0.0", GetProgramFileVersion(UpdatesFileName_ForAutoDownload(), True))

        ' A second start must send no further WinStartup request, so the count must stay the same.
        Dim checks As Integer = RequestCount("WinStartup")
        Using check As Process = StartProgram("protocol3")
            Assert.True(check.WaitForExit(60000))
        End Using
        Assert.Equal(checks, RequestCount("WinStartup"))
    End Sub

    <Fact>
    Public Sub DownloadOfTheWrongSizeIsNotKept()
        KillFileIfExists(UpdatesFileName_ForAutoDownload())
        ' Points the download at the server's setup file but records a size of 12 bytes, which the
        ' real file does not match.
        SettingsSave("ServerResponse", "SetupEXE", ServerStub.Server.SetupAddress)
        SettingsSave("ServerResponse", "SetupSize", "12")
        Using download As Process = StartProgram("protocol16")
            Assert.True(download.WaitForExit(60000))
        End Using
        Assert.False(CheckFile(UpdatesFileName_ForAutoDownload()))
        ' No temporary download parts may remain in the program's data folder either.
        Assert.Empty(Directory.GetFiles(VA.Path2_AppData_Application, "*.temp.*"))
    End Sub

    <Fact>
    Public Sub InstallWritesTheStartupCheckAndUninstallRemovesWhatTheProgramWrote()
        ' This is the Run value name the install writes for the update check.
        Dim checkValue As String = VA.SCN & " " & GetApplicationVersion(False) & " check updates and exit"
        WriteRelease(GetApplicationVersion(True))
        Using install As Process = StartProgram("protocol2")
            Assert.True(install.WaitForExit(60000))
        End Using
        ' protocol2 must add that Run entry, with a command ending in protocol3, and must record a
        ' FirstInstall value.
        Assert.EndsWith("protocol3", RunValue(checkValue))
        Assert.NotEqual("", SettingsGetGlobal(VA.SCN & "-FirstInstall"))

        ' Adds a start-with-computer entry and a setting by hand, so the test can see the
        ' uninstall remove both of them along with the update check entry.
        Using key As RegistryKey = Registry.CurrentUser.CreateSubKey(RunKey)
            key.SetValue(VA.SoftwareTitle & " " & GetApplicationVersion(False), "start")
        End Using
        SettingsSave("General", "Kept", "1")
        Using uninstall As Process = StartProgram("protocol4")
            Assert.True(uninstall.WaitForExit(60000))
        End Using
        Assert.Equal("", RunValue(checkValue))
        Assert.Equal("", RunValue(VA.SoftwareTitle & " " & GetApplicationVersion(False)))
        Assert.Equal("", SettingsGet("General", "Kept"))
    End Sub

    <Fact>
    Public Sub PostInstallAndPostUpdateOpenTheirPages()
        ' Clearing this setting and storing protocol5 as the saved arguments prepares the pages
        ' that these starts open.
        SettingsSave("MayIrun", "PostInstallOpenWebSite", "")
        SettingsSave("General", "CommandLineArguments", "protocol5")
        ' Each start is awaited in turn. Afterwards the pages are looked for in the browser log in
        ' any order.
        For Each arguments As String In {"protocol12", "protocol14", "protocol14 hidden"}
            Using start As Process = StartProgram(arguments)
                Assert.True(start.WaitForExit(60000))
            End Using
        Next
        For Each page As String In {"jump=PostInstall", "jump=PostUpdate", "jump=PostHiddenUpdate", "jump=Homepage"}
            ' The page is passed as the assertion message so that a failure names the missing
            ' page.
            Assert.True(WaitFor(Function() ReadLog("browser.log").Contains(page), 20), page)
        Next
    End Sub

    <Fact>
    Public Sub UnhandledErrorIsReported()
        ' The report must show one box with the exception message and add an entry with that
        ' message to errors.log.
        Dim messages As List(Of String) = AnswerMessageBoxes(Sub() ReportUnhandledError(New InvalidOperationException("fault 42")))
        Assert.Equal("fault 42", messages.Single())
        Assert.Contains("engine=4", ReadLog("errors.log"))
        Assert.Contains("fault 42", ReadLog("errors.log"))
    End Sub

End Class
