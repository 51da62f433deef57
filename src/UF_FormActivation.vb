''' <summary>
''' Shows and changes the program's licence state inside a borderless window with a drop shadow. On
''' load it colours and translates the controls and, when the software is activated, fills in
''' licence details from the stored "ServerResponse" settings. It then shows one of three panels:
''' ZPanel2 for an activated paid build, ZPanel3 for key entry, or ZPanel4 for freeware. Activation
''' and deactivation each store a completion handler in sysWorkFinishedSub, switch to ZPanel4 as a
''' waiting notice and then call callingServer. The handler then picks the panel to show from the
''' error flag and the stored result.
''' </summary>
Public Class UF_FormActivation
    'gives the borderless form a drop shadow
    Const CS_DROPSHADOW As Integer = &H20000
    Protected Overrides ReadOnly Property CreateParams As CreateParams
        Get
            Dim cp As CreateParams = MyBase.CreateParams
            ' Or keeps the class style bits set by the base form and only adds the shadow flag.
            cp.ClassStyle = cp.ClassStyle Or CS_DROPSHADOW
            Return cp
        End Get
    End Property


    Private Sub UF_FormActivation_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Call UF_apply_default_interface(Me, FloatType.Message, VA.SoftwareTitle, False, True, True, Nothing, ZPanel2, 0)
        Me.Text = VA.SoftwareTitle

        Me.BackColor = UFramework_Variable_ColorBackground
        Me.Icon = System.Drawing.Icon.ExtractAssociatedIcon(Application.ExecutablePath)

        Label2.ForeColor = UFramework_Variable_ColorTextImportant1
        Label3.ForeColor = UFramework_Variable_ColorTextImportant1
        Label4.ForeColor = UFramework_Variable_ColorTextImportant1

        Label5.ForeColor = UFramework_Variable_ColorTextImportant2
        Label6.ForeColor = UFramework_Variable_ColorTextImportant2
        Label7.ForeColor = UFramework_Variable_ColorTextImportant2

        LinkLabel3.LinkColor = UFramework_Variable_ColorLinkOnBackground
        LinkLabel4.LinkColor = UFramework_Variable_ColorLinkOnBackground
        LinkLabel6.LinkColor = UFramework_Variable_ColorLinkOnBackground

        Button1.ForeColor = UFramework_Variable_ColorButtonText
        Button1.BackColor = UFramework_Variable_ColorButtonBackground


        Label2.Text = getTranslation("C092")
        LinkLabel6.Text = getTranslation("C085")

        LinkLabel3.Text = getTranslation("C084")

        Label3.Text = getTranslation("C091")
        LinkLabel4.Text = getTranslation("C086")

        Button1.Text = getTranslation("C082")
        Label5.Text = getTranslation("C090")


        If VA.IsSoftwareActivated Then
            Dim dataString As String = SettingsGet("ServerResponse", "ActivationExpires")
            Dim unixTimeStampStartDate = New DateTime(1970, 1, 1, 0, 0, 0)
            Dim SomeDate = unixTimeStampStartDate 'OR any date you want
            ' The expiry is stored as seconds since 1 January 1970, so "86400" adds one day and
            ' gives 2 January 1970.
            Dim unixTime As Double = CDbl(dataString)
            Dim dt As DateTime = SomeDate.AddSeconds(unixTime)
            ' An order value of "0" gets a shorter text with no key or order number, and
            ' LinkLabel3, which starts deactivation, is hidden.
            If SettingsGet("ServerResponse", "ActivationOrder") = "0" Then
                Label7.Text = getTranslation("C103") & vbCrLf & vbCrLf & getTranslation("C104") & ": " & dt.Day & " " & MonthName(dt.Month) & " " & dt.Year
                LinkLabel3.Visible = False
            Else

                Dim ActivationKey As String = SettingsGet("ServerResponse", "ActivationKey")
                Try
                    ' Splits the key into four groups of four, so "ABCD1234EFGH5678" becomes
                    ' "ABCD-1234-EFGH-5678"; any characters past the sixteenth are dropped.
                    ActivationKey = ActivationKey.Substring(0, 4) & "-" & ActivationKey.Substring(4, 4) & "-" & ActivationKey.Substring(8, 4) & "-" & ActivationKey.Substring(12, 4)
                Catch ex As Exception
                    ' A key shorter than 16 characters makes Substring throw, and the unformatted
                    ' key is shown instead.
                    ActivationKey = SettingsGet("ServerResponse", "ActivationKey")
                End Try

                Label7.Text = getTranslation("C105") & vbCrLf & vbCrLf & getTranslation("C106") & ": " & ActivationKey & vbCrLf & getTranslation("C107") & ": " & SettingsGet("ServerResponse", "ActivationOrder") & vbCrLf & getTranslation("C104") & ": " & dt.Day & " " & MonthName(dt.Month) & " " & dt.Year
            End If
            ' The footnote line is appended to whichever of the two texts was built above.
            Label7.Text = Label7.Text & vbCrLf & vbCrLf & "* " & getTranslation("C108")
        End If

        ' All three panels are hidden first so that only the one chosen below stays visible.
        panelZHide(ZPanel2, Me)
        panelZHide(ZPanel3, Me)
        panelZHide(ZPanel4, Me)
        If VA.IsSoftwarePAYWARE Then
            If VA.IsSoftwareActivated Then
                panelZShow(ZPanel2, Me, 0)
            Else
                panelZShow(ZPanel3, Me, 0)
            End If
        Else 'freeware
            Label4.Text = "FREEWARE"
            Label6.Text = "This program is a freeware, it does not have professional premium version. All functions are enabled by default."
            panelZShow(ZPanel4, Me, 0)
        End If
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim StrSerialNumber As String
        ' Only digits are kept, so "12-34-5" becomes "12345"; with five digits it is under the
        ' six-digit minimum, and the click only beeps.
        StrSerialNumber = System.Text.RegularExpressions.Regex.Replace(TextBox1.Text, "[^0-9]", "")
        If Len(StrSerialNumber) < 6 Then Beep() : Exit Sub

        'show message box
        panelZHide(ZPanel3, Me)
        ' ZPanel4 doubles as a waiting notice while the server call runs.
        Label4.Text = getTranslation("C013")
        Label6.Text = ""
        panelZShow(ZPanel4, Me, 0)

        sysProgressChangeSub = Nothing
        ' The completion handler is set before callingServer; the deactivation link stores a
        ' different handler in the same variable.
        sysWorkFinishedSub = AddressOf ActivationConnectionFinished
        callingServer(Me, "Activation: " & StrSerialNumber)
    End Sub
    Private Sub ActivationConnectionFinished(ByVal isError As Boolean, ByVal errorText As String)
        ' The waiting panel is hidden on every path, and each branch below shows the panel it
        ' needs.
        panelZHide(ZPanel4, Me)

        If isError = True Then
            panelZShow(ZPanel3, Me, 0)

            MsgBox(errorText, vbExclamation, VA.SoftwareTitle)
            Exit Sub
        End If

        Dim RegResult As String = SettingsGet("ServerResponse", "ActivationResult")
        ' A non-numeric result becomes "999", which keeps text away from Int below and selects the
        ' A8 message.
        If Not IsNumeric(RegResult) Then RegResult = "999"
        If RegResult = "2" Then MsgBox("ERROR #A1" & vbCrLf & getTranslation("C093"), vbExclamation, VA.SoftwareTitle) 'Code 2
        If RegResult = "3" Then MsgBox("ERROR #A2" & vbCrLf & getTranslation("C094"), vbExclamation, VA.SoftwareTitle) 'Code 3
        If RegResult = "4" Then MsgBox("ERROR #A3" & vbCrLf & getTranslation("C095"), vbExclamation, VA.SoftwareTitle) 'Code 4
        If RegResult = "5" Then MsgBox("ERROR #A4" & vbCrLf & getTranslation("C096"), vbExclamation, VA.SoftwareTitle) 'Code 5
        If RegResult = "6" Then MsgBox("ERROR #A5" & vbCrLf & getTranslation("C097"), vbExclamation, VA.SoftwareTitle) 'Code 6
        If RegResult = "7" Then MsgBox("ERROR #A6" & vbCrLf & getTranslation("C098"), vbExclamation, VA.SoftwareTitle) 'Code 7
        If RegResult = "8" Then MsgBox("ERROR #A7" & vbCrLf & getTranslation("C099"), vbExclamation, VA.SoftwareTitle) 'Code 8
        If RegResult = "999" Then MsgBox("ERROR #A8" & vbCrLf & "Invalid POSTIX response.", vbExclamation, VA.SoftwareTitle) '999
        ' Any result other than 1 returns to key entry and opens the support page, including codes
        ' that get no message, such as "0".
        If Int(RegResult) <> 1 Then

            panelZShow(ZPanel3, Me, 0)

            Dim url As String = getURL_forJump2WebViaBrowser("Support", "")
            UF.OpenInBrowser(url)

            Exit Sub

        End If


        ' On success ZPanel4 stays as the final status, and the two notices appear one after the
        ' other.
        Label4.Text = getTranslation("C066")
        Label6.Text = getTranslation("C079")
        panelZShow(ZPanel4, Me, 0)

        MsgBox(getTranslation("C081"), vbInformation, VA.SoftwareTitle)
        MsgBox(getTranslation("C080"), vbInformation, VA.SoftwareTitle)
    End Sub

    Private Sub LinkLabel3_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        ' Only a Yes answer starts deactivation; No leaves the form unchanged.
        Dim ff As MsgBoxResult = MsgBox(getTranslation("C069"), MsgBoxStyle.Information + vbYesNo, VA.SoftwareTitle)
        If ff = vbYes Then

            panelZHide(ZPanel2, Me)
            Label4.Text = getTranslation("C013")
            Label6.Text = ""
            panelZShow(ZPanel4, Me, 0)

            sysProgressChangeSub = Nothing
            sysWorkFinishedSub = AddressOf DeActivationConnectionFinished
            callingServer(Me, "DeActivation")


        End If

    End Sub
    Private Sub DeActivationConnectionFinished(ByVal isError As Boolean, ByVal errorText As String)
        Me.Cursor = Cursors.Arrow
        ' On failure the activated panel comes back so the user can try again.
        If isError = True Then
            panelZHide(ZPanel4, Me)
            panelZShow(ZPanel2, Me, 0)

            MsgBox(errorText, vbExclamation, VA.SoftwareTitle)
            Exit Sub
        End If


        ' On success ZPanel2 stays hidden, and ZPanel4 reports the result.
        Label4.Text = getTranslation("C077")
        Label6.Text = getTranslation("C078")
        panelZShow(ZPanel4, Me, 0)
    End Sub

    Private Sub LinkLabel4_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkLabel4.LinkClicked
        Dim url As String = getURL_forJump2WebViaBrowser("ForgotKey", "")
        UF.OpenInBrowser(url)
    End Sub

    Private Sub LinkLabel6_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkLabel6.LinkClicked
        Dim url As String = getURL_forJump2WebViaBrowser("MyLicenses", "")
        UF.OpenInBrowser(url)
    End Sub
End Class
