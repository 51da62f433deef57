' Stand-in for the program's setup (the installer that the Updates window downloads and runs). It
' installs nothing: it appends the arguments it was started with to the file named by
' PREREC_SETUP_LOG (default /tmp/prerec-setup.log). Its file version is the release's version.
Module Setup
    Sub Main(ByVal args As String())
        Dim log As String = Environment.GetEnvironmentVariable("PREREC_SETUP_LOG")
        If String.IsNullOrEmpty(log) Then log = "/tmp/prerec-setup.log"
        File.AppendAllText(log, String.Join(" ", args) & vbLf)
    End Sub
End Module
