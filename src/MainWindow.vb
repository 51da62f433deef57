Imports System.ComponentModel
Imports System.Threading
Imports Microsoft.Win32

Partial Public Class MainWindow
    Inherits System.Windows.Forms.Form

    Friend WithEvents CheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox5 As System.Windows.Forms.CheckBox
    Friend WithEvents reportText As System.Windows.Forms.Label
    Friend WithEvents shutDownInfo As System.Windows.Forms.Label
    Friend WithEvents dbukva As System.Windows.Forms.Label
    Friend WithEvents CheckBox6 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox7 As System.Windows.Forms.CheckBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents CheckBox8 As System.Windows.Forms.CheckBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents TrackBar2 As System.Windows.Forms.TrackBar
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents LinkLabel3 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel4 As System.Windows.Forms.LinkLabel
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents notes As System.Windows.Forms.Label
    Friend WithEvents notesShow As System.Windows.Forms.Timer
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel5 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel6 As System.Windows.Forms.LinkLabel
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label

    Friend WithEvents CheckBox9 As System.Windows.Forms.CheckBox

    ''' <summary>Window class style that gives the borderless window a drop shadow.</summary>
    Private Const CS_DROPSHADOW As Integer = &H20000
    ''' <summary>The rotating note shown last (1 to 5, 0 before the first tick).</summary>
    Private notesID As Integer = 0
    ''' <summary>How the wipe ended: OK, STOPPED or ERROR.</summary>
    Private resultWas As String = "OK"

    ''' <summary>
    ''' The drop shadow is part of the window class style, which is read only when the window handle
    ''' is created, so changing it later has no effect until the handle is recreated.
    ''' </summary>
    Protected Overrides ReadOnly Property CreateParams As System.Windows.Forms.CreateParams
        Get
            Dim cp As System.Windows.Forms.CreateParams = MyBase.CreateParams
            ' OR adds the shadow bit and keeps every class style the base form already set.
            cp.ClassStyle = cp.ClassStyle Or CS_DROPSHADOW
            Return cp
        End Get
    End Property

#Region "Translation, themes applies"


    ''' <summary>
    ''' Colours are copied out of the theme when this runs, so after a theme change this must run
    ''' again to repaint.
    ''' </summary>
    Private Sub colorization() 'BACKGROUNDS AND TEXT - for themes
        ' All eight wizard panels share one background, so switching between them shows no colour
        ' jump.
        panelLOADING.BackColor = UF.UFramework_Variable_ColorBackground
        panelSECURITY.BackColor = UF.UFramework_Variable_ColorBackground
        panelREADY.BackColor = UF.UFramework_Variable_ColorBackground
        panelPROCESSING.BackColor = UF.UFramework_Variable_ColorBackground
        panelOPTIONS.BackColor = UF.UFramework_Variable_ColorBackground
        panelDONE.BackColor = UF.UFramework_Variable_ColorBackground
        panelDISKSELECTOR.BackColor = UF.UFramework_Variable_ColorBackground
        panelCLEANINGMETHOD.BackColor = UF.UFramework_Variable_ColorBackground

        ListView1.ForeColor = UF.UFramework_Variable_ColorTextImportant2
        ListView1.BackColor = UF.UFramework_Variable_ColorBackground

        Button1.BackColor = UF.UFramework_Variable_ColorButtonBackground
        Button1.ForeColor = UF.UFramework_Variable_ColorButtonText
        Button2.BackColor = UF.UFramework_Variable_ColorButtonBackground
        Button2.ForeColor = UF.UFramework_Variable_ColorButtonText
        Button3.BackColor = UF.UFramework_Variable_ColorButtonBackground
        Button3.ForeColor = UF.UFramework_Variable_ColorButtonText
        Button4.BackColor = UF.UFramework_Variable_ColorButtonBackground
        Button4.ForeColor = UF.UFramework_Variable_ColorButtonText
        Button5.BackColor = UF.UFramework_Variable_ColorButtonBackground
        Button5.ForeColor = UF.UFramework_Variable_ColorButtonText
        Button6.BackColor = UF.UFramework_Variable_ColorButtonBackground
        Button6.ForeColor = UF.UFramework_Variable_ColorButtonText
        Button8.BackColor = UF.UFramework_Variable_ColorButtonBackground
        Button8.ForeColor = UF.UFramework_Variable_ColorButtonText
        Button9.BackColor = UF.UFramework_Variable_ColorButtonBackground
        Button9.ForeColor = UF.UFramework_Variable_ColorButtonText
        Button10.BackColor = UF.UFramework_Variable_ColorButtonBackground
        Button10.ForeColor = UF.UFramework_Variable_ColorButtonText
        Button11.BackColor = UF.UFramework_Variable_ColorButtonBackground
        Button11.ForeColor = UF.UFramework_Variable_ColorButtonText
        Button12.BackColor = UF.UFramework_Variable_ColorButtonBackground
        Button12.ForeColor = UF.UFramework_Variable_ColorButtonText

        Label24.ForeColor = UF.UFramework_Variable_ColorTextImportant2
        Label23.ForeColor = UF.UFramework_Variable_ColorTextImportant1
        notes.ForeColor = UF.UFramework_Variable_ColorTextImportant2

        Label6.ForeColor = UF.UFramework_Variable_ColorTextImportant1
        Label7.ForeColor = UF.UFramework_Variable_ColorTextImportant1
        Label8.ForeColor = UF.UFramework_Variable_ColorTextImportant1
        Label5.ForeColor = UF.UFramework_Variable_ColorTextImportant1

        Label10.ForeColor = UF.UFramework_Variable_ColorTextImportant1
        Label14.ForeColor = UF.UFramework_Variable_ColorTextImportant1
        Label15.ForeColor = UF.UFramework_Variable_ColorTextImportant1
        Label11.ForeColor = UF.UFramework_Variable_ColorTextImportant1
        Label4.ForeColor = UF.UFramework_Variable_ColorTextImportant1

        Label2.ForeColor = UF.UFramework_Variable_ColorTextImportant1
        Label3.ForeColor = UF.UFramework_Variable_ColorTextImportant1
        Label9.ForeColor = UF.UFramework_Variable_ColorTextImportant2
        Label12.ForeColor = UF.UFramework_Variable_ColorTextImportant2
        warnings.ForeColor = UF.UFramework_Variable_ColorTextImportant2
        reportText.ForeColor = UF.UFramework_Variable_ColorTextImportant2
        shutDownInfo.ForeColor = UF.UFramework_Variable_ColorTextImportant2
        grandStatus.ForeColor = UF.UFramework_Variable_ColorTextImportant2
        Label1.ForeColor = UF.UFramework_Variable_ColorTextImportant1

        ListView1.ForeColor = UF.UFramework_Variable_ColorTextImportant2
        RadioButton15.ForeColor = UF.UFramework_Variable_ColorTextImportant2
        RadioButton14.ForeColor = UF.UFramework_Variable_ColorTextImportant2
        RadioButton13.ForeColor = UF.UFramework_Variable_ColorTextImportant2
        RadioButton12.ForeColor = UF.UFramework_Variable_ColorTextImportant2
        RadioButton11.ForeColor = UF.UFramework_Variable_ColorTextImportant2
        RadioButton10.ForeColor = UF.UFramework_Variable_ColorTextImportant2
        RadioButton9.ForeColor = UF.UFramework_Variable_ColorTextImportant2
        RadioButton8.ForeColor = UF.UFramework_Variable_ColorTextImportant2
        RadioButton7.ForeColor = UF.UFramework_Variable_ColorTextImportant2
        RadioButton6.ForeColor = UF.UFramework_Variable_ColorTextImportant2
        RadioButton5.ForeColor = UF.UFramework_Variable_ColorTextImportant2
        RadioButton4.ForeColor = UF.UFramework_Variable_ColorTextImportant2
        RadioButton3.ForeColor = UF.UFramework_Variable_ColorTextImportant2
        RadioButton2.ForeColor = UF.UFramework_Variable_ColorTextImportant2
        RadioButton1.ForeColor = UF.UFramework_Variable_ColorTextImportant2

        CheckBox1.ForeColor = UF.UFramework_Variable_ColorTextImportant2
        CheckBox2.ForeColor = UF.UFramework_Variable_ColorTextImportant2
        CheckBox3.ForeColor = UF.UFramework_Variable_ColorTextImportant2
        CheckBox4.ForeColor = UF.UFramework_Variable_ColorTextImportant1
        CheckBox5.ForeColor = UF.UFramework_Variable_ColorTextImportant1
        CheckBox6.ForeColor = UF.UFramework_Variable_ColorTextImportant2
        CheckBox7.ForeColor = UF.UFramework_Variable_ColorTextImportant2
        CheckBox8.ForeColor = UF.UFramework_Variable_ColorTextImportant1
        CheckBox9.ForeColor = UF.UFramework_Variable_ColorTextImportant2

        LinkLabel1.LinkColor = UF.UFramework_Variable_ColorLinkOnBackground
        LinkLabel2.LinkColor = UF.UFramework_Variable_ColorLinkOnBackground
        LinkLabel3.LinkColor = UF.UFramework_Variable_ColorLinkOnBackground
        LinkLabel4.LinkColor = UF.UFramework_Variable_ColorLinkOnBackground
        LinkLabel5.LinkColor = UF.UFramework_Variable_ColorLinkOnBackground
        LinkLabel6.LinkColor = UF.UFramework_Variable_ColorLinkOnBackground

        Label13.ForeColor = UF.UFramework_Variable_ColorTextImportant2
        Label16.ForeColor = UF.UFramework_Variable_ColorTextImportant2
        Label17.ForeColor = UF.UFramework_Variable_ColorTextImportant2
        Label18.ForeColor = UF.UFramework_Variable_ColorTextImportant1
        Label19.ForeColor = UF.UFramework_Variable_ColorTextImportant2
        Label20.ForeColor = UF.UFramework_Variable_ColorTextImportant2
    End Sub

    ''' <summary>
    ''' Texts are looked up only when this runs, so after a language change this must run again. The
    ''' rotating note is the exception because the timer fetches its text on every tick.
    ''' </summary>
    Private Sub translations() 'SUBROUTINE TO APPLY TRANSLATIONS FROM OBJECT
        Label24.Text = UF.getTranslation("P078")
        Label23.Text = UF.getTranslation("P079")

        Label13.Text = UF.getTranslation("P070")
        Label16.Text = UF.getTranslation("P071")
        Label17.Text = UF.getTranslation("P072")
        Label18.Text = UF.getTranslation("P075")
        Label19.Text = UF.getTranslation("P073")
        Label20.Text = UF.getTranslation("P074")
        Button1.Text = UF.getTranslation("P060")

        ' One key serves all four of these buttons, so changing its wording changes all four.
        Button2.Text = UF.getTranslation("P001")
        Button3.Text = UF.getTranslation("P001")
        Button4.Text = UF.getTranslation("P001")
        Button5.Text = UF.getTranslation("P001")

        Button11.Text = UF.getTranslation("P003") 'back buttons
        ' The four Next buttons share one key; Back and Start have their own.
        Button8.Text = UF.getTranslation("P002") 'next buttons
        Button9.Text = UF.getTranslation("P002")
        Button10.Text = UF.getTranslation("P002")
        Button12.Text = UF.getTranslation("P002")
        Button6.Text = UF.getTranslation("P004") 'start button

        Label1.Text = UF.getTranslation("P005") '0.1 and 0.2 panels
        Label2.Text = UF.getTranslation("P006")
        Label3.Text = UF.getTranslation("P007")
        Label4.Text = UF.getTranslation("P008")
        Label5.Text = UF.getTranslation("P009")
        Label6.Text = UF.getTranslation("P010")
        Label7.Text = UF.getTranslation("P011")
        Label8.Text = UF.getTranslation("P012")
        Label11.Text = UF.getTranslation("P045")

        Label15.Text = UF.getTranslation("P058")


        LinkLabel2.Text = UF.getTranslation("P018") 'change warning language link

        CheckBox1.Text = UF.getTranslation("P031") 'checkboxes
        CheckBox2.Text = UF.getTranslation("P032")
        CheckBox3.Text = UF.getTranslation("P033")
        CheckBox4.Text = UF.getTranslation("P035")
        CheckBox5.Text = UF.getTranslation("P036")
        CheckBox6.Text = UF.getTranslation("P042")
        CheckBox7.Text = UF.getTranslation("P043")
        CheckBox8.Text = UF.getTranslation("P049")
        CheckBox9.Text = UF.getTranslation("P082")

        RadioButton11.Text = UF.getTranslation("P021") 'button
        RadioButton12.Text = UF.getTranslation("P022") 'button
        RadioButton13.Text = UF.getTranslation("P023") 'button
        RadioButton14.Text = UF.getTranslation("P024") 'button
        RadioButton15.Text = UF.getTranslation("P025") 'button
        ' Both cancel links share one key.
        LinkLabel3.Text = UF.getTranslation("P062") 'cancel link
        LinkLabel4.Text = UF.getTranslation("P062") 'cancel link
        LinkLabel5.Text = UF.getTranslation("P076") 'update links

        ' These five keys, in this order, are the same notes the timer cycles through. Adding or
        ' removing a note means changing this list, the timer branches and the wrap value there
        ' together.
        warnings.Text = UF.getTranslation("P027") & vbNewLine & vbNewLine _
                            & UF.getTranslation("P028") & vbNewLine & vbNewLine _
                            & UF.getTranslation("P029") & vbNewLine & vbNewLine _
                            & UF.getTranslation("P059") & vbNewLine & vbNewLine _
                        & UF.getTranslation("P065")
        ' The note label starts on the first of the rotating notes, so it shows text before the
        ' first tick.
        notes.Text = UF.getTranslation("P027")


        ' Each call returns a pair. Item1 becomes the link text and Item2 is kept in ImageKey.
        Dim firstArticle As Tuple(Of String, String) = UF.LRS_getOne 'link to random article
        LinkLabel1.Text = firstArticle.Item1
        LinkLabel1.ImageKey = firstArticle.Item2

        ' A second, separate call fills the other article link.
        Dim secondArticle As Tuple(Of String, String) = UF.LRS_getOne 'link to random article
        LinkLabel6.Text = secondArticle.Item1
        LinkLabel6.ImageKey = secondArticle.Item2
    End Sub

    ''' <summary>
    ''' Steps through the five safety notes in the same order as the warnings text, one per tick,
    ''' and starts again at the first after the fifth.
    ''' </summary>
    Private Sub notesShow_Tick(sender As Object, e As EventArgs) Handles notesShow.Tick
        ' The counter is advanced before the text is picked. A counter of 0 therefore shows note 1
        ' on the first tick, and 5 goes to 6 and wraps to 1.
        notesID += 1
        ' Only the exact value 6 wraps. If the counter is set anywhere outside 0 to 5, it never
        ' comes back to 1 and the label keeps its last text.
        If notesID = 6 Then
            notesID = 1
        End If

        ' Each value from 1 to 5 maps to one key, in the order used to build the warnings text.
        If notesID = 1 Then
            notes.Text = UF.getTranslation("P027")
        End If

        If notesID = 2 Then
            notes.Text = UF.getTranslation("P028")
        End If

        If notesID = 3 Then
            notes.Text = UF.getTranslation("P029")
        End If

        If notesID = 4 Then
            notes.Text = UF.getTranslation("P059")
        End If

        If notesID = 5 Then
            notes.Text = UF.getTranslation("P065")
        End If

    End Sub

#End Region

#Region "Wizard"

    Private Sub MainWindow_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        UF_apply_default_interface(Me, FloatType.Main, VA.SoftwareTitle, True, True, True, Nothing, panelLOADING, 0)
        Me.BackColor = UFramework_Variable_ColorBackground
        Me.Icon = System.Drawing.Icon.ExtractAssociatedIcon(Application.ExecutablePath)
        colorization()
        translations()
    End Sub

    ''' <summary>Adds one row to the log shown on the report panel.</summary>
    Private Sub add2log(ByVal text As String)
        Dim row As New ListViewItem(CStr(ListView1.Items.Count + 1))
        row.SubItems.Add(DateTime.Now.ToLongTimeString())
        row.SubItems.Add(text)
        ListView1.Items.Add(row)
    End Sub

#End Region

End Class
