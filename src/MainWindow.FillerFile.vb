Imports System.IO

Partial Public Class MainWindow
    Inherits Form

#Region " writeFillerFileAsync "
    ''' <summary>
    ''' Async Sub, so the caller returns before the copy finishes and can't await it; failures only
    ''' set resultWas and write to the log.
    ''' </summary>
    Private Async Sub MainWizard_writeFillerFileAsync(ByVal fileNumber As Integer, ByVal content As String, ByVal folder As String)
        If stopFlag.Checked Then Exit Sub
        Try
            Dim ms As MemoryStream = New MemoryStream(System.Text.Encoding.UTF8.GetBytes(content))
            ' File.Create replaces any file already named by this number; the name has no
            ' extension.
            Using fs As FileStream = File.Create(folder & "\" & CStr(fileNumber))
                Await ms.CopyToAsync(fs)
            End Using
        Catch ex As Exception
            resultWas = "ERROR"
            add2log("ERROR: " & ex.Message)
        End Try
    End Sub
#End Region

End Class
