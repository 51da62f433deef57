Imports Microsoft.Win32

Module UF_protocolsWithoutForms

    ''' <summary>
    ''' Path of the temporary download file, shared between protocol16_downloadEXE, which sets it,
    ''' and client16_DownloadCompleted, which checks, renames or deletes it.
    ''' </summary>
    Private UF_tempFileName As String

    Public Sub protocol3_windowsStartup(ByVal someForm As Form)
        ' The run goes ahead only when UF.MayIrun allows the key WindowsStartupRun for an interval
        ' of 3600 * 24 * 14 = 1,209,600 (fourteen days if counted in seconds). Otherwise End stops
        ' the process at once.
        If UF.MayIrun("WindowsStartupRun", 3600 * 24 * 14, True) Then
            ' Waits five seconds before contacting the server.
            Threading.Thread.Sleep(5000)
            UF.sysProgressChangeSub = Nothing
            ' The completion callback must be set before UF.callingServer so the server's answer
            ' reaches the handler. Clearing the progress sub means no progress updates are
            ' reported.
            UF.sysWorkFinishedSub = AddressOf protocol3_windowsStartup_winStartupConnectionFinished
            UF.callingServer(someForm, "WinStartup")
        Else
            End
        End If
    End Sub

    Private Sub protocol3_windowsStartup_winStartupConnectionFinished(ByVal isError As Boolean, ByVal errorText As String)

        ' A failed connection does nothing and falls through to End.
        If isError = True Then
        Else
            Dim serverVersion As String = UF.SettingsGet("ServerResponse", "Version")
            ' An identical server and local version means nothing needs downloading.
            If serverVersion <> UF.GetApplicationVersion(True) Then
                ' Only the first dot-separated part of the server version is compared. For
                ' example, "3.2.1" gives "3", which must equal UF.GetApplicationVersion(False)
                ' before a download is considered.
                If serverVersion.Split(".")(0) = UF.GetApplicationVersion(False) Then
                    Dim downloadedSetupVersion As String = UF.GetProgramFileVersion(UF.UpdatesFileName_ForAutoDownload(), True)
                    ' If the setup file already downloaded has the server's version, it is not
                    ' fetched again.
                    If downloadedSetupVersion <> serverVersion Then
                        ' Starts a separate process of this same executable with the argument
                        ' "protocol16". The current process ends right after at End.
                        Process.Start(Application.ExecutablePath, "protocol16")
                    Else
                    End If
                Else
                End If
            Else
            End If
        End If

        End

    End Sub

    ' protocol16 & client16 ARE USED IN protocol3
    Public Sub protocol16_downloadEXE()
        Dim setupUrl As String = UF.SettingsGet("ServerResponse", "SetupEXE")
        Dim setupSize As String = UF.SettingsGet("ServerResponse", "SetupSize")
        ' Without a URL or a numeric size, End exits before any download starts.
        If Len(setupUrl) = 0 Then End
        If IsNumeric(setupSize) = False Then End
        Randomize()
        ' A random suffix from 0 to 9,999,998 keeps temporary names apart. For example, Rnd() =
        ' 0.5 gives ".temp.4999999".
        UF_tempFileName = UF.UpdatesFileName_ForAutoDownload() & ".temp." & CStr(Int(Rnd() * 9999999))
        Try
            Dim client16 As System.Net.WebClient = New System.Net.WebClient()
            ' The handler is attached before the asynchronous download starts, so completion is
            ' caught. This sub returns while the download continues, and the handler ends the
            ' process.
            AddHandler client16.DownloadFileCompleted, AddressOf client16_DownloadCompleted
            client16.DownloadFileAsync(New Uri(setupUrl), UF_tempFileName)
        Catch ex As Exception
            End
        End Try
    End Sub

    ''' <summary>
    ''' Called when DownloadFileAsync finishes. Every branch ends with End, so the process stops
    ''' here.
    ''' </summary>
    Private Sub client16_DownloadCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
        If UF.CheckFile(UF_tempFileName) Then
            Dim setupSize As String = UF.SettingsGet("ServerResponse", "SetupSize")
            If IsNumeric(setupSize) Then
                ' Int truncates the stored size string. For example, "1048576" gives 1048576
                ' bytes.
                Dim expectedSize As Long = Int(setupSize)
                Dim downloadedSize As Long = 0

                Try
                    ' An unreadable file counts as size 0 and is then discarded below.
                    downloadedSize = New System.IO.FileInfo(UF_tempFileName).Length
                Catch ex As Exception
                    downloadedSize = 0
                End Try

                ' A size that differs from SetupSize, or an empty file, is treated as a failed
                ' download, and the partial file is removed.
                If expectedSize <> downloadedSize Or downloadedSize = 0 Then
                    UF.KillFileIfExists(UF_tempFileName)
                Else
                    ' THE DOWNLOAD IS ok
                    UF.KillFileIfExists(UF.UpdatesFileName_ForAutoDownload())
                    ' The old setup file was deleted on the previous line because Rename fails if
                    ' the target exists. If the rename still fails, the temporary file is removed.
                    Try
                        Rename(UF_tempFileName, UF.UpdatesFileName_ForAutoDownload())
                    Catch ex As Exception
                        UF.KillFileIfExists(UF_tempFileName)
                    End Try
                End If
            Else
                UF.KillFileIfExists(UF_tempFileName)
            End If
        Else
            'error
        End If
        End
    End Sub


    Public Sub protocol2_setupInstallation(ByVal someForm As Form)
        ' FirstInstall is written only when empty, so it keeps the earliest timestamp, while
        ' RecentInstall is overwritten on every run. The same pair is kept under the framework
        ' folder name and under UF.VA.SCN.
        If Len(UF.SettingsGetGlobal(UFramework_Variable_RegistryFolderName & "-" & "FirstInstall")) = 0 Then
            UF.SettingsSaveGlobal(UFramework_Variable_RegistryFolderName & "-" & "FirstInstall", UF.GetUnixTimeNOW())
        End If
        UF.SettingsSaveGlobal(UFramework_Variable_RegistryFolderName & "-" & "RecentInstall", UF.GetUnixTimeNOW())

        If Len(UF.SettingsGetGlobal(UF.VA.SCN & "-" & "FirstInstall")) = 0 Then
            UF.SettingsSaveGlobal(UF.VA.SCN & "-" & "FirstInstall", UF.GetUnixTimeNOW())
        End If
        UF.SettingsSaveGlobal(UF.VA.SCN & "-" & "RecentInstall", UF.GetUnixTimeNOW())


        ' Keeps the form in front while the server call runs.
        someForm.TopMost = True
        UF.sysProgressChangeSub = Nothing

        UF.sysWorkFinishedSub = AddressOf protocol2_ConnectionFinished
        UF.callingServer(someForm, "Install")
    End Sub

    Private Sub protocol2_ConnectionFinished(ByVal isError As Boolean, ByVal errorText As String)

        ' Runs whether or not the connection failed.
        UF_systemExecutedDuringInstallation()

        Dim serverVersion As String = UF.SettingsGet("ServerResponse", "Version")
        ' An empty version, such as when no answer arrived, skips the update check.
        If Len(serverVersion) > 0 Then
            If serverVersion <> UF.GetApplicationVersion(True) Then
                'THERE IS A NEW VERSION AND PERHAPS AN UPDATE
                'SO BEFORE THE CYCLE OF UPDATES IS OVER SOME APP IS ALREADY DOWNLOADED
                'NOW WE SHOULD CHECK WHETHER IT IS DOWNLOADED AND IF NOT
                'WE SHOULD DO IT
                Process.Start(Application.ExecutablePath, "protocol16")
            Else
            End If
        End If
        End

    End Sub

    Public Sub protocol4_uninstall(ByVal someForm As Form)
        UF.SettingsSaveGlobal(UF.VA.SCN & "-" & "RecentUNInstall", UF.GetUnixTimeNOW())
        someForm.TopMost = True
        UF.sysProgressChangeSub = Nothing
        UF.sysWorkFinishedSub = AddressOf protocol4_ConnectionFinished
        UF.callingServer(someForm, "Uninstall")
    End Sub

    Private Sub protocol4_ConnectionFinished(ByVal isError As Boolean, ByVal errorText As String)

        ' Runs even if the uninstall report to the server failed.
        UF_systemExecutedDuringUninstall()

        Dim updateCheckCommand As String
        Dim startWithComputerCommand As String

        Try
            ' Removes the Run entry named from SCN, the major version and "check updates and
            ' exit", but only if it has a value. Any error, such as OpenSubKey returning Nothing,
            ' is swallowed so the cleanup continues.
            updateCheckCommand = CStr(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Microsoft\Windows\CurrentVersion\Run", UF.VA.SCN & " " & CStr(My.Application.Info.Version.Major) & " " & "check updates and exit", ""))
            If Len(updateCheckCommand) > 0 Then
                Dim startupKey As RegistryKey
                startupKey = Registry.CurrentUser.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Run", True)
                startupKey.DeleteValue(UF.VA.SCN & " " & CStr(My.Application.Info.Version.Major) & " " & "check updates and exit", False)
            End If
        Catch
        End Try
        Try
            ' Same removal for the start-with-computer entry, which is named from SoftwareTitle
            ' and the major version.
            startWithComputerCommand = CStr(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Microsoft\Windows\CurrentVersion\Run", UF.VA.SoftwareTitle & " " & CStr(My.Application.Info.Version.Major), ""))
            If Len(startWithComputerCommand) > 0 Then
                Dim startupKey As RegistryKey
                startupKey = Registry.CurrentUser.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Run", True)
                startupKey.DeleteValue(UF.VA.SoftwareTitle & " " & CStr(My.Application.Info.Version.Major), False)
            End If
        Catch
        End Try

        Try
            ' The False argument keeps DeleteSubKeyTree from throwing when the key is already
            ' gone.
            Registry.CurrentUser.DeleteSubKeyTree("Software\" & UFramework_Variable_RegistryFolderName & "\" & UF.VA.SCN & " " & CStr(My.Application.Info.Version.Major), False)
        Catch
        End Try
        Try
            Dim LocalAppDataDirectory As String = UF.VA.Path2_AppData_Application
            ' Recursively deletes the application's data folder and everything in it.
            System.IO.Directory.Delete(LocalAppDataDirectory, True)
        Catch
        End Try

        End

    End Sub


    ''' <summary>
    ''' Errors are ignored, and unlike the post-install and post-update protocols this one does not
    ''' end the process.
    ''' </summary>
    Public Sub protocol5_openWebSite()
        Try
            Dim webAddress As String = UF.getURL_forJump2WebViaBrowser("Homepage", "")
            UF.OpenInBrowser(webAddress)
        Catch ex As Exception
        End Try
    End Sub

    Public Sub protocol7_openSupportSite()
        Try
            Dim webAddress As String = UF.getURL_forJump2WebViaBrowser("Support", "")
            UF.OpenInBrowser(webAddress)
        Catch ex As Exception
        End Try
    End Sub

    Public Sub protocol12_postInstall()
        ' Opens the page at most once per interval of 3600 * 24 = 86,400, as judged by UF.MayIrun,
        ' and then exits either way.
        If UF.MayIrun("PostInstallOpenWebSite", 3600 * 24, True) Then
            Try
                Dim webAddress As String = UF.getURL_forJump2WebViaBrowser("PostInstall", "")
                UF.OpenInBrowser(webAddress)
            Catch ex As Exception
            End Try
        End If
        End
    End Sub

    Public Sub protocol14_postUpdate1visible()
        Try
            Dim webAddress As String = UF.getURL_forJump2WebViaBrowser("PostUpdate", "")
            UF.OpenInBrowser(webAddress)
        Catch ex As Exception
        End Try
        End
    End Sub


    Public Sub protocol14_postUpdate2hidden()
        Dim CommandLineArguments As String
        CommandLineArguments = UF.SettingsGet("General", "CommandLineArguments")
        ' Restarts this executable with the command line saved under General/CommandLineArguments
        ' before opening the page and exiting.
        Process.Start(Application.ExecutablePath, CommandLineArguments)
        Try
            Dim webAddress As String = UF.getURL_forJump2WebViaBrowser("PostHiddenUpdate", "")
            UF.OpenInBrowser(webAddress)
        Catch ex As Exception
        End Try
        End
    End Sub

End Module
