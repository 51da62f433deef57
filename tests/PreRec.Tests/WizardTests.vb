Imports System.Reflection

''' <summary>A 16 MB ext2 image mounted for the wipe (needs root), removed afterwards.</summary>
Public Class LoopDisk
    Implements IDisposable

    ''' <summary>
    ''' Each fixture gets a unique image name, and the mount folder is named after the image.
    ''' </summary>
    Public ReadOnly Image As String = Path.Combine(Path.GetTempPath(), "prerec-test-" & Guid.NewGuid().ToString("N") & ".img")
    Public ReadOnly MountPoint As String = Image & "-mnt"

    Public Sub New()
        ' SetLength makes a file of 16 × 1048576 = 16,777,216 bytes for mkfs to format.
        Using stream As New FileStream(Image, FileMode.Create)
            stream.SetLength(16 * 1048576)
        End Using
        Directory.CreateDirectory(MountPoint)
        ' -q keeps mkfs quiet and -F formats a plain file without asking. -m 0 reserves no blocks
        ' for root, so the wipe can fill all the free space.
        Run("mkfs.ext2", "-q -F -m 0 " & Image)
        ' mount needs root. Any failure throws through Run and fails the tests of this class.
        Run("mount", "-o loop " & Image & " " & MountPoint)
    End Sub

    Public Shared Sub Run(ByVal program As String, ByVal arguments As String)
        Using started As Process = Process.Start(New ProcessStartInfo(program, arguments) With {.UseShellExecute = False})
            started.WaitForExit()
            ' Throwing here with the command text makes a failing tool show up at once, instead of
            ' as a later, unrelated assertion.
            If started.ExitCode <> 0 Then Throw New InvalidOperationException(program & " " & arguments & " failed")
        End Using
    End Sub

    ''' <summary>True when the raw image holds text anywhere, deleted files included.</summary>
    Public Function ImageHolds(ByVal text As String) As Boolean
        ' sync flushes pending writes to the image before it is read raw.
        Run("sync", "")
        ' Code page 28591 maps each byte to exactly one character. An ASCII marker is therefore
        ' found at any offset, even inside freed blocks.
        Return System.Text.Encoding.GetEncoding(28591).GetString(File.ReadAllBytes(Image)).Contains(text)
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The image is unmounted first, because the folder cannot be removed while mounted, and
        ' the image file is deleted last.
        Run("umount", MountPoint)
        Directory.Delete(MountPoint)
        File.Delete(Image)
    End Sub
End Class

''' <summary>The wipe wizard, driven through MainWindow itself.</summary>
Public Class WizardTests
    Implements IClassFixture(Of LoopDisk)

    ''' <summary>
    ''' Through the xUnit class fixture, one LoopDisk is shared by every test in this class and
    ''' disposed after the last of them.
    ''' </summary>
    Private ReadOnly disk As LoopDisk

    Public Sub New(ByVal disk As LoopDisk)
        StubServer.Ensure()
        Me.disk = disk
        ' This runs before every test. English texts are asserted later, and TrackBar2 starts at 0
        ' because StopMidwayRemovesTheFillerFiles raises it.
        SettingsSave("General", "Language", "en")
        SettingsSave("Options", "TrackBar2", "0")
    End Sub

    Private Shared Sub ClickOn(ByVal control As Control)
        ' CheckBox has no PerformClick, so the protected OnClick is invoked instead. On an
        ' auto-checking box this toggles Checked as a user click would, and it raises Click.
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(control, {EventArgs.Empty})
    End Sub

    Private Shared Sub ClickLink(ByVal link As LinkLabel)
        ' Raises LinkClicked for the label's first link, as a user click would.
        GetType(LinkLabel).GetMethod("OnLinkClicked", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(link, {New LinkLabelLinkClickedEventArgs(link.Links(0))})
    End Sub

    ''' <summary>While the wizard works, does action once when condition first holds.</summary>
    Private Shared Function OnceWhen(ByVal condition As Func(Of Boolean), ByVal action As Action) As Timer
        ' The timer ticks only while messages are pumped, as they are during StartAndWait's
        ' WaitFor.
        Dim watcher As New Timer With {.Interval = 50}
        AddHandler watcher.Tick, Sub()
                                     If Not condition() Then Return
                                     ' The timer is stopped before action runs, so action happens
                                     ' at most once even if it pumps messages itself.
                                     watcher.Stop()
                                     action()
                                 End Sub
        watcher.Start()
        ' The timer is returned so the caller can dispose it once the wait is over.
        Return watcher
    End Function

    Private Shared Function OpenWizard() As MainWindow
        Dim window As New MainWindow()
        window.Show()
        ' The wizard is ready once the disk selector panel shows, which must happen within 30
        ' seconds.
        Assert.True(WaitFor(Function() window.panelDISKSELECTOR.Visible, 30))
        Return window
    End Function

    ''' <summary>Chooses the test disk and method, confirms the warnings and reaches the Start panel.</summary>
    Private Sub GoToReady(ByVal window As MainWindow, ByVal method As RadioButton)
        ' Single fails if no visible button, or more than one, matches. The space after the mount
        ' point stops a disk whose path merely begins the same way from matching.
        Dim diskButton As RadioButton = window.panelDISKSELECTOR.Controls.OfType(Of RadioButton)().Single(Function(b) b.Visible AndAlso b.Text.StartsWith(disk.MountPoint & " "))
        diskButton.Checked = True
        window.Button8.PerformClick()
        method.Checked = True
        window.Button9.PerformClick()
        window.Button10.PerformClick()
        ' ClickOn toggles, so each box is clicked only while it is still clear. This leaves both
        ' ticked whatever state they started in.
        If Not window.CheckBox4.Checked Then ClickOn(window.CheckBox4)
        If Not window.CheckBox5.Checked Then ClickOn(window.CheckBox5)
        window.Button12.PerformClick()
        Assert.True(window.panelREADY.Visible)
        ' Reaching the Start panel with the loop disk's mount point shown proves that every step
        ' above went through.
        Assert.Equal(disk.MountPoint, window.chosenDiskName.Text)
    End Sub

    Private Shared Sub StartAndWait(ByVal window As MainWindow)
        ' The wait runs inside AnswerMessageBoxes, so its message pumping also lets the box closer
        ' and any OnceWhen timer act. It allows up to 300 seconds for panelDONE.
        Dim confirmations As List(Of String) = AnswerMessageBoxes(Sub()
                                                                      window.Button6.PerformClick()
                                                                      Assert.True(WaitFor(Function() window.panelDONE.Visible, 300))
                                                                  End Sub)
        ' Exactly one box must appear over a whole run.
        Assert.Single(confirmations)
    End Sub

    Private Function FilesLeft() As String()
        ' mkfs.ext2 creates lost+found, so that folder is not counted as left behind.
        Return Directory.GetFileSystemEntries(disk.MountPoint).Where(Function(entry) Path.GetFileName(entry) <> "lost+found").ToArray()
    End Function

    <Fact>
    Public Sub WipeLeavesNoTraceOfADeletedFile()
        ' A marker unique to this run cannot match data left over from an earlier run.
        Dim marker As String = "PRERECMARKER-" & Guid.NewGuid().ToString("N")
        Dim secret As String = Path.Combine(disk.MountPoint, "secret.txt")
        ' Writes 20,000 copies of the 46-character marker plus a space, which is 920,000 bytes
        ' spread over many blocks of the image.
        File.WriteAllText(secret, String.Concat(Enumerable.Repeat(marker & " ", 20000)))
        ' The data is synced before the file is deleted, so the text reaches the image's blocks.
        LoopDisk.Run("sync", "")
        File.Delete(secret)
        ' The deleted file's text must still be in the image, or the final check would prove
        ' nothing.
        Assert.True(disk.ImageHolds(marker))

        Using window As MainWindow = OpenWizard()
            GoToReady(window, window.RadioButton11)
            window.CheckBox1.Checked = True
            window.CheckBox2.Checked = True
            StartAndWait(window)
            ' The report must end with text P087, and the list must show at least three entries.
            Assert.EndsWith(getTranslation("P087"), window.reportText.Text)
            Assert.True(window.ListView1.Items.Count >= 3)

            ' The writer keeps each character of the text it is handed.
            Dim written As String = Path.Combine(disk.MountPoint, "1")
            ' Calls the private writer directly with index 1, so it writes a file named "1" on the
            ' disk.
            GetType(MainWindow).GetMethod("MainWizard_writeFillerFileAsync", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(window, {1, "Grüße", disk.MountPoint})
            ' In UTF-8, "Grüße" takes 7 bytes: one each for G, r and e, and two each for ü and ß.
            ' Waiting for that length shows that the write has finished.
            Assert.True(WaitFor(Function() File.Exists(written) AndAlso New FileInfo(written).Length = 7, 10))
            Assert.Equal("Grüße", File.ReadAllText(written))
            ' The file is removed again so that the files-left check below sees an empty disk.
            File.Delete(written)
        End Using
        Assert.Empty(FilesLeft())
        ' After the wipe, the deleted file's text must also be gone from the raw image.
        Assert.False(disk.ImageHolds(marker))
    End Sub

    <Fact>
    Public Sub StopMidwayRemovesTheFillerFiles()
        Using window As MainWindow = OpenWizard()
            ' The raised TrackBar2 value holds for this run only and is set back to 0 before the
            ' window closes.
            window.TrackBar2.Value = 10
            GoToReady(window, window.RadioButton15)
            ' Clicks the stop link once the processing panel is showing and its progress is above
            ' zero.
            Dim stopper As Timer = OnceWhen(Function() window.ProgressBar1.Value > 0 AndAlso window.panelPROCESSING.Visible, Sub() ClickLink(window.LinkLabel3))
            StartAndWait(window)
            stopper.Dispose()
            ' A stopped run must end its report with P088 and must still leave no files behind.
            Assert.EndsWith(getTranslation("P088"), window.reportText.Text)
            window.TrackBar2.Value = 0
        End Using
        Assert.Empty(FilesLeft())
    End Sub

    <Fact>
    Public Sub NextNeedsADiskAndBothConfirmations()
        Using window As MainWindow = OpenWizard()
            ' Without a chosen disk, Next must keep the selector panel.
            window.Button8.PerformClick()
            Assert.True(window.panelDISKSELECTOR.Visible)
            window.RadioButton1.Checked = True
            window.Button8.PerformClick()
            window.Button9.PerformClick()
            window.Button10.PerformClick()
            Assert.True(window.panelSECURITY.Visible)
            ' Both boxes are cleared first. Button12 must then be enabled only while both are
            ' ticked, checked in the order none, one, both, and again after CheckBox4 is cleared.
            If window.CheckBox4.Checked Then ClickOn(window.CheckBox4)
            If window.CheckBox5.Checked Then ClickOn(window.CheckBox5)
            Assert.False(window.Button12.Enabled)
            ClickOn(window.CheckBox4)
            Assert.False(window.Button12.Enabled)
            ClickOn(window.CheckBox5)
            Assert.True(window.Button12.Enabled)
            ClickOn(window.CheckBox4)
            Assert.False(window.Button12.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub OptionsAreKeptAcrossStarts()
        Dim readBack As Boolean
        Dim startWithComputer As Boolean
        Using window As MainWindow = OpenWizard()
            ' Flips both options and sets TrackBar1 to its lowest value, then records the results
            ' to compare after a fresh start.
            ClickOn(window.CheckBox3)
            ClickOn(window.CheckBox7)
            window.TrackBar1.Value = 0
            readBack = window.CheckBox3.Checked
            startWithComputer = window.CheckBox7.Checked
        End Using
        ' Closing the window must have added or removed the start-with-computer Run value to match
        ' CheckBox7.
        Assert.Equal(startWithComputer, RunValue(VA.SoftwareTitle & " " & GetApplicationVersion(False)) <> "")
        Using window As MainWindow = OpenWizard()
            Assert.Equal(readBack, window.CheckBox3.Checked)
            Assert.Equal(startWithComputer, window.CheckBox7.Checked)
            ' With TrackBar1 at 0, Label10 must show P085 filled in with 1.
            Assert.Equal(String.Format(getTranslation("P085"), 1), window.Label10.Text)
            ' Flips both boxes back and sets TrackBar1 to 4, so that later starts do not see the
            ' flipped options.
            window.TrackBar1.Value = 4
            ClickOn(window.CheckBox3)
            ClickOn(window.CheckBox7)
        End Using
    End Sub

    <Fact>
    Public Sub ShutDownCanBeCancelled()
        ' The old log is removed first. File.Delete does nothing when the file is missing.
        File.Delete(Path.Combine(DataFolder, "shutdown.log"))
        ' The variable is exported before the window opens, so programs started from this process
        ' log to this path.
        Environment.SetEnvironmentVariable("PREREC_SHUTDOWN_LOG", Path.Combine(DataFolder, "shutdown.log"))
        Using window As MainWindow = OpenWizard()
            GoToReady(window, window.RadioButton11)
            window.CheckBox1.Checked = False
            window.CheckBox8.Checked = True
            ' LinkLabel4 is clicked once, as soon as it becomes visible during the run.
            Dim canceller As Timer = OnceWhen(Function() window.LinkLabel4.Visible, Sub() ClickLink(window.LinkLabel4))
            StartAndWait(window)
            canceller.Dispose()
            Assert.Equal(getTranslation("P091"), window.shutDownInfo.Text)
        End Using
        ' Waiting half a second gives a late shutdown command time to write its log. Because
        ' ReadLog also returns "" for a missing file, "" means nothing was written.
        Threading.Thread.Sleep(500)
        Assert.Equal("", ReadLog("shutdown.log"))
    End Sub

    <Fact>
    Public Sub LanguageLinkSwitchesTheTextsAndArticleLinkOpensTheBrowser()
        Using window As MainWindow = OpenWizard()
            ' The language is English, as set in the constructor. Each click on LinkLabel2
            ' switches between English and German.
            Assert.Equal("Exit", window.Button2.Text)
            ClickLink(window.LinkLabel2)
            Assert.Equal("Beenden", window.Button2.Text)
            ClickLink(window.LinkLabel2)
            Assert.Equal("Exit", window.Button2.Text)
            ' LinkLabel1 must open the Article page, which shows up in the browser log.
            ClickLink(window.LinkLabel1)
            Assert.True(WaitFor(Function() ReadLog("browser.log").Contains("jump=Article"), 10))
        End Using
    End Sub

End Class
