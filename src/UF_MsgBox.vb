' A configurable message dialog: callers set the public properties before the form loads, and the
' Load handler turns them into header, message, buttons, link, checkbox, text field and image,
' hiding each optional control whose settings are incomplete. The text field and checkbox
' properties read and write the controls themselves, so after the dialog closes the caller can
' read back what the user typed or ticked. The two buttons set DialogResult. An image from a URL
' is not fetched during Load: Load only enables the downloadImage timer, whose first tick turns it
' off again and downloads the image.
Imports System.IO
Imports System.Net

Public Class UF_MsgBox
    ''' <summary>
    ''' Class style bit OR'd into CreateParams below so the window is drawn with a drop shadow.
    ''' </summary>
    Private Const CS_DROPSHADOW = &H20000
    Private _textHeader As String
    Private _textMessage As String
    Private _button1text As String
    Private _button2text As String
    Private _someImageFILE As Image
    Private _someImageURL As String
    Private _textfieldInput As String
    Private _button2show As Boolean
    Private _checkboxShow As Boolean
    Private _textfieldShow As Boolean
    Private _checkboxSelection As Boolean
    Private _checkboxText As String
    Private _linkLabel2show As Boolean
    Private _linkLabelText As String
    Private _linkLabelURL As String

    ''' <summary>
    ''' Read when the window handle is created, so the shadow style applies from the first time the
    ''' form is shown.
    ''' </summary>
    Protected Overrides ReadOnly Property CreateParams As CreateParams
        Get
            Dim cp As CreateParams = MyBase.CreateParams
            cp.ClassStyle = cp.ClassStyle Or CS_DROPSHADOW
            Return cp
        End Get
    End Property


    Public Property linkLabel2Show() As Boolean
        Get
            Return Me._linkLabel2show
        End Get
        Set(ByVal value As Boolean)
            Me._linkLabel2show = value
        End Set
    End Property
    Public Property linkLabelURL() As String
        Get
            Return Me._linkLabelURL
        End Get
        Set(ByVal value As String)
            Me._linkLabelURL = value
        End Set
    End Property

    Public Property linkLabelText() As String
        Get
            Return Me._linkLabelText
        End Get
        Set(ByVal value As String)
            Me._linkLabelText = value
        End Set
    End Property
    Public Property textHeader() As String
        Get
            Return Me._textHeader
        End Get
        Set(ByVal value As String)
            Me._textHeader = value
        End Set
    End Property
    Public Property textMessage() As String
        Get
            Return Me._textMessage
        End Get
        Set(ByVal value As String)
            Me._textMessage = value
        End Set
    End Property
    Public Property button1text() As String
        Get
            Return Me._button1text
        End Get
        Set(ByVal value As String)
            Me._button1text = value
        End Set
    End Property
    Public Property button2text() As String
        Get
            Return Me._button2text
        End Get
        Set(ByVal value As String)
            Me._button2text = value
        End Set
    End Property
    Public Property textfieldShow() As Boolean
        Get
            Return Me._textfieldShow
        End Get
        Set(ByVal value As Boolean)
            Me._textfieldShow = value
        End Set
    End Property
    Public Property someImageFILE() As Image
        Get
            Return Me._someImageFILE
        End Get
        Set(ByVal value As Image)
            Me._someImageFILE = value
        End Set
    End Property
    Public Property someImageURL() As String
        Get
            Return Me._someImageURL
        End Get
        Set(ByVal value As String)
            Me._someImageURL = value
        End Set
    End Property
    ''' <summary>
    ''' Backed by TextBox1 rather than a field, so a value set before showing fills the box and a
    ''' read after closing returns the user's input.
    ''' </summary>
    Public Property textfieldInput() As String
        Get
            Return Me.TextBox1.Text
        End Get
        Set(ByVal value As String)
            Me.TextBox1.Text = value
        End Set
    End Property
    Public Property button2show() As Boolean
        Get
            Return Me._button2show
        End Get
        Set(ByVal value As Boolean)
            Me._button2show = value
        End Set
    End Property
    Public Property checkboxShow() As Boolean
        Get
            Return Me._checkboxShow
        End Get
        Set(ByVal value As Boolean)
            Me._checkboxShow = value
        End Set
    End Property
    ''' <summary>
    ''' Backed by CheckBox1.Checked for the same reason, letting the caller read the user's choice
    ''' after the dialog closes.
    ''' </summary>
    Public Property checkboxSelection() As Boolean
        Get
            Return Me.CheckBox1.Checked
        End Get
        Set(ByVal value As Boolean)
            Me.CheckBox1.Checked = value
        End Set
    End Property
    Public Property checkboxText() As String
        Get
            Return Me._checkboxText
        End Get
        Set(ByVal value As String)
            Me._checkboxText = value
        End Set
    End Property

    Private Sub UF_MsgBox_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        ' Framework defaults are applied first; the colour assignments that follow then set the
        ' individual controls.
        UF_Interface.UF_apply_default_interface(Me, UF.FloatType.Message, UF.VA.SoftwareTitle, False, False, False, Nothing, Nothing, 0)
        Icon = Icon.ExtractAssociatedIcon(Application.ExecutablePath)

        ' apply interface on forms
        With UF
            BackColor = .UFramework_Variable_ColorBackground


            ' special settings
            LinkLabel1.LinkColor = .UFramework_Variable_ColorLinkOnBackground

            OKButton.BackColor = .UFramework_Variable_ColorButtonBackground
            OKButton.ForeColor = .UFramework_Variable_ColorButtonText
            CancelButtonIs.BackColor = .UFramework_Variable_ColorButtonBackground
            CancelButtonIs.ForeColor = .UFramework_Variable_ColorButtonText


            Label1.ForeColor = .UFramework_Variable_ColorTextImportant1
            Label2.ForeColor = .UFramework_Variable_ColorTextImportant2

            CheckBox1.ForeColor = .UFramework_Variable_ColorTextImportant2
            TextBox1.ForeColor = .UFramework_Variable_ColorTextImportant2


        End With

        ' Len of an unset string is 0 in VB, so a missing header falls back to the software title
        ' followed by the application version.
        If Len(textHeader) = 0 Then
            Label1.Text = UF.VA.SoftwareTitle & " " & UF.GetApplicationVersion(True)
        Else
            Label1.Text = textHeader
        End If

        If Len(textMessage) = 0 Then
            Label2.Text = ""
        Else
            Label2.Text = textMessage
        End If

        If Len(button1text) = 0 Then
            OKButton.Text = "Ok"
        Else
            OKButton.Text = button1text
        End If

        ' The link is shown only when the flag, the text and the URL are all set; if any one is
        ' missing the label is hidden.
        If linkLabel2Show = True And Len(linkLabelText) > 0 And Len(linkLabelURL) > 0 Then
            LinkLabel1.Text = linkLabelText
        Else
            LinkLabel1.Visible = False
        End If


        ' The second button needs both the flag and non-empty text, so button2show alone leaves it
        ' hidden.
        If button2show = True And Len(button2text) > 0 Then
            CancelButtonIs.Text = button2text
            CancelButtonIs.Visible = True
        Else
            CancelButtonIs.Visible = False
        End If

        If checkboxShow = True And Len(checkboxText) > 0 Then
            If checkboxSelection = True Then CheckBox1.Checked = True
            CheckBox1.Text = checkboxText
            CheckBox1.Visible = True
        Else
            CheckBox1.Visible = False
        End If


        If textfieldShow = True Then
            TextBox1.Visible = True
            TextBox1.Text = textfieldInput
        Else
            TextBox1.Visible = False
        End If

        ' Cleared first so the box stays empty unless a file image is supplied or a download later
        ' succeeds.
        PictureBox1.Image = Nothing
        If someImageFILE IsNot Nothing Then

            Try
                ' The source is stretched into a fixed 64 by 64 square without keeping its aspect
                ' ratio, so a 128 by 64 image is squeezed to half its width.
                Dim imageWidth As Integer = 64
                Dim thumbnail As New Bitmap(imageWidth, imageWidth)
                Using g As Graphics = Graphics.FromImage(thumbnail)
                    g.Clear(Color.Transparent)
                    g.DrawImage(someImageFILE, New Rectangle(0, 0, imageWidth, imageWidth))
                End Using
                PictureBox1.Image = thumbnail

            Catch ex As Exception
                ' the image is corrupt, so it is not loaded
            End Try
            ' The picture is dimmed to 40% opacity after the Try, so this runs whether or not the
            ' thumbnail was built.
            PictureBox1.Image = UF.SetImageOpacity(PictureBox1.Image, 0.4F)

        End If

        ' Only a Nothing URL skips the timer; an empty string still enables it, and the tick
        ' handler then exits at once.
        If someImageURL IsNot Nothing Then
            downloadImage.Enabled = True
        End If


        ' TabIndex 0 makes the text box the first focus stop when it is shown, and the OK button
        ' otherwise.
        If textfieldShow = True Then
            TextBox1.TabIndex = 0
        Else
            OKButton.TabIndex = 0
        End If


        ' Spaces serve as a rough word count; for example, "Save changes?" has one space, which is
        ' under 50, so the message is set in 12 pt regular in the same font family.
        Dim spaceCount As Integer = 0
        For Each s As Char In Label2.Text
            If s = " " Then spaceCount += 1
        Next
        If spaceCount < 50 Then
            With Label2.Font
                Label2.Font = New Font(.Name, 12, FontStyle.Regular)
            End With
        End If


        ' Button captions over 30 characters drop to 8 pt. Both buttons take the OK button's font
        ' family.
        Dim buttonfnt As Font = OKButton.Font
        If Len(OKButton.Text) > 30 Then
            OKButton.Font = New Font(buttonfnt.Name, 8, FontStyle.Regular)
        End If

        If Len(CancelButtonIs.Text) > 30 Then
            CancelButtonIs.Font = New Font(buttonfnt.Name, 8, FontStyle.Regular)
        End If


    End Sub


    Private Sub OKButton_Click(sender As System.Object, e As System.EventArgs) Handles OKButton.Click
        ' Setting DialogResult on a form shown with ShowDialog closes it and makes ShowDialog
        ' return this value.
        DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub CancelButton_Click(sender As System.Object, e As System.EventArgs) Handles CancelButtonIs.Click
        DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub
    Private Sub LinkLabel1_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        UF.OpenInBrowser(linkLabelURL)
    End Sub
    Private Sub downloadImage_Tick(sender As System.Object, e As System.EventArgs) Handles downloadImage.Tick
        ' Disabled before anything else so the download is attempted only once per enable.
        downloadImage.Enabled = False
        If Len(someImageURL) = 0 Then Exit Sub
        Dim bmp As Bitmap
        Try
            Dim bytes() As Byte
            Using client As New WebClient()
                ' DownloadData is synchronous, so this handler does not return until the whole
                ' response has arrived.
                bytes = client.DownloadData(someImageURL)
            End Using
            ' The stream is left open, because a Bitmap built from a stream needs that stream for
            ' as long as the bitmap is used.
            Dim imageStream As New MemoryStream(bytes)
            bmp = New Bitmap(imageStream)
            ' This replaces any dimmed file thumbnail; if the download or decoding fails, the
            ' catch leaves the previous picture in place.
            PictureBox1.Image = bmp
        Catch ex As Exception
            ' on failure nothing is done and the image stays unloaded
        End Try
    End Sub

End Class
