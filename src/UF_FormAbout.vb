' Shows the application's About window. On load it applies the shared UF interface, then sets its
' own title, colors and label texts: translated captions, version, the executable's creation time,
' the software title and the PCID. The first link opens the homepage, the second opens a URL taken
' from LRS_getOne, and clicking the PCID label copies the PCID. The default interface is applied
' first so the form's own settings override it.
Option Explicit On
Public Class UF_FormAbout

    ''' <summary>
    ''' Window class style bit that is ORed into CreateParams so the form is drawn with a drop
    ''' shadow.
    ''' </summary>
    Private Const CS_DROPSHADOW = &H20000
    Protected Overrides ReadOnly Property CreateParams() As System.Windows.Forms.CreateParams
        Get
            Dim cp As CreateParams = MyBase.CreateParams
            ' OR keeps every style bit the base form already set and only adds the shadow.
            cp.ClassStyle = cp.ClassStyle Or CS_DROPSHADOW
            Return cp
        End Get
    End Property

    Private Sub UF_FormAbout_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        'apply the default UF interface on any overwrite the UF parameters after
        UF_apply_default_interface(Me,, VA.SoftwareTitle)

        'Overwrite the UF paramters
        Me.Text = VA.SoftwareTitle

        'set the colors
        Me.BackColor = UFramework_Variable_ColorBackground
        ' The window icon comes from the running executable, not from a resource.
        Me.Icon = System.Drawing.Icon.ExtractAssociatedIcon(Application.ExecutablePath)

        'labels
        Label1.ForeColor = UFramework_Variable_ColorTextImportant1
        Label2.ForeColor = UFramework_Variable_ColorTextImportant2
        Label3.ForeColor = UFramework_Variable_ColorTextImportant2
        Label4.ForeColor = UFramework_Variable_ColorTextImportant2
        LinkLabel1.LinkColor = UFramework_Variable_ColorLinkOnBackground
        Label5.ForeColor = UFramework_Variable_ColorTextImportant2

        'labels
        Label6.ForeColor = UFramework_Variable_ColorTextImportant1
        Label7.ForeColor = UFramework_Variable_ColorTextImportant1
        Label8.ForeColor = UFramework_Variable_ColorTextImportant1
        Label9.ForeColor = UFramework_Variable_ColorTextImportant1
        Label10.ForeColor = UFramework_Variable_ColorTextImportant1
        Label11.ForeColor = UFramework_Variable_ColorTextImportant2
        'label12
        Label12.ForeColor = UFramework_Variable_ColorTextImportant1
        Label13.ForeColor = UFramework_Variable_ColorTextImportant1
        Label14.ForeColor = UFramework_Variable_ColorTextImportant2
        LinkLabel2.LinkColor = UFramework_Variable_ColorLinkOnBackground

        'labels
        If VA.IsSoftwarePAYWARE Then
            Label14.Text = getTranslation("C003")
        Else
            Label14.Text = getTranslation("C002")
        End If
        ' Item1 is the visible link text, and Item2 is kept in ImageKey, where the LinkLabel2
        ' click handler reads it as the address to open.
        Dim LRS As Tuple(Of String, String) = LRS_getOne()
        LinkLabel2.Text = LRS.Item1
        LinkLabel2.ImageKey = LRS.Item2

        'Texts of the labels
        Dim creationTime As DateTime
        Label1.Text = getTranslation("C049")
        Label2.Text = GetApplicationVersion(True)
        creationTime = System.IO.File.GetCreationTime(Application.ExecutablePath)
        ' The file creation time stands in as the build date and is shown through an implicit
        ' DateTime-to-String conversion.
        Label3.Text = creationTime
        Label4.Text = VA.SoftwareTitle
        Label5.Text = VA.PCID
        'labels
        Label6.Text = getTranslation("C050") '"title:"
        Label7.Text = getTranslation("C051") '"version:"
        Label8.Text = getTranslation("C052") '"creation date:"
        Label9.Text = getTranslation("C053") '"website:"
        Label10.Text = "PCID"
        Label11.Text = "Galretor" & ControlChars.CrLf &
                        "International" '"Galretor International"
        'label12
        Label12.Text = getTranslation("C054") '"company:"
        Label13.Text = getTranslation("C001") '"license:"

    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ' Any failure in looking up or opening the homepage is caught and ignored, so a click then
        ' does nothing.
        Try
            Dim homepage As String
            homepage = getURL_forJump2WebViaBrowser("Homepage")
            Call UF.OpenInBrowser(homepage)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Label5_Click(sender As Object, e As EventArgs) Handles Label5.Click
        Clipboard.SetText(VA.PCID, TextDataFormat.Text)
        MsgBox("Copied to the clipboard.", MsgBoxStyle.Information, VA.SoftwareTitle)
    End Sub

    Private Sub LinkLabel2_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        ' Opens whatever address LRS_getOne supplied at load time.
        UF.OpenInBrowser(LinkLabel2.ImageKey)
    End Sub
End Class
