Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.lblBalancing = New System.Windows.Forms.Label()
        Me.TxtStatusV6 = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.TxtStatusV5 = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.TxtStatusV4 = New System.Windows.Forms.TextBox()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.TxtStatusV3 = New System.Windows.Forms.TextBox()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.TxtStatusV2 = New System.Windows.Forms.TextBox()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.TxtStatusV1 = New System.Windows.Forms.TextBox()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.TxtStatusMV = New System.Windows.Forms.TextBox()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.TxtV6 = New System.Windows.Forms.TextBox()
        Me.TxtV5 = New System.Windows.Forms.TextBox()
        Me.TxtV4 = New System.Windows.Forms.TextBox()
        Me.TxtV3 = New System.Windows.Forms.TextBox()
        Me.TxtV2 = New System.Windows.Forms.TextBox()
        Me.TxtV1 = New System.Windows.Forms.TextBox()
        Me.TxtModuleV = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtCellMin = New System.Windows.Forms.TextBox()
        Me.TxtStatusVD = New System.Windows.Forms.TextBox()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.txtVcellMinLimit = New System.Windows.Forms.TextBox()
        Me.TxtVD = New System.Windows.Forms.TextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.ComboBoxCOM = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ComboBoxModuleID = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ButtonRead = New System.Windows.Forms.Button()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.ComboBoxNewID = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.TxtStatusTemp6 = New System.Windows.Forms.TextBox()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.TxtStatusTemp5 = New System.Windows.Forms.TextBox()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.TxtStatusTemp4 = New System.Windows.Forms.TextBox()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.TxtStatusTemp3 = New System.Windows.Forms.TextBox()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.TxtStatusTemp2 = New System.Windows.Forms.TextBox()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.TxtStatusTemp1 = New System.Windows.Forms.TextBox()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.TxtStatusPCBA = New System.Windows.Forms.TextBox()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.TxtT6 = New System.Windows.Forms.TextBox()
        Me.TxtT5 = New System.Windows.Forms.TextBox()
        Me.TxtT4 = New System.Windows.Forms.TextBox()
        Me.TxtT3 = New System.Windows.Forms.TextBox()
        Me.TxtT2 = New System.Windows.Forms.TextBox()
        Me.TxtT1 = New System.Windows.Forms.TextBox()
        Me.TxtPCBA = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.Label100 = New System.Windows.Forms.Label()
        Me.Label99 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.TxtInterval = New System.Windows.Forms.TextBox()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.TxtExtend = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.TxtPath = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.txtCellMax = New System.Windows.Forms.TextBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.txtVcellMaxLimit = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.TabBattControl = New System.Windows.Forms.TabControl()
        Me.TabMisc = New System.Windows.Forms.TabPage()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.Label106 = New System.Windows.Forms.Label()
        Me.lblUV2v3CC = New System.Windows.Forms.Label()
        Me.lblOTPCBA100c = New System.Windows.Forms.Label()
        Me.lblOV4V = New System.Windows.Forms.Label()
        Me.lblNMIError = New System.Windows.Forms.Label()
        Me.lblUV2v5 = New System.Windows.Forms.Label()
        Me.lblOT60c = New System.Windows.Forms.Label()
        Me.lblBattFailure = New System.Windows.Forms.Label()
        Me.lblOTPCBA80c = New System.Windows.Forms.Label()
        Me.lblOV4v5 = New System.Windows.Forms.Label()
        Me.lblUV2v3 = New System.Windows.Forms.Label()
        Me.lblOT65c = New System.Windows.Forms.Label()
        Me.txtModel = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label85 = New System.Windows.Forms.Label()
        Me.txtFWTime = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.TxtBalance = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TxtError = New System.Windows.Forms.TextBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.TxtRev = New System.Windows.Forms.TextBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.TxtSN = New System.Windows.Forms.TextBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Txtdate = New System.Windows.Forms.TextBox()
        Me.TabEventLog = New System.Windows.Forms.TabPage()
        Me.Label101 = New System.Windows.Forms.Label()
        Me.TextMemFaultCnt = New System.Windows.Forms.TextBox()
        Me.Label107 = New System.Windows.Forms.Label()
        Me.TextOSCFaultCnt = New System.Windows.Forms.TextBox()
        Me.Label108 = New System.Windows.Forms.Label()
        Me.TextResetCnt = New System.Windows.Forms.TextBox()
        Me.Label104 = New System.Windows.Forms.Label()
        Me.txtInterModBalCnt = New System.Windows.Forms.TextBox()
        Me.Label103 = New System.Windows.Forms.Label()
        Me.txtIntraModBalCnt = New System.Windows.Forms.TextBox()
        Me.Label102 = New System.Windows.Forms.Label()
        Me.txtErrors = New System.Windows.Forms.TextBox()
        Me.txtChargeCutoff = New System.Windows.Forms.TextBox()
        Me.txtDischargeCutoff = New System.Windows.Forms.TextBox()
        Me.TextMaxDischgCurr = New System.Windows.Forms.TextBox()
        Me.Label94 = New System.Windows.Forms.Label()
        Me.Label95 = New System.Windows.Forms.Label()
        Me.Label96 = New System.Windows.Forms.Label()
        Me.txtOCCTime = New System.Windows.Forms.TextBox()
        Me.Label97 = New System.Windows.Forms.Label()
        Me.txtOCDTime = New System.Windows.Forms.TextBox()
        Me.Label93 = New System.Windows.Forms.Label()
        Me.Label92 = New System.Windows.Forms.Label()
        Me.Label91 = New System.Windows.Forms.Label()
        Me.Label90 = New System.Windows.Forms.Label()
        Me.Label86 = New System.Windows.Forms.Label()
        Me.txtUTTime = New System.Windows.Forms.TextBox()
        Me.Label87 = New System.Windows.Forms.Label()
        Me.txtOTTime = New System.Windows.Forms.TextBox()
        Me.Label88 = New System.Windows.Forms.Label()
        Me.txtUVTime = New System.Windows.Forms.TextBox()
        Me.Label89 = New System.Windows.Forms.Label()
        Me.txtOVTime = New System.Windows.Forms.TextBox()
        Me.Label84 = New System.Windows.Forms.Label()
        Me.Label83 = New System.Windows.Forms.Label()
        Me.Label82 = New System.Windows.Forms.Label()
        Me.Label81 = New System.Windows.Forms.Label()
        Me.Label80 = New System.Windows.Forms.Label()
        Me.Label79 = New System.Windows.Forms.Label()
        Me.Label78 = New System.Windows.Forms.Label()
        Me.Label77 = New System.Windows.Forms.Label()
        Me.Label76 = New System.Windows.Forms.Label()
        Me.TextSOCCalCorrection = New System.Windows.Forms.TextBox()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.TextMaxChrgCurr = New System.Windows.Forms.TextBox()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.TextChrgDischgCycle = New System.Windows.Forms.TextBox()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.TextExceedCurrLimit = New System.Windows.Forms.TextBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.TextNumMinTemp = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.TextNumMaxTemp = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.TextCalCnt = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.TextMinCellVolt = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.TextMaxCellVolt = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.TextMinLifeTemp = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.TextMaxLifeTemp = New System.Windows.Forms.TextBox()
        Me.TabCal = New System.Windows.Forms.TabPage()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.txtCalibrateCount = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.cmbIDFrom = New System.Windows.Forms.ComboBox()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.cmbIDTo = New System.Windows.Forms.ComboBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TxtCalTemp = New System.Windows.Forms.TextBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.TxtGainP = New System.Windows.Forms.TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.TxtGainN = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.TxtVrefP = New System.Windows.Forms.TextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.TxtVrefN = New System.Windows.Forms.TextBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.CheckBox7 = New System.Windows.Forms.CheckBox()
        Me.CheckBox6 = New System.Windows.Forms.CheckBox()
        Me.CheckBox5 = New System.Windows.Forms.CheckBox()
        Me.CheckBox4 = New System.Windows.Forms.CheckBox()
        Me.CheckBox3 = New System.Windows.Forms.CheckBox()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.txtNumCalMode = New System.Windows.Forms.TextBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.btnExitCal = New System.Windows.Forms.Button()
        Me.txtNumMod = New System.Windows.Forms.TextBox()
        Me.Label105 = New System.Windows.Forms.Label()
        Me.bttnScan = New System.Windows.Forms.Button()
        Me.BatterySysGrid = New System.Windows.Forms.DataGridView()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.TextWH = New System.Windows.Forms.TextBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.TxtSOC = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.TxtCurrent = New System.Windows.Forms.TextBox()
        Me.TextBox5 = New System.Windows.Forms.TextBox()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.TextBox6 = New System.Windows.Forms.TextBox()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.TextBox7 = New System.Windows.Forms.TextBox()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.TextBox8 = New System.Windows.Forms.TextBox()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.TextBox9 = New System.Windows.Forms.TextBox()
        Me.Label70 = New System.Windows.Forms.Label()
        Me.TextBox10 = New System.Windows.Forms.TextBox()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.TextBox11 = New System.Windows.Forms.TextBox()
        Me.Label72 = New System.Windows.Forms.Label()
        Me.TextBox12 = New System.Windows.Forms.TextBox()
        Me.Label73 = New System.Windows.Forms.Label()
        Me.TextBox13 = New System.Windows.Forms.TextBox()
        Me.Label74 = New System.Windows.Forms.Label()
        Me.TextBox14 = New System.Windows.Forms.TextBox()
        Me.Label75 = New System.Windows.Forms.Label()
        Me.TextBox15 = New System.Windows.Forms.TextBox()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.Label98 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.TabBattControl.SuspendLayout()
        Me.TabMisc.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.TabEventLog.SuspendLayout()
        Me.TabCal.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        CType(Me.BatterySysGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox7.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.White
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.lblBalancing)
        Me.GroupBox1.Controls.Add(Me.TxtStatusV6)
        Me.GroupBox1.Controls.Add(Me.Label25)
        Me.GroupBox1.Controls.Add(Me.TxtStatusV5)
        Me.GroupBox1.Controls.Add(Me.Label27)
        Me.GroupBox1.Controls.Add(Me.TxtStatusV4)
        Me.GroupBox1.Controls.Add(Me.Label52)
        Me.GroupBox1.Controls.Add(Me.TxtStatusV3)
        Me.GroupBox1.Controls.Add(Me.Label53)
        Me.GroupBox1.Controls.Add(Me.TxtStatusV2)
        Me.GroupBox1.Controls.Add(Me.Label54)
        Me.GroupBox1.Controls.Add(Me.TxtStatusV1)
        Me.GroupBox1.Controls.Add(Me.Label55)
        Me.GroupBox1.Controls.Add(Me.TxtStatusMV)
        Me.GroupBox1.Controls.Add(Me.Label56)
        Me.GroupBox1.Controls.Add(Me.TxtV6)
        Me.GroupBox1.Controls.Add(Me.TxtV5)
        Me.GroupBox1.Controls.Add(Me.TxtV4)
        Me.GroupBox1.Controls.Add(Me.TxtV3)
        Me.GroupBox1.Controls.Add(Me.TxtV2)
        Me.GroupBox1.Controls.Add(Me.TxtV1)
        Me.GroupBox1.Controls.Add(Me.TxtModuleV)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 127)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(241, 220)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Voltages (mV)"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(9, 201)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(80, 14)
        Me.Label11.TabIndex = 57
        Me.Label11.Text = "Balance Status"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(60, 19)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(105, 14)
        Me.Label12.TabIndex = 37
        Me.Label12.Text = "Cell Voltage/Balance"
        '
        'lblBalancing
        '
        Me.lblBalancing.BackColor = System.Drawing.Color.YellowGreen
        Me.lblBalancing.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblBalancing.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblBalancing.Location = New System.Drawing.Point(91, 199)
        Me.lblBalancing.Name = "lblBalancing"
        Me.lblBalancing.Size = New System.Drawing.Size(140, 18)
        Me.lblBalancing.TabIndex = 56
        Me.lblBalancing.Text = "Balance Status"
        Me.lblBalancing.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TxtStatusV6
        '
        Me.TxtStatusV6.BackColor = System.Drawing.Color.White
        Me.TxtStatusV6.Location = New System.Drawing.Point(91, 152)
        Me.TxtStatusV6.Name = "TxtStatusV6"
        Me.TxtStatusV6.Size = New System.Drawing.Size(59, 20)
        Me.TxtStatusV6.TabIndex = 36
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(10, 155)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(60, 14)
        Me.Label25.TabIndex = 35
        Me.Label25.Text = "Cell Bank 6"
        '
        'TxtStatusV5
        '
        Me.TxtStatusV5.BackColor = System.Drawing.Color.White
        Me.TxtStatusV5.Location = New System.Drawing.Point(91, 128)
        Me.TxtStatusV5.Name = "TxtStatusV5"
        Me.TxtStatusV5.Size = New System.Drawing.Size(59, 20)
        Me.TxtStatusV5.TabIndex = 34
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(9, 131)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(60, 14)
        Me.Label27.TabIndex = 33
        Me.Label27.Text = "Cell Bank 5"
        '
        'TxtStatusV4
        '
        Me.TxtStatusV4.BackColor = System.Drawing.Color.White
        Me.TxtStatusV4.Location = New System.Drawing.Point(91, 105)
        Me.TxtStatusV4.Name = "TxtStatusV4"
        Me.TxtStatusV4.Size = New System.Drawing.Size(59, 20)
        Me.TxtStatusV4.TabIndex = 32
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Location = New System.Drawing.Point(9, 108)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(60, 14)
        Me.Label52.TabIndex = 31
        Me.Label52.Text = "Cell Bank 4"
        '
        'TxtStatusV3
        '
        Me.TxtStatusV3.BackColor = System.Drawing.Color.White
        Me.TxtStatusV3.Location = New System.Drawing.Point(91, 82)
        Me.TxtStatusV3.Name = "TxtStatusV3"
        Me.TxtStatusV3.Size = New System.Drawing.Size(59, 20)
        Me.TxtStatusV3.TabIndex = 30
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Location = New System.Drawing.Point(9, 85)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(60, 14)
        Me.Label53.TabIndex = 29
        Me.Label53.Text = "Cell Bank 3"
        '
        'TxtStatusV2
        '
        Me.TxtStatusV2.BackColor = System.Drawing.Color.White
        Me.TxtStatusV2.Location = New System.Drawing.Point(91, 59)
        Me.TxtStatusV2.Name = "TxtStatusV2"
        Me.TxtStatusV2.Size = New System.Drawing.Size(59, 20)
        Me.TxtStatusV2.TabIndex = 28
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Location = New System.Drawing.Point(9, 62)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(60, 14)
        Me.Label54.TabIndex = 27
        Me.Label54.Text = "Cell Bank 2"
        '
        'TxtStatusV1
        '
        Me.TxtStatusV1.BackColor = System.Drawing.Color.White
        Me.TxtStatusV1.Location = New System.Drawing.Point(91, 36)
        Me.TxtStatusV1.Name = "TxtStatusV1"
        Me.TxtStatusV1.Size = New System.Drawing.Size(59, 20)
        Me.TxtStatusV1.TabIndex = 26
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Location = New System.Drawing.Point(9, 39)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(60, 14)
        Me.Label55.TabIndex = 25
        Me.Label55.Text = "Cell Bank 1"
        '
        'TxtStatusMV
        '
        Me.TxtStatusMV.BackColor = System.Drawing.Color.White
        Me.TxtStatusMV.Location = New System.Drawing.Point(91, 176)
        Me.TxtStatusMV.Name = "TxtStatusMV"
        Me.TxtStatusMV.Size = New System.Drawing.Size(59, 20)
        Me.TxtStatusMV.TabIndex = 24
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Location = New System.Drawing.Point(9, 179)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(80, 14)
        Me.Label56.TabIndex = 23
        Me.Label56.Text = "Module Voltage"
        Me.Label56.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtV6
        '
        Me.TxtV6.BackColor = System.Drawing.Color.White
        Me.TxtV6.Location = New System.Drawing.Point(172, 152)
        Me.TxtV6.Name = "TxtV6"
        Me.TxtV6.Size = New System.Drawing.Size(59, 20)
        Me.TxtV6.TabIndex = 18
        '
        'TxtV5
        '
        Me.TxtV5.BackColor = System.Drawing.Color.White
        Me.TxtV5.Location = New System.Drawing.Point(172, 128)
        Me.TxtV5.Name = "TxtV5"
        Me.TxtV5.Size = New System.Drawing.Size(59, 20)
        Me.TxtV5.TabIndex = 16
        '
        'TxtV4
        '
        Me.TxtV4.BackColor = System.Drawing.Color.White
        Me.TxtV4.Location = New System.Drawing.Point(172, 105)
        Me.TxtV4.Name = "TxtV4"
        Me.TxtV4.Size = New System.Drawing.Size(59, 20)
        Me.TxtV4.TabIndex = 14
        '
        'TxtV3
        '
        Me.TxtV3.BackColor = System.Drawing.Color.White
        Me.TxtV3.Location = New System.Drawing.Point(172, 82)
        Me.TxtV3.Name = "TxtV3"
        Me.TxtV3.Size = New System.Drawing.Size(59, 20)
        Me.TxtV3.TabIndex = 12
        '
        'TxtV2
        '
        Me.TxtV2.BackColor = System.Drawing.Color.White
        Me.TxtV2.Location = New System.Drawing.Point(172, 59)
        Me.TxtV2.Name = "TxtV2"
        Me.TxtV2.Size = New System.Drawing.Size(59, 20)
        Me.TxtV2.TabIndex = 10
        '
        'TxtV1
        '
        Me.TxtV1.BackColor = System.Drawing.Color.White
        Me.TxtV1.Location = New System.Drawing.Point(172, 36)
        Me.TxtV1.Name = "TxtV1"
        Me.TxtV1.Size = New System.Drawing.Size(59, 20)
        Me.TxtV1.TabIndex = 8
        '
        'TxtModuleV
        '
        Me.TxtModuleV.BackColor = System.Drawing.Color.White
        Me.TxtModuleV.Location = New System.Drawing.Point(172, 176)
        Me.TxtModuleV.Name = "TxtModuleV"
        Me.TxtModuleV.Size = New System.Drawing.Size(59, 20)
        Me.TxtModuleV.TabIndex = 5
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.White
        Me.Label7.Location = New System.Drawing.Point(172, 19)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(27, 14)
        Me.Label7.TabIndex = 4
        Me.Label7.Text = "Ref."
        '
        'txtCellMin
        '
        Me.txtCellMin.BackColor = System.Drawing.Color.White
        Me.txtCellMin.Location = New System.Drawing.Point(99, 53)
        Me.txtCellMin.Name = "txtCellMin"
        Me.txtCellMin.Size = New System.Drawing.Size(59, 20)
        Me.txtCellMin.TabIndex = 44
        '
        'TxtStatusVD
        '
        Me.TxtStatusVD.BackColor = System.Drawing.Color.White
        Me.TxtStatusVD.Location = New System.Drawing.Point(99, 30)
        Me.TxtStatusVD.Name = "TxtStatusVD"
        Me.TxtStatusVD.Size = New System.Drawing.Size(59, 20)
        Me.TxtStatusVD.TabIndex = 44
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Location = New System.Drawing.Point(9, 56)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(70, 14)
        Me.Label60.TabIndex = 43
        Me.Label60.Text = "Cell Min (mV)"
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Location = New System.Drawing.Point(9, 33)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(89, 14)
        Me.Label57.TabIndex = 43
        Me.Label57.Text = "Cell Spread (mV)"
        '
        'txtVcellMinLimit
        '
        Me.txtVcellMinLimit.BackColor = System.Drawing.Color.White
        Me.txtVcellMinLimit.Location = New System.Drawing.Point(169, 53)
        Me.txtVcellMinLimit.Name = "txtVcellMinLimit"
        Me.txtVcellMinLimit.Size = New System.Drawing.Size(59, 20)
        Me.txtVcellMinLimit.TabIndex = 42
        '
        'TxtVD
        '
        Me.TxtVD.BackColor = System.Drawing.Color.White
        Me.TxtVD.Location = New System.Drawing.Point(169, 30)
        Me.TxtVD.Name = "TxtVD"
        Me.TxtVD.Size = New System.Drawing.Size(59, 20)
        Me.TxtVD.TabIndex = 42
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.ComboBoxCOM)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.ComboBoxModuleID)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Location = New System.Drawing.Point(501, 12)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(136, 111)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Communications"
        '
        'ComboBoxCOM
        '
        Me.ComboBoxCOM.BackColor = System.Drawing.Color.White
        Me.ComboBoxCOM.FormattingEnabled = True
        Me.ComboBoxCOM.Location = New System.Drawing.Point(64, 27)
        Me.ComboBoxCOM.Name = "ComboBoxCOM"
        Me.ComboBoxCOM.Size = New System.Drawing.Size(63, 22)
        Me.ComboBoxCOM.TabIndex = 7
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(11, 30)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(52, 14)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "COM Port"
        '
        'ComboBoxModuleID
        '
        Me.ComboBoxModuleID.BackColor = System.Drawing.Color.White
        Me.ComboBoxModuleID.FormattingEnabled = True
        Me.ComboBoxModuleID.Location = New System.Drawing.Point(64, 68)
        Me.ComboBoxModuleID.Name = "ComboBoxModuleID"
        Me.ComboBoxModuleID.Size = New System.Drawing.Size(63, 22)
        Me.ComboBoxModuleID.TabIndex = 5
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(11, 71)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(53, 14)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Module ID"
        '
        'ButtonRead
        '
        Me.ButtonRead.BackColor = System.Drawing.Color.White
        Me.ButtonRead.Location = New System.Drawing.Point(661, 38)
        Me.ButtonRead.Name = "ButtonRead"
        Me.ButtonRead.Size = New System.Drawing.Size(94, 22)
        Me.ButtonRead.TabIndex = 0
        Me.ButtonRead.Text = "Start Read"
        Me.ButtonRead.UseVisualStyleBackColor = False
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Button5)
        Me.GroupBox3.Controls.Add(Me.ComboBoxNewID)
        Me.GroupBox3.Controls.Add(Me.Label4)
        Me.GroupBox3.Location = New System.Drawing.Point(353, 12)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(135, 111)
        Me.GroupBox3.TabIndex = 0
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Change Module ID"
        '
        'Button5
        '
        Me.Button5.BackColor = System.Drawing.Color.White
        Me.Button5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button5.ForeColor = System.Drawing.Color.Black
        Me.Button5.Location = New System.Drawing.Point(31, 63)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(73, 22)
        Me.Button5.TabIndex = 8
        Me.Button5.Text = "Change ID"
        Me.Button5.UseVisualStyleBackColor = False
        '
        'ComboBoxNewID
        '
        Me.ComboBoxNewID.BackColor = System.Drawing.Color.White
        Me.ComboBoxNewID.FormattingEnabled = True
        Me.ComboBoxNewID.Location = New System.Drawing.Point(69, 29)
        Me.ComboBoxNewID.Name = "ComboBoxNewID"
        Me.ComboBoxNewID.Size = New System.Drawing.Size(63, 22)
        Me.ComboBoxNewID.TabIndex = 7
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(10, 33)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(53, 14)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Module ID"
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.Color.White
        Me.GroupBox4.Controls.Add(Me.TxtStatusTemp6)
        Me.GroupBox4.Controls.Add(Me.Label45)
        Me.GroupBox4.Controls.Add(Me.TxtStatusTemp5)
        Me.GroupBox4.Controls.Add(Me.Label46)
        Me.GroupBox4.Controls.Add(Me.TxtStatusTemp4)
        Me.GroupBox4.Controls.Add(Me.Label47)
        Me.GroupBox4.Controls.Add(Me.TxtStatusTemp3)
        Me.GroupBox4.Controls.Add(Me.Label48)
        Me.GroupBox4.Controls.Add(Me.TxtStatusTemp2)
        Me.GroupBox4.Controls.Add(Me.Label49)
        Me.GroupBox4.Controls.Add(Me.TxtStatusTemp1)
        Me.GroupBox4.Controls.Add(Me.Label50)
        Me.GroupBox4.Controls.Add(Me.TxtStatusPCBA)
        Me.GroupBox4.Controls.Add(Me.Label51)
        Me.GroupBox4.Controls.Add(Me.TxtT6)
        Me.GroupBox4.Controls.Add(Me.TxtT5)
        Me.GroupBox4.Controls.Add(Me.TxtT4)
        Me.GroupBox4.Controls.Add(Me.TxtT3)
        Me.GroupBox4.Controls.Add(Me.TxtT2)
        Me.GroupBox4.Controls.Add(Me.TxtT1)
        Me.GroupBox4.Controls.Add(Me.TxtPCBA)
        Me.GroupBox4.Controls.Add(Me.Label26)
        Me.GroupBox4.Location = New System.Drawing.Point(521, 127)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(229, 208)
        Me.GroupBox4.TabIndex = 23
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Temperature (0.01C)"
        '
        'TxtStatusTemp6
        '
        Me.TxtStatusTemp6.BackColor = System.Drawing.Color.White
        Me.TxtStatusTemp6.Location = New System.Drawing.Point(68, 176)
        Me.TxtStatusTemp6.Name = "TxtStatusTemp6"
        Me.TxtStatusTemp6.Size = New System.Drawing.Size(59, 20)
        Me.TxtStatusTemp6.TabIndex = 38
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(9, 178)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(51, 14)
        Me.Label45.TabIndex = 37
        Me.Label45.Text = "Sensor 6"
        '
        'TxtStatusTemp5
        '
        Me.TxtStatusTemp5.BackColor = System.Drawing.Color.White
        Me.TxtStatusTemp5.Location = New System.Drawing.Point(68, 152)
        Me.TxtStatusTemp5.Name = "TxtStatusTemp5"
        Me.TxtStatusTemp5.Size = New System.Drawing.Size(59, 20)
        Me.TxtStatusTemp5.TabIndex = 36
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(9, 152)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(51, 14)
        Me.Label46.TabIndex = 35
        Me.Label46.Text = "Sensor 5"
        '
        'TxtStatusTemp4
        '
        Me.TxtStatusTemp4.BackColor = System.Drawing.Color.White
        Me.TxtStatusTemp4.Location = New System.Drawing.Point(68, 129)
        Me.TxtStatusTemp4.Name = "TxtStatusTemp4"
        Me.TxtStatusTemp4.Size = New System.Drawing.Size(59, 20)
        Me.TxtStatusTemp4.TabIndex = 34
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(9, 129)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(51, 14)
        Me.Label47.TabIndex = 33
        Me.Label47.Text = "Sensor 4"
        '
        'TxtStatusTemp3
        '
        Me.TxtStatusTemp3.BackColor = System.Drawing.Color.White
        Me.TxtStatusTemp3.Location = New System.Drawing.Point(68, 106)
        Me.TxtStatusTemp3.Name = "TxtStatusTemp3"
        Me.TxtStatusTemp3.Size = New System.Drawing.Size(59, 20)
        Me.TxtStatusTemp3.TabIndex = 32
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(9, 106)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(51, 14)
        Me.Label48.TabIndex = 31
        Me.Label48.Text = "Sensor 3"
        '
        'TxtStatusTemp2
        '
        Me.TxtStatusTemp2.BackColor = System.Drawing.Color.White
        Me.TxtStatusTemp2.Location = New System.Drawing.Point(68, 83)
        Me.TxtStatusTemp2.Name = "TxtStatusTemp2"
        Me.TxtStatusTemp2.Size = New System.Drawing.Size(59, 20)
        Me.TxtStatusTemp2.TabIndex = 30
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(9, 83)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(51, 14)
        Me.Label49.TabIndex = 29
        Me.Label49.Text = "Sensor 2"
        '
        'TxtStatusTemp1
        '
        Me.TxtStatusTemp1.BackColor = System.Drawing.Color.White
        Me.TxtStatusTemp1.Location = New System.Drawing.Point(68, 60)
        Me.TxtStatusTemp1.Name = "TxtStatusTemp1"
        Me.TxtStatusTemp1.Size = New System.Drawing.Size(59, 20)
        Me.TxtStatusTemp1.TabIndex = 28
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Location = New System.Drawing.Point(9, 60)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(51, 14)
        Me.Label50.TabIndex = 27
        Me.Label50.Text = "Sensor 1"
        '
        'TxtStatusPCBA
        '
        Me.TxtStatusPCBA.BackColor = System.Drawing.Color.White
        Me.TxtStatusPCBA.Location = New System.Drawing.Point(68, 37)
        Me.TxtStatusPCBA.Name = "TxtStatusPCBA"
        Me.TxtStatusPCBA.Size = New System.Drawing.Size(59, 20)
        Me.TxtStatusPCBA.TabIndex = 26
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Location = New System.Drawing.Point(9, 37)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(35, 14)
        Me.Label51.TabIndex = 25
        Me.Label51.Text = "PCBA"
        '
        'TxtT6
        '
        Me.TxtT6.BackColor = System.Drawing.Color.White
        Me.TxtT6.Location = New System.Drawing.Point(155, 176)
        Me.TxtT6.Name = "TxtT6"
        Me.TxtT6.Size = New System.Drawing.Size(59, 20)
        Me.TxtT6.TabIndex = 18
        '
        'TxtT5
        '
        Me.TxtT5.BackColor = System.Drawing.Color.White
        Me.TxtT5.Location = New System.Drawing.Point(155, 152)
        Me.TxtT5.Name = "TxtT5"
        Me.TxtT5.Size = New System.Drawing.Size(59, 20)
        Me.TxtT5.TabIndex = 16
        '
        'TxtT4
        '
        Me.TxtT4.BackColor = System.Drawing.Color.White
        Me.TxtT4.Location = New System.Drawing.Point(155, 129)
        Me.TxtT4.Name = "TxtT4"
        Me.TxtT4.Size = New System.Drawing.Size(59, 20)
        Me.TxtT4.TabIndex = 14
        '
        'TxtT3
        '
        Me.TxtT3.BackColor = System.Drawing.Color.White
        Me.TxtT3.Location = New System.Drawing.Point(155, 106)
        Me.TxtT3.Name = "TxtT3"
        Me.TxtT3.Size = New System.Drawing.Size(59, 20)
        Me.TxtT3.TabIndex = 12
        '
        'TxtT2
        '
        Me.TxtT2.BackColor = System.Drawing.Color.White
        Me.TxtT2.Location = New System.Drawing.Point(155, 83)
        Me.TxtT2.Name = "TxtT2"
        Me.TxtT2.Size = New System.Drawing.Size(59, 20)
        Me.TxtT2.TabIndex = 10
        '
        'TxtT1
        '
        Me.TxtT1.BackColor = System.Drawing.Color.White
        Me.TxtT1.Location = New System.Drawing.Point(155, 60)
        Me.TxtT1.Name = "TxtT1"
        Me.TxtT1.Size = New System.Drawing.Size(59, 20)
        Me.TxtT1.TabIndex = 8
        '
        'TxtPCBA
        '
        Me.TxtPCBA.BackColor = System.Drawing.Color.White
        Me.TxtPCBA.Location = New System.Drawing.Point(155, 37)
        Me.TxtPCBA.Name = "TxtPCBA"
        Me.TxtPCBA.Size = New System.Drawing.Size(59, 20)
        Me.TxtPCBA.TabIndex = 5
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(152, 20)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(30, 14)
        Me.Label26.TabIndex = 4
        Me.Label26.Text = "Ref. "
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.Label100)
        Me.GroupBox6.Controls.Add(Me.Label99)
        Me.GroupBox6.Controls.Add(Me.Label8)
        Me.GroupBox6.Controls.Add(Me.Label59)
        Me.GroupBox6.Controls.Add(Me.TxtInterval)
        Me.GroupBox6.Controls.Add(Me.Button4)
        Me.GroupBox6.Controls.Add(Me.TxtExtend)
        Me.GroupBox6.Controls.Add(Me.Label6)
        Me.GroupBox6.Controls.Add(Me.Button2)
        Me.GroupBox6.Controls.Add(Me.Button7)
        Me.GroupBox6.Controls.Add(Me.Label61)
        Me.GroupBox6.Controls.Add(Me.Label43)
        Me.GroupBox6.Controls.Add(Me.TxtPath)
        Me.GroupBox6.Controls.Add(Me.Button1)
        Me.GroupBox6.Location = New System.Drawing.Point(417, 19)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(302, 210)
        Me.GroupBox6.TabIndex = 8
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Data Logging Setup"
        '
        'Label100
        '
        Me.Label100.AutoSize = True
        Me.Label100.Location = New System.Drawing.Point(63, 142)
        Me.Label100.Name = "Label100"
        Me.Label100.Size = New System.Drawing.Size(17, 14)
        Me.Label100.TabIndex = 51
        Me.Label100.Text = "or"
        '
        'Label99
        '
        Me.Label99.AutoSize = True
        Me.Label99.Location = New System.Drawing.Point(11, 87)
        Me.Label99.Name = "Label99"
        Me.Label99.Size = New System.Drawing.Size(109, 14)
        Me.Label99.TabIndex = 50
        Me.Label99.Text = "Please Set Path First:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(152, 176)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(101, 14)
        Me.Label8.TabIndex = 49
        Me.Label8.Text = "At Least 1s Interval"
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label59.Location = New System.Drawing.Point(9, 67)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(52, 14)
        Me.Label59.TabIndex = 28
        Me.Label59.Text = "(optional)"
        '
        'TxtInterval
        '
        Me.TxtInterval.BackColor = System.Drawing.Color.White
        Me.TxtInterval.Location = New System.Drawing.Point(242, 154)
        Me.TxtInterval.Name = "TxtInterval"
        Me.TxtInterval.Size = New System.Drawing.Size(49, 20)
        Me.TxtInterval.TabIndex = 48
        Me.TxtInterval.Text = "1"
        '
        'Button4
        '
        Me.Button4.BackColor = System.Drawing.Color.White
        Me.Button4.Enabled = False
        Me.Button4.Location = New System.Drawing.Point(7, 157)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(129, 22)
        Me.Button4.TabIndex = 9
        Me.Button4.Text = "Continuous Sampling"
        Me.Button4.UseVisualStyleBackColor = False
        '
        'TxtExtend
        '
        Me.TxtExtend.BackColor = System.Drawing.Color.White
        Me.TxtExtend.Location = New System.Drawing.Point(110, 56)
        Me.TxtExtend.Name = "TxtExtend"
        Me.TxtExtend.Size = New System.Drawing.Size(172, 20)
        Me.TxtExtend.TabIndex = 27
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(152, 146)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(84, 39)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = "Recording Interval (Cont.)"
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.White
        Me.Button2.Location = New System.Drawing.Point(124, 84)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(59, 22)
        Me.Button2.TabIndex = 26
        Me.Button2.Text = "Browse"
        Me.Button2.UseVisualStyleBackColor = False
        '
        'Button7
        '
        Me.Button7.BackColor = System.Drawing.Color.White
        Me.Button7.Enabled = False
        Me.Button7.Location = New System.Drawing.Point(7, 119)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(129, 22)
        Me.Button7.TabIndex = 12
        Me.Button7.Text = "Single Sample"
        Me.Button7.UseVisualStyleBackColor = False
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Location = New System.Drawing.Point(9, 29)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(69, 14)
        Me.Label61.TabIndex = 25
        Me.Label61.Text = "Logging Path"
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(11, 53)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(61, 14)
        Me.Label43.TabIndex = 25
        Me.Label43.Text = "Description"
        '
        'TxtPath
        '
        Me.TxtPath.AllowDrop = True
        Me.TxtPath.BackColor = System.Drawing.Color.White
        Me.TxtPath.Location = New System.Drawing.Point(110, 25)
        Me.TxtPath.Name = "TxtPath"
        Me.TxtPath.Size = New System.Drawing.Size(172, 20)
        Me.TxtPath.TabIndex = 14
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.White
        Me.Button1.Location = New System.Drawing.Point(189, 84)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(93, 22)
        Me.Button1.TabIndex = 13
        Me.Button1.Text = "Set Filename"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'TextBox2
        '
        Me.TextBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.TextBox2.BackColor = System.Drawing.Color.White
        Me.TextBox2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox2.Enabled = False
        Me.TextBox2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox2.Location = New System.Drawing.Point(384, 340)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.ReadOnly = True
        Me.TextBox2.Size = New System.Drawing.Size(381, 13)
        Me.TextBox2.TabIndex = 0
        Me.TextBox2.Text = "Calribex Confidential 2012 Module Diagnostic Software-Gen2 Revision 12.12"
        '
        'Timer1
        '
        Me.Timer1.Interval = 500
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.txtCellMax)
        Me.GroupBox9.Controls.Add(Me.Label33)
        Me.GroupBox9.Controls.Add(Me.txtVcellMaxLimit)
        Me.GroupBox9.Controls.Add(Me.Label13)
        Me.GroupBox9.Controls.Add(Me.txtCellMin)
        Me.GroupBox9.Controls.Add(Me.Label57)
        Me.GroupBox9.Controls.Add(Me.TxtStatusVD)
        Me.GroupBox9.Controls.Add(Me.TxtVD)
        Me.GroupBox9.Controls.Add(Me.Label60)
        Me.GroupBox9.Controls.Add(Me.txtVcellMinLimit)
        Me.GroupBox9.Location = New System.Drawing.Point(266, 230)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(241, 105)
        Me.GroupBox9.TabIndex = 27
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "Cell Limits"
        '
        'txtCellMax
        '
        Me.txtCellMax.BackColor = System.Drawing.Color.White
        Me.txtCellMax.Location = New System.Drawing.Point(99, 76)
        Me.txtCellMax.Name = "txtCellMax"
        Me.txtCellMax.Size = New System.Drawing.Size(59, 20)
        Me.txtCellMax.TabIndex = 48
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(9, 79)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(74, 14)
        Me.Label33.TabIndex = 47
        Me.Label33.Text = "Cell Max (mV)"
        '
        'txtVcellMaxLimit
        '
        Me.txtVcellMaxLimit.BackColor = System.Drawing.Color.White
        Me.txtVcellMaxLimit.Location = New System.Drawing.Point(169, 76)
        Me.txtVcellMaxLimit.Name = "txtVcellMaxLimit"
        Me.txtVcellMaxLimit.Size = New System.Drawing.Size(59, 20)
        Me.txtVcellMaxLimit.TabIndex = 46
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.White
        Me.Label13.Location = New System.Drawing.Point(174, 13)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(34, 14)
        Me.Label13.TabIndex = 45
        Me.Label13.Text = "Limits"
        '
        'TabBattControl
        '
        Me.TabBattControl.Controls.Add(Me.TabMisc)
        Me.TabBattControl.Controls.Add(Me.TabEventLog)
        Me.TabBattControl.Controls.Add(Me.TabCal)
        Me.TabBattControl.Controls.Add(Me.TabPage1)
        Me.TabBattControl.Controls.Add(Me.TabPage2)
        Me.TabBattControl.Location = New System.Drawing.Point(12, 353)
        Me.TabBattControl.Name = "TabBattControl"
        Me.TabBattControl.SelectedIndex = 0
        Me.TabBattControl.Size = New System.Drawing.Size(752, 264)
        Me.TabBattControl.TabIndex = 47
        '
        'TabMisc
        '
        Me.TabMisc.BackColor = System.Drawing.Color.White
        Me.TabMisc.Controls.Add(Me.GroupBox6)
        Me.TabMisc.Controls.Add(Me.GroupBox8)
        Me.TabMisc.Controls.Add(Me.txtModel)
        Me.TabMisc.Controls.Add(Me.Label1)
        Me.TabMisc.Controls.Add(Me.Label85)
        Me.TabMisc.Controls.Add(Me.txtFWTime)
        Me.TabMisc.Controls.Add(Me.Label14)
        Me.TabMisc.Controls.Add(Me.TxtBalance)
        Me.TabMisc.Controls.Add(Me.Label10)
        Me.TabMisc.Controls.Add(Me.TxtError)
        Me.TabMisc.Controls.Add(Me.Label36)
        Me.TabMisc.Controls.Add(Me.TxtRev)
        Me.TabMisc.Controls.Add(Me.Label35)
        Me.TabMisc.Controls.Add(Me.TxtSN)
        Me.TabMisc.Controls.Add(Me.Label37)
        Me.TabMisc.Controls.Add(Me.Txtdate)
        Me.TabMisc.Location = New System.Drawing.Point(4, 23)
        Me.TabMisc.Name = "TabMisc"
        Me.TabMisc.Padding = New System.Windows.Forms.Padding(3)
        Me.TabMisc.Size = New System.Drawing.Size(744, 237)
        Me.TabMisc.TabIndex = 1
        Me.TabMisc.Text = "Battery Info"
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.Label106)
        Me.GroupBox8.Controls.Add(Me.lblUV2v3CC)
        Me.GroupBox8.Controls.Add(Me.lblOTPCBA100c)
        Me.GroupBox8.Controls.Add(Me.lblOV4V)
        Me.GroupBox8.Controls.Add(Me.lblNMIError)
        Me.GroupBox8.Controls.Add(Me.lblUV2v5)
        Me.GroupBox8.Controls.Add(Me.lblOT60c)
        Me.GroupBox8.Controls.Add(Me.lblBattFailure)
        Me.GroupBox8.Controls.Add(Me.lblOTPCBA80c)
        Me.GroupBox8.Controls.Add(Me.lblOV4v5)
        Me.GroupBox8.Controls.Add(Me.lblUV2v3)
        Me.GroupBox8.Controls.Add(Me.lblOT65c)
        Me.GroupBox8.Location = New System.Drawing.Point(226, 19)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(183, 210)
        Me.GroupBox8.TabIndex = 55
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Battery Status Flags"
        '
        'Label106
        '
        Me.Label106.AutoSize = True
        Me.Label106.BackColor = System.Drawing.Color.Red
        Me.Label106.Location = New System.Drawing.Point(12, 122)
        Me.Label106.Name = "Label106"
        Me.Label106.Size = New System.Drawing.Size(0, 14)
        Me.Label106.TabIndex = 8
        '
        'lblUV2v3CC
        '
        Me.lblUV2v3CC.BackColor = System.Drawing.Color.YellowGreen
        Me.lblUV2v3CC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblUV2v3CC.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblUV2v3CC.Location = New System.Drawing.Point(23, 53)
        Me.lblUV2v3CC.Name = "lblUV2v3CC"
        Me.lblUV2v3CC.Size = New System.Drawing.Size(134, 16)
        Me.lblUV2v3CC.TabIndex = 12
        Me.lblUV2v3CC.Text = "Under 2.3V w/ Chg Curr"
        Me.lblUV2v3CC.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblOTPCBA100c
        '
        Me.lblOTPCBA100c.BackColor = System.Drawing.Color.YellowGreen
        Me.lblOTPCBA100c.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblOTPCBA100c.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOTPCBA100c.Location = New System.Drawing.Point(23, 149)
        Me.lblOTPCBA100c.Name = "lblOTPCBA100c"
        Me.lblOTPCBA100c.Size = New System.Drawing.Size(134, 16)
        Me.lblOTPCBA100c.TabIndex = 7
        Me.lblOTPCBA100c.Text = "PCBA Over 100C"
        Me.lblOTPCBA100c.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblOV4V
        '
        Me.lblOV4V.BackColor = System.Drawing.Color.YellowGreen
        Me.lblOV4V.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblOV4V.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOV4V.Location = New System.Drawing.Point(23, 69)
        Me.lblOV4V.Name = "lblOV4V"
        Me.lblOV4V.Size = New System.Drawing.Size(134, 16)
        Me.lblOV4V.TabIndex = 0
        Me.lblOV4V.Text = "Exceed 4V"
        Me.lblOV4V.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblNMIError
        '
        Me.lblNMIError.BackColor = System.Drawing.Color.YellowGreen
        Me.lblNMIError.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblNMIError.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNMIError.Location = New System.Drawing.Point(23, 165)
        Me.lblNMIError.Name = "lblNMIError"
        Me.lblNMIError.Size = New System.Drawing.Size(134, 16)
        Me.lblNMIError.TabIndex = 11
        Me.lblNMIError.Text = "NMI Error"
        Me.lblNMIError.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblUV2v5
        '
        Me.lblUV2v5.BackColor = System.Drawing.Color.YellowGreen
        Me.lblUV2v5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblUV2v5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblUV2v5.Location = New System.Drawing.Point(23, 37)
        Me.lblUV2v5.Name = "lblUV2v5"
        Me.lblUV2v5.Size = New System.Drawing.Size(134, 16)
        Me.lblUV2v5.TabIndex = 1
        Me.lblUV2v5.Text = "Under 2.5V"
        Me.lblUV2v5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblOT60c
        '
        Me.lblOT60c.BackColor = System.Drawing.Color.YellowGreen
        Me.lblOT60c.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblOT60c.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOT60c.Location = New System.Drawing.Point(23, 101)
        Me.lblOT60c.Name = "lblOT60c"
        Me.lblOT60c.Size = New System.Drawing.Size(134, 16)
        Me.lblOT60c.TabIndex = 2
        Me.lblOT60c.Text = "Cell Over 60C"
        Me.lblOT60c.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblBattFailure
        '
        Me.lblBattFailure.BackColor = System.Drawing.Color.YellowGreen
        Me.lblBattFailure.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblBattFailure.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblBattFailure.Location = New System.Drawing.Point(23, 181)
        Me.lblBattFailure.Name = "lblBattFailure"
        Me.lblBattFailure.Size = New System.Drawing.Size(134, 16)
        Me.lblBattFailure.TabIndex = 10
        Me.lblBattFailure.Text = "Battery Failure"
        Me.lblBattFailure.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblOTPCBA80c
        '
        Me.lblOTPCBA80c.BackColor = System.Drawing.Color.YellowGreen
        Me.lblOTPCBA80c.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblOTPCBA80c.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOTPCBA80c.Location = New System.Drawing.Point(23, 133)
        Me.lblOTPCBA80c.Name = "lblOTPCBA80c"
        Me.lblOTPCBA80c.Size = New System.Drawing.Size(134, 16)
        Me.lblOTPCBA80c.TabIndex = 3
        Me.lblOTPCBA80c.Text = "PCBA Over 80C"
        Me.lblOTPCBA80c.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblOV4v5
        '
        Me.lblOV4v5.BackColor = System.Drawing.Color.YellowGreen
        Me.lblOV4v5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblOV4v5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOV4v5.Location = New System.Drawing.Point(23, 85)
        Me.lblOV4v5.Name = "lblOV4v5"
        Me.lblOV4v5.Size = New System.Drawing.Size(134, 16)
        Me.lblOV4v5.TabIndex = 4
        Me.lblOV4v5.Text = "Exceed 4.5V"
        Me.lblOV4v5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblUV2v3
        '
        Me.lblUV2v3.BackColor = System.Drawing.Color.YellowGreen
        Me.lblUV2v3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblUV2v3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblUV2v3.Location = New System.Drawing.Point(23, 21)
        Me.lblUV2v3.Name = "lblUV2v3"
        Me.lblUV2v3.Size = New System.Drawing.Size(134, 16)
        Me.lblUV2v3.TabIndex = 5
        Me.lblUV2v3.Text = "Under 2.3V"
        Me.lblUV2v3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblOT65c
        '
        Me.lblOT65c.BackColor = System.Drawing.Color.YellowGreen
        Me.lblOT65c.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblOT65c.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOT65c.Location = New System.Drawing.Point(23, 117)
        Me.lblOT65c.Name = "lblOT65c"
        Me.lblOT65c.Size = New System.Drawing.Size(134, 16)
        Me.lblOT65c.TabIndex = 6
        Me.lblOT65c.Text = "Cell Over 65C"
        Me.lblOT65c.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtModel
        '
        Me.txtModel.BackColor = System.Drawing.Color.White
        Me.txtModel.Location = New System.Drawing.Point(87, 31)
        Me.txtModel.Name = "txtModel"
        Me.txtModel.ReadOnly = True
        Me.txtModel.Size = New System.Drawing.Size(129, 20)
        Me.txtModel.TabIndex = 35
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(8, 34)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(35, 14)
        Me.Label1.TabIndex = 34
        Me.Label1.Text = "Model"
        '
        'Label85
        '
        Me.Label85.AutoSize = True
        Me.Label85.Location = New System.Drawing.Point(7, 128)
        Me.Label85.Name = "Label85"
        Me.Label85.Size = New System.Drawing.Size(51, 14)
        Me.Label85.TabIndex = 53
        Me.Label85.Text = "F/W Time"
        '
        'txtFWTime
        '
        Me.txtFWTime.BackColor = System.Drawing.Color.White
        Me.txtFWTime.Location = New System.Drawing.Point(87, 123)
        Me.txtFWTime.Name = "txtFWTime"
        Me.txtFWTime.ReadOnly = True
        Me.txtFWTime.Size = New System.Drawing.Size(129, 20)
        Me.txtFWTime.TabIndex = 54
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(7, 151)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(80, 14)
        Me.Label14.TabIndex = 49
        Me.Label14.Text = "Balance Status"
        '
        'TxtBalance
        '
        Me.TxtBalance.BackColor = System.Drawing.Color.White
        Me.TxtBalance.Location = New System.Drawing.Point(87, 146)
        Me.TxtBalance.Name = "TxtBalance"
        Me.TxtBalance.ReadOnly = True
        Me.TxtBalance.Size = New System.Drawing.Size(129, 20)
        Me.TxtBalance.TabIndex = 50
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(7, 174)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(59, 14)
        Me.Label10.TabIndex = 47
        Me.Label10.Text = "Error Code"
        '
        'TxtError
        '
        Me.TxtError.BackColor = System.Drawing.Color.White
        Me.TxtError.Location = New System.Drawing.Point(87, 169)
        Me.TxtError.Name = "TxtError"
        Me.TxtError.ReadOnly = True
        Me.TxtError.Size = New System.Drawing.Size(129, 20)
        Me.TxtError.TabIndex = 48
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(7, 81)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(50, 14)
        Me.Label36.TabIndex = 42
        Me.Label36.Text = "F/W Rev."
        '
        'TxtRev
        '
        Me.TxtRev.BackColor = System.Drawing.Color.White
        Me.TxtRev.Location = New System.Drawing.Point(87, 77)
        Me.TxtRev.Name = "TxtRev"
        Me.TxtRev.ReadOnly = True
        Me.TxtRev.Size = New System.Drawing.Size(129, 20)
        Me.TxtRev.TabIndex = 43
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(7, 58)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(74, 14)
        Me.Label35.TabIndex = 33
        Me.Label35.Text = "Serial Number"
        '
        'TxtSN
        '
        Me.TxtSN.BackColor = System.Drawing.Color.White
        Me.TxtSN.Location = New System.Drawing.Point(87, 54)
        Me.TxtSN.Name = "TxtSN"
        Me.TxtSN.ReadOnly = True
        Me.TxtSN.Size = New System.Drawing.Size(129, 20)
        Me.TxtSN.TabIndex = 36
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(7, 105)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(51, 14)
        Me.Label37.TabIndex = 37
        Me.Label37.Text = "F/W Date"
        '
        'Txtdate
        '
        Me.Txtdate.BackColor = System.Drawing.Color.White
        Me.Txtdate.Location = New System.Drawing.Point(87, 100)
        Me.Txtdate.Name = "Txtdate"
        Me.Txtdate.ReadOnly = True
        Me.Txtdate.Size = New System.Drawing.Size(129, 20)
        Me.Txtdate.TabIndex = 44
        '
        'TabEventLog
        '
        Me.TabEventLog.BackColor = System.Drawing.Color.White
        Me.TabEventLog.Controls.Add(Me.Label101)
        Me.TabEventLog.Controls.Add(Me.TextMemFaultCnt)
        Me.TabEventLog.Controls.Add(Me.Label107)
        Me.TabEventLog.Controls.Add(Me.TextOSCFaultCnt)
        Me.TabEventLog.Controls.Add(Me.Label108)
        Me.TabEventLog.Controls.Add(Me.TextResetCnt)
        Me.TabEventLog.Controls.Add(Me.Label104)
        Me.TabEventLog.Controls.Add(Me.txtInterModBalCnt)
        Me.TabEventLog.Controls.Add(Me.Label103)
        Me.TabEventLog.Controls.Add(Me.txtIntraModBalCnt)
        Me.TabEventLog.Controls.Add(Me.Label102)
        Me.TabEventLog.Controls.Add(Me.txtErrors)
        Me.TabEventLog.Controls.Add(Me.txtChargeCutoff)
        Me.TabEventLog.Controls.Add(Me.txtDischargeCutoff)
        Me.TabEventLog.Controls.Add(Me.TextMaxDischgCurr)
        Me.TabEventLog.Controls.Add(Me.Label94)
        Me.TabEventLog.Controls.Add(Me.Label95)
        Me.TabEventLog.Controls.Add(Me.Label96)
        Me.TabEventLog.Controls.Add(Me.txtOCCTime)
        Me.TabEventLog.Controls.Add(Me.Label97)
        Me.TabEventLog.Controls.Add(Me.txtOCDTime)
        Me.TabEventLog.Controls.Add(Me.Label93)
        Me.TabEventLog.Controls.Add(Me.Label92)
        Me.TabEventLog.Controls.Add(Me.Label91)
        Me.TabEventLog.Controls.Add(Me.Label90)
        Me.TabEventLog.Controls.Add(Me.Label86)
        Me.TabEventLog.Controls.Add(Me.txtUTTime)
        Me.TabEventLog.Controls.Add(Me.Label87)
        Me.TabEventLog.Controls.Add(Me.txtOTTime)
        Me.TabEventLog.Controls.Add(Me.Label88)
        Me.TabEventLog.Controls.Add(Me.txtUVTime)
        Me.TabEventLog.Controls.Add(Me.Label89)
        Me.TabEventLog.Controls.Add(Me.txtOVTime)
        Me.TabEventLog.Controls.Add(Me.Label84)
        Me.TabEventLog.Controls.Add(Me.Label83)
        Me.TabEventLog.Controls.Add(Me.Label82)
        Me.TabEventLog.Controls.Add(Me.Label81)
        Me.TabEventLog.Controls.Add(Me.Label80)
        Me.TabEventLog.Controls.Add(Me.Label79)
        Me.TabEventLog.Controls.Add(Me.Label78)
        Me.TabEventLog.Controls.Add(Me.Label77)
        Me.TabEventLog.Controls.Add(Me.Label76)
        Me.TabEventLog.Controls.Add(Me.TextSOCCalCorrection)
        Me.TabEventLog.Controls.Add(Me.Label64)
        Me.TabEventLog.Controls.Add(Me.TextMaxChrgCurr)
        Me.TabEventLog.Controls.Add(Me.Label63)
        Me.TabEventLog.Controls.Add(Me.Label62)
        Me.TabEventLog.Controls.Add(Me.TextChrgDischgCycle)
        Me.TabEventLog.Controls.Add(Me.Label44)
        Me.TabEventLog.Controls.Add(Me.TextExceedCurrLimit)
        Me.TabEventLog.Controls.Add(Me.Label34)
        Me.TabEventLog.Controls.Add(Me.TextNumMinTemp)
        Me.TabEventLog.Controls.Add(Me.Label24)
        Me.TabEventLog.Controls.Add(Me.TextNumMaxTemp)
        Me.TabEventLog.Controls.Add(Me.Label23)
        Me.TabEventLog.Controls.Add(Me.TextCalCnt)
        Me.TabEventLog.Controls.Add(Me.Label22)
        Me.TabEventLog.Controls.Add(Me.TextMinCellVolt)
        Me.TabEventLog.Controls.Add(Me.Label21)
        Me.TabEventLog.Controls.Add(Me.TextMaxCellVolt)
        Me.TabEventLog.Controls.Add(Me.Label20)
        Me.TabEventLog.Controls.Add(Me.TextMinLifeTemp)
        Me.TabEventLog.Controls.Add(Me.Label19)
        Me.TabEventLog.Controls.Add(Me.TextMaxLifeTemp)
        Me.TabEventLog.Location = New System.Drawing.Point(4, 23)
        Me.TabEventLog.Name = "TabEventLog"
        Me.TabEventLog.Padding = New System.Windows.Forms.Padding(3)
        Me.TabEventLog.Size = New System.Drawing.Size(744, 237)
        Me.TabEventLog.TabIndex = 0
        Me.TabEventLog.Text = "Event Log"
        '
        'Label101
        '
        Me.Label101.AutoSize = True
        Me.Label101.Location = New System.Drawing.Point(540, 126)
        Me.Label101.Name = "Label101"
        Me.Label101.Size = New System.Drawing.Size(114, 14)
        Me.Label101.TabIndex = 83
        Me.Label101.Text = "Mem Access Fault Cnt"
        '
        'TextMemFaultCnt
        '
        Me.TextMemFaultCnt.BackColor = System.Drawing.Color.White
        Me.TextMemFaultCnt.Location = New System.Drawing.Point(662, 124)
        Me.TextMemFaultCnt.Name = "TextMemFaultCnt"
        Me.TextMemFaultCnt.ReadOnly = True
        Me.TextMemFaultCnt.Size = New System.Drawing.Size(69, 20)
        Me.TextMemFaultCnt.TabIndex = 82
        '
        'Label107
        '
        Me.Label107.AutoSize = True
        Me.Label107.Location = New System.Drawing.Point(540, 105)
        Me.Label107.Name = "Label107"
        Me.Label107.Size = New System.Drawing.Size(97, 14)
        Me.Label107.TabIndex = 81
        Me.Label107.Text = "Oscillator Fault Cnt"
        '
        'TextOSCFaultCnt
        '
        Me.TextOSCFaultCnt.BackColor = System.Drawing.Color.White
        Me.TextOSCFaultCnt.Location = New System.Drawing.Point(662, 103)
        Me.TextOSCFaultCnt.Name = "TextOSCFaultCnt"
        Me.TextOSCFaultCnt.ReadOnly = True
        Me.TextOSCFaultCnt.Size = New System.Drawing.Size(69, 20)
        Me.TextOSCFaultCnt.TabIndex = 80
        '
        'Label108
        '
        Me.Label108.AutoSize = True
        Me.Label108.Location = New System.Drawing.Point(540, 84)
        Me.Label108.Name = "Label108"
        Me.Label108.Size = New System.Drawing.Size(54, 14)
        Me.Label108.TabIndex = 79
        Me.Label108.Text = "Reset Cnt"
        '
        'TextResetCnt
        '
        Me.TextResetCnt.BackColor = System.Drawing.Color.White
        Me.TextResetCnt.Location = New System.Drawing.Point(662, 82)
        Me.TextResetCnt.Name = "TextResetCnt"
        Me.TextResetCnt.ReadOnly = True
        Me.TextResetCnt.Size = New System.Drawing.Size(69, 20)
        Me.TextResetCnt.TabIndex = 78
        '
        'Label104
        '
        Me.Label104.AutoSize = True
        Me.Label104.Location = New System.Drawing.Point(540, 63)
        Me.Label104.Name = "Label104"
        Me.Label104.Size = New System.Drawing.Size(106, 14)
        Me.Label104.TabIndex = 77
        Me.Label104.Text = "Inter Mod Balnce Cnt"
        '
        'txtInterModBalCnt
        '
        Me.txtInterModBalCnt.BackColor = System.Drawing.Color.White
        Me.txtInterModBalCnt.Location = New System.Drawing.Point(662, 61)
        Me.txtInterModBalCnt.Name = "txtInterModBalCnt"
        Me.txtInterModBalCnt.ReadOnly = True
        Me.txtInterModBalCnt.Size = New System.Drawing.Size(69, 20)
        Me.txtInterModBalCnt.TabIndex = 76
        '
        'Label103
        '
        Me.Label103.AutoSize = True
        Me.Label103.Location = New System.Drawing.Point(540, 42)
        Me.Label103.Name = "Label103"
        Me.Label103.Size = New System.Drawing.Size(106, 14)
        Me.Label103.TabIndex = 75
        Me.Label103.Text = "Intra Mod Balnce Cnt"
        '
        'txtIntraModBalCnt
        '
        Me.txtIntraModBalCnt.BackColor = System.Drawing.Color.White
        Me.txtIntraModBalCnt.Location = New System.Drawing.Point(662, 40)
        Me.txtIntraModBalCnt.Name = "txtIntraModBalCnt"
        Me.txtIntraModBalCnt.ReadOnly = True
        Me.txtIntraModBalCnt.Size = New System.Drawing.Size(69, 20)
        Me.txtIntraModBalCnt.TabIndex = 74
        '
        'Label102
        '
        Me.Label102.AutoSize = True
        Me.Label102.Location = New System.Drawing.Point(540, 21)
        Me.Label102.Name = "Label102"
        Me.Label102.Size = New System.Drawing.Size(99, 14)
        Me.Label102.TabIndex = 73
        Me.Label102.Text = "Total Num of Errors"
        '
        'txtErrors
        '
        Me.txtErrors.BackColor = System.Drawing.Color.White
        Me.txtErrors.Location = New System.Drawing.Point(662, 19)
        Me.txtErrors.Name = "txtErrors"
        Me.txtErrors.ReadOnly = True
        Me.txtErrors.Size = New System.Drawing.Size(69, 20)
        Me.txtErrors.TabIndex = 72
        '
        'txtChargeCutoff
        '
        Me.txtChargeCutoff.BackColor = System.Drawing.Color.White
        Me.txtChargeCutoff.Location = New System.Drawing.Point(409, 16)
        Me.txtChargeCutoff.Name = "txtChargeCutoff"
        Me.txtChargeCutoff.ReadOnly = True
        Me.txtChargeCutoff.Size = New System.Drawing.Size(69, 20)
        Me.txtChargeCutoff.TabIndex = 70
        '
        'txtDischargeCutoff
        '
        Me.txtDischargeCutoff.BackColor = System.Drawing.Color.White
        Me.txtDischargeCutoff.Location = New System.Drawing.Point(409, 37)
        Me.txtDischargeCutoff.Name = "txtDischargeCutoff"
        Me.txtDischargeCutoff.ReadOnly = True
        Me.txtDischargeCutoff.Size = New System.Drawing.Size(69, 20)
        Me.txtDischargeCutoff.TabIndex = 68
        '
        'TextMaxDischgCurr
        '
        Me.TextMaxDischgCurr.BackColor = System.Drawing.Color.White
        Me.TextMaxDischgCurr.Location = New System.Drawing.Point(409, 79)
        Me.TextMaxDischgCurr.Name = "TextMaxDischgCurr"
        Me.TextMaxDischgCurr.ReadOnly = True
        Me.TextMaxDischgCurr.Size = New System.Drawing.Size(69, 20)
        Me.TextMaxDischgCurr.TabIndex = 34
        '
        'Label94
        '
        Me.Label94.AutoSize = True
        Me.Label94.Location = New System.Drawing.Point(495, 189)
        Me.Label94.Name = "Label94"
        Me.Label94.Size = New System.Drawing.Size(13, 14)
        Me.Label94.TabIndex = 67
        Me.Label94.Text = "s"
        '
        'Label95
        '
        Me.Label95.AutoSize = True
        Me.Label95.Location = New System.Drawing.Point(495, 169)
        Me.Label95.Name = "Label95"
        Me.Label95.Size = New System.Drawing.Size(13, 14)
        Me.Label95.TabIndex = 66
        Me.Label95.Text = "s"
        '
        'Label96
        '
        Me.Label96.AutoSize = True
        Me.Label96.Location = New System.Drawing.Point(263, 187)
        Me.Label96.Name = "Label96"
        Me.Label96.Size = New System.Drawing.Size(106, 14)
        Me.Label96.TabIndex = 65
        Me.Label96.Text = "Min Charge Cur Time"
        '
        'txtOCCTime
        '
        Me.txtOCCTime.BackColor = System.Drawing.Color.White
        Me.txtOCCTime.Location = New System.Drawing.Point(409, 184)
        Me.txtOCCTime.Name = "txtOCCTime"
        Me.txtOCCTime.ReadOnly = True
        Me.txtOCCTime.Size = New System.Drawing.Size(69, 20)
        Me.txtOCCTime.TabIndex = 64
        '
        'Label97
        '
        Me.Label97.AutoSize = True
        Me.Label97.Location = New System.Drawing.Point(263, 167)
        Me.Label97.Name = "Label97"
        Me.Label97.Size = New System.Drawing.Size(124, 14)
        Me.Label97.TabIndex = 63
        Me.Label97.Text = "Max Discharge Cur Time"
        '
        'txtOCDTime
        '
        Me.txtOCDTime.BackColor = System.Drawing.Color.White
        Me.txtOCDTime.Location = New System.Drawing.Point(409, 163)
        Me.txtOCDTime.Name = "txtOCDTime"
        Me.txtOCDTime.ReadOnly = True
        Me.txtOCDTime.Size = New System.Drawing.Size(69, 20)
        Me.txtOCDTime.TabIndex = 62
        '
        'Label93
        '
        Me.Label93.AutoSize = True
        Me.Label93.Location = New System.Drawing.Point(217, 207)
        Me.Label93.Name = "Label93"
        Me.Label93.Size = New System.Drawing.Size(13, 14)
        Me.Label93.TabIndex = 61
        Me.Label93.Text = "s"
        '
        'Label92
        '
        Me.Label92.AutoSize = True
        Me.Label92.Location = New System.Drawing.Point(217, 189)
        Me.Label92.Name = "Label92"
        Me.Label92.Size = New System.Drawing.Size(13, 14)
        Me.Label92.TabIndex = 60
        Me.Label92.Text = "s"
        '
        'Label91
        '
        Me.Label91.AutoSize = True
        Me.Label91.Location = New System.Drawing.Point(214, 84)
        Me.Label91.Name = "Label91"
        Me.Label91.Size = New System.Drawing.Size(13, 14)
        Me.Label91.TabIndex = 59
        Me.Label91.Text = "s"
        '
        'Label90
        '
        Me.Label90.AutoSize = True
        Me.Label90.Location = New System.Drawing.Point(214, 60)
        Me.Label90.Name = "Label90"
        Me.Label90.Size = New System.Drawing.Size(13, 14)
        Me.Label90.TabIndex = 58
        Me.Label90.Text = "s"
        '
        'Label86
        '
        Me.Label86.AutoSize = True
        Me.Label86.Location = New System.Drawing.Point(8, 81)
        Me.Label86.Name = "Label86"
        Me.Label86.Size = New System.Drawing.Size(114, 14)
        Me.Label86.TabIndex = 57
        Me.Label86.Text = "Under Temp Total Time"
        '
        'txtUTTime
        '
        Me.txtUTTime.BackColor = System.Drawing.Color.White
        Me.txtUTTime.Location = New System.Drawing.Point(131, 78)
        Me.txtUTTime.Name = "txtUTTime"
        Me.txtUTTime.ReadOnly = True
        Me.txtUTTime.Size = New System.Drawing.Size(69, 20)
        Me.txtUTTime.TabIndex = 56
        '
        'Label87
        '
        Me.Label87.AutoSize = True
        Me.Label87.Location = New System.Drawing.Point(8, 61)
        Me.Label87.Name = "Label87"
        Me.Label87.Size = New System.Drawing.Size(109, 14)
        Me.Label87.TabIndex = 55
        Me.Label87.Text = "Over Temp Total Time"
        '
        'txtOTTime
        '
        Me.txtOTTime.BackColor = System.Drawing.Color.White
        Me.txtOTTime.Location = New System.Drawing.Point(131, 57)
        Me.txtOTTime.Name = "txtOTTime"
        Me.txtOTTime.ReadOnly = True
        Me.txtOTTime.Size = New System.Drawing.Size(69, 20)
        Me.txtOTTime.TabIndex = 54
        '
        'Label88
        '
        Me.Label88.AutoSize = True
        Me.Label88.Location = New System.Drawing.Point(8, 207)
        Me.Label88.Name = "Label88"
        Me.Label88.Size = New System.Drawing.Size(89, 14)
        Me.Label88.TabIndex = 53
        Me.Label88.Text = "Min Cell Volt Time"
        '
        'txtUVTime
        '
        Me.txtUVTime.BackColor = System.Drawing.Color.White
        Me.txtUVTime.Location = New System.Drawing.Point(131, 204)
        Me.txtUVTime.Name = "txtUVTime"
        Me.txtUVTime.ReadOnly = True
        Me.txtUVTime.Size = New System.Drawing.Size(69, 20)
        Me.txtUVTime.TabIndex = 52
        '
        'Label89
        '
        Me.Label89.AutoSize = True
        Me.Label89.Location = New System.Drawing.Point(8, 186)
        Me.Label89.Name = "Label89"
        Me.Label89.Size = New System.Drawing.Size(93, 14)
        Me.Label89.TabIndex = 51
        Me.Label89.Text = "Max Cell Volt Time"
        '
        'txtOVTime
        '
        Me.txtOVTime.BackColor = System.Drawing.Color.White
        Me.txtOVTime.Location = New System.Drawing.Point(131, 183)
        Me.txtOVTime.Name = "txtOVTime"
        Me.txtOVTime.ReadOnly = True
        Me.txtOVTime.Size = New System.Drawing.Size(69, 20)
        Me.txtOVTime.TabIndex = 50
        '
        'Label84
        '
        Me.Label84.AutoSize = True
        Me.Label84.Location = New System.Drawing.Point(492, 106)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(36, 14)
        Me.Label84.TabIndex = 49
        Me.Label84.Text = "0.01A"
        '
        'Label83
        '
        Me.Label83.AutoSize = True
        Me.Label83.Location = New System.Drawing.Point(492, 82)
        Me.Label83.Name = "Label83"
        Me.Label83.Size = New System.Drawing.Size(36, 14)
        Me.Label83.TabIndex = 48
        Me.Label83.Text = "0.01A"
        '
        'Label82
        '
        Me.Label82.AutoSize = True
        Me.Label82.Location = New System.Drawing.Point(214, 165)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(23, 14)
        Me.Label82.TabIndex = 47
        Me.Label82.Text = "mV"
        '
        'Label81
        '
        Me.Label81.AutoSize = True
        Me.Label81.Location = New System.Drawing.Point(214, 144)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(23, 14)
        Me.Label81.TabIndex = 46
        Me.Label81.Text = "mV"
        '
        'Label80
        '
        Me.Label80.AutoSize = True
        Me.Label80.Location = New System.Drawing.Point(214, 39)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(35, 14)
        Me.Label80.TabIndex = 45
        Me.Label80.Text = "0.01C"
        '
        'Label79
        '
        Me.Label79.AutoSize = True
        Me.Label79.Location = New System.Drawing.Point(214, 18)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(35, 14)
        Me.Label79.TabIndex = 44
        Me.Label79.Text = "0.01C"
        '
        'Label78
        '
        Me.Label78.AutoSize = True
        Me.Label78.Location = New System.Drawing.Point(263, 39)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(106, 14)
        Me.Label78.TabIndex = 43
        Me.Label78.Text = "Under Voltage Count"
        '
        'Label77
        '
        Me.Label77.AutoSize = True
        Me.Label77.Location = New System.Drawing.Point(263, 18)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(101, 14)
        Me.Label77.TabIndex = 41
        Me.Label77.Text = "Over Voltage Count"
        '
        'Label76
        '
        Me.Label76.AutoSize = True
        Me.Label76.Location = New System.Drawing.Point(263, 147)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(100, 14)
        Me.Label76.TabIndex = 39
        Me.Label76.Text = "SOC Cal Correction"
        '
        'TextSOCCalCorrection
        '
        Me.TextSOCCalCorrection.BackColor = System.Drawing.Color.White
        Me.TextSOCCalCorrection.Location = New System.Drawing.Point(409, 142)
        Me.TextSOCCalCorrection.Name = "TextSOCCalCorrection"
        Me.TextSOCCalCorrection.ReadOnly = True
        Me.TextSOCCalCorrection.Size = New System.Drawing.Size(69, 20)
        Me.TextSOCCalCorrection.TabIndex = 38
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.Location = New System.Drawing.Point(263, 102)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(88, 14)
        Me.Label64.TabIndex = 37
        Me.Label64.Text = "Max Chg Current"
        '
        'TextMaxChrgCurr
        '
        Me.TextMaxChrgCurr.BackColor = System.Drawing.Color.White
        Me.TextMaxChrgCurr.Location = New System.Drawing.Point(409, 100)
        Me.TextMaxChrgCurr.Name = "TextMaxChrgCurr"
        Me.TextMaxChrgCurr.ReadOnly = True
        Me.TextMaxChrgCurr.Size = New System.Drawing.Size(69, 20)
        Me.TextMaxChrgCurr.TabIndex = 36
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Location = New System.Drawing.Point(263, 81)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(102, 14)
        Me.Label63.TabIndex = 35
        Me.Label63.Text = "Max Dischg Current"
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Location = New System.Drawing.Point(262, 124)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(143, 14)
        Me.Label62.TabIndex = 33
        Me.Label62.Text = "Charge Discharge Cycle Cnt"
        '
        'TextChrgDischgCycle
        '
        Me.TextChrgDischgCycle.BackColor = System.Drawing.Color.White
        Me.TextChrgDischgCycle.Location = New System.Drawing.Point(409, 121)
        Me.TextChrgDischgCycle.Name = "TextChrgDischgCycle"
        Me.TextChrgDischgCycle.ReadOnly = True
        Me.TextChrgDischgCycle.Size = New System.Drawing.Size(69, 20)
        Me.TextChrgDischgCycle.TabIndex = 32
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(263, 60)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(138, 14)
        Me.Label44.TabIndex = 31
        Me.Label44.Text = "Exceed Discharge Limit Cnt"
        '
        'TextExceedCurrLimit
        '
        Me.TextExceedCurrLimit.BackColor = System.Drawing.Color.White
        Me.TextExceedCurrLimit.Location = New System.Drawing.Point(409, 58)
        Me.TextExceedCurrLimit.Name = "TextExceedCurrLimit"
        Me.TextExceedCurrLimit.ReadOnly = True
        Me.TextExceedCurrLimit.Size = New System.Drawing.Size(69, 20)
        Me.TextExceedCurrLimit.TabIndex = 30
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(8, 123)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(95, 14)
        Me.Label34.TabIndex = 29
        Me.Label34.Text = "Under Temp Count"
        '
        'TextNumMinTemp
        '
        Me.TextNumMinTemp.BackColor = System.Drawing.Color.White
        Me.TextNumMinTemp.Location = New System.Drawing.Point(131, 120)
        Me.TextNumMinTemp.Name = "TextNumMinTemp"
        Me.TextNumMinTemp.ReadOnly = True
        Me.TextNumMinTemp.Size = New System.Drawing.Size(69, 20)
        Me.TextNumMinTemp.TabIndex = 28
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(8, 103)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(90, 14)
        Me.Label24.TabIndex = 27
        Me.Label24.Text = "Over Temp Count"
        '
        'TextNumMaxTemp
        '
        Me.TextNumMaxTemp.BackColor = System.Drawing.Color.White
        Me.TextNumMaxTemp.Location = New System.Drawing.Point(131, 99)
        Me.TextNumMaxTemp.Name = "TextNumMaxTemp"
        Me.TextNumMaxTemp.ReadOnly = True
        Me.TextNumMaxTemp.Size = New System.Drawing.Size(69, 20)
        Me.TextNumMaxTemp.TabIndex = 26
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(263, 207)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(88, 14)
        Me.Label23.TabIndex = 25
        Me.Label23.Text = "Calibration Count"
        '
        'TextCalCnt
        '
        Me.TextCalCnt.BackColor = System.Drawing.Color.White
        Me.TextCalCnt.Location = New System.Drawing.Point(409, 205)
        Me.TextCalCnt.Name = "TextCalCnt"
        Me.TextCalCnt.ReadOnly = True
        Me.TextCalCnt.Size = New System.Drawing.Size(69, 20)
        Me.TextCalCnt.TabIndex = 24
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(8, 165)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(64, 14)
        Me.Label22.TabIndex = 23
        Me.Label22.Text = "Min Cell Volt"
        '
        'TextMinCellVolt
        '
        Me.TextMinCellVolt.BackColor = System.Drawing.Color.White
        Me.TextMinCellVolt.Location = New System.Drawing.Point(131, 162)
        Me.TextMinCellVolt.Name = "TextMinCellVolt"
        Me.TextMinCellVolt.ReadOnly = True
        Me.TextMinCellVolt.Size = New System.Drawing.Size(69, 20)
        Me.TextMinCellVolt.TabIndex = 22
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(8, 144)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(68, 14)
        Me.Label21.TabIndex = 21
        Me.Label21.Text = "Max Cell Volt"
        '
        'TextMaxCellVolt
        '
        Me.TextMaxCellVolt.BackColor = System.Drawing.Color.White
        Me.TextMaxCellVolt.Location = New System.Drawing.Point(131, 141)
        Me.TextMaxCellVolt.Name = "TextMaxCellVolt"
        Me.TextMaxCellVolt.ReadOnly = True
        Me.TextMaxCellVolt.Size = New System.Drawing.Size(69, 20)
        Me.TextMaxCellVolt.TabIndex = 20
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(8, 39)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(72, 14)
        Me.Label20.TabIndex = 19
        Me.Label20.Text = "Min Life Temp"
        '
        'TextMinLifeTemp
        '
        Me.TextMinLifeTemp.BackColor = System.Drawing.Color.White
        Me.TextMinLifeTemp.Location = New System.Drawing.Point(131, 36)
        Me.TextMinLifeTemp.Name = "TextMinLifeTemp"
        Me.TextMinLifeTemp.ReadOnly = True
        Me.TextMinLifeTemp.Size = New System.Drawing.Size(69, 20)
        Me.TextMinLifeTemp.TabIndex = 18
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(8, 18)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(76, 14)
        Me.Label19.TabIndex = 17
        Me.Label19.Text = "Max Life Temp"
        '
        'TextMaxLifeTemp
        '
        Me.TextMaxLifeTemp.BackColor = System.Drawing.Color.White
        Me.TextMaxLifeTemp.Location = New System.Drawing.Point(131, 15)
        Me.TextMaxLifeTemp.Name = "TextMaxLifeTemp"
        Me.TextMaxLifeTemp.ReadOnly = True
        Me.TextMaxLifeTemp.Size = New System.Drawing.Size(69, 20)
        Me.TextMaxLifeTemp.TabIndex = 16
        '
        'TabCal
        '
        Me.TabCal.BackColor = System.Drawing.Color.White
        Me.TabCal.Controls.Add(Me.GroupBox10)
        Me.TabCal.Controls.Add(Me.Label40)
        Me.TabCal.Controls.Add(Me.Label39)
        Me.TabCal.Controls.Add(Me.TxtGainP)
        Me.TabCal.Controls.Add(Me.Label29)
        Me.TabCal.Controls.Add(Me.TxtGainN)
        Me.TabCal.Controls.Add(Me.Label30)
        Me.TabCal.Controls.Add(Me.TxtVrefP)
        Me.TabCal.Controls.Add(Me.Label31)
        Me.TabCal.Controls.Add(Me.TxtVrefN)
        Me.TabCal.Controls.Add(Me.Label32)
        Me.TabCal.Location = New System.Drawing.Point(4, 23)
        Me.TabCal.Name = "TabCal"
        Me.TabCal.Padding = New System.Windows.Forms.Padding(3)
        Me.TabCal.Size = New System.Drawing.Size(744, 237)
        Me.TabCal.TabIndex = 2
        Me.TabCal.Text = "Cal Constants"
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.txtCalibrateCount)
        Me.GroupBox10.Controls.Add(Me.Label16)
        Me.GroupBox10.Controls.Add(Me.Label9)
        Me.GroupBox10.Controls.Add(Me.Button6)
        Me.GroupBox10.Controls.Add(Me.cmbIDFrom)
        Me.GroupBox10.Controls.Add(Me.CheckBox1)
        Me.GroupBox10.Controls.Add(Me.cmbIDTo)
        Me.GroupBox10.Controls.Add(Me.Label18)
        Me.GroupBox10.Controls.Add(Me.Label15)
        Me.GroupBox10.Controls.Add(Me.Label5)
        Me.GroupBox10.Controls.Add(Me.TxtCalTemp)
        Me.GroupBox10.Location = New System.Drawing.Point(256, 22)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(196, 195)
        Me.GroupBox10.TabIndex = 46
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "Temperature Calibration"
        '
        'txtCalibrateCount
        '
        Me.txtCalibrateCount.Location = New System.Drawing.Point(136, 96)
        Me.txtCalibrateCount.Name = "txtCalibrateCount"
        Me.txtCalibrateCount.Size = New System.Drawing.Size(35, 20)
        Me.txtCalibrateCount.TabIndex = 38
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(9, 132)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(50, 14)
        Me.Label16.TabIndex = 51
        Me.Label16.Text = "ID Range"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(34, 46)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(126, 14)
        Me.Label9.TabIndex = 48
        Me.Label9.Text = "(whole degrees(C) only)"
        '
        'Button6
        '
        Me.Button6.BackColor = System.Drawing.Color.White
        Me.Button6.Enabled = False
        Me.Button6.Location = New System.Drawing.Point(65, 157)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(63, 23)
        Me.Button6.TabIndex = 49
        Me.Button6.Text = "Calibrate"
        Me.Button6.UseVisualStyleBackColor = False
        '
        'cmbIDFrom
        '
        Me.cmbIDFrom.FormattingEnabled = True
        Me.cmbIDFrom.Location = New System.Drawing.Point(68, 129)
        Me.cmbIDFrom.Name = "cmbIDFrom"
        Me.cmbIDFrom.Size = New System.Drawing.Size(41, 22)
        Me.cmbIDFrom.TabIndex = 50
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(68, 70)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox1.TabIndex = 47
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'cmbIDTo
        '
        Me.cmbIDTo.FormattingEnabled = True
        Me.cmbIDTo.Location = New System.Drawing.Point(115, 129)
        Me.cmbIDTo.Name = "cmbIDTo"
        Me.cmbIDTo.Size = New System.Drawing.Size(45, 22)
        Me.cmbIDTo.TabIndex = 46
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(6, 102)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(122, 14)
        Me.Label18.TabIndex = 43
        Me.Label18.Text = "Module Being Calibrated"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(9, 69)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(37, 14)
        Me.Label15.TabIndex = 43
        Me.Label15.Text = "Pause"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(9, 26)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(55, 14)
        Me.Label5.TabIndex = 43
        Me.Label5.Text = "Ref. Temp"
        '
        'TxtCalTemp
        '
        Me.TxtCalTemp.Location = New System.Drawing.Point(68, 23)
        Me.TxtCalTemp.Name = "TxtCalTemp"
        Me.TxtCalTemp.Size = New System.Drawing.Size(41, 20)
        Me.TxtCalTemp.TabIndex = 44
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(188, 80)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(30, 14)
        Me.Label40.TabIndex = 39
        Me.Label40.Text = "uV/4"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(188, 57)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(30, 14)
        Me.Label39.TabIndex = 38
        Me.Label39.Text = "uV/2"
        '
        'TxtGainP
        '
        Me.TxtGainP.BackColor = System.Drawing.Color.White
        Me.TxtGainP.Location = New System.Drawing.Point(117, 126)
        Me.TxtGainP.Name = "TxtGainP"
        Me.TxtGainP.ReadOnly = True
        Me.TxtGainP.Size = New System.Drawing.Size(69, 20)
        Me.TxtGainP.TabIndex = 36
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(32, 126)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(35, 14)
        Me.Label29.TabIndex = 35
        Me.Label29.Text = "GainP"
        '
        'TxtGainN
        '
        Me.TxtGainN.BackColor = System.Drawing.Color.White
        Me.TxtGainN.Location = New System.Drawing.Point(117, 103)
        Me.TxtGainN.Name = "TxtGainN"
        Me.TxtGainN.ReadOnly = True
        Me.TxtGainN.Size = New System.Drawing.Size(69, 20)
        Me.TxtGainN.TabIndex = 34
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(32, 103)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(36, 14)
        Me.Label30.TabIndex = 33
        Me.Label30.Text = "GainN"
        '
        'TxtVrefP
        '
        Me.TxtVrefP.BackColor = System.Drawing.Color.White
        Me.TxtVrefP.Location = New System.Drawing.Point(117, 80)
        Me.TxtVrefP.Name = "TxtVrefP"
        Me.TxtVrefP.ReadOnly = True
        Me.TxtVrefP.Size = New System.Drawing.Size(69, 20)
        Me.TxtVrefP.TabIndex = 32
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(32, 80)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(35, 14)
        Me.Label31.TabIndex = 31
        Me.Label31.Text = "VrefP"
        '
        'TxtVrefN
        '
        Me.TxtVrefN.BackColor = System.Drawing.Color.White
        Me.TxtVrefN.Location = New System.Drawing.Point(117, 57)
        Me.TxtVrefN.Name = "TxtVrefN"
        Me.TxtVrefN.ReadOnly = True
        Me.TxtVrefN.Size = New System.Drawing.Size(69, 20)
        Me.TxtVrefN.TabIndex = 30
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(32, 57)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(36, 14)
        Me.Label32.TabIndex = 29
        Me.Label32.Text = "VrefN"
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.White
        Me.TabPage1.Controls.Add(Me.GroupBox5)
        Me.TabPage1.Location = New System.Drawing.Point(4, 23)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(744, 237)
        Me.TabPage1.TabIndex = 3
        Me.TabPage1.Text = "Batt Control"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Button8)
        Me.GroupBox5.Controls.Add(Me.CheckBox7)
        Me.GroupBox5.Controls.Add(Me.CheckBox6)
        Me.GroupBox5.Controls.Add(Me.CheckBox5)
        Me.GroupBox5.Controls.Add(Me.CheckBox4)
        Me.GroupBox5.Controls.Add(Me.CheckBox3)
        Me.GroupBox5.Controls.Add(Me.CheckBox2)
        Me.GroupBox5.Location = New System.Drawing.Point(30, 22)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(259, 202)
        Me.GroupBox5.TabIndex = 0
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "IntraModule Balancing"
        '
        'Button8
        '
        Me.Button8.BackColor = System.Drawing.Color.White
        Me.Button8.Enabled = False
        Me.Button8.Location = New System.Drawing.Point(123, 45)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(99, 120)
        Me.Button8.TabIndex = 6
        Me.Button8.Text = "Balance"
        Me.Button8.UseVisualStyleBackColor = False
        '
        'CheckBox7
        '
        Me.CheckBox7.AutoSize = True
        Me.CheckBox7.Enabled = False
        Me.CheckBox7.Location = New System.Drawing.Point(21, 147)
        Me.CheckBox7.Name = "CheckBox7"
        Me.CheckBox7.Size = New System.Drawing.Size(82, 17)
        Me.CheckBox7.TabIndex = 5
        Me.CheckBox7.Text = "Cell Block 6"
        Me.CheckBox7.UseVisualStyleBackColor = True
        '
        'CheckBox6
        '
        Me.CheckBox6.AutoSize = True
        Me.CheckBox6.Enabled = False
        Me.CheckBox6.Location = New System.Drawing.Point(21, 124)
        Me.CheckBox6.Name = "CheckBox6"
        Me.CheckBox6.Size = New System.Drawing.Size(82, 17)
        Me.CheckBox6.TabIndex = 4
        Me.CheckBox6.Text = "Cell Block 5"
        Me.CheckBox6.UseVisualStyleBackColor = True
        '
        'CheckBox5
        '
        Me.CheckBox5.AutoSize = True
        Me.CheckBox5.Enabled = False
        Me.CheckBox5.Location = New System.Drawing.Point(21, 103)
        Me.CheckBox5.Name = "CheckBox5"
        Me.CheckBox5.Size = New System.Drawing.Size(82, 17)
        Me.CheckBox5.TabIndex = 3
        Me.CheckBox5.Text = "Cell Block 4"
        Me.CheckBox5.UseVisualStyleBackColor = True
        '
        'CheckBox4
        '
        Me.CheckBox4.AutoSize = True
        Me.CheckBox4.Enabled = False
        Me.CheckBox4.Location = New System.Drawing.Point(21, 80)
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.Size = New System.Drawing.Size(82, 17)
        Me.CheckBox4.TabIndex = 2
        Me.CheckBox4.Text = "Cell Block 3"
        Me.CheckBox4.UseVisualStyleBackColor = True
        '
        'CheckBox3
        '
        Me.CheckBox3.AutoSize = True
        Me.CheckBox3.Enabled = False
        Me.CheckBox3.Location = New System.Drawing.Point(21, 58)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Size = New System.Drawing.Size(82, 17)
        Me.CheckBox3.TabIndex = 1
        Me.CheckBox3.Text = "Cell Block 2"
        Me.CheckBox3.UseVisualStyleBackColor = True
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Enabled = False
        Me.CheckBox2.Location = New System.Drawing.Point(21, 36)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(82, 17)
        Me.CheckBox2.TabIndex = 0
        Me.CheckBox2.Text = "Cell Block 1"
        Me.CheckBox2.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.txtNumCalMode)
        Me.TabPage2.Controls.Add(Me.Label38)
        Me.TabPage2.Controls.Add(Me.ProgressBar1)
        Me.TabPage2.Controls.Add(Me.btnExitCal)
        Me.TabPage2.Controls.Add(Me.txtNumMod)
        Me.TabPage2.Controls.Add(Me.Label105)
        Me.TabPage2.Controls.Add(Me.bttnScan)
        Me.TabPage2.Controls.Add(Me.BatterySysGrid)
        Me.TabPage2.Location = New System.Drawing.Point(4, 23)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(744, 237)
        Me.TabPage2.TabIndex = 4
        Me.TabPage2.Text = "Batt System Info"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'txtNumCalMode
        '
        Me.txtNumCalMode.Location = New System.Drawing.Point(635, 196)
        Me.txtNumCalMode.Name = "txtNumCalMode"
        Me.txtNumCalMode.Size = New System.Drawing.Size(69, 20)
        Me.txtNumCalMode.TabIndex = 8
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(632, 179)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(105, 14)
        Me.Label38.TabIndex = 7
        Me.Label38.Text = "Modules in Cal Mode"
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(635, 88)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(81, 23)
        Me.ProgressBar1.TabIndex = 6
        '
        'btnExitCal
        '
        Me.btnExitCal.Location = New System.Drawing.Point(637, 54)
        Me.btnExitCal.Name = "btnExitCal"
        Me.btnExitCal.Size = New System.Drawing.Size(75, 23)
        Me.btnExitCal.TabIndex = 5
        Me.btnExitCal.Text = "Exit Cal"
        Me.btnExitCal.UseVisualStyleBackColor = True
        '
        'txtNumMod
        '
        Me.txtNumMod.Location = New System.Drawing.Point(635, 148)
        Me.txtNumMod.Name = "txtNumMod"
        Me.txtNumMod.Size = New System.Drawing.Size(69, 20)
        Me.txtNumMod.TabIndex = 4
        '
        'Label105
        '
        Me.Label105.AutoSize = True
        Me.Label105.Location = New System.Drawing.Point(632, 131)
        Me.Label105.Name = "Label105"
        Me.Label105.Size = New System.Drawing.Size(80, 14)
        Me.Label105.TabIndex = 3
        Me.Label105.Text = "Modules Found"
        '
        'bttnScan
        '
        Me.bttnScan.Location = New System.Drawing.Point(637, 22)
        Me.bttnScan.Name = "bttnScan"
        Me.bttnScan.Size = New System.Drawing.Size(75, 23)
        Me.bttnScan.TabIndex = 1
        Me.bttnScan.Text = "Scan"
        Me.bttnScan.UseVisualStyleBackColor = True
        '
        'BatterySysGrid
        '
        Me.BatterySysGrid.AllowUserToAddRows = False
        Me.BatterySysGrid.AllowUserToDeleteRows = False
        Me.BatterySysGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.BatterySysGrid.Location = New System.Drawing.Point(7, 6)
        Me.BatterySysGrid.Name = "BatterySysGrid"
        Me.BatterySysGrid.ReadOnly = True
        Me.BatterySysGrid.Size = New System.Drawing.Size(605, 226)
        Me.BatterySysGrid.TabIndex = 0
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Location = New System.Drawing.Point(11, 70)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(58, 14)
        Me.Label58.TabIndex = 51
        Me.Label58.Text = "WH Dschg"
        '
        'TextWH
        '
        Me.TextWH.BackColor = System.Drawing.Color.White
        Me.TextWH.Location = New System.Drawing.Point(95, 67)
        Me.TextWH.Name = "TextWH"
        Me.TextWH.ReadOnly = True
        Me.TextWH.Size = New System.Drawing.Size(104, 20)
        Me.TextWH.TabIndex = 52
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(205, 29)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(15, 14)
        Me.Label42.TabIndex = 46
        Me.Label42.Text = "A"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(10, 49)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(83, 14)
        Me.Label28.TabIndex = 38
        Me.Label28.Text = "State of Charge"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(205, 49)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(17, 14)
        Me.Label41.TabIndex = 45
        Me.Label41.Text = "%"
        '
        'TxtSOC
        '
        Me.TxtSOC.BackColor = System.Drawing.Color.White
        Me.TxtSOC.Location = New System.Drawing.Point(95, 45)
        Me.TxtSOC.Name = "TxtSOC"
        Me.TxtSOC.ReadOnly = True
        Me.TxtSOC.Size = New System.Drawing.Size(104, 20)
        Me.TxtSOC.TabIndex = 39
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(10, 26)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(43, 14)
        Me.Label17.TabIndex = 40
        Me.Label17.Text = "Current"
        '
        'TxtCurrent
        '
        Me.TxtCurrent.BackColor = System.Drawing.Color.White
        Me.TxtCurrent.Location = New System.Drawing.Point(95, 23)
        Me.TxtCurrent.Name = "TxtCurrent"
        Me.TxtCurrent.ReadOnly = True
        Me.TxtCurrent.Size = New System.Drawing.Size(104, 20)
        Me.TxtCurrent.TabIndex = 41
        '
        'TextBox5
        '
        Me.TextBox5.Location = New System.Drawing.Point(133, 234)
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.ReadOnly = True
        Me.TextBox5.Size = New System.Drawing.Size(69, 20)
        Me.TextBox5.TabIndex = 32
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.Location = New System.Drawing.Point(6, 214)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(86, 13)
        Me.Label65.TabIndex = 37
        Me.Label65.Text = "Max Chg Current"
        '
        'TextBox6
        '
        Me.TextBox6.Location = New System.Drawing.Point(133, 212)
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.ReadOnly = True
        Me.TextBox6.Size = New System.Drawing.Size(69, 20)
        Me.TextBox6.TabIndex = 36
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Location = New System.Drawing.Point(6, 191)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(100, 13)
        Me.Label66.TabIndex = 35
        Me.Label66.Text = "Max Dischg Current"
        '
        'TextBox7
        '
        Me.TextBox7.Location = New System.Drawing.Point(133, 189)
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.ReadOnly = True
        Me.TextBox7.Size = New System.Drawing.Size(69, 20)
        Me.TextBox7.TabIndex = 34
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.Location = New System.Drawing.Point(6, 236)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(121, 13)
        Me.Label67.TabIndex = 33
        Me.Label67.Text = "Charge Discharge Cycle"
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.Location = New System.Drawing.Point(6, 169)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(104, 13)
        Me.Label68.TabIndex = 31
        Me.Label68.Text = "Exceed Current Limit"
        '
        'TextBox8
        '
        Me.TextBox8.Location = New System.Drawing.Point(133, 167)
        Me.TextBox8.Name = "TextBox8"
        Me.TextBox8.ReadOnly = True
        Me.TextBox8.Size = New System.Drawing.Size(69, 20)
        Me.TextBox8.TabIndex = 30
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.Location = New System.Drawing.Point(6, 147)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(79, 13)
        Me.Label69.TabIndex = 29
        Me.Label69.Text = "Num Min Temp"
        '
        'TextBox9
        '
        Me.TextBox9.Location = New System.Drawing.Point(133, 144)
        Me.TextBox9.Name = "TextBox9"
        Me.TextBox9.ReadOnly = True
        Me.TextBox9.Size = New System.Drawing.Size(69, 20)
        Me.TextBox9.TabIndex = 28
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.Location = New System.Drawing.Point(6, 125)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(82, 13)
        Me.Label70.TabIndex = 27
        Me.Label70.Text = "Num Max Temp"
        '
        'TextBox10
        '
        Me.TextBox10.Location = New System.Drawing.Point(133, 121)
        Me.TextBox10.Name = "TextBox10"
        Me.TextBox10.ReadOnly = True
        Me.TextBox10.Size = New System.Drawing.Size(69, 20)
        Me.TextBox10.TabIndex = 26
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.Location = New System.Drawing.Point(6, 102)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(70, 13)
        Me.Label71.TabIndex = 25
        Me.Label71.Text = "Cal Cycle Cnt"
        '
        'TextBox11
        '
        Me.TextBox11.Location = New System.Drawing.Point(133, 98)
        Me.TextBox11.Name = "TextBox11"
        Me.TextBox11.ReadOnly = True
        Me.TextBox11.Size = New System.Drawing.Size(69, 20)
        Me.TextBox11.TabIndex = 24
        '
        'Label72
        '
        Me.Label72.AutoSize = True
        Me.Label72.Location = New System.Drawing.Point(6, 79)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(65, 13)
        Me.Label72.TabIndex = 23
        Me.Label72.Text = "Min Cell Volt"
        '
        'TextBox12
        '
        Me.TextBox12.Location = New System.Drawing.Point(133, 76)
        Me.TextBox12.Name = "TextBox12"
        Me.TextBox12.ReadOnly = True
        Me.TextBox12.Size = New System.Drawing.Size(69, 20)
        Me.TextBox12.TabIndex = 22
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.Location = New System.Drawing.Point(6, 56)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(68, 13)
        Me.Label73.TabIndex = 21
        Me.Label73.Text = "Max Cell Volt"
        '
        'TextBox13
        '
        Me.TextBox13.Location = New System.Drawing.Point(133, 53)
        Me.TextBox13.Name = "TextBox13"
        Me.TextBox13.ReadOnly = True
        Me.TextBox13.Size = New System.Drawing.Size(69, 20)
        Me.TextBox13.TabIndex = 20
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.Location = New System.Drawing.Point(6, 34)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(74, 13)
        Me.Label74.TabIndex = 19
        Me.Label74.Text = "Min Life Temp"
        '
        'TextBox14
        '
        Me.TextBox14.Location = New System.Drawing.Point(133, 31)
        Me.TextBox14.Name = "TextBox14"
        Me.TextBox14.ReadOnly = True
        Me.TextBox14.Size = New System.Drawing.Size(69, 20)
        Me.TextBox14.TabIndex = 18
        '
        'Label75
        '
        Me.Label75.AutoSize = True
        Me.Label75.Location = New System.Drawing.Point(6, 12)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(77, 13)
        Me.Label75.TabIndex = 17
        Me.Label75.Text = "Max Life Temp"
        '
        'TextBox15
        '
        Me.TextBox15.Location = New System.Drawing.Point(133, 9)
        Me.TextBox15.Name = "TextBox15"
        Me.TextBox15.ReadOnly = True
        Me.TextBox15.Size = New System.Drawing.Size(69, 20)
        Me.TextBox15.TabIndex = 16
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.Color.White
        Me.Button3.Location = New System.Drawing.Point(661, 74)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(94, 23)
        Me.Button3.TabIndex = 48
        Me.Button3.Text = "Locate Battery"
        Me.Button3.UseVisualStyleBackColor = False
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.Label98)
        Me.GroupBox7.Controls.Add(Me.TxtCurrent)
        Me.GroupBox7.Controls.Add(Me.Label17)
        Me.GroupBox7.Controls.Add(Me.TxtSOC)
        Me.GroupBox7.Controls.Add(Me.Label41)
        Me.GroupBox7.Controls.Add(Me.Label58)
        Me.GroupBox7.Controls.Add(Me.Label28)
        Me.GroupBox7.Controls.Add(Me.TextWH)
        Me.GroupBox7.Controls.Add(Me.Label42)
        Me.GroupBox7.Location = New System.Drawing.Point(266, 127)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(241, 97)
        Me.GroupBox7.TabIndex = 49
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "General Battery Information"
        '
        'Label98
        '
        Me.Label98.AutoSize = True
        Me.Label98.Location = New System.Drawing.Point(205, 70)
        Me.Label98.Name = "Label98"
        Me.Label98.Size = New System.Drawing.Size(24, 14)
        Me.Label98.TabIndex = 53
        Me.Label98.Text = "WH"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.Logo
        Me.PictureBox1.Location = New System.Drawing.Point(12, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(327, 108)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 1
        Me.PictureBox1.TabStop = False
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(784, 632)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.GroupBox7)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.GroupBox9)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.ButtonRead)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.TabBattControl)
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(800, 670)
        Me.MinimumSize = New System.Drawing.Size(800, 670)
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Module Diag"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.TabBattControl.ResumeLayout(False)
        Me.TabMisc.ResumeLayout(False)
        Me.TabMisc.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.TabEventLog.ResumeLayout(False)
        Me.TabEventLog.PerformLayout()
        Me.TabCal.ResumeLayout(False)
        Me.TabCal.PerformLayout()
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        Me.TabPage1.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        CType(Me.BatterySysGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

#End Region

End Class
