' Startup form that runs initialization, relaunches the executable with an "elevated" argument
' when started without arguments, raises process priority in that relaunched copy, then hands over
' to MainWindow.
#Region "IMPORTS"

#End Region

Public Class Launcher

    ''' <summary>
    ''' Check elevation before building main window after initialization
    ''' </summary>
    Private Sub Launcher_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' A True result closes the form and skips everything below.
        If UF.sysInitialization(Me) Then
            Me.Close() : Exit Sub
        End If

        UF.postInitialization(Me)

        ' This copy always ends here; if the relaunch fails, message P077 is shown first.
        If My.Application.CommandLineArgs.Count = 0 Then
            Dim restarted As Boolean = UF.RunAppAsAdministrator(Application.ExecutablePath, "elevated", ProcessWindowStyle.Normal)
            If restarted = False Then
                MsgBox(UF.getTranslation("P077"), MsgBoxStyle.Exclamation, UF.VA.SoftwareTitle)
            End If
            End
        End If

        If My.Application.CommandLineArgs.Count = 1 Then
            ' Priority is raised only for exactly one "elevated" argument, and any failure to set
            ' it is ignored.
            If My.Application.CommandLineArgs.Item(0) = "elevated" Then
                Try
                    Dim thisProcess As Process
                    thisProcess = Process.GetCurrentProcess
                    thisProcess.PriorityClass = ProcessPriorityClass.High
                Catch ex As Exception
                End Try
            End If
        End If

        ' MainWindow is shown before the launcher closes.
        MainWindow.Show() : Me.Close()
    End Sub

End Class
