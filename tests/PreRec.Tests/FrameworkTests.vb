''' <summary>
''' xUnit tests that call the framework's shared helpers directly and also start the built program
''' as separate processes. xUnit builds a new instance for each test, so StubServer.Ensure runs
''' before every one. The start tests judge the program by its running copies and by
''' General/CommandLineArguments, which sysInitialization writes only for a start that is not a
''' protocol start. The settings, throttle and translation tests work on this user's real registry
''' key, and the translation test puts back the language it found.
''' </summary>
Public Class FrameworkTests

    Public Sub New()
        StubServer.Ensure()
    End Sub

    <Fact>
    Public Sub PlainStartRestartsElevatedAndEnds()
        ' Copies left from an earlier run are killed first, so a count of one can only be the copy
        ' from this start.
        For Each id In RunningCopies("elevated")
            Process.GetProcessById(id).Kill()
        Next
        Using first As Process = StartProgram("")
            Assert.True(first.WaitForExit(60000))
        End Using
        Try
            Assert.True(WaitFor(Function() RunningCopies("elevated").Count = 1, 30))
            Assert.True(WaitFor(Function() SettingsGet("General", "CommandLineArguments") = "elevated", 30))
            ' The elevated copy runs at a raised priority, below real time.
            Assert.True(WaitFor(Function() Process.GetProcessById(RunningCopies("elevated")(0)).PriorityClass = ProcessPriorityClass.High, 30))
        Finally
            For Each id In RunningCopies("elevated")
                Process.GetProcessById(id).Kill()
            Next
        End Try
    End Sub

    <Fact>
    Public Sub ProtocolStartRunsItsJobAndEnds()
        SettingsSave("General", "CommandLineArguments", "before")
        Using start As Process = StartProgram("protocol5")
            Assert.True(start.WaitForExit(60000))
        End Using
        Assert.Empty(RunningCopies("elevated"))
        ' protocol5 returns from sysInitialization before anything is saved, so the value written
        ' above stays.
        Assert.Equal("before", SettingsGet("General", "CommandLineArguments"))
    End Sub

    <Fact>
    Public Sub SettingsAreKeptAndMayIrunThrottles()
        SettingsSave("Tests", "Kept", "value 1")
        Assert.Equal("value 1", SettingsGet("Tests", "Kept"))
        Assert.Equal("", SettingsGet("Tests", "Never written"))
        SettingsSaveGlobal("Tests-Global", "value 2")
        Assert.Equal("value 2", SettingsGetGlobal("Tests-Global"))

        SettingsSave("MayIrun", "TestJob", "")
        ' From the blanked time, remember False stores nothing, the next call stores now, and the
        ' third falls inside the hour. With seconds 0 the call passes, because a difference of 0
        ' is not below 0.
        Assert.True(MayIrun("TestJob", 3600, False))
        Assert.True(MayIrun("TestJob", 3600, True))
        Assert.False(MayIrun("TestJob", 3600, True))
        Assert.True(MayIrun("TestJob", 0, True))
    End Sub

    <Fact>
    Public Sub TranslationFallsBackToEnglish()
        Dim before As String = SettingsGet("General", "Language")
        Try
            SettingsSave("General", "Language", "en")
            Assert.Equal("Exit", getTranslation("P001"))
            SettingsSave("General", "Language", "de")
            Assert.Equal("Beenden", getTranslation("P001"))
            ' The expected English text means that C001 came through the fallback rather than the
            ' German table.
            Assert.Equal("License:", getTranslation("C001"))
            Assert.Equal("NO-SUCH-KEY", getTranslation("NO-SUCH-KEY"))
        Finally
            SettingsSave("General", "Language", before)
        End Try
    End Sub

    <Fact>
    Public Sub PanelIsShownUnderTheTitleStripAndSizesTheForm()
        Using window As New Form(), panel As New Panel With {.Location = New Point(700, 500), .Size = New Size(300, 200)}
            window.Controls.Add(panel)
            ' The strip is 34 high, so the panel placed at 700,500 moves to 0,34 and the client
            ' area becomes 300 by 234.
            UF_apply_default_interface(window, FloatType.Message, "Title", False, True, True, Nothing, panel, 0)
            Dim strip As Control = window.Controls("UF_TitleStrip")
            Assert.Equal(New Point(0, strip.Height), panel.Location)
            Assert.Equal(New Size(300, strip.Height + 200), window.ClientSize)
            panelZHide(panel, window)
            Assert.False(panel.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub AboutShowsVersionPcidAndLicenceAndCopiesThePcid()
        Using window As New UF_FormAbout()
            window.Show()
            Assert.Equal(GetApplicationVersion(True), window.Label2.Text)
            Assert.Equal(VA.PCID, window.Label5.Text)
            Assert.Equal(getTranslation("C003"), window.Label14.Text)
            ' Label has no PerformClick, so its protected OnClick is invoked by reflection to
            ' raise Click.
            Dim messages As List(Of String) = AnswerMessageBoxes(Sub() window.Label5.GetType().GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(window.Label5, {EventArgs.Empty}))
            Assert.Single(messages)
            Assert.Equal(VA.PCID, Clipboard.GetText())
        End Using
    End Sub

End Class
