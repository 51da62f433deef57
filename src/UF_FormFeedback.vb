''' <summary>
''' Collects a mood rating and free-text reason from the user and sends them as one message. On load
''' it applies theme colors and translated texts, fills two link labels from UF.LRS_getOne and
''' leaves only the first of three panels visible. The three mood buttons go through
''' re_color_buttons, which highlights one button and records its index in selectedEmotion.
''' Button1_Click refuses to send while no mood is chosen. Otherwise it shows the second panel,
''' registers feedbackConnectionFinished as UF.sysWorkFinishedSub, builds the message and passes it
''' to UF.callingServer; that callback swaps in the third panel.
''' </summary>
Public Class UF_FormFeedback
    Private Const CS_DROPSHADOW As Integer = &H20000
    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            Dim parameters As CreateParams = MyBase.CreateParams
            ' &H20000 is the Win32 drop-shadow class style; OR-ing it into the base form's
            ' ClassStyle adds the shadow while keeping the styles the base already set.
            parameters.ClassStyle = parameters.ClassStyle Or CS_DROPSHADOW
            Return parameters
        End Get
    End Property

    Private Sub UF_FormFeedback_Load(sender As Object, e As EventArgs) Handles Me.Load
        UF_Interface.UF_apply_default_interface(Me, UF.FloatType.Message, UF.VA.SoftwareTitle, True, True, True, Nothing, ZPanel1, 0)

        'load the theme
        Text = UF.VA.SoftwareTitle
        BackColor = UFramework_Variable_ColorBackground
        Icon = System.Drawing.Icon.ExtractAssociatedIcon(Application.ExecutablePath)

        Label1.ForeColor = UFramework_Variable_ColorTextImportant1
        Label2.ForeColor = UFramework_Variable_ColorTextImportant2
        Label3.ForeColor = UFramework_Variable_ColorTextImportant1
        Label4.ForeColor = UFramework_Variable_ColorTextImportant2
        Label5.ForeColor = UFramework_Variable_ColorTextImportant2
        Label6.ForeColor = UFramework_Variable_ColorTextImportant1
        Label7.ForeColor = UFramework_Variable_ColorTextImportant2
        Label8.ForeColor = UFramework_Variable_ColorTextImportant1
        Label9.ForeColor = UFramework_Variable_ColorTextImportant2

        Button1.ForeColor = UFramework_Variable_ColorButtonText
        Button1.BackColor = UFramework_Variable_ColorButtonBackground
        LinkLabel2.LinkColor = UFramework_Variable_ColorLinkOnBackground
        LinkLabel3.LinkColor = UFramework_Variable_ColorLinkOnBackground

        ' Item1 is the shown text. Item2 is kept in ImageKey and opened in the browser on click.
        Dim firstArticle As Tuple(Of String, String) = UF.LRS_getOne
        LinkLabel2.Text = firstArticle.Item1
        LinkLabel2.ImageKey = firstArticle.Item2

        Dim secondArticle As Tuple(Of String, String) = UF.LRS_getOne
        LinkLabel3.Text = secondArticle.Item1
        LinkLabel3.ImageKey = secondArticle.Item2

        ' Passing 0 gives all three mood buttons the theme colors and resets selectedEmotion to 0,
        ' so sending is refused until a mood is picked.
        re_color_buttons(0)
        LinkLabel1.LinkColor = UFramework_Variable_ColorLinkOnBackground

        Label1.Text = UF.getTranslation("C056")

        Label2.Text = UF.getTranslation("C057")
        Label3.Text = UF.getTranslation("C061")
        Label4.Text = UF.getTranslation("C062")

        Label5.Text = UF.getTranslation("C065")


        Label6.Text = UF.getTranslation("C044")
        Label7.Text = UF.getTranslation("C013")

        Label8.Text = UF.getTranslation("C066")
        Label9.Text = UF.getTranslation("C067")


        LinkLabel1.Text = UF.getTranslation("C063")
        Button1.Text = UF.getTranslation("C064")

        Button2.Text = UF.getTranslation("C058")
        Button3.Text = UF.getTranslation("C059")
        Button4.Text = UF.getTranslation("C060")

        'panels
        UF_Interface.panelZHide(ZPanel1, Me)
        UF_Interface.panelZHide(ZPanel2, Me)
        UF_Interface.panelZHide(ZPanel3, Me)

        UF_Interface.panelZShow(ZPanel1, Me, 0)


    End Sub
    ''' <summary>
    ''' 0 means no mood chosen, 1 is Button2, 2 is Button3 and 3 is Button4; re_color_buttons writes
    ''' it and Button1_Click reads it.
    ''' </summary>
    Dim selectedEmotion As Integer = 0
    ''' <summary>
    ''' Every button is first restored to theme colors, so at most one stays highlighted. For
    ''' example, clicking Button4 after Button2 resets Button2, turns Button4 Tomato and stores 3.
    ''' </summary>
    Private Sub re_color_buttons(selected As Integer)
        'reset
        Button2.ForeColor = UFramework_Variable_ColorButtonText
        Button2.BackColor = UFramework_Variable_ColorButtonBackground

        Button3.ForeColor = UFramework_Variable_ColorButtonText
        Button3.BackColor = UFramework_Variable_ColorButtonBackground

        Button4.ForeColor = UFramework_Variable_ColorButtonText
        Button4.BackColor = UFramework_Variable_ColorButtonBackground

        If selected = 1 Then
            Button2.ForeColor = Color.Black
            Button2.BackColor = Color.LimeGreen
        End If

        If selected = 2 Then
            Button3.ForeColor = Color.Black
            Button3.BackColor = Color.LightGray
        End If

        If selected = 3 Then
            Button4.ForeColor = Color.Black
            Button4.BackColor = Color.Tomato
        End If

        selectedEmotion = selected
    End Sub
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        re_color_buttons(1)

    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        re_color_buttons(2)

    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        re_color_buttons(3)

    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ' Starts another process of this same executable with the argument "protocol7"; this form
        ' stays open.
        Process.Start(Application.ExecutablePath, "protocol7")
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If selectedEmotion = 0 Then
            MsgBox(UF.getTranslation("C068"), MsgBoxStyle.Exclamation, UF.VA.SoftwareTitle)
            Exit Sub
        End If
        'OK
        UF_Interface.panelZHide(ZPanel1, Me)
        UF_Interface.panelZShow(ZPanel2, Me, 0)

        ' Hooks are set before UF.callingServer so completion is routed to
        ' feedbackConnectionFinished, and no progress handler is left attached.
        UF.sysProgressChangeSub = Nothing
        UF.sysWorkFinishedSub = AddressOf feedbackConnectionFinished

        Dim emotion As String = "NA"
        If selectedEmotion = 1 Then
            emotion = "Happy"
        End If
        If selectedEmotion = 2 Then
            emotion = "Neutral"
        End If
        If selectedEmotion = 3 Then
            emotion = "Angry"
        End If

        Dim reason As String = TextBox1.Text
        ' Pipes, double and single quotes, backticks and CR LF pairs become spaces, e.g. "it's |
        ' ok" becomes "it s   ok"; a lone CR or LF is left as is.
        reason = reason.Replace("|", " ")
        reason = reason.Replace("""", " ")
        reason = reason.Replace("'", " ")
        reason = reason.Replace("`", " ")
        reason = reason.Replace(vbCrLf, " ")

        Try
            ' Round-trips the text through the system default code page; if it throws, the message
            ' is shown and the text cleaned above is still sent.
            Dim binaryArray() As Byte = System.Text.Encoding.Default.GetBytes(reason)
            Dim utf8Array() As Byte = System.Text.Encoding.Convert(System.Text.Encoding.Default, System.Text.Encoding.UTF8, binaryArray)
            reason = System.Text.Encoding.UTF8.GetString(utf8Array)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try


        ' With Button2 chosen and reason "great", the sent text is "Feedback: Happy, says: great".
        UF.callingServer(Me, "Feedback: " + emotion + ", says: " + reason)

    End Sub

    ''' <summary>
    ''' Reached only through UF.sysWorkFinishedSub as set in Button1_Click; replaces the waiting
    ''' panel with the final one.
    ''' </summary>
    Private Sub feedbackConnectionFinished()
        'arrive here
        UF_Interface.panelZHide(ZPanel2, Me)
        UF_Interface.panelZShow(ZPanel3, Me, 0)
    End Sub

    Private Sub LinkLabel3_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        ' ImageKey holds the tuple's second item set at load, not an image list key.
        UF.OpenInBrowser(LinkLabel3.ImageKey)
    End Sub

    Private Sub LinkLabel2_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        UF.OpenInBrowser(LinkLabel2.ImageKey)
    End Sub
End Class
