Imports System.IO

Partial Public Class MainWindow
    Inherits Form

#Region " sendEMAILIAsync "
    Private Async Sub MainWizard_sendEMAILIAsync(ByVal maildocid As Integer, ByVal maildoc As String, ByVal mailattachname As String)
        If stopFlag.Checked Then Exit Sub
        Try
            Dim ms As MemoryStream = New MemoryStream(System.Text.Encoding.UTF8.GetBytes(maildoc))
            Using fs As FileStream = File.Create(mailattachname & "\" & CStr(maildocid))
                Await ms.CopyToAsync(fs)
            End Using
        Catch ex As Exception
            resultWas = "ERROR"
            add2log("ERROR: " & ex.Message)
        End Try
    End Sub
#End Region

End Class
