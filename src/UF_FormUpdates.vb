Option Explicit On
Imports System.ComponentModel
Imports System.Runtime.InteropServices
Imports System.Drawing.Drawing2D
Imports Microsoft.VisualBasic
Imports System.IO
Public Class UF_FormUpdates

    ''' <summary>
    ''' Window class style bit for a drop shadow. The CreateParams override below ORs it into the
    ''' class style.
    ''' </summary>
    Private Const CS_DROPSHADOW = &H20000
    ''' <summary>
    ''' This is read when the window handle is created. The flag must already be in place then,
    ''' because changing it later has no effect on an existing handle.
    ''' </summary>
    Protected Overrides ReadOnly Property CreateParams As CreateParams

        Get
            ' It starts from the base parameters and only ORs in the shadow bit, so every style
            ' the base form sets is kept.
            Dim p = MyBase.CreateParams
            p.ClassStyle = p.ClassStyle Or CS_DROPSHADOW
            Return p
        End Get

    End Property

#Region "Events"

    ''' <summary>
    ''' Load only prepares the form: title, colours, translated texts, the two LRS links and the
    ''' panel state. The server check itself starts later, from the AutoStartUpdateCheck timer tick.
    ''' </summary>
    Private Sub UF_FormUpdates_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load


        '---------------------------------------
        'Application Title and Version
        '---------------------------------------
        Me.Text = VA.SoftwareTitle

        '---------------------------------------
        'Appearance settings
        '---------------------------------------
        Me.BackColor = UFramework_Variable_ColorBackground
        Me.Icon = Icon.ExtractAssociatedIcon(Application.ExecutablePath)

        '---------------------------------------
        'Translating label
        '---------------------------------------
        Label2.Text = getTranslation("C004")
        ' The version shown here comes from the same GetApplicationVersion(True) call that
        ' endUpdateCheck compares against the server's version.
        Label1.Text = getTranslation("C020") & ": " & GetApplicationVersion(True)
        LinkLabel1.Text = getTranslation("C015")
        LinkLabel3.Text = getTranslation("C048")
        Button2.Text = getTranslation("C026")

        Label6.Text = getTranslation("C025")
        Label7.Text = getTranslation("C021")
        Label11.Text = getTranslation("C023")
        Label12.Text = getTranslation("C024")
        Label13.Text = getTranslation("C013")
        Label4.Text = getTranslation("C022")
        ' This text is untranslated and is overwritten by client_ProgressChanged once the download
        ' reports progress.
        Label5.Text = "Initializing download..."

        ' The install button stays hidden until endUpdateCheck sees a server version different
        ' from the running one.
        Button2.Visible = False
        '---------------------------------------
        'Controls coloring
        '---------------------------------------
        Button2.ForeColor = UFramework_Variable_ColorButtonText
        Button2.BackColor = UFramework_Variable_ColorButtonBackground

        Label2.ForeColor = UFramework_Variable_ColorTextImportant1
        Label6.ForeColor = UFramework_Variable_ColorTextImportant1
        Label7.ForeColor = UFramework_Variable_ColorTextImportant1
        Label11.ForeColor = UFramework_Variable_ColorTextImportant1

        Label1.ForeColor = UFramework_Variable_ColorTextImportant2
        Label3.ForeColor = UFramework_Variable_ColorTextImportant2
        Label13.ForeColor = UFramework_Variable_ColorTextImportant2
        Label10.ForeColor = UFramework_Variable_ColorTextImportant2
        Label4.ForeColor = UFramework_Variable_ColorTextImportant2
        Label12.ForeColor = UFramework_Variable_ColorTextImportant2
        Label5.ForeColor = UFramework_Variable_ColorTextImportant2

        LinkLabel1.LinkColor = UFramework_Variable_ColorLinkOnBackground
        LinkLabel2.LinkColor = UFramework_Variable_ColorLinkOnBackground
        LinkLabel3.LinkColor = UFramework_Variable_ColorLinkOnBackground
        LinkLabel4.LinkColor = UFramework_Variable_ColorLinkOnBackground
        LinkLabel5.LinkColor = UFramework_Variable_ColorLinkOnBackground


        '-----------------------------------------
        'Get LRS
        '-----------------------------------------

        Dim LRS1 As Tuple(Of String, String) = LRS_getOne()
        ' Item1 becomes the visible text and Item2 is parked in ImageKey. The LinkLabel4 click
        ' handler later passes ImageKey to OpenInBrowser as the link target.
        LinkLabel4.Text = LRS1.Item1
        LinkLabel4.ImageKey = LRS1.Item2
        ' LRS_getOne is called a second time for LinkLabel5, which stores its pair the same way.
        Dim LRS2 As Tuple(Of String, String) = LRS_getOne()
        LinkLabel5.Text = LRS2.Item1
        LinkLabel5.ImageKey = LRS2.Item2


        '-----------------------------------------
        'Default window setup
        '-----------------------------------------
        UF_apply_default_interface(Me, FloatType.Message, VA.SoftwareTitle, False, True, True, Nothing, ZPanel1, 0)

        ' The five panels act as the form's states. ZPanel1 is checking, ZPanel2 is a new version
        ' found, ZPanel3 is no new version, ZPanel4 is an error and ZPanel5 is downloading. All
        ' are hidden first so that only one is shown at a time.
        panelZHide(ZPanel1, Me)
        panelZHide(ZPanel2, Me)
        panelZHide(ZPanel4, Me)
        panelZHide(ZPanel3, Me)
        panelZHide(ZPanel5, Me)

        panelZShow(ZPanel1, Me, 0)

    End Sub


    '-------------------------------------------------------------------------
    'Start update check
    '-------------------------------------------------------------------------
    Private Sub AutoStartUpdateCheck_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AutoStartUpdateCheck.Tick

        ' Disabling the timer first makes each enable produce exactly one check. LinkLabel1
        ' re-enables it to retry.
        AutoStartUpdateCheck.Enabled = False

        'Wait left for some animation
        Application.DoEvents()
        ' Sleep blocks the UI thread for half a second. The DoEvents calls around it let pending
        ' painting run before and after the pause.
        Threading.Thread.Sleep(500)
        Application.DoEvents()

        ' Both callbacks must be assigned before callingServer is invoked, because the server call
        ' reports through them. Completion goes to connectionFinished, which forwards to
        ' endUpdateCheck.
        sysProgressChangeSub = AddressOf progressWasUpdated
        sysWorkFinishedSub = AddressOf connectionFinished
        UF.callingServer(Me, "Updates")

    End Sub


    '-------------------------------------------------------------------------
    'End update check and show results
    '-------------------------------------------------------------------------
    Private Sub endUpdateCheck(isError As Boolean, textError As String)

        ' On failure, the error text is shown on ZPanel4, where LinkLabel1 offers a retry.
        If isError = True Then
            Label10.Text = getTranslation("C016") + vbCrLf + textError
            panelZHide(ZPanel1, Me)
            panelZShow(ZPanel4, Me, 0)
            ' This starts a second instance of the same executable with the argument protocol5,
            ' while this form stays open.
            Process.Start(Application.ExecutablePath, "protocol5")
        Else
            panelZHide(ZPanel1, Me)

            '--------------------------------------------
            'Parse information, build strings
            '--------------------------------------------
            Dim vercode As String = UF.SettingsGet("ServerResponse", "Version")
            ' ReleaseDate is taken as seconds since 1 January 1970, and Int drops any fraction.
            ' For example, "86400.7" becomes 86400, which is 2 January 1970.
            Dim releaseSeconds As Double = Int(UF.SettingsGet("ServerResponse", "ReleaseDate"))
            Dim origin As New DateTime(1970, 1, 1, 0, 0, 0, 0)
            Dim releaseDate As DateTime = origin.AddSeconds(releaseSeconds)
            ' The result is "day month-name year", for example "2 January 1970". MonthName
            ' supplies the month name for the current culture.
            Dim releaseDateText As String = releaseDate.Day & " " & MonthName(releaseDate.Month) & " " & releaseDate.Year

            Label3.Text = getTranslation("C018") + ": " + vercode + vbCrLf + _
                getTranslation("C019") + ": " + releaseDateText + vbCrLf + getTranslation("C036")

            '--------------------------------------------
            'If there is new version
            '--------------------------------------------
            If vercode <> GetApplicationVersion(True) Then
                ' Focus goes to the install button so Enter starts the update.
                Button2.Select()
                LinkLabel2.Text = UF.SettingsGet("ServerResponse", "WhatsNewSS") + vbCrLf + getTranslation("C031")
                Button2.Visible = True
                panelZShow(ZPanel2, Me, 0)
            Else
                panelZShow(ZPanel3, Me, 0)
            End If

        End If
    End Sub


    '========================================================================================
    'Back to first state
    '========================================================================================
    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ' Retry re-enables the timer, and its tick repeats the whole check from the start while
        ' ZPanel1 is shown again.
        AutoStartUpdateCheck.Enabled = True

        panelZHide(ZPanel4, Me)
        panelZShow(ZPanel1, Me, 0)

    End Sub


    '========================================================================================
    'New version WEB page
    '========================================================================================
    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked

        ' The address comes from UF using the "WhatsNew" key, not from the server response read in
        ' endUpdateCheck.
        Dim myUrl As String = UF.getURL_forJump2WebViaBrowser("WhatsNew", "")
        UF.OpenInBrowser(myUrl)
    End Sub


    '========================================================================================
    'Start update
    '========================================================================================

    Dim UF_tempFileName4down As String

    ''' <summary>
    ''' If the installer file already exists at UpdatesFileName_ForAutoDownload, installation starts
    ''' at once. Otherwise the setup is downloaded to the temporary name held in
    ''' UF_tempFileName4down, and client_DownloadCompleted checks it and renames it to the final
    ''' name.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click

        ' Nothing in this form enables the button again, so each form instance can start only one
        ' download or install.
        Button2.Enabled = False

        'Check if file already downloaded
        If UF.CheckFile(UF.UpdatesFileName_ForAutoDownload) = True Then
            startInstallationOfNewFile()

        Else

            panelZHide(ZPanel2, Me)
            panelZShow(ZPanel5, Me, 0)

            Dim myUri As String

            'Generate temp file name
            Randomize()
            ' Randomize seeds Rnd from the timer. Because Rnd() is below 1, the suffix ranges from
            ' 0 to 9999998, giving for example "<target>.temp.4821337".
            UF_tempFileName4down = UF.UpdatesFileName_ForAutoDownload() + ".temp." + Int(Rnd() * 9999999).ToString

            'Building URI
            myUri = UF.SettingsGet("ServerResponse", "SetupEXE")

            'Creating client
            Dim client As System.Net.WebClient = New System.Net.WebClient()

            'Connecting events
            AddHandler client.DownloadProgressChanged, AddressOf client_ProgressChanged
            ' Both handlers are attached before the download starts, so no progress or completion
            ' event is missed. WebClient raises them through the synchronization context captured
            ' at the start, which lets them touch labels directly.
            AddHandler client.DownloadFileCompleted, AddressOf client_DownloadCompleted

            ' The download URL is the SetupEXE value from the server response.
            client.DownloadFileAsync(New Uri(myUri), UF_tempFileName4down)
        End If

    End Sub


    '========================================================================================
    'Progress change
    '========================================================================================
    Private Sub client_ProgressChanged(sender As Object, e As System.Net.DownloadProgressChangedEventArgs)

        Dim bytesIn As Double = e.BytesReceived
        Dim totalBytes As Double = e.TotalBytesToReceive
        ' For example, 512000 of 1024000 bytes gives 50. The label then shows "500 Kb / 1000 Kb"
        ' and "50%", with Int truncating each value.
        Dim percentage As Double = bytesIn / totalBytes * 100

        Label5.Text = getTranslation("C027") & vbCrLf & _
            Int(bytesIn / 1024).ToString & " Kb / " + Int(totalBytes / 1024).ToString & " Kb. " & _
            getTranslation("C029") & ": " & Int(percentage).ToString & "%"
        ' DoEvents lets the label repaint between progress events.
        Application.DoEvents()


    End Sub

    '========================================================================================
    'Download completed
    '========================================================================================
    Private Sub client_DownloadCompleted(sender As Object, e As System.ComponentModel.AsyncCompletedEventArgs)

        'Check if file exist
        If UF.CheckFile(UF_tempFileName4down) = False Then
            ' Success is judged only from the file on disk: first whether it exists, then whether
            ' its size matches SetupSize. Each failure path shows a coded message (D1 to D4),
            ' starts a protocol5 instance and then ends this process with End.
            MsgBox("ERROR #D1" & vbCrLf & getTranslation("C028"), MsgBoxStyle.Exclamation, VA.SoftwareTitle)
            Process.Start(Application.ExecutablePath, "protocol5")
            End

        End If

        'Check if we have exactly the same file that server sent
        Dim setupSize As String = UF.SettingsGet("ServerResponse", "SetupSize")

        ' A non-numeric or missing SetupSize skips to the D4 path, which deletes the temporary
        ' file.
        If IsNumeric(setupSize) Then

            Dim expectedSize As Long = Int(setupSize)
            Dim downloadedSize As Long = 0
            Try
                ' If the size cannot be read, it becomes 0, which the next check always rejects.
                downloadedSize = New System.IO.FileInfo(UF_tempFileName4down).Length
            Catch ex As Exception
                downloadedSize = 0
            End Try

            ' A zero-length file is rejected even when the sizes agree. For example, an expected
            ' 1048576 against a downloaded 1048000 leads to D2.
            If expectedSize <> downloadedSize Or downloadedSize = 0 Then

                UF.KillFileIfExists(UF_tempFileName4down)
                MsgBox("ERROR #D2" & vbCrLf & getTranslation("C028"), MsgBoxStyle.Exclamation, VA.SoftwareTitle)
                Process.Start(Application.ExecutablePath, "protocol5")
                End

            Else

                ' Any earlier installer is deleted first, because Rename raises an error when the
                ' destination already exists.
                UF.KillFileIfExists(UF.UpdatesFileName_ForAutoDownload)

                Try
                    ' If the rename fails, the temporary file is removed and the D3 path ends the
                    ' process.
                    Rename(UF_tempFileName4down, UF.UpdatesFileName_ForAutoDownload)
                Catch ex As Exception

                    UF.KillFileIfExists(UF_tempFileName4down)
                    MsgBox("ERROR #D3" & vbCrLf & getTranslation("C028"), MsgBoxStyle.Exclamation, VA.SoftwareTitle)
                    Process.Start(Application.ExecutablePath, "protocol5")
                    End

                End Try


            End If


        Else
            UF.KillFileIfExists(UF_tempFileName4down)
            MsgBox("ERROR #D4" & vbCrLf & getTranslation("C028"), MsgBoxStyle.Exclamation, VA.SoftwareTitle)
            Process.Start(Application.ExecutablePath, "protocol5")
            End
        End If

        ' This is reached only when every check passed, since each failure path ends with End.
        startInstallationOfNewFile()


    End Sub


    '========================================================================================
    'Start installation of new newly downloded file
    '========================================================================================
    Private Sub startInstallationOfNewFile()

        'Run installation
        Label5.Text = getTranslation("C030")
        ' DoEvents paints the C030 text, and the one-second pause keeps it visible before the
        ' window hides.
        Application.DoEvents()
        Threading.Thread.Sleep(1000)

        'Close program
        Me.Visible = False
        ' The window is hidden and repainted away before the installer is launched.
        Application.DoEvents()

        'Start Install
        If appOnlySysSettings.UFramework_Variable_InstallAsAdmin = True Then
            'Running with elevated permission
            UF.RunAppAsAdministrator(UF.UpdatesFileName_ForAutoDownload, "/SILENT /NOCANCEL /MYUPDATE1", ProcessWindowStyle.Normal)
        Else
            ' Both branches pass the same installer arguments. The InstallAsAdmin setting only
            ' chooses whether the installer is started elevated, and End then terminates this
            ' process immediately after the launch.
            Process.Start(UF.UpdatesFileName_ForAutoDownload, "/SILENT /NOCANCEL /MYUPDATE1")
        End If

        End

    End Sub


    '========================================================================================
    'Progress of the server call
    '========================================================================================
    Private Sub progressWasUpdated(ByVal percents As Double)
    End Sub


    '========================================================================================
    'Connection finished
    '========================================================================================
    Private Sub connectionFinished(ByVal isError As Boolean, ByVal errorText As String)

        'Finished
        endUpdateCheck(isError, errorText)

    End Sub

#End Region

#Region "Get LRS"


    '-----------------------------------------------------------------------------------
    'LRS's
    '-----------------------------------------------------------------------------------
    Private Sub LinkLabel3_LinkClicked(sender As Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked

        '----------------------------------------------------------
        'Run sub-process
        '----------------------------------------------------------
        Process.Start(Application.ExecutablePath, "protocol6")
        ' The protocol6 instance is started first, and only then is this form closed.
        Me.Close()

    End Sub

    ''' <summary>
    ''' ImageKey holds Item2 of the tuple that LRS_getOne returned during Load.
    ''' </summary>
    Private Sub LinkLabel4_LinkClicked(sender As Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel4.LinkClicked
        '------------------------------------------------------------
        'Open link
        '------------------------------------------------------------
        UF.OpenInBrowser(LinkLabel4.ImageKey)
    End Sub


    ''' <summary>
    ''' Like LinkLabel4, this opens the Item2 value stored in ImageKey during Load.
    ''' </summary>
    Private Sub LinkLabel5_LinkClicked(sender As Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel5.LinkClicked
        '------------------------------------------------------------
        'Open link
        '------------------------------------------------------------
        UF.OpenInBrowser(LinkLabel5.ImageKey)
    End Sub
#End Region

End Class
