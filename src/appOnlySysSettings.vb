Imports Microsoft.Win32

''' <summary>This program's own settings of the framework.</summary>
Module appOnlySysSettings
    Public UFramework_Variable_InstallAsAdmin As Boolean = True
    Public UFramework_Variable_IsSoftwarePAYWARE As Boolean = True

    Public Const RunKey As String = "Software\Microsoft\Windows\CurrentVersion\Run"

    Public Function UpdateCheckRunValue() As String
        Return VA.SCN & " " & GetApplicationVersion(False) & " " & "check updates and exit"
    End Function

    ''' <summary>The start-up value that starts the program with the computer (main window option).</summary>
    Public Function StartWithComputerRunValue() As String
        Return VA.SoftwareTitle & " " & GetApplicationVersion(False)
    End Function

    ''' <summary>The computer's start runs the update check (protocol3).</summary>
    Public Sub UF_systemExecutedDuringInstallation()
        Using key As RegistryKey = Registry.CurrentUser.CreateSubKey(RunKey)
            key.SetValue(UpdateCheckRunValue(), """" & Application.ExecutablePath & """ protocol3")
        End Using
    End Sub

    ''' <summary>Removes the start-up values that the program writes (install, main window options).</summary>
    Public Sub UF_systemExecutedDuringUninstall()
        Using key As RegistryKey = Registry.CurrentUser.CreateSubKey(RunKey)
            key.DeleteValue(UpdateCheckRunValue(), False)
            key.DeleteValue(StartWithComputerRunValue(), False)
        End Using
    End Sub
End Module
