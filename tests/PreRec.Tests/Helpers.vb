<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>Starts the built program the way a user does: mono PreRec.exe args.</summary>
Module Helpers
    Public ReadOnly ExePath As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "PreRec.exe")

    Public Function StartProgram(ByVal arguments As String, Optional ByVal environment As Dictionary(Of String, String) = Nothing) As Process
        Dim info As New ProcessStartInfo("mono", """" & ExePath & """ " & arguments) With {.UseShellExecute = False}
        info.EnvironmentVariables("MONO_IOMAP") = "all"
        If environment IsNot Nothing Then
            For Each pair In environment
                info.EnvironmentVariables(pair.Key) = pair.Value
            Next
        End If
        Return Process.Start(info)
    End Function

    ''' <summary>Ids of the running copies of the program whose arguments are exactly arguments.</summary>
    Public Function RunningCopies(ByVal arguments As String) As List(Of Integer)
        Dim found As New List(Of Integer)
        For Each folder As String In Directory.GetDirectories("/proc")
            Dim id As Integer
            If Not Integer.TryParse(Path.GetFileName(folder), id) Then Continue For
            Try
                Dim parts As String() = File.ReadAllText(Path.Combine(folder, "cmdline")).TrimEnd(ChrW(0)).Split(ChrW(0))
                If parts.Length >= 2 AndAlso parts(parts.Length - 2).EndsWith("PreRec.exe") AndAlso parts(parts.Length - 1) = arguments Then found.Add(id)
            Catch ex As Exception
            End Try
        Next
        Return found
    End Function

    ''' <summary>Waits until condition holds or seconds pass, pumping messages meanwhile.</summary>
    Public Function WaitFor(ByVal condition As Func(Of Boolean), ByVal seconds As Integer) As Boolean
        Dim until As DateTime = DateTime.Now.AddSeconds(seconds)
        Do Until condition()
            If DateTime.Now > until Then Return False
            Application.DoEvents()
            Threading.Thread.Sleep(50)
        Loop
        Return True
    End Function
End Module
