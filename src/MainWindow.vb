' Runs a wizard that wipes the free space of one chosen disk: after loading it lists up to ten
' ready fixed or removable disks, then the user picks a disk, a method and options, ticks two
' confirmations and accepts a final dialog. Each step change after loading goes through ShowStep,
' and options are saved to the settings as they change and read back in onSTART_Tick. The cleaning
' runs on the UI thread from a timer: each pass of the chosen method fills the disk with numbered
' filler files in one folder, waits until each file is written and flushed, then deletes them,
' while PumpMessages keeps the window responsive so the stop link can set stopFlag. The shared
' fields resultWas and stopFlag decide when passes end and what the report says, and an optional
' countdown may then shut the computer down.
Imports System.ComponentModel
Imports System.Threading
Imports Microsoft.Win32

Partial Public Class MainWindow
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Declared WithEvents so the Handles clauses further down can attach to their events.
    ''' </summary>
    Friend WithEvents CheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox5 As System.Windows.Forms.CheckBox
    Friend WithEvents reportText As System.Windows.Forms.Label
    Friend WithEvents shutDownInfo As System.Windows.Forms.Label
    Friend WithEvents chosenDiskName As System.Windows.Forms.Label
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
    ''' Adds the drop-shadow bit to the class style with Or, so any styles the base form already set
    ''' are kept; the style is read when the window handle is created.
    ''' </summary>
    Protected Overrides ReadOnly Property CreateParams As System.Windows.Forms.CreateParams
        Get
            Dim cp As System.Windows.Forms.CreateParams = MyBase.CreateParams
            cp.ClassStyle = cp.ClassStyle Or CS_DROPSHADOW
            Return cp
        End Get
    End Property

#Region "Translation, themes applies"


    ''' <summary>
    ''' Paints the listed panels, buttons, labels, radio buttons, check boxes and links with the
    ''' current theme colours; it is called from MainWindow_Load, so a later theme change would need
    ''' another call. Headings get the Important1 text colour and body text gets Important2.
    ''' </summary>
    Private Sub colorization() 'BACKGROUNDS AND TEXT - for themes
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
    ''' Fills control texts from translation keys; it runs at load and again after LinkLabel2
    ''' switches the language. Texts built elsewhere with String.Format (disk buttons, Label10,
    ''' Label12, Label14) are not refreshed here, which is why LinkLabel2 also calls
    ''' TrackBar_ValueChanged.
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

        Button2.Text = UF.getTranslation("P001")
        Button3.Text = UF.getTranslation("P001")
        Button4.Text = UF.getTranslation("P001")
        Button5.Text = UF.getTranslation("P001")

        Button11.Text = UF.getTranslation("P003") 'back buttons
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
        LinkLabel3.Text = UF.getTranslation("P062") 'cancel link
        LinkLabel4.Text = UF.getTranslation("P062") 'cancel link
        LinkLabel5.Text = UF.getTranslation("P076") 'update links

        ' The warnings panel shows all five notes at once, separated by blank lines;
        ' notesShow_Tick shows the same five keys one at a time during processing.
        warnings.Text = UF.getTranslation("P027") & vbNewLine & vbNewLine _
                            & UF.getTranslation("P028") & vbNewLine & vbNewLine _
                            & UF.getTranslation("P029") & vbNewLine & vbNewLine _
                            & UF.getTranslation("P059") & vbNewLine & vbNewLine _
                        & UF.getTranslation("P065")
        ' notes starts on the first note so it is not empty before the first timer tick.
        notes.Text = UF.getTranslation("P027")


        ' LRS_getOne gives a pair: the first item becomes the link text and the second goes into
        ' ImageKey, which LinkLabel1_LinkClicked later passes to OpenInBrowser.
        Dim firstArticle As Tuple(Of String, String) = UF.LRS_getOne 'link to random article
        LinkLabel1.Text = firstArticle.Item1
        LinkLabel1.ImageKey = firstArticle.Item2

        Dim secondArticle As Tuple(Of String, String) = UF.LRS_getOne 'link to random article
        LinkLabel6.Text = secondArticle.Item1
        LinkLabel6.ImageKey = secondArticle.Item2
    End Sub

    ''' <summary>
    ''' Rotates notes through five texts, one per tick: notesID goes 1, 2, 3, 4, 5 and wraps from 6
    ''' back to 1, so the sixth tick shows the first text again. processingBegins_Tick resets
    ''' notesID to 0, starts this timer, and stops it when the work ends.
    ''' </summary>
    Private Sub notesShow_Tick(sender As Object, e As EventArgs) Handles notesShow.Tick
        notesID += 1
        If notesID = 6 Then
            notesID = 1
        End If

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

    ''' <summary>
    ''' Applies the shared interface with panelLOADING as the first visible panel, then the theme
    ''' and the texts; disk discovery happens later, in onSTART_Tick.
    ''' </summary>
    Private Sub MainWindow_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        UF_apply_default_interface(Me, FloatType.Main, VA.SoftwareTitle, True, True, True, Nothing, panelLOADING, 0)
        Me.BackColor = UFramework_Variable_ColorBackground
        Me.Icon = System.Drawing.Icon.ExtractAssociatedIcon(Application.ExecutablePath)
        colorization()
        translations()
    End Sub

    ''' <summary>The disks offered by RadioButton1..10, in that order.</summary>
    Private disks As New List(Of IO.DriveInfo)
    ''' <summary>
    ''' Set by LinkLabel4 while CountDownToShutDown pumps messages; the countdown clears it before
    ''' starting.
    ''' </summary>
    Private shutDownCancelled As Boolean
    ''' <summary>
    ''' Folder created at the root of the chosen disk to hold the filler files; it is deleted with
    ''' its contents after the work.
    ''' </summary>
    Private Const FillerFolderName As String = "PreRec-free-space"
    ''' <summary>
    ''' Length of the countdown before shut-down, one PumpMessages(1000) per second.
    ''' </summary>
    Private Const ShutDownSeconds As Integer = 15

    ''' <summary>
    ''' The fill of each pass of the methods RadioButton11..15: a byte value, or -1 for random
    ''' data. The writer sends UTF-8 text, where only values below 128 take one byte each, so every
    ''' value stays below 128.
    ''' </summary>
    Private Shared ReadOnly MethodPasses As Integer()() = {
        New Integer() {0},
        New Integer() {-1},
        New Integer() {0, &H7F, -1},
        New Integer() {&H55, &H2A, -1, 0, &H7F, -1, 0},
        Enumerable.Range(0, 35).Select(Function(i) New Integer() {&H55, &H2A, 0, &H7F, -1}(i Mod 5)).ToArray()}

    ''' <summary>
    ''' Ten disk buttons in a fixed order; position i matches disks(i), which onSTART_Tick caps at
    ''' ten. A new array is built on each call.
    ''' </summary>
    Private Function DiskButtons() As RadioButton()
        Return {RadioButton1, RadioButton2, RadioButton3, RadioButton4, RadioButton5, RadioButton6, RadioButton7, RadioButton8, RadioButton9, RadioButton10}
    End Function

    ''' <summary>
    ''' The position in this array is the index used for MethodPasses and saved as the Method
    ''' setting.
    ''' </summary>
    Private Function MethodButtons() As RadioButton()
        Return {RadioButton11, RadioButton12, RadioButton13, RadioButton14, RadioButton15}
    End Function

    ''' <summary>
    ''' Maps the checked disk button to its DriveInfo by position; returns Nothing when no button is
    ''' checked (FindIndex gives -1) or the checked one lies beyond the disks found.
    ''' </summary>
    Private Function ChosenDisk() As IO.DriveInfo
        Dim index As Integer = Array.FindIndex(DiskButtons(), Function(b) b.Checked)
        If index < 0 OrElse index >= disks.Count Then Return Nothing
        Return disks(index)
    End Function

    Private Function ChosenMethod() As Integer
        ' With no method button checked FindIndex returns -1, which Math.Max turns into 0, the
        ' first method.
        Return Math.Max(0, Array.FindIndex(MethodButtons(), Function(b) b.Checked))
    End Function

    ''' <summary>
    ''' Binary units: 1073741824 is 1024^3 and 1048576 is 1024^2. For example 1610612736 bytes gives
    ''' 1.5 GB and 524288000 bytes gives 500.0 MB; anything below one GB, zero included, is shown in
    ''' MB.
    ''' </summary>
    Private Shared Function SizeText(ByVal bytes As Long) As String
        If bytes >= 1073741824L Then Return (bytes / 1073741824.0).ToString("0.0") & " GB"
        Return (bytes / 1048576.0).ToString("0.0") & " MB"
    End Function

    ''' <summary>Writes a start-up value (Nothing removes it).</summary>
    Private Sub SetStartupValue(ByVal valueName As String, ByVal command As String)
        ' CreateSubKey opens the key or creates it when absent; DeleteValue with False does not
        ' throw when the value is missing, so removing twice raises no error.
        Using key As RegistryKey = Registry.CurrentUser.CreateSubKey(RunKey)
            If command Is Nothing Then key.DeleteValue(valueName, False) Else key.SetValue(valueName, command)
        End Using
    End Sub

    Private Function StartupValueExists(ByVal valueName As String) As Boolean
        ' OpenSubKey returns Nothing when the key does not exist, which counts as no value.
        Using key As RegistryKey = Registry.CurrentUser.OpenSubKey(RunKey)
            Return key IsNot Nothing AndAlso key.GetValue(valueName) IsNot Nothing
        End Using
    End Function

    ''' <summary>
    ''' Hides the current panel first, then shows the next one.
    ''' </summary>
    Private Sub ShowStep(ByVal fromPanel As Panel, ByVal toPanel As Panel)
        panelZHide(fromPanel, Me)
        panelZShow(toPanel, Me, 0)
    End Sub

    ''' <summary>Finds the disks, restores the kept options and offers the disk choice.</summary>
    Private Sub onSTART_Tick(sender As Object, e As EventArgs) Handles onSTART.Tick
        ' The timer is turned off first so this set-up runs once.
        onSTART.Enabled = False
        ' Only disks that are ready and fixed or removable are offered. IsReady is tested first
        ' because the size properties of a drive that is not ready throw. Take(10) matches the ten
        ' radio buttons, so any further disks are not listed.
        disks = IO.DriveInfo.GetDrives().Where(Function(d) d.IsReady AndAlso (d.DriveType = IO.DriveType.Fixed OrElse d.DriveType = IO.DriveType.Removable)).Take(10).ToList()
        ' Buttons beyond the number of disks are hidden, so a visible button always has a disk at
        ' its position.
        For i As Integer = 0 To 9
            Dim button As RadioButton = DiskButtons()(i)
            button.Visible = i < disks.Count
            ' P083 receives the name, free size and total size; for example 128849018880 bytes
            ' free shows as 120.0 GB through SizeText.
            If i < disks.Count Then button.Text = String.Format(getTranslation("P083"), disks(i).Name, SizeText(disks(i).AvailableFreeSpace), SizeText(disks(i).TotalSize))
        Next
        Label12.Text = String.Format(getTranslation("P084"), disks.Count)

        ' CheckBox1 and CheckBox2 default to ticked, since any stored value except "False",
        ' including none, ticks them; CheckBox3 and CheckBox9 default to unticked, since only
        ' "True" ticks them.
        CheckBox1.Checked = SettingsGet("Options", "CheckBox1") <> "False"
        CheckBox2.Checked = SettingsGet("Options", "CheckBox2") <> "False"
        CheckBox3.Checked = SettingsGet("Options", "CheckBox3") = "True"
        CheckBox9.Checked = SettingsGet("Options", "CheckBox9") = "True"
        Me.TopMost = CheckBox9.Checked
        ' The start-up choices are read from the registry rather than from the settings.
        CheckBox6.Checked = StartupValueExists(UpdateCheckRunValue())
        CheckBox7.Checked = StartupValueExists(StartWithComputerRunValue())
        ' The saved method index selects its button directly; a missing or non-numeric value falls
        ' back to the first method.
        MethodButtons()(If(IsNumeric(SettingsGet("Options", "Method")), CInt(SettingsGet("Options", "Method")), 0)).Checked = True
        ' Setting a track bar fires TrackBar_ValueChanged, which saves the same value back. The
        ' direct call afterwards refreshes both labels even when neither value changed, and it
        ' passes Nothing, so nothing is saved.
        If IsNumeric(SettingsGet("Options", "TrackBar1")) Then TrackBar1.Value = CInt(SettingsGet("Options", "TrackBar1"))
        If IsNumeric(SettingsGet("Options", "TrackBar2")) Then TrackBar2.Value = CInt(SettingsGet("Options", "TrackBar2"))
        TrackBar_ValueChanged(Nothing, Nothing)

        ShowStep(panelLOADING, panelDISKSELECTOR)
    End Sub

    Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Button8.Click
        ' Without a chosen disk the wizard beeps and stays on this step.
        If ChosenDisk() Is Nothing Then Beep() : Exit Sub
        ' Kept as text so the final dialog in Button6_Click can name the disk.
        chosenDiskName.Text = ChosenDisk().Name
        ShowStep(panelDISKSELECTOR, panelCLEANINGMETHOD)
    End Sub

    Private Sub Button9_Click(sender As Object, e As EventArgs) Handles Button9.Click
        ' The method index is saved when leaving the method step, and onSTART_Tick restores it on
        ' the next run.
        SettingsSave("Options", "Method", ChosenMethod())
        ShowStep(panelCLEANINGMETHOD, panelOPTIONS)
    End Sub

    Private Sub Button10_Click(sender As Object, e As EventArgs) Handles Button10.Click
        ' Refreshes Next on the warnings panel so ticks kept from an earlier visit still count.
        Button12.Enabled = CheckBox4.Checked AndAlso CheckBox5.Checked
        ShowStep(panelOPTIONS, panelSECURITY)
    End Sub

    ''' <summary>Next on the warnings panel only when both confirmations are ticked.</summary>
    Private Sub CheckBox4_Click(sender As Object, e As EventArgs) Handles CheckBox4.Click, CheckBox5.Click
        Button12.Enabled = CheckBox4.Checked AndAlso CheckBox5.Checked
    End Sub

    ''' <summary>
    ''' Builds the summary for the ready panel, one item per line: disk, method, a blank line, the
    ''' ticked options, the filler size text from Label10 and the pause text from Label14.
    ''' </summary>
    Private Sub Button12_Click(sender As Object, e As EventArgs) Handles Button12.Click
        Dim summary As New List(Of String) From {
            getTranslation("P070") & " " & ChosenDisk().Name,
            getTranslation("P071") & " " & MethodButtons()(ChosenMethod()).Text, ""}
        For Each wanted As CheckBox In {CheckBox1, CheckBox2, CheckBox3}
            If wanted.Checked Then summary.Add("- " & wanted.Text)
        Next
        summary.Add(Label10.Text)
        summary.Add(Label15.Text & " " & Label14.Text)
        Label9.Text = String.Join(vbCrLf, summary)
        ShowStep(panelSECURITY, panelREADY)
    End Sub

    Private Sub Button11_Click(sender As Object, e As EventArgs) Handles Button11.Click
        ' Back from the ready panel goes straight to the disk selector, so every choice can be
        ' gone through again; the choices stay as they were set.
        ShowStep(panelREADY, panelDISKSELECTOR)
    End Sub

    ''' <summary>
    ''' Five buttons share this handler, and each closes the window.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click, Button3.Click, Button4.Click, Button5.Click, Button1.Click
        Me.Close()
    End Sub

    ''' <summary>A last confirmation, then the cleaning starts.</summary>
    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        Using confirmation As New UF_MsgBox With {.textHeader = getTranslation("P012"), .textMessage = String.Format(getTranslation("P092"), chosenDiskName.Text),
                                                   .button1text = getTranslation("P004"), .button2text = getTranslation("P062"), .button2show = True}
            ' Only OK from the dialog goes on; any other way of closing it leaves the ready panel
            ' showing.
            If confirmation.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
        End Using
        ShowStep(panelREADY, panelPROCESSING)
        ' The work is started by a timer instead of being called here, so this click handler
        ' returns and the processing panel is shown first.
        processingBegins.Enabled = True
    End Sub

    ''' <summary>Each option is kept in the settings; program options take effect at once.</summary>
    Private Sub CheckBox1_Click(sender As Object, e As EventArgs) Handles CheckBox1.Click, CheckBox2.Click, CheckBox3.Click, CheckBox9.Click
        ' The box's Name is the settings key, and onSTART_Tick reads back the same names:
        ' CheckBox1, CheckBox2, CheckBox3 and CheckBox9.
        Dim box As CheckBox = CType(sender, CheckBox)
        SettingsSave("Options", box.Name, box.Checked)
        ' Applied on every click because CheckBox9 is the option that keeps the window on top.
        Me.TopMost = CheckBox9.Checked
    End Sub

    Private Sub CheckBox6_Click(sender As Object, e As EventArgs) Handles CheckBox6.Click
        ' Unticking removes the update-check start-up value; ticking hands over to
        ' UF_systemExecutedDuringInstallation.
        If CheckBox6.Checked Then UF_systemExecutedDuringInstallation() Else SetStartupValue(UpdateCheckRunValue(), Nothing)
    End Sub

    Private Sub CheckBox7_Click(sender As Object, e As EventArgs) Handles CheckBox7.Click
        ' The path is quoted so that a path containing spaces stays one command.
        SetStartupValue(StartWithComputerRunValue(), If(CheckBox7.Checked, """" & Application.ExecutablePath & """", Nothing))
    End Sub

    ''' <summary>
    ''' Refreshes both option labels from the track bars. Label10 shows the filler size in MB:
    ''' TrackBar1 at 3 gives 1048576 &lt;&lt; 3 = 8388608 bytes, shown as 8. Label14 gets TrackBar2
    ''' times 100, e.g. 500 for 5, the milliseconds FillFreeSpace waits between files.
    ''' </summary>
    Private Sub TrackBar_ValueChanged(sender As Object, e As EventArgs) Handles TrackBar1.ValueChanged, TrackBar2.ValueChanged
        Label10.Text = String.Format(getTranslation("P085"), FillerFileSize() \ 1048576)
        Label14.Text = String.Format(getTranslation("P094"), TrackBar2.Value * 100)
        ' A value is saved only for a real track-bar event once the handle exists; direct calls
        ' pass Nothing and are not saved.
        If sender IsNot Nothing AndAlso IsHandleCreated Then SettingsSave("Options", CType(sender, TrackBar).Name, CType(sender, TrackBar).Value)
    End Sub

    Private Function FillerFileSize() As Integer
        ' The filler file size doubles with each step of TrackBar1: 0 gives 1 MB and 4 gives 16
        ' MB.
        Return 1048576 << TrackBar1.Value
    End Function

    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked, LinkLabel6.LinkClicked
        ' Both article links open the target that translations() stored in their ImageKey.
        UF.OpenInBrowser(CType(sender, LinkLabel).ImageKey)
    End Sub

    ''' <summary>Switches to the next language file and shows the texts again.</summary>
    Private Sub LinkLabel2_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        ' The languages are the names of the .txt files in the translations folder, sorted. With
        ' de, en and fr and the current language en, (1 + 1) Mod 3 picks fr; from fr, (2 + 1) Mod
        ' 3 wraps to de. An unknown current language gives IndexOf -1 and so the first file; an
        ' empty folder makes Mod by zero throw.
        Dim languages As List(Of String) = IO.Directory.GetFiles(TranslationsFolder(), "*.txt").Select(Function(f) IO.Path.GetFileNameWithoutExtension(f)).OrderBy(Function(n) n).ToList()
        Dim current As String = SettingsGet("General", "Language")
        ' No saved language is treated as en.
        If current = "" Then current = "en"
        SettingsSave("General", "Language", languages((languages.IndexOf(current) + 1) Mod languages.Count))
        ' Re-applies the texts; the next call rebuilds the labels that depend on the track bars in
        ' the new language.
        translations()
        TrackBar_ValueChanged(Nothing, Nothing)
    End Sub

    Private Sub LinkLabel3_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        ' Only sets the flag: the running loops check stopFlag between files and between passes,
        ' and they end by themselves.
        stopFlag.Checked = True
    End Sub

    Private Sub LinkLabel4_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel4.LinkClicked
        ' CountDownToShutDown reads this after each second.
        shutDownCancelled = True
    End Sub

    Private Sub LinkLabel5_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel5.LinkClicked
        ' Starts another copy of the program with the argument protocol8; this window stays open.
        Process.Start(Application.ExecutablePath, "protocol8")
    End Sub

    ''' <summary>
    ''' Waits while keeping the window live: DoEvents runs queued clicks and paints, then the thread
    ''' sleeps 5 ms, until the time has passed. The body always runs at least once, so
    ''' PumpMessages(0) still handles pending messages once. Handlers such as LinkLabel3's run
    ''' inside this call.
    ''' </summary>
    Private Sub PumpMessages(ByVal milliseconds As Integer)
        Dim until As DateTime = DateTime.Now.AddMilliseconds(milliseconds)
        Do
            Application.DoEvents()
            Threading.Thread.Sleep(5)
        Loop While DateTime.Now < until
    End Sub

    ''' <summary>
    ''' The cleaning: each pass of the method fills the chosen disk's free space with filler files
    ''' and removes them, then the names pass; the report follows.
    ''' </summary>
    Private Sub processingBegins_Tick(sender As Object, e As EventArgs) Handles processingBegins.Tick
        ' Disabled first so that one tick runs the whole job on the UI thread.
        processingBegins.Enabled = False
        ' Clears the state left by an earlier run: stop flag, result, log and note rotation.
        stopFlag.Checked = False
        resultWas = "OK"
        ListView1.Items.Clear()
        notesID = 0
        notesShow.Enabled = True
        ' Button8_Click only moves on when a disk is chosen, so this is a drive from the list.
        Dim disk As IO.DriveInfo = ChosenDisk()
        Dim folder As String = IO.Path.Combine(disk.Name, FillerFolderName)
        ' Holds one fill value per pass, where -1 means random: the third method gives three
        ' passes (zeros, 0x7F, random), and the fifth repeats 0x55, 0x2A, 0, 0x7F, random seven
        ' times, 35 passes.
        Dim passes As Integer() = MethodPasses(ChosenMethod())
        Dim startedAt As DateTime = DateTime.Now
        Dim written As Long = 0
        add2log(String.Format(getTranslation("P103"), disk.Name, MethodButtons()(ChosenMethod()).Text))
        Try
            IO.Directory.CreateDirectory(folder)
            ' Free-space passes run only when CheckBox1 is ticked. Each pass is skipped once an
            ' error or a stop request occurs, and the running byte total feeds the status line and
            ' the report.
            If CheckBox1.Checked Then
                For pass As Integer = 0 To passes.Length - 1
                    If resultWas <> "OK" OrElse stopFlag.Checked Then Exit For
                    add2log(String.Format(getTranslation("P096"), pass + 1, passes.Length))
                    written += FillFreeSpace(disk, folder, passes(pass), pass, passes.Length, written)
                Next
            End If
            ' The names pass runs only if the free-space work ended without error and no stop was
            ' requested.
            If CheckBox2.Checked AndAlso resultWas = "OK" AndAlso Not stopFlag.Checked Then OverwriteDeletedNames(folder)
        Catch ex As Exception
            ' Any exception ends the work as ERROR with its message logged; the cleanup below
            ' still runs.
            resultWas = "ERROR"
            add2log("ERROR: " & ex.Message)
        End Try
        Try
            ' Removing the folder and its contents has its own Try, so it also runs after errors;
            ' a failure here likewise makes the result ERROR.
            If IO.Directory.Exists(folder) Then IO.Directory.Delete(folder, True)
        Catch ex As Exception
            resultWas = "ERROR"
            add2log("ERROR: " & ex.Message)
        End Try
        ' A stop counts as STOPPED only if nothing failed; ERROR wins over STOPPED.
        If stopFlag.Checked AndAlso resultWas = "OK" Then
            resultWas = "STOPPED"
            add2log(getTranslation("P102"))
        End If
        notesShow.Enabled = False
        ' The bar is set to full whatever the result.
        ProgressBar1.Value = 100

        ' OK maps to P087, STOPPED to P088 and ERROR to P089.
        Dim resultKey As String = If(resultWas = "OK", "P087", If(resultWas = "STOPPED", "P088", "P089"))
        ' The report lists disk, method, the bytes written over all passes, the elapsed time as
        ' hh:mm:ss and the result; for example, 1 hour 2 minutes 5 seconds shows as 01:02:05.
        reportText.Text = disk.Name & vbCrLf & MethodButtons()(ChosenMethod()).Text & vbCrLf & SizeText(written) & vbCrLf &
            (DateTime.Now - startedAt).ToString("hh\:mm\:ss") & vbCrLf & getTranslation(resultKey)
        shutDownInfo.Text = ""
        ShowStep(panelPROCESSING, panelDONE)
        ' The countdown runs inside this tick and pumps messages, so LinkLabel4 can still cancel
        ' it.
        If CheckBox8.Checked Then CountDownToShutDown()
    End Sub

    ''' <summary>One pass: filler files of the pattern until the free space is used, then removed.</summary>
    Private Function FillFreeSpace(ByVal disk As IO.DriveInfo, ByVal folder As String, ByVal pattern As Integer, ByVal pass As Integer, ByVal passCount As Integer, ByVal writtenBefore As Long) As Long
        ' Paths of this pass's filler files; the Finally below deletes each one, even when the
        ' pass ends with an exception.
        Dim files As New List(Of String)
        ' One generator per pass for the random fills.
        Dim random As New Random()
        Dim passWritten As Long = 0
        ' A new DriveInfo reads the current free space; Math.Max keeps the value at least 1, so
        ' the progress division below never divides by zero.
        Dim freeAtStart As Long = Math.Max(1, New IO.DriveInfo(disk.Name).AvailableFreeSpace)
        Try
            Do
                ' Read fresh before each file, because each file written lowers it.
                Dim free As Long = New IO.DriveInfo(disk.Name).AvailableFreeSpace
                ' Room is kept for the file system's own blocks of each new file.
                Dim size As Long = Math.Min(FillerFileSize(), free - free \ 128 - 16384)
                ' With 1000000 bytes free the limit is 1000000 - 7812 - 16384 = 975804, so a 1 MB
                ' filler is cut to that size; with 16000 free, 16000 - 125 - 16384 is negative and
                ' the pass ends. A stop request or an earlier error also ends it.
                If size <= 0 OrElse stopFlag.Checked OrElse resultWas <> "OK" Then Exit Do
                ' size is at most FillerFileSize(), an Integer, so CInt keeps the exact value.
                Dim content As String = FillerText(CInt(size), pattern, random)
                ' Files are named 1, 2, 3 and so on inside the folder, and the same id goes to the
                ' writer; the wait below watches this path.
                Dim id As Integer = files.Count + 1
                Dim file As String = folder & "\" & CStr(id)
                ' Recorded before the write starts, so the Finally deletes the file even if the
                ' wait ends early.
                files.Add(file)
                MainWizard_writeFillerFileAsync(id, content, folder)
                ' The file is done once the writer has closed it; its data must then reach the disk
                ' before the file is removed.
                Dim flushed As Boolean = False
                ' Polls every few milliseconds until the file has its full length and can be
                ' opened exclusively; while another handle is still open the FileShare.None open
                ' throws an IOException, and the loop tries again.
                Do Until flushed OrElse resultWas <> "OK" OrElse stopFlag.Checked
                    PumpMessages(5)
                    Try
                        If New IO.FileInfo(file).Length >= size Then
                            Using done As New IO.FileStream(file, IO.FileMode.Open, IO.FileAccess.ReadWrite, IO.FileShare.None)
                                ' Flush(True) asks the operating system to write its buffers
                                ' through to the device, not just the stream's own buffer.
                                done.Flush(True)
                            End Using
                            flushed = True
                        End If
                    Catch ex As IO.IOException
                    End Try
                Loop
                ' Leaving the wait without a flush means a stop or an error, so the pass ends.
                If Not flushed Then Exit Do
                ' Verification compares the file with the UTF-8 bytes of the text; since every
                ' character is below 128, both are size bytes long. A mismatch sets ERROR, which
                ' ends this pass after the file is counted, and no further pass starts.
                If CheckBox3.Checked AndAlso Not IO.File.ReadAllBytes(file).SequenceEqual(System.Text.Encoding.UTF8.GetBytes(content)) Then
                    resultWas = "ERROR"
                    add2log(String.Format(getTranslation("P101"), file))
                End If
                passWritten += size
                ' Progress over all passes: pass index 1 of 3 with half of its starting free space
                ' written gives 100 * (1 + 0.5) / 3 = 50. The inner Min stops a pass from going
                ' past its share when more is written than was free at the start.
                ProgressBar1.Value = CInt(Math.Min(100, 100 * (pass + Math.Min(1, passWritten / freeAtStart)) / passCount))
                ' Shows the pass counted from 1 and the MB written over all passes so far.
                grandStatus.Text = String.Format(getTranslation("P086"), pass + 1, passCount, (writtenBefore + passWritten) \ 1048576)
                ' Waits between files for TrackBar2 times 100 ms, with the window kept responsive.
                PumpMessages(TrackBar2.Value * 100)
            Loop
        Finally
            ' An exception while deleting here passes up to processingBegins_Tick, where it
            ' becomes ERROR.
            For Each file As String In files
                IO.File.Delete(file)
            Next
        End Try
        ' Logged only when the pass returns normally.
        add2log(String.Format(getTranslation("P097"), pass + 1, SizeText(passWritten), files.Count))
        Return passWritten
    End Function

    Private Shared Function FillerText(ByVal size As Integer, ByVal pattern As Integer, ByVal random As Random) As String
        ' A fixed pattern is the same character repeated size times.
        If pattern >= 0 Then Return New String(ChrW(pattern), size)
        Dim bytes(size - 1) As Byte
        random.NextBytes(bytes)
        Dim chars(size - 1) As Char
        For i As Integer = 0 To size - 1
            ' For random fill each byte is masked with 0x7F, so 200 becomes 72; every character
            ' stays below 128 and so takes one UTF-8 byte.
            chars(i) = ChrW(bytes(i) And &H7F)
        Next
        Return New String(chars)
    End Function

    ''' <summary>Many empty files with long names take the places where deleted names were kept.</summary>
    Private Sub OverwriteDeletedNames(ByVal folder As String)
        ' Makes up to 1000 empty files, each named by its number padded on the left with x to 200
        ' characters, so 7 becomes 199 x's followed by 7; a stop request ends the creation early.
        Dim names As New List(Of String)
        For i As Integer = 1 To 1000
            If stopFlag.Checked Then Exit For
            Dim name As String = folder & "\" & CStr(i).PadLeft(200, "x"c)
            IO.File.Create(name).Dispose()
            names.Add(name)
            ' Every 50 files the window gets one round of messages, so the stop link can take
            ' effect.
            If i Mod 50 = 0 Then PumpMessages(0)
        Next
        ' Only the files actually created are deleted, and their count is logged.
        For Each name As String In names
            IO.File.Delete(name)
        Next
        add2log(String.Format(getTranslation("P099"), names.Count))
    End Sub

    ''' <summary>Counts down on the report; unless cancelled the computer is shut down.</summary>
    Private Sub CountDownToShutDown()
        ' Reset so that a cancel from an earlier countdown does not carry over.
        shutDownCancelled = False
        LinkLabel4.Visible = True
        ' Counts from 15 down to 1, one second each; the cancel is checked after each second, so
        ' it takes effect within about a second.
        For secondsLeft As Integer = ShutDownSeconds To 1 Step -1
            shutDownInfo.Text = String.Format(getTranslation("P090"), secondsLeft)
            PumpMessages(1000)
            If shutDownCancelled Then Exit For
        Next
        LinkLabel4.Visible = False
        ' A cancel shows P091 and leaves the computer on; otherwise the platform's shutdown
        ' command runs at once, with -h now on Unix and /s /t 0 elsewhere.
        If shutDownCancelled Then
            shutDownInfo.Text = getTranslation("P091")
        ElseIf Environment.OSVersion.Platform = PlatformID.Unix Then
            Process.Start("shutdown", "-h now")
        Else
            Process.Start("shutdown", "/s /t 0")
        End If
    End Sub

    ''' <summary>Adds one row to the log shown on the report panel.</summary>
    Private Sub add2log(ByVal text As String)
        ' The row number is one more than the rows already present, so numbering starts again
        ' after each run clears ListView1. The columns are number, time and text.
        Dim row As New ListViewItem(CStr(ListView1.Items.Count + 1))
        row.SubItems.Add(DateTime.Now.ToLongTimeString())
        row.SubItems.Add(text)
        ListView1.Items.Add(row)
    End Sub

#End Region

End Class
