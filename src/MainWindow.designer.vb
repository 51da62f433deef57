<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainWindow
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.panelLOADING = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.stopFlag = New System.Windows.Forms.CheckBox()
        Me.panelDISKSELECTOR = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.RadioButton3 = New System.Windows.Forms.RadioButton()
        Me.RadioButton4 = New System.Windows.Forms.RadioButton()
        Me.RadioButton5 = New System.Windows.Forms.RadioButton()
        Me.RadioButton6 = New System.Windows.Forms.RadioButton()
        Me.RadioButton7 = New System.Windows.Forms.RadioButton()
        Me.RadioButton8 = New System.Windows.Forms.RadioButton()
        Me.RadioButton9 = New System.Windows.Forms.RadioButton()
        Me.RadioButton10 = New System.Windows.Forms.RadioButton()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.panelCLEANINGMETHOD = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.RadioButton11 = New System.Windows.Forms.RadioButton()
        Me.RadioButton12 = New System.Windows.Forms.RadioButton()
        Me.RadioButton13 = New System.Windows.Forms.RadioButton()
        Me.RadioButton14 = New System.Windows.Forms.RadioButton()
        Me.RadioButton15 = New System.Windows.Forms.RadioButton()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.panelOPTIONS = New System.Windows.Forms.Panel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.CheckBox3 = New System.Windows.Forms.CheckBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TrackBar1 = New System.Windows.Forms.TrackBar()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.TrackBar2 = New System.Windows.Forms.TrackBar()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.CheckBox6 = New System.Windows.Forms.CheckBox()
        Me.CheckBox7 = New System.Windows.Forms.CheckBox()
        Me.CheckBox9 = New System.Windows.Forms.CheckBox()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.panelSECURITY = New System.Windows.Forms.Panel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.warnings = New System.Windows.Forms.Label()
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel()
        Me.CheckBox4 = New System.Windows.Forms.CheckBox()
        Me.CheckBox5 = New System.Windows.Forms.CheckBox()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button12 = New System.Windows.Forms.Button()
        Me.panelREADY = New System.Windows.Forms.Panel()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.chosenDiskName = New System.Windows.Forms.Label()
        Me.CheckBox8 = New System.Windows.Forms.CheckBox()
        Me.Button11 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.panelPROCESSING = New System.Windows.Forms.Panel()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.grandStatus = New System.Windows.Forms.Label()
        Me.notes = New System.Windows.Forms.Label()
        Me.LinkLabel3 = New System.Windows.Forms.LinkLabel()
        Me.panelDONE = New System.Windows.Forms.Panel()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.reportText = New System.Windows.Forms.Label()
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.shutDownInfo = New System.Windows.Forms.Label()
        Me.LinkLabel4 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel5 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel6 = New System.Windows.Forms.LinkLabel()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader()
        Me.onSTART = New System.Windows.Forms.Timer(Me.components)
        Me.processingBegins = New System.Windows.Forms.Timer(Me.components)
        Me.notesShow = New System.Windows.Forms.Timer(Me.components)
        Me.panelLOADING.SuspendLayout()
        Me.panelDISKSELECTOR.SuspendLayout()
        Me.panelCLEANINGMETHOD.SuspendLayout()
        Me.panelOPTIONS.SuspendLayout()
        Me.panelSECURITY.SuspendLayout()
        Me.panelREADY.SuspendLayout()
        Me.panelPROCESSING.SuspendLayout()
        Me.panelDONE.SuspendLayout()
        CType(Me.TrackBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'panelLOADING
        '
        Me.panelLOADING.Controls.Add(Me.stopFlag)
        Me.panelLOADING.Controls.Add(Me.LinkLabel1)
        Me.panelLOADING.Controls.Add(Me.Label24)
        Me.panelLOADING.Controls.Add(Me.Label23)
        Me.panelLOADING.Controls.Add(Me.Label2)
        Me.panelLOADING.Location = New System.Drawing.Point(0, 0)
        Me.panelLOADING.Name = "panelLOADING"
        Me.panelLOADING.Size = New System.Drawing.Size(600, 460)
        Me.panelLOADING.TabIndex = 0
        Me.panelLOADING.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(30, 25)
        Me.Label2.Name = "Label2"
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Label2"
        '
        'Label23
        '
        Me.Label23.Location = New System.Drawing.Point(30, 150)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(540, 40)
        Me.Label23.TabIndex = 1
        Me.Label23.Text = "Label23"
        '
        'Label24
        '
        Me.Label24.Location = New System.Drawing.Point(30, 195)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(540, 80)
        Me.Label24.TabIndex = 2
        Me.Label24.Text = "Label24"
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Location = New System.Drawing.Point(30, 415)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.TabIndex = 3
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "LinkLabel1"
        '
        'stopFlag
        '
        Me.stopFlag.AutoSize = True
        Me.stopFlag.Visible = False
        Me.stopFlag.Location = New System.Drawing.Point(500, 25)
        Me.stopFlag.Name = "stopFlag"
        Me.stopFlag.TabIndex = 4
        Me.stopFlag.TabStop = True
        Me.stopFlag.Text = "stopFlag"
        '
        'panelDISKSELECTOR
        '
        Me.panelDISKSELECTOR.Controls.Add(Me.Button8)
        Me.panelDISKSELECTOR.Controls.Add(Me.Button2)
        Me.panelDISKSELECTOR.Controls.Add(Me.Label12)
        Me.panelDISKSELECTOR.Controls.Add(Me.RadioButton10)
        Me.panelDISKSELECTOR.Controls.Add(Me.RadioButton9)
        Me.panelDISKSELECTOR.Controls.Add(Me.RadioButton8)
        Me.panelDISKSELECTOR.Controls.Add(Me.RadioButton7)
        Me.panelDISKSELECTOR.Controls.Add(Me.RadioButton6)
        Me.panelDISKSELECTOR.Controls.Add(Me.RadioButton5)
        Me.panelDISKSELECTOR.Controls.Add(Me.RadioButton4)
        Me.panelDISKSELECTOR.Controls.Add(Me.RadioButton3)
        Me.panelDISKSELECTOR.Controls.Add(Me.RadioButton2)
        Me.panelDISKSELECTOR.Controls.Add(Me.RadioButton1)
        Me.panelDISKSELECTOR.Controls.Add(Me.Label1)
        Me.panelDISKSELECTOR.Location = New System.Drawing.Point(0, 0)
        Me.panelDISKSELECTOR.Name = "panelDISKSELECTOR"
        Me.panelDISKSELECTOR.Size = New System.Drawing.Size(600, 460)
        Me.panelDISKSELECTOR.TabIndex = 1
        Me.panelDISKSELECTOR.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(30, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Label1"
        '
        'RadioButton1
        '
        Me.RadioButton1.Location = New System.Drawing.Point(40, 75)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(530, 24)
        Me.RadioButton1.TabIndex = 1
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "RadioButton1"
        '
        'RadioButton2
        '
        Me.RadioButton2.Location = New System.Drawing.Point(40, 101)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(530, 24)
        Me.RadioButton2.TabIndex = 2
        Me.RadioButton2.TabStop = True
        Me.RadioButton2.Text = "RadioButton2"
        '
        'RadioButton3
        '
        Me.RadioButton3.Location = New System.Drawing.Point(40, 127)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(530, 24)
        Me.RadioButton3.TabIndex = 3
        Me.RadioButton3.TabStop = True
        Me.RadioButton3.Text = "RadioButton3"
        '
        'RadioButton4
        '
        Me.RadioButton4.Location = New System.Drawing.Point(40, 153)
        Me.RadioButton4.Name = "RadioButton4"
        Me.RadioButton4.Size = New System.Drawing.Size(530, 24)
        Me.RadioButton4.TabIndex = 4
        Me.RadioButton4.TabStop = True
        Me.RadioButton4.Text = "RadioButton4"
        '
        'RadioButton5
        '
        Me.RadioButton5.Location = New System.Drawing.Point(40, 179)
        Me.RadioButton5.Name = "RadioButton5"
        Me.RadioButton5.Size = New System.Drawing.Size(530, 24)
        Me.RadioButton5.TabIndex = 5
        Me.RadioButton5.TabStop = True
        Me.RadioButton5.Text = "RadioButton5"
        '
        'RadioButton6
        '
        Me.RadioButton6.Location = New System.Drawing.Point(40, 205)
        Me.RadioButton6.Name = "RadioButton6"
        Me.RadioButton6.Size = New System.Drawing.Size(530, 24)
        Me.RadioButton6.TabIndex = 6
        Me.RadioButton6.TabStop = True
        Me.RadioButton6.Text = "RadioButton6"
        '
        'RadioButton7
        '
        Me.RadioButton7.Location = New System.Drawing.Point(40, 231)
        Me.RadioButton7.Name = "RadioButton7"
        Me.RadioButton7.Size = New System.Drawing.Size(530, 24)
        Me.RadioButton7.TabIndex = 7
        Me.RadioButton7.TabStop = True
        Me.RadioButton7.Text = "RadioButton7"
        '
        'RadioButton8
        '
        Me.RadioButton8.Location = New System.Drawing.Point(40, 257)
        Me.RadioButton8.Name = "RadioButton8"
        Me.RadioButton8.Size = New System.Drawing.Size(530, 24)
        Me.RadioButton8.TabIndex = 8
        Me.RadioButton8.TabStop = True
        Me.RadioButton8.Text = "RadioButton8"
        '
        'RadioButton9
        '
        Me.RadioButton9.Location = New System.Drawing.Point(40, 283)
        Me.RadioButton9.Name = "RadioButton9"
        Me.RadioButton9.Size = New System.Drawing.Size(530, 24)
        Me.RadioButton9.TabIndex = 9
        Me.RadioButton9.TabStop = True
        Me.RadioButton9.Text = "RadioButton9"
        '
        'RadioButton10
        '
        Me.RadioButton10.Location = New System.Drawing.Point(40, 309)
        Me.RadioButton10.Name = "RadioButton10"
        Me.RadioButton10.Size = New System.Drawing.Size(530, 24)
        Me.RadioButton10.TabIndex = 10
        Me.RadioButton10.TabStop = True
        Me.RadioButton10.Text = "RadioButton10"
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(30, 345)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(540, 50)
        Me.Label12.TabIndex = 11
        Me.Label12.Text = "Label12"
        '
        'Button2
        '
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.Location = New System.Drawing.Point(30, 410)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(140, 34)
        Me.Button2.TabIndex = 12
        Me.Button2.Text = "Button2"
        '
        'Button8
        '
        Me.Button8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button8.Location = New System.Drawing.Point(430, 410)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(140, 34)
        Me.Button8.TabIndex = 13
        Me.Button8.Text = "Button8"
        '
        'panelCLEANINGMETHOD
        '
        Me.panelCLEANINGMETHOD.Controls.Add(Me.Button9)
        Me.panelCLEANINGMETHOD.Controls.Add(Me.Button3)
        Me.panelCLEANINGMETHOD.Controls.Add(Me.RadioButton15)
        Me.panelCLEANINGMETHOD.Controls.Add(Me.RadioButton14)
        Me.panelCLEANINGMETHOD.Controls.Add(Me.RadioButton13)
        Me.panelCLEANINGMETHOD.Controls.Add(Me.RadioButton12)
        Me.panelCLEANINGMETHOD.Controls.Add(Me.RadioButton11)
        Me.panelCLEANINGMETHOD.Controls.Add(Me.Label3)
        Me.panelCLEANINGMETHOD.Location = New System.Drawing.Point(0, 0)
        Me.panelCLEANINGMETHOD.Name = "panelCLEANINGMETHOD"
        Me.panelCLEANINGMETHOD.Size = New System.Drawing.Size(600, 460)
        Me.panelCLEANINGMETHOD.TabIndex = 2
        Me.panelCLEANINGMETHOD.Visible = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(30, 25)
        Me.Label3.Name = "Label3"
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Label3"
        '
        'RadioButton11
        '
        Me.RadioButton11.Location = New System.Drawing.Point(40, 80)
        Me.RadioButton11.Name = "RadioButton11"
        Me.RadioButton11.Size = New System.Drawing.Size(530, 30)
        Me.RadioButton11.TabIndex = 1
        Me.RadioButton11.TabStop = True
        Me.RadioButton11.Text = "RadioButton11"
        '
        'RadioButton12
        '
        Me.RadioButton12.Location = New System.Drawing.Point(40, 114)
        Me.RadioButton12.Name = "RadioButton12"
        Me.RadioButton12.Size = New System.Drawing.Size(530, 30)
        Me.RadioButton12.TabIndex = 2
        Me.RadioButton12.TabStop = True
        Me.RadioButton12.Text = "RadioButton12"
        '
        'RadioButton13
        '
        Me.RadioButton13.Location = New System.Drawing.Point(40, 148)
        Me.RadioButton13.Name = "RadioButton13"
        Me.RadioButton13.Size = New System.Drawing.Size(530, 30)
        Me.RadioButton13.TabIndex = 3
        Me.RadioButton13.TabStop = True
        Me.RadioButton13.Text = "RadioButton13"
        '
        'RadioButton14
        '
        Me.RadioButton14.Location = New System.Drawing.Point(40, 182)
        Me.RadioButton14.Name = "RadioButton14"
        Me.RadioButton14.Size = New System.Drawing.Size(530, 30)
        Me.RadioButton14.TabIndex = 4
        Me.RadioButton14.TabStop = True
        Me.RadioButton14.Text = "RadioButton14"
        '
        'RadioButton15
        '
        Me.RadioButton15.Location = New System.Drawing.Point(40, 216)
        Me.RadioButton15.Name = "RadioButton15"
        Me.RadioButton15.Size = New System.Drawing.Size(530, 30)
        Me.RadioButton15.TabIndex = 5
        Me.RadioButton15.TabStop = True
        Me.RadioButton15.Text = "RadioButton15"
        '
        'Button3
        '
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button3.Location = New System.Drawing.Point(30, 410)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(140, 34)
        Me.Button3.TabIndex = 6
        Me.Button3.Text = "Button3"
        '
        'Button9
        '
        Me.Button9.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button9.Location = New System.Drawing.Point(430, 410)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(140, 34)
        Me.Button9.TabIndex = 7
        Me.Button9.Text = "Button9"
        '
        'panelOPTIONS
        '
        Me.panelOPTIONS.Controls.Add(Me.Button10)
        Me.panelOPTIONS.Controls.Add(Me.Button4)
        Me.panelOPTIONS.Controls.Add(Me.CheckBox9)
        Me.panelOPTIONS.Controls.Add(Me.CheckBox7)
        Me.panelOPTIONS.Controls.Add(Me.CheckBox6)
        Me.panelOPTIONS.Controls.Add(Me.Label11)
        Me.panelOPTIONS.Controls.Add(Me.TrackBar2)
        Me.panelOPTIONS.Controls.Add(Me.Label14)
        Me.panelOPTIONS.Controls.Add(Me.Label15)
        Me.panelOPTIONS.Controls.Add(Me.TrackBar1)
        Me.panelOPTIONS.Controls.Add(Me.Label10)
        Me.panelOPTIONS.Controls.Add(Me.CheckBox3)
        Me.panelOPTIONS.Controls.Add(Me.CheckBox2)
        Me.panelOPTIONS.Controls.Add(Me.CheckBox1)
        Me.panelOPTIONS.Controls.Add(Me.Label5)
        Me.panelOPTIONS.Location = New System.Drawing.Point(0, 0)
        Me.panelOPTIONS.Name = "panelOPTIONS"
        Me.panelOPTIONS.Size = New System.Drawing.Size(600, 460)
        Me.panelOPTIONS.TabIndex = 3
        Me.panelOPTIONS.Visible = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(30, 25)
        Me.Label5.Name = "Label5"
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Label5"
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(40, 72)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.TabIndex = 1
        Me.CheckBox1.TabStop = True
        Me.CheckBox1.Text = "CheckBox1"
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Location = New System.Drawing.Point(40, 96)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.TabIndex = 2
        Me.CheckBox2.TabStop = True
        Me.CheckBox2.Text = "CheckBox2"
        '
        'CheckBox3
        '
        Me.CheckBox3.AutoSize = True
        Me.CheckBox3.Location = New System.Drawing.Point(40, 120)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.TabIndex = 3
        Me.CheckBox3.TabStop = True
        Me.CheckBox3.Text = "CheckBox3"
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(40, 152)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(520, 20)
        Me.Label10.TabIndex = 4
        Me.Label10.Text = "Label10"
        '
        'TrackBar1
        '
        Me.TrackBar1.Location = New System.Drawing.Point(40, 172)
        Me.TrackBar1.Maximum = 6
        Me.TrackBar1.Name = "TrackBar1"
        Me.TrackBar1.Size = New System.Drawing.Size(520, 45)
        Me.TrackBar1.TabIndex = 5
        Me.TrackBar1.Value = 4
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(40, 222)
        Me.Label15.Name = "Label15"
        Me.Label15.TabIndex = 6
        Me.Label15.Text = "Label15"
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(330, 222)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(230, 20)
        Me.Label14.TabIndex = 7
        Me.Label14.Text = "Label14"
        '
        'TrackBar2
        '
        Me.TrackBar2.Location = New System.Drawing.Point(40, 242)
        Me.TrackBar2.Maximum = 10
        Me.TrackBar2.Name = "TrackBar2"
        Me.TrackBar2.Size = New System.Drawing.Size(520, 45)
        Me.TrackBar2.TabIndex = 8
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(40, 292)
        Me.Label11.Name = "Label11"
        Me.Label11.TabIndex = 9
        Me.Label11.Text = "Label11"
        '
        'CheckBox6
        '
        Me.CheckBox6.AutoSize = True
        Me.CheckBox6.Location = New System.Drawing.Point(40, 314)
        Me.CheckBox6.Name = "CheckBox6"
        Me.CheckBox6.TabIndex = 10
        Me.CheckBox6.TabStop = True
        Me.CheckBox6.Text = "CheckBox6"
        '
        'CheckBox7
        '
        Me.CheckBox7.AutoSize = True
        Me.CheckBox7.Location = New System.Drawing.Point(40, 338)
        Me.CheckBox7.Name = "CheckBox7"
        Me.CheckBox7.TabIndex = 11
        Me.CheckBox7.TabStop = True
        Me.CheckBox7.Text = "CheckBox7"
        '
        'CheckBox9
        '
        Me.CheckBox9.AutoSize = True
        Me.CheckBox9.Location = New System.Drawing.Point(40, 362)
        Me.CheckBox9.Name = "CheckBox9"
        Me.CheckBox9.TabIndex = 12
        Me.CheckBox9.TabStop = True
        Me.CheckBox9.Text = "CheckBox9"
        '
        'Button4
        '
        Me.Button4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button4.Location = New System.Drawing.Point(30, 410)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(140, 34)
        Me.Button4.TabIndex = 13
        Me.Button4.Text = "Button4"
        '
        'Button10
        '
        Me.Button10.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button10.Location = New System.Drawing.Point(430, 410)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(140, 34)
        Me.Button10.TabIndex = 14
        Me.Button10.Text = "Button10"
        '
        'panelSECURITY
        '
        Me.panelSECURITY.Controls.Add(Me.Button12)
        Me.panelSECURITY.Controls.Add(Me.Button5)
        Me.panelSECURITY.Controls.Add(Me.CheckBox5)
        Me.panelSECURITY.Controls.Add(Me.CheckBox4)
        Me.panelSECURITY.Controls.Add(Me.LinkLabel2)
        Me.panelSECURITY.Controls.Add(Me.warnings)
        Me.panelSECURITY.Controls.Add(Me.Label4)
        Me.panelSECURITY.Location = New System.Drawing.Point(0, 0)
        Me.panelSECURITY.Name = "panelSECURITY"
        Me.panelSECURITY.Size = New System.Drawing.Size(600, 460)
        Me.panelSECURITY.TabIndex = 4
        Me.panelSECURITY.Visible = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(30, 25)
        Me.Label4.Name = "Label4"
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Label4"
        '
        'warnings
        '
        Me.warnings.Location = New System.Drawing.Point(30, 70)
        Me.warnings.Name = "warnings"
        Me.warnings.Size = New System.Drawing.Size(540, 235)
        Me.warnings.TabIndex = 1
        Me.warnings.Text = "warnings"
        '
        'LinkLabel2
        '
        Me.LinkLabel2.AutoSize = True
        Me.LinkLabel2.Location = New System.Drawing.Point(30, 310)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.TabIndex = 2
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Text = "LinkLabel2"
        '
        'CheckBox4
        '
        Me.CheckBox4.AutoSize = True
        Me.CheckBox4.Location = New System.Drawing.Point(30, 335)
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.TabIndex = 3
        Me.CheckBox4.TabStop = True
        Me.CheckBox4.Text = "CheckBox4"
        '
        'CheckBox5
        '
        Me.CheckBox5.AutoSize = True
        Me.CheckBox5.Location = New System.Drawing.Point(30, 360)
        Me.CheckBox5.Name = "CheckBox5"
        Me.CheckBox5.TabIndex = 4
        Me.CheckBox5.TabStop = True
        Me.CheckBox5.Text = "CheckBox5"
        '
        'Button5
        '
        Me.Button5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button5.Location = New System.Drawing.Point(30, 410)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(140, 34)
        Me.Button5.TabIndex = 5
        Me.Button5.Text = "Button5"
        '
        'Button12
        '
        Me.Button12.Enabled = False
        Me.Button12.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button12.Location = New System.Drawing.Point(430, 410)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(140, 34)
        Me.Button12.TabIndex = 6
        Me.Button12.Text = "Button12"
        '
        'panelREADY
        '
        Me.panelREADY.Controls.Add(Me.Button6)
        Me.panelREADY.Controls.Add(Me.Button11)
        Me.panelREADY.Controls.Add(Me.CheckBox8)
        Me.panelREADY.Controls.Add(Me.chosenDiskName)
        Me.panelREADY.Controls.Add(Me.Label9)
        Me.panelREADY.Controls.Add(Me.Label8)
        Me.panelREADY.Location = New System.Drawing.Point(0, 0)
        Me.panelREADY.Name = "panelREADY"
        Me.panelREADY.Size = New System.Drawing.Size(600, 460)
        Me.panelREADY.TabIndex = 5
        Me.panelREADY.Visible = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(30, 25)
        Me.Label8.Name = "Label8"
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "Label8"
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(30, 75)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(540, 200)
        Me.Label9.TabIndex = 1
        Me.Label9.Text = "Label9"
        '
        'chosenDiskName
        '
        Me.chosenDiskName.AutoSize = True
        Me.chosenDiskName.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chosenDiskName.Location = New System.Drawing.Point(30, 285)
        Me.chosenDiskName.Name = "chosenDiskName"
        Me.chosenDiskName.TabIndex = 2
        Me.chosenDiskName.Text = "chosenDiskName"
        '
        'CheckBox8
        '
        Me.CheckBox8.AutoSize = True
        Me.CheckBox8.Location = New System.Drawing.Point(30, 340)
        Me.CheckBox8.Name = "CheckBox8"
        Me.CheckBox8.TabIndex = 3
        Me.CheckBox8.TabStop = True
        Me.CheckBox8.Text = "CheckBox8"
        '
        'Button11
        '
        Me.Button11.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button11.Location = New System.Drawing.Point(30, 410)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(140, 34)
        Me.Button11.TabIndex = 4
        Me.Button11.Text = "Button11"
        '
        'Button6
        '
        Me.Button6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button6.Location = New System.Drawing.Point(430, 410)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(140, 34)
        Me.Button6.TabIndex = 5
        Me.Button6.Text = "Button6"
        '
        'panelPROCESSING
        '
        Me.panelPROCESSING.Controls.Add(Me.LinkLabel3)
        Me.panelPROCESSING.Controls.Add(Me.notes)
        Me.panelPROCESSING.Controls.Add(Me.grandStatus)
        Me.panelPROCESSING.Controls.Add(Me.ProgressBar1)
        Me.panelPROCESSING.Controls.Add(Me.Label7)
        Me.panelPROCESSING.Location = New System.Drawing.Point(0, 0)
        Me.panelPROCESSING.Name = "panelPROCESSING"
        Me.panelPROCESSING.Size = New System.Drawing.Size(600, 460)
        Me.panelPROCESSING.TabIndex = 6
        Me.panelPROCESSING.Visible = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(30, 25)
        Me.Label7.Name = "Label7"
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "Label7"
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(30, 80)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(540, 25)
        Me.ProgressBar1.TabIndex = 1
        '
        'grandStatus
        '
        Me.grandStatus.Location = New System.Drawing.Point(30, 115)
        Me.grandStatus.Name = "grandStatus"
        Me.grandStatus.Size = New System.Drawing.Size(540, 60)
        Me.grandStatus.TabIndex = 2
        Me.grandStatus.Text = "grandStatus"
        '
        'notes
        '
        Me.notes.Location = New System.Drawing.Point(30, 195)
        Me.notes.Name = "notes"
        Me.notes.Size = New System.Drawing.Size(540, 150)
        Me.notes.TabIndex = 3
        Me.notes.Text = "notes"
        '
        'LinkLabel3
        '
        Me.LinkLabel3.AutoSize = True
        Me.LinkLabel3.Location = New System.Drawing.Point(30, 415)
        Me.LinkLabel3.Name = "LinkLabel3"
        Me.LinkLabel3.TabIndex = 4
        Me.LinkLabel3.TabStop = True
        Me.LinkLabel3.Text = "LinkLabel3"
        '
        'panelDONE
        '
        Me.panelDONE.Controls.Add(Me.Button1)
        Me.panelDONE.Controls.Add(Me.LinkLabel6)
        Me.panelDONE.Controls.Add(Me.LinkLabel5)
        Me.panelDONE.Controls.Add(Me.LinkLabel4)
        Me.panelDONE.Controls.Add(Me.shutDownInfo)
        Me.panelDONE.Controls.Add(Me.ListView1)
        Me.panelDONE.Controls.Add(Me.reportText)
        Me.panelDONE.Controls.Add(Me.Label20)
        Me.panelDONE.Controls.Add(Me.Label19)
        Me.panelDONE.Controls.Add(Me.Label17)
        Me.panelDONE.Controls.Add(Me.Label16)
        Me.panelDONE.Controls.Add(Me.Label13)
        Me.panelDONE.Controls.Add(Me.Label18)
        Me.panelDONE.Controls.Add(Me.Label6)
        Me.panelDONE.Location = New System.Drawing.Point(0, 0)
        Me.panelDONE.Name = "panelDONE"
        Me.panelDONE.Size = New System.Drawing.Size(600, 460)
        Me.panelDONE.TabIndex = 7
        Me.panelDONE.Visible = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(30, 25)
        Me.Label6.Name = "Label6"
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "Label6"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(30, 68)
        Me.Label18.Name = "Label18"
        Me.Label18.TabIndex = 1
        Me.Label18.Text = "Label18"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(30, 92)
        Me.Label13.Name = "Label13"
        Me.Label13.TabIndex = 2
        Me.Label13.Text = "Label13"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(30, 109)
        Me.Label16.Name = "Label16"
        Me.Label16.TabIndex = 3
        Me.Label16.Text = "Label16"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(30, 126)
        Me.Label17.Name = "Label17"
        Me.Label17.TabIndex = 4
        Me.Label17.Text = "Label17"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(30, 143)
        Me.Label19.Name = "Label19"
        Me.Label19.TabIndex = 5
        Me.Label19.Text = "Label19"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(30, 160)
        Me.Label20.Name = "Label20"
        Me.Label20.TabIndex = 6
        Me.Label20.Text = "Label20"
        '
        'reportText
        '
        Me.reportText.Location = New System.Drawing.Point(250, 92)
        Me.reportText.Name = "reportText"
        Me.reportText.Size = New System.Drawing.Size(320, 95)
        Me.reportText.TabIndex = 7
        Me.reportText.Text = "reportText"
        '
        'ListView1
        '
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3})
        Me.ListView1.FullRowSelect = True
        Me.ListView1.HideSelection = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        Me.ListView1.Location = New System.Drawing.Point(30, 190)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(540, 150)
        Me.ListView1.TabIndex = 8
        '
        'shutDownInfo
        '
        Me.shutDownInfo.Location = New System.Drawing.Point(30, 346)
        Me.shutDownInfo.Name = "shutDownInfo"
        Me.shutDownInfo.Size = New System.Drawing.Size(340, 20)
        Me.shutDownInfo.TabIndex = 9
        Me.shutDownInfo.Text = "shutDownInfo"
        '
        'LinkLabel4
        '
        Me.LinkLabel4.Visible = False
        Me.LinkLabel4.AutoSize = True
        Me.LinkLabel4.Location = New System.Drawing.Point(380, 346)
        Me.LinkLabel4.Name = "LinkLabel4"
        Me.LinkLabel4.TabIndex = 10
        Me.LinkLabel4.TabStop = True
        Me.LinkLabel4.Text = "LinkLabel4"
        '
        'LinkLabel5
        '
        Me.LinkLabel5.AutoSize = True
        Me.LinkLabel5.Location = New System.Drawing.Point(30, 372)
        Me.LinkLabel5.Name = "LinkLabel5"
        Me.LinkLabel5.TabIndex = 11
        Me.LinkLabel5.TabStop = True
        Me.LinkLabel5.Text = "LinkLabel5"
        '
        'LinkLabel6
        '
        Me.LinkLabel6.AutoSize = True
        Me.LinkLabel6.Location = New System.Drawing.Point(30, 396)
        Me.LinkLabel6.Name = "LinkLabel6"
        Me.LinkLabel6.TabIndex = 12
        Me.LinkLabel6.TabStop = True
        Me.LinkLabel6.Text = "LinkLabel6"
        '
        'Button1
        '
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Location = New System.Drawing.Point(430, 410)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(140, 34)
        Me.Button1.TabIndex = 13
        Me.Button1.Text = "Button1"
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "#"
        Me.ColumnHeader1.Width = 40
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Time"
        Me.ColumnHeader2.Width = 80
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Event"
        Me.ColumnHeader3.Width = 400
        '
        'onSTART
        '
        Me.onSTART.Enabled = True
        Me.onSTART.Interval = 500
        '
        'processingBegins
        '
        Me.processingBegins.Enabled = False
        Me.processingBegins.Interval = 100
        '
        'notesShow
        '
        Me.notesShow.Enabled = False
        Me.notesShow.Interval = 6000
        '
        'MainWindow
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(600, 460)
        Me.Controls.Add(Me.panelDONE)
        Me.Controls.Add(Me.panelPROCESSING)
        Me.Controls.Add(Me.panelREADY)
        Me.Controls.Add(Me.panelSECURITY)
        Me.Controls.Add(Me.panelOPTIONS)
        Me.Controls.Add(Me.panelCLEANINGMETHOD)
        Me.Controls.Add(Me.panelDISKSELECTOR)
        Me.Controls.Add(Me.panelLOADING)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.Name = "MainWindow"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "PreRec"
        CType(Me.TrackBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelLOADING.ResumeLayout(False)
        Me.panelLOADING.PerformLayout()
        Me.panelDISKSELECTOR.ResumeLayout(False)
        Me.panelDISKSELECTOR.PerformLayout()
        Me.panelCLEANINGMETHOD.ResumeLayout(False)
        Me.panelCLEANINGMETHOD.PerformLayout()
        Me.panelOPTIONS.ResumeLayout(False)
        Me.panelOPTIONS.PerformLayout()
        Me.panelSECURITY.ResumeLayout(False)
        Me.panelSECURITY.PerformLayout()
        Me.panelREADY.ResumeLayout(False)
        Me.panelREADY.PerformLayout()
        Me.panelPROCESSING.ResumeLayout(False)
        Me.panelPROCESSING.PerformLayout()
        Me.panelDONE.ResumeLayout(False)
        Me.panelDONE.PerformLayout()
        Me.ResumeLayout(False)

    End Sub



    Friend WithEvents panelLOADING As Panel
    Friend WithEvents Label2 As Label
    Friend WithEvents LinkLabel1 As LinkLabel
    Friend WithEvents stopFlag As CheckBox
    Friend WithEvents panelDISKSELECTOR As Panel
    Friend WithEvents Label1 As Label
    Friend WithEvents panelCLEANINGMETHOD As Panel
    Friend WithEvents Label3 As Label
    Friend WithEvents panelSECURITY As Panel
    Friend WithEvents Label4 As Label
    Friend WithEvents panelOPTIONS As Panel
    Friend WithEvents Label5 As Label
    Friend WithEvents panelDONE As Panel
    Friend WithEvents Label6 As Label
    Friend WithEvents panelPROCESSING As Panel
    Friend WithEvents Label7 As Label
    Friend WithEvents Button2 As Button
    Friend WithEvents Button3 As Button
    Friend WithEvents Button4 As Button
    Friend WithEvents Button5 As Button
    Friend WithEvents Button6 As Button
    Friend WithEvents Button8 As Button
    Friend WithEvents Button9 As Button
    Friend WithEvents Button10 As Button
    Friend WithEvents panelREADY As Panel
    Friend WithEvents Button12 As Button
    Friend WithEvents Button11 As Button
    Friend WithEvents Label8 As Label
    Friend WithEvents onSTART As Timer
    Friend WithEvents processingBegins As Timer
    Friend WithEvents ListView1 As ListView
    Friend WithEvents ColumnHeader1 As ColumnHeader
    Friend WithEvents ColumnHeader2 As ColumnHeader
    Friend WithEvents ColumnHeader3 As ColumnHeader
    Friend WithEvents Label9 As Label
    Friend WithEvents LinkLabel2 As LinkLabel
    Friend WithEvents RadioButton10 As RadioButton
    Friend WithEvents RadioButton9 As RadioButton
    Friend WithEvents RadioButton8 As RadioButton
    Friend WithEvents RadioButton7 As RadioButton
    Friend WithEvents RadioButton6 As RadioButton
    Friend WithEvents RadioButton5 As RadioButton
    Friend WithEvents RadioButton4 As RadioButton
    Friend WithEvents RadioButton3 As RadioButton
    Friend WithEvents RadioButton2 As RadioButton
    Friend WithEvents RadioButton1 As RadioButton
    Friend WithEvents RadioButton11 As RadioButton
    Friend WithEvents RadioButton12 As RadioButton
    Friend WithEvents RadioButton13 As RadioButton
    Friend WithEvents RadioButton14 As RadioButton
    Friend WithEvents RadioButton15 As RadioButton
    Friend WithEvents TrackBar1 As TrackBar
    Friend WithEvents CheckBox2 As CheckBox
    Friend WithEvents CheckBox1 As CheckBox
    Friend WithEvents Label10 As Label
    Friend WithEvents warnings As Label
    Friend WithEvents CheckBox3 As CheckBox
    Friend WithEvents grandStatus As Label
End Class
