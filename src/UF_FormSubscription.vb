' Collects an email address for a subscription, checks its format, saves it as a global setting
' and sends it to the server through UF.callingServer. The form moves through three panels:
' ZPanel1 takes the email, ZPanel2 is shown while the request runs, and ZPanel3 shows the result.
' Before the call, Button2_Click assigns progressWasUpdated and connectionFinished as UF's
' callbacks. connectionFinished reads the server's answer from the
' "ServerResponse"/"SubscriptionStatus" setting.
Imports System.String
Imports System.Management

Public Class UF_FormSubscription

    Private Const CS_DROPSHADOW As Integer = &H20000
    ''' <summary>
    ''' ORs the drop-shadow bit into the window class style, so the other class styles set by the
    ''' base form are kept.
    ''' </summary>
    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            Dim cp As CreateParams = MyBase.CreateParams
            cp.ClassStyle = (cp.ClassStyle Or CS_DROPSHADOW)
            Return cp
        End Get
    End Property

    Private Sub UF_FormSubscription_Load(sender As Object, e As EventArgs) _
                    Handles MyBase.Load
        'customize form
        UF_Interface.UF_apply_default_interface(Me, UF.FloatType.Message, UF.VA.SoftwareTitle, False, True, True, Nothing, Me.ZPanel1, 0)
        Text = UF.VA.SoftwareTitle

        Me.BackColor = UF.UFramework_Variable_ColorBackground
        Me.Icon = Icon.ExtractAssociatedIcon(Application.ExecutablePath)

        Label1.Text = UF.getTranslation("C043")
        Label2.Text = UF.getTranslation("C044")
        Label5.Text = UF.getTranslation("C013")
        Label6.Text = UF.getTranslation("C047")

        Label7.Text = UF.getTranslation("C046")

        Button2.Text = UF.getTranslation("C045") 'send

        ' Prefills the email that an earlier successful check stored under "Subscription-Email".
        TextBox1.Text = UF.SettingsGetGlobal("Subscription-Email")

        'colors
        Button2.ForeColor = UF.UFramework_Variable_ColorButtonText
        Button2.BackColor = UF.UFramework_Variable_ColorButtonBackground

        Label1.ForeColor = UF.UFramework_Variable_ColorTextImportant1
        Label2.ForeColor = UF.UFramework_Variable_ColorTextImportant1
        Label3.ForeColor = UF.UFramework_Variable_ColorTextImportant1
        Label7.ForeColor = UF.UFramework_Variable_ColorTextImportant1
        Label4.ForeColor = UF.UFramework_Variable_ColorTextImportant2
        Label5.ForeColor = UF.UFramework_Variable_ColorTextImportant2
        Label6.ForeColor = UF.UFramework_Variable_ColorTextImportant2
        TextBox1.ForeColor = UF.UFramework_Variable_ColorTextImportant2

        LinkLabel1.LinkColor = UF.UFramework_Variable_ColorLinkOnBackground
        LinkLabel2.LinkColor = UF.UFramework_Variable_ColorLinkOnBackground
        ' Item1 is the displayed text and Item2 is the address, which is kept in ImageKey for the
        ' click handlers. LRS_getOne is called once per link, so the two links can get different
        ' pairs.
        Dim tuple_lrs As Tuple(Of String, String) = UF.LRS_getOne()
        LinkLabel1.Text = tuple_lrs.Item1
        LinkLabel1.ImageKey = tuple_lrs.Item2 '- use always address

        tuple_lrs = UF.LRS_getOne()
        LinkLabel2.Text = tuple_lrs.Item1
        LinkLabel2.ImageKey = tuple_lrs.Item2 '- use always address

        ' Hides all three panels and then shows only ZPanel1, so the form always opens on the
        ' email entry step.
        UF_Interface.panelZHide(ZPanel1 , Me)
        UF_Interface.panelZHide(ZPanel2 , Me)
        UF_Interface.panelZHide(ZPanel3 , Me)

        UF_Interface.panelZShow(ZPanel1,Me,0)
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs)
        End
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs)
        End
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        'value wrong
        TextBox1.Text = LCase(TextBox1.Text)
        If IsValidEmailFormat(TextBox1.Text) = False Or
           Len(TextBox1.Text) < 5 Or
           InStr(TextBox1.Text,"@") =0 Or
           InStr(TextBox1.Text,".") =0        Then
            MsgBox(UF.getTranslation("C037"),MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly ,UF.VA.SoftwareTitle)
            Exit Sub
        Else
            UF.SettingsSaveGlobal("Subscription-Email",TextBox1.Text)
        End If

        'show s2
        UF_Interface.panelZHide(ZPanel1,Me)
        UF_Interface.panelZShow(ZPanel2,Me,0)

        ' Runs 101 iterations of a 10 ms sleep plus DoEvents, about one second, so ZPanel2 is
        ' painted before the server call starts.
        Application.DoEvents()
        For i As Integer = 0 To 100
            System.Threading.Thread.Sleep(10)
            Application.DoEvents()
        Next

        ' The callbacks are set before callingServer, so they are already in place when UF reports
        ' progress or completion.
        UF.sysProgressChangeSub = AddressOf progressWasUpdated
        UF.sysWorkFinishedSub = AddressOf connectionFinished
        UF.callingServer(me,"Subscription: " + TextBox1.Text)
    End Sub

    ''' <summary>
    ''' Returns False whenever the MailAddress constructor throws for any reason, for example on an
    ''' empty string.
    ''' </summary>
    Function IsValidEmailFormat(s As String) As Boolean
        Try
            Dim eaddress = New System.Net.Mail.MailAddress(s)
        Catch
            Return False
        End Try
        Return True
    End Function

    Private Sub progressWasUpdated(percents As Double)
        Application.DoEvents()
    End Sub

    Private Sub connectionFinished(isError As Boolean, errorText As String)
        ' On a transport error, shows the C038 heading and the raw error text.
        If isError Then
            Label3.Text = UF.getTranslation("C038")
            Label4.Text = errorText
        Else
            Label3.Text = ""
            ' Status "0" means a wrong email, "1"/"2" ask the user to check their mail, and
            ' "3"/"4" show C039/C040. Any other value leaves Label3 empty and Label4 unchanged.
            Dim status As String = UF.SettingsGet("ServerResponse", "SubscriptionStatus")
            If status = "0" Then
                Label3.Text = UF.getTranslation("C038")
                Label4.Text = UF.getTranslation("C037") 'wrong email
            End If
            If status = "1" Or status = "2" Then
                Label3.Text = UF.getTranslation("C041") 'check email
                Label4.Text = UF.getTranslation("C042")
            End If
            If status = "3" Or status = "4" Then
                Label3.Text = UF.getTranslation("C039")
                Label4.Text = UF.getTranslation("C040")
            End If
        End If

        'show s3
        UF_Interface.panelZHide(ZPanel2,Me)
        UF_Interface.panelZShow(ZPanel3,Me,0)
    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ' Opens the address stored in ImageKey, not the link's displayed text.
        UF.OpenInBrowser(LinkLabel1.ImageKey)
    End Sub

    Private Sub LinkLabel2_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        UF.OpenInBrowser(LinkLabel2.ImageKey)
    End Sub
End Class
