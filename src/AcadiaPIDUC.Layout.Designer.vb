Partial Class AcadiaPIDUC
    Inherits System.Windows.Forms.UserControl

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.tbcPID = New System.Windows.Forms.TabControl()
        Me.tabBodePlot = New System.Windows.Forms.TabPage()
        Me.btnSyncReg = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.nudPole1 = New System.Windows.Forms.NumericUpDown()
        Me.nudPole2 = New System.Windows.Forms.NumericUpDown()
        Me.Label648 = New System.Windows.Forms.Label()
        Me.nudPoleZeroGain = New System.Windows.Forms.NumericUpDown()
        Me.Label79 = New System.Windows.Forms.Label()
        Me.Label89 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label70 = New System.Windows.Forms.Label()
        Me.nudZero1 = New System.Windows.Forms.NumericUpDown()
        Me.nudZero2 = New System.Windows.Forms.NumericUpDown()
        Me.Label132 = New System.Windows.Forms.Label()
        Me.picBodePlot = New System.Windows.Forms.PictureBox()
        Me.Label131 = New System.Windows.Forms.Label()
        Me.txtPhaseMargin = New System.Windows.Forms.TextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.btnLoadPID = New System.Windows.Forms.Button()
        Me.lblPreset = New System.Windows.Forms.Label()
        Me.btnSavePID = New System.Windows.Forms.Button()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.chkTuningOn = New System.Windows.Forms.CheckBox()
        Me.lblKpole2 = New System.Windows.Forms.Label()
        Me.lblKpole1 = New System.Windows.Forms.Label()
        Me.nudKpole2 = New System.Windows.Forms.NumericUpDown()
        Me.nudKpole1 = New System.Windows.Forms.NumericUpDown()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.lblKd = New System.Windows.Forms.Label()
        Me.nudKd = New System.Windows.Forms.NumericUpDown()
        Me.lblKi = New System.Windows.Forms.Label()
        Me.nudKi = New System.Windows.Forms.NumericUpDown()
        Me.lblKp = New System.Windows.Forms.Label()
        Me.nudKp = New System.Windows.Forms.NumericUpDown()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.trkPreset = New System.Windows.Forms.TrackBar()
        Me.txtCrossOverFreq = New System.Windows.Forms.TextBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.txtGainMargin = New System.Windows.Forms.TextBox()
        Me.btnBodePlot = New System.Windows.Forms.Button()
        Me.Label251 = New System.Windows.Forms.Label()
        Me.Label250 = New System.Windows.Forms.Label()
        Me.btnPoleZero2Pid = New System.Windows.Forms.Button()
        Me.Label252 = New System.Windows.Forms.Label()
        Me.tabLoadModel = New System.Windows.Forms.TabPage()
        Me.lblLoadline = New System.Windows.Forms.Label()
        Me.lblLLBW = New System.Windows.Forms.Label()
        Me.lblDCR = New System.Windows.Forms.Label()
        Me.lblInductor = New System.Windows.Forms.Label()
        Me.cboHsMosfet = New System.Windows.Forms.ComboBox()
        Me.cboLsMosfet = New System.Windows.Forms.ComboBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.nudLpcb = New System.Windows.Forms.NumericUpDown()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.nudRpcb = New System.Windows.Forms.NumericUpDown()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.nudBank3ESL = New System.Windows.Forms.NumericUpDown()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.nudBank3ESR = New System.Windows.Forms.NumericUpDown()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.nudBank3Cap = New System.Windows.Forms.NumericUpDown()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.nudBank3Quantity = New System.Windows.Forms.NumericUpDown()
        Me.lblFsw = New System.Windows.Forms.Label()
        Me.lblNumberOfPhases = New System.Windows.Forms.Label()
        Me.nudVin = New System.Windows.Forms.NumericUpDown()
        Me.Label535 = New System.Windows.Forms.Label()
        Me.Label536 = New System.Windows.Forms.Label()
        Me.lblHsMosfet = New System.Windows.Forms.Label()
        Me.nudVout = New System.Windows.Forms.NumericUpDown()
        Me.lblLsMosfet = New System.Windows.Forms.Label()
        Me.Label523 = New System.Windows.Forms.Label()
        Me.Label526 = New System.Windows.Forms.Label()
        Me.grpMLCC1 = New System.Windows.Forms.GroupBox()
        Me.nudBank4ESL = New System.Windows.Forms.NumericUpDown()
        Me.Label98 = New System.Windows.Forms.Label()
        Me.Label99 = New System.Windows.Forms.Label()
        Me.nudBank4ESR = New System.Windows.Forms.NumericUpDown()
        Me.Label101 = New System.Windows.Forms.Label()
        Me.Label102 = New System.Windows.Forms.Label()
        Me.nudBank4Cap = New System.Windows.Forms.NumericUpDown()
        Me.Label103 = New System.Windows.Forms.Label()
        Me.Label104 = New System.Windows.Forms.Label()
        Me.Label105 = New System.Windows.Forms.Label()
        Me.nudBank4Quantity = New System.Windows.Forms.NumericUpDown()
        Me.grpBulk = New System.Windows.Forms.GroupBox()
        Me.Label110 = New System.Windows.Forms.Label()
        Me.Label97 = New System.Windows.Forms.Label()
        Me.nudBank1ESL = New System.Windows.Forms.NumericUpDown()
        Me.Label100 = New System.Windows.Forms.Label()
        Me.nudBank1ESR = New System.Windows.Forms.NumericUpDown()
        Me.Label107 = New System.Windows.Forms.Label()
        Me.Label108 = New System.Windows.Forms.Label()
        Me.nudBank1Cap = New System.Windows.Forms.NumericUpDown()
        Me.Label109 = New System.Windows.Forms.Label()
        Me.Label111 = New System.Windows.Forms.Label()
        Me.nudBank1Quantity = New System.Windows.Forms.NumericUpDown()
        Me.grpMLCC2 = New System.Windows.Forms.GroupBox()
        Me.nudBank2ESL = New System.Windows.Forms.NumericUpDown()
        Me.Label96 = New System.Windows.Forms.Label()
        Me.Label113 = New System.Windows.Forms.Label()
        Me.nudBank2ESR = New System.Windows.Forms.NumericUpDown()
        Me.Label115 = New System.Windows.Forms.Label()
        Me.Label145 = New System.Windows.Forms.Label()
        Me.nudBank2Cap = New System.Windows.Forms.NumericUpDown()
        Me.Label159 = New System.Windows.Forms.Label()
        Me.Label185 = New System.Windows.Forms.Label()
        Me.Label186 = New System.Windows.Forms.Label()
        Me.nudBank2Quantity = New System.Windows.Forms.NumericUpDown()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.tabOutputImpedance = New System.Windows.Forms.TabPage()
        Me.picZoutPlot = New System.Windows.Forms.PictureBox()
        Me.tabPIDAutoTune = New System.Windows.Forms.TabPage()
        Me.btnLoadFromResultsAT = New System.Windows.Forms.Button()
        Me.btnShowCurrentPoints = New System.Windows.Forms.Button()
        Me.btnShowLimits = New System.Windows.Forms.Button()
        Me.Label72 = New System.Windows.Forms.Label()
        Me.btnKillSwitch = New System.Windows.Forms.Button()
        Me.lblRunCounter = New System.Windows.Forms.Label()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.btnWriteToModelAT = New System.Windows.Forms.Button()
        Me.btnLoadFromModelAT = New System.Windows.Forms.Button()
        Me.btnAutoTuneAT = New System.Windows.Forms.Button()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.txtFactorReqMax = New System.Windows.Forms.TextBox()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.txtFactorReqMin = New System.Windows.Forms.TextBox()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.txtGMReqMax = New System.Windows.Forms.TextBox()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.txtGMReqMin = New System.Windows.Forms.TextBox()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.txtPMReqMax = New System.Windows.Forms.TextBox()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.txtPMReqMin = New System.Windows.Forms.TextBox()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.txtFoAT = New System.Windows.Forms.TextBox()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.txtFoReqMax = New System.Windows.Forms.TextBox()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.txtFoReqMin = New System.Windows.Forms.TextBox()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.txtFcoReqMax = New System.Windows.Forms.TextBox()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.txtFcoReqMin = New System.Windows.Forms.TextBox()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.lblLPF2AT = New System.Windows.Forms.Label()
        Me.lblLPF1AT = New System.Windows.Forms.Label()
        Me.lblKdAT = New System.Windows.Forms.Label()
        Me.lblKiAT = New System.Windows.Forms.Label()
        Me.lblKpAT = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.nudKpole2AT = New System.Windows.Forms.NumericUpDown()
        Me.nudKpole1AT = New System.Windows.Forms.NumericUpDown()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.nudKdAT = New System.Windows.Forms.NumericUpDown()
        Me.nudKiAT = New System.Windows.Forms.NumericUpDown()
        Me.nudKpAT = New System.Windows.Forms.NumericUpDown()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.txtKpole2AT = New System.Windows.Forms.TextBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.txtKpole1AT = New System.Windows.Forms.TextBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.txtZero2AT = New System.Windows.Forms.TextBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.txtZero1AT = New System.Windows.Forms.TextBox()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.txtGMAT = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.txtPMAT = New System.Windows.Forms.TextBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.txtFcoAT = New System.Windows.Forms.TextBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.txtCoutAT = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.txtLoutAT = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.txtNumOfPhasesAT = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.txtLoadlineAT = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.txtFswAT = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.tbcPID.SuspendLayout()
        Me.tabBodePlot.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.nudPole1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPole2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPoleZeroGain, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudZero1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudZero2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picBodePlot, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.nudKpole2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudKpole1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudKd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudKi, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudKp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.trkPreset, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabLoadModel.SuspendLayout()
        CType(Me.nudLpcb, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudRpcb, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        CType(Me.nudBank3ESL, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudBank3ESR, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudBank3Cap, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudBank3Quantity, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudVin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudVout, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpMLCC1.SuspendLayout()
        CType(Me.nudBank4ESL, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudBank4ESR, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudBank4Cap, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudBank4Quantity, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpBulk.SuspendLayout()
        CType(Me.nudBank1ESL, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudBank1ESR, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudBank1Cap, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudBank1Quantity, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpMLCC2.SuspendLayout()
        CType(Me.nudBank2ESL, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudBank2ESR, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudBank2Cap, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudBank2Quantity, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabOutputImpedance.SuspendLayout()
        CType(Me.picZoutPlot, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabPIDAutoTune.SuspendLayout()
        CType(Me.nudKpole2AT, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudKpole1AT, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudKdAT, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudKiAT, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudKpAT, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tbcPID
        '
        Me.tbcPID.Controls.Add(Me.tabBodePlot)
        Me.tbcPID.Controls.Add(Me.tabLoadModel)
        Me.tbcPID.Controls.Add(Me.tabOutputImpedance)
        Me.tbcPID.Controls.Add(Me.tabPIDAutoTune)
        Me.tbcPID.Location = New System.Drawing.Point(0, 0)
        Me.tbcPID.Name = "tbcPID"
        Me.tbcPID.SelectedIndex = 0
        Me.tbcPID.Size = New System.Drawing.Size(579, 501)
        Me.tbcPID.TabIndex = 745
        '
        'tabBodePlot
        '
        Me.tabBodePlot.Controls.Add(Me.btnSyncReg)
        Me.tabBodePlot.Controls.Add(Me.GroupBox1)
        Me.tabBodePlot.Controls.Add(Me.Label132)
        Me.tabBodePlot.Controls.Add(Me.picBodePlot)
        Me.tabBodePlot.Controls.Add(Me.Label131)
        Me.tabBodePlot.Controls.Add(Me.txtPhaseMargin)
        Me.tabBodePlot.Controls.Add(Me.GroupBox2)
        Me.tabBodePlot.Controls.Add(Me.txtCrossOverFreq)
        Me.tabBodePlot.Controls.Add(Me.Label32)
        Me.tabBodePlot.Controls.Add(Me.txtGainMargin)
        Me.tabBodePlot.Controls.Add(Me.btnBodePlot)
        Me.tabBodePlot.Controls.Add(Me.Label251)
        Me.tabBodePlot.Controls.Add(Me.Label250)
        Me.tabBodePlot.Controls.Add(Me.btnPoleZero2Pid)
        Me.tabBodePlot.Controls.Add(Me.Label252)
        Me.tabBodePlot.Location = New System.Drawing.Point(4, 22)
        Me.tabBodePlot.Name = "tabBodePlot"
        Me.tabBodePlot.Padding = New System.Windows.Forms.Padding(3)
        Me.tabBodePlot.Size = New System.Drawing.Size(571, 475)
        Me.tabBodePlot.TabIndex = 0
        Me.tabBodePlot.Text = "Bode Plot"
        Me.tabBodePlot.UseVisualStyleBackColor = True
        '
        'btnSyncReg
        '
        Me.btnSyncReg.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSyncReg.Location = New System.Drawing.Point(252, 439)
        Me.btnSyncReg.Name = "btnSyncReg"
        Me.btnSyncReg.Size = New System.Drawing.Size(91, 27)
        Me.btnSyncReg.TabIndex = 570
        Me.btnSyncReg.Text = "Sync from Reg"
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.nudPole1)
        Me.GroupBox1.Controls.Add(Me.nudPole2)
        Me.GroupBox1.Controls.Add(Me.Label648)
        Me.GroupBox1.Controls.Add(Me.nudPoleZeroGain)
        Me.GroupBox1.Controls.Add(Me.Label79)
        Me.GroupBox1.Controls.Add(Me.Label89)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label70)
        Me.GroupBox1.Controls.Add(Me.nudZero1)
        Me.GroupBox1.Controls.Add(Me.nudZero2)
        Me.GroupBox1.Location = New System.Drawing.Point(390, 267)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(175, 202)
        Me.GroupBox1.TabIndex = 506
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Poles && Zeroes"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(127, 43)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(22, 15)
        Me.Label14.TabIndex = 386
        Me.Label14.Text = "dB"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(127, 70)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(30, 15)
        Me.Label1.TabIndex = 385
        Me.Label1.Text = "KHz"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(127, 97)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(30, 15)
        Me.Label2.TabIndex = 384
        Me.Label2.Text = "KHz"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(17, 97)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(49, 15)
        Me.Label3.TabIndex = 383
        Me.Label3.Text = "Pole #2"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(17, 70)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(49, 15)
        Me.Label4.TabIndex = 382
        Me.Label4.Text = "Pole #1"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudPole1
        '
        Me.nudPole1.AllowDrop = True
        Me.nudPole1.Location = New System.Drawing.Point(68, 68)
        Me.nudPole1.Maximum = New Decimal(New Integer() {3000, 0, 0, 0})
        Me.nudPole1.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudPole1.Name = "nudPole1"
        Me.nudPole1.Size = New System.Drawing.Size(56, 20)
        Me.nudPole1.TabIndex = 381
        Me.nudPole1.Tag = ""
        Me.nudPole1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudPole1.Value = New Decimal(New Integer() {200, 0, 0, 0})
        '
        'nudPole2
        '
        Me.nudPole2.AllowDrop = True
        Me.nudPole2.Location = New System.Drawing.Point(68, 95)
        Me.nudPole2.Maximum = New Decimal(New Integer() {3000, 0, 0, 0})
        Me.nudPole2.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudPole2.Name = "nudPole2"
        Me.nudPole2.Size = New System.Drawing.Size(56, 20)
        Me.nudPole2.TabIndex = 380
        Me.nudPole2.Tag = ""
        Me.nudPole2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudPole2.Value = New Decimal(New Integer() {200, 0, 0, 0})
        '
        'Label648
        '
        Me.Label648.AutoSize = True
        Me.Label648.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label648.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label648.Location = New System.Drawing.Point(33, 43)
        Me.Label648.Name = "Label648"
        Me.Label648.Size = New System.Drawing.Size(33, 15)
        Me.Label648.TabIndex = 379
        Me.Label648.Text = "Gain"
        Me.Label648.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudPoleZeroGain
        '
        Me.nudPoleZeroGain.AllowDrop = True
        Me.nudPoleZeroGain.Location = New System.Drawing.Point(68, 41)
        Me.nudPoleZeroGain.Maximum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.nudPoleZeroGain.Minimum = New Decimal(New Integer() {60, 0, 0, -2147483648})
        Me.nudPoleZeroGain.Name = "nudPoleZeroGain"
        Me.nudPoleZeroGain.Size = New System.Drawing.Size(56, 20)
        Me.nudPoleZeroGain.TabIndex = 378
        Me.nudPoleZeroGain.Tag = ""
        Me.nudPoleZeroGain.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudPoleZeroGain.Value = New Decimal(New Integer() {25, 0, 0, -2147483648})
        '
        'Label79
        '
        Me.Label79.AutoSize = True
        Me.Label79.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label79.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label79.Location = New System.Drawing.Point(127, 124)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(30, 15)
        Me.Label79.TabIndex = 377
        Me.Label79.Text = "KHz"
        Me.Label79.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label89
        '
        Me.Label89.AutoSize = True
        Me.Label89.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label89.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label89.Location = New System.Drawing.Point(127, 152)
        Me.Label89.Name = "Label89"
        Me.Label89.Size = New System.Drawing.Size(30, 15)
        Me.Label89.TabIndex = 376
        Me.Label89.Text = "KHz"
        Me.Label89.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(18, 151)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(49, 15)
        Me.Label6.TabIndex = 375
        Me.Label6.Text = "Zero #2"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label70.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label70.Location = New System.Drawing.Point(18, 124)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(49, 15)
        Me.Label70.TabIndex = 374
        Me.Label70.Text = "Zero #1"
        Me.Label70.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudZero1
        '
        Me.nudZero1.AllowDrop = True
        Me.nudZero1.Location = New System.Drawing.Point(68, 122)
        Me.nudZero1.Maximum = New Decimal(New Integer() {3000, 0, 0, 0})
        Me.nudZero1.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudZero1.Name = "nudZero1"
        Me.nudZero1.Size = New System.Drawing.Size(56, 20)
        Me.nudZero1.TabIndex = 373
        Me.nudZero1.Tag = ""
        Me.nudZero1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudZero1.Value = New Decimal(New Integer() {88, 0, 0, 0})
        '
        'nudZero2
        '
        Me.nudZero2.AllowDrop = True
        Me.nudZero2.Location = New System.Drawing.Point(68, 149)
        Me.nudZero2.Maximum = New Decimal(New Integer() {3000, 0, 0, 0})
        Me.nudZero2.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudZero2.Name = "nudZero2"
        Me.nudZero2.Size = New System.Drawing.Size(56, 20)
        Me.nudZero2.TabIndex = 372
        Me.nudZero2.Tag = ""
        Me.nudZero2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudZero2.Value = New Decimal(New Integer() {1822, 0, 0, 0})
        '
        'Label132
        '
        Me.Label132.AutoSize = True
        Me.Label132.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label132.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label132.Location = New System.Drawing.Point(215, 266)
        Me.Label132.Name = "Label132"
        Me.Label132.Size = New System.Drawing.Size(84, 15)
        Me.Label132.TabIndex = 346
        Me.Label132.Text = "Phase Margin"
        Me.Label132.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'picBodePlot
        '
        Me.picBodePlot.BackColor = System.Drawing.Color.Transparent
        Me.picBodePlot.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picBodePlot.Location = New System.Drawing.Point(3, 3)
        Me.picBodePlot.Name = "picBodePlot"
        Me.picBodePlot.Size = New System.Drawing.Size(564, 248)
        Me.picBodePlot.TabIndex = 2
        Me.picBodePlot.TabStop = False
        '
        'Label131
        '
        Me.Label131.AutoSize = True
        Me.Label131.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label131.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label131.Location = New System.Drawing.Point(210, 318)
        Me.Label131.Name = "Label131"
        Me.Label131.Size = New System.Drawing.Size(89, 15)
        Me.Label131.TabIndex = 347
        Me.Label131.Text = "Crossover Freq"
        Me.Label131.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtPhaseMargin
        '
        Me.txtPhaseMargin.BackColor = System.Drawing.Color.Gainsboro
        Me.txtPhaseMargin.Location = New System.Drawing.Point(301, 264)
        Me.txtPhaseMargin.Name = "txtPhaseMargin"
        Me.txtPhaseMargin.ReadOnly = True
        Me.txtPhaseMargin.Size = New System.Drawing.Size(47, 20)
        Me.txtPhaseMargin.TabIndex = 348
        Me.txtPhaseMargin.Text = "---"
        Me.txtPhaseMargin.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.GroupBox2.Controls.Add(Me.btnLoadPID)
        Me.GroupBox2.Controls.Add(Me.lblPreset)
        Me.GroupBox2.Controls.Add(Me.btnSavePID)
        Me.GroupBox2.Controls.Add(Me.Label13)
        Me.GroupBox2.Controls.Add(Me.chkTuningOn)
        Me.GroupBox2.Controls.Add(Me.lblKpole2)
        Me.GroupBox2.Controls.Add(Me.lblKpole1)
        Me.GroupBox2.Controls.Add(Me.nudKpole2)
        Me.GroupBox2.Controls.Add(Me.nudKpole1)
        Me.GroupBox2.Controls.Add(Me.Label35)
        Me.GroupBox2.Controls.Add(Me.lblKd)
        Me.GroupBox2.Controls.Add(Me.nudKd)
        Me.GroupBox2.Controls.Add(Me.lblKi)
        Me.GroupBox2.Controls.Add(Me.nudKi)
        Me.GroupBox2.Controls.Add(Me.lblKp)
        Me.GroupBox2.Controls.Add(Me.nudKp)
        Me.GroupBox2.Controls.Add(Me.Label71)
        Me.GroupBox2.Controls.Add(Me.Label66)
        Me.GroupBox2.Controls.Add(Me.Label65)
        Me.GroupBox2.Controls.Add(Me.trkPreset)
        Me.GroupBox2.Location = New System.Drawing.Point(7, 267)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(197, 202)
        Me.GroupBox2.TabIndex = 507
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "PID && Low Pass Filter"
        '
        'btnLoadPID
        '
        Me.btnLoadPID.BackColor = System.Drawing.Color.White
        Me.btnLoadPID.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLoadPID.Location = New System.Drawing.Point(151, 151)
        Me.btnLoadPID.Name = "btnLoadPID"
        Me.btnLoadPID.Size = New System.Drawing.Size(42, 22)
        Me.btnLoadPID.TabIndex = 899
        Me.btnLoadPID.Text = "Load"
        Me.btnLoadPID.UseVisualStyleBackColor = False
        '
        'lblPreset
        '
        Me.lblPreset.AutoSize = True
        Me.lblPreset.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPreset.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPreset.Location = New System.Drawing.Point(126, 174)
        Me.lblPreset.Name = "lblPreset"
        Me.lblPreset.Size = New System.Drawing.Size(18, 20)
        Me.lblPreset.TabIndex = 898
        Me.lblPreset.Text = "1"
        Me.lblPreset.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnSavePID
        '
        Me.btnSavePID.BackColor = System.Drawing.Color.White
        Me.btnSavePID.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSavePID.Location = New System.Drawing.Point(151, 174)
        Me.btnSavePID.Name = "btnSavePID"
        Me.btnSavePID.Size = New System.Drawing.Size(42, 22)
        Me.btnSavePID.TabIndex = 745
        Me.btnSavePID.Text = "Save"
        Me.btnSavePID.UseVisualStyleBackColor = False
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(23, 124)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(39, 15)
        Me.Label13.TabIndex = 744
        Me.Label13.Text = "LPF 2"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkTuningOn
        '
        Me.chkTuningOn.AutoSize = True
        Me.chkTuningOn.Location = New System.Drawing.Point(10, 174)
        Me.chkTuningOn.Name = "chkTuningOn"
        Me.chkTuningOn.Size = New System.Drawing.Size(110, 17)
        Me.chkTuningOn.TabIndex = 743
        Me.chkTuningOn.Text = "Real Time Tuning"
        Me.chkTuningOn.UseVisualStyleBackColor = True
        '
        'lblKpole2
        '
        Me.lblKpole2.AutoSize = True
        Me.lblKpole2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblKpole2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblKpole2.Location = New System.Drawing.Point(122, 124)
        Me.lblKpole2.Name = "lblKpole2"
        Me.lblKpole2.Size = New System.Drawing.Size(30, 15)
        Me.lblKpole2.TabIndex = 369
        Me.lblKpole2.Text = "KHz"
        Me.lblKpole2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblKpole1
        '
        Me.lblKpole1.AutoSize = True
        Me.lblKpole1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblKpole1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblKpole1.Location = New System.Drawing.Point(122, 98)
        Me.lblKpole1.Name = "lblKpole1"
        Me.lblKpole1.Size = New System.Drawing.Size(30, 15)
        Me.lblKpole1.TabIndex = 368
        Me.lblKpole1.Text = "KHz"
        Me.lblKpole1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudKpole2
        '
        Me.nudKpole2.AllowDrop = True
        Me.nudKpole2.Location = New System.Drawing.Point(64, 122)
        Me.nudKpole2.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.nudKpole2.Name = "nudKpole2"
        Me.nudKpole2.Size = New System.Drawing.Size(56, 20)
        Me.nudKpole2.TabIndex = 367
        Me.nudKpole2.Tag = ""
        Me.nudKpole2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudKpole2.Value = New Decimal(New Integer() {13, 0, 0, 0})
        '
        'nudKpole1
        '
        Me.nudKpole1.AllowDrop = True
        Me.nudKpole1.Location = New System.Drawing.Point(64, 96)
        Me.nudKpole1.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.nudKpole1.Name = "nudKpole1"
        Me.nudKpole1.Size = New System.Drawing.Size(56, 20)
        Me.nudKpole1.TabIndex = 366
        Me.nudKpole1.Tag = ""
        Me.nudKpole1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudKpole1.Value = New Decimal(New Integer() {11, 0, 0, 0})
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label35.Location = New System.Drawing.Point(23, 98)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(39, 15)
        Me.Label35.TabIndex = 364
        Me.Label35.Text = "LPF 1"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblKd
        '
        Me.lblKd.AutoSize = True
        Me.lblKd.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblKd.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblKd.Location = New System.Drawing.Point(122, 73)
        Me.lblKd.Name = "lblKd"
        Me.lblKd.Size = New System.Drawing.Size(47, 14)
        Me.lblKd.TabIndex = 363
        Me.lblKd.Text = "0.0 dB"
        Me.lblKd.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'nudKd
        '
        Me.nudKd.AllowDrop = True
        Me.nudKd.Location = New System.Drawing.Point(64, 70)
        Me.nudKd.Maximum = New Decimal(New Integer() {63, 0, 0, 0})
        Me.nudKd.Name = "nudKd"
        Me.nudKd.Size = New System.Drawing.Size(56, 20)
        Me.nudKd.TabIndex = 362
        Me.nudKd.Tag = ""
        Me.nudKd.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudKd.Value = New Decimal(New Integer() {23, 0, 0, 0})
        '
        'lblKi
        '
        Me.lblKi.AutoSize = True
        Me.lblKi.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblKi.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblKi.Location = New System.Drawing.Point(122, 47)
        Me.lblKi.Name = "lblKi"
        Me.lblKi.Size = New System.Drawing.Size(47, 14)
        Me.lblKi.TabIndex = 361
        Me.lblKi.Text = "0.0 dB"
        Me.lblKi.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'nudKi
        '
        Me.nudKi.AllowDrop = True
        Me.nudKi.Location = New System.Drawing.Point(64, 44)
        Me.nudKi.Maximum = New Decimal(New Integer() {63, 0, 0, 0})
        Me.nudKi.Name = "nudKi"
        Me.nudKi.Size = New System.Drawing.Size(56, 20)
        Me.nudKi.TabIndex = 360
        Me.nudKi.Tag = ""
        Me.nudKi.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudKi.Value = New Decimal(New Integer() {20, 0, 0, 0})
        '
        'lblKp
        '
        Me.lblKp.AutoSize = True
        Me.lblKp.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblKp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblKp.Location = New System.Drawing.Point(122, 21)
        Me.lblKp.Name = "lblKp"
        Me.lblKp.Size = New System.Drawing.Size(47, 14)
        Me.lblKp.TabIndex = 359
        Me.lblKp.Text = "0.0 dB"
        Me.lblKp.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'nudKp
        '
        Me.nudKp.AllowDrop = True
        Me.nudKp.Location = New System.Drawing.Point(64, 18)
        Me.nudKp.Maximum = New Decimal(New Integer() {63, 0, 0, 0})
        Me.nudKp.Name = "nudKp"
        Me.nudKp.Size = New System.Drawing.Size(56, 20)
        Me.nudKp.TabIndex = 358
        Me.nudKp.Tag = ""
        Me.nudKp.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudKp.Value = New Decimal(New Integer() {24, 0, 0, 0})
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label71.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label71.Location = New System.Drawing.Point(40, 20)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(22, 15)
        Me.Label71.TabIndex = 355
        Me.Label71.Text = "Kp"
        Me.Label71.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label66.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label66.Location = New System.Drawing.Point(40, 71)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(22, 15)
        Me.Label66.TabIndex = 357
        Me.Label66.Text = "Kd"
        Me.Label66.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label65.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label65.Location = New System.Drawing.Point(44, 46)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(18, 15)
        Me.Label65.TabIndex = 356
        Me.Label65.Text = "Ki"
        Me.Label65.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'trkPreset
        '
        Me.trkPreset.Location = New System.Drawing.Point(2, 143)
        Me.trkPreset.Minimum = 1
        Me.trkPreset.Name = "trkPreset"
        Me.trkPreset.Size = New System.Drawing.Size(153, 45)
        Me.trkPreset.TabIndex = 897
        Me.trkPreset.Value = 1
        '
        'txtCrossOverFreq
        '
        Me.txtCrossOverFreq.BackColor = System.Drawing.Color.Gainsboro
        Me.txtCrossOverFreq.Location = New System.Drawing.Point(301, 316)
        Me.txtCrossOverFreq.Name = "txtCrossOverFreq"
        Me.txtCrossOverFreq.Size = New System.Drawing.Size(47, 20)
        Me.txtCrossOverFreq.TabIndex = 349
        Me.txtCrossOverFreq.Text = "---"
        Me.txtCrossOverFreq.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label32.Location = New System.Drawing.Point(224, 292)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(75, 15)
        Me.Label32.TabIndex = 350
        Me.Label32.Text = "Gain Margin"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtGainMargin
        '
        Me.txtGainMargin.BackColor = System.Drawing.Color.Gainsboro
        Me.txtGainMargin.Location = New System.Drawing.Point(301, 290)
        Me.txtGainMargin.Name = "txtGainMargin"
        Me.txtGainMargin.Size = New System.Drawing.Size(47, 20)
        Me.txtGainMargin.TabIndex = 351
        Me.txtGainMargin.Text = "---"
        Me.txtGainMargin.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnBodePlot
        '
        Me.btnBodePlot.BackColor = System.Drawing.Color.White
        Me.btnBodePlot.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBodePlot.Location = New System.Drawing.Point(252, 407)
        Me.btnBodePlot.Name = "btnBodePlot"
        Me.btnBodePlot.Size = New System.Drawing.Size(91, 27)
        Me.btnBodePlot.TabIndex = 345
        Me.btnBodePlot.Text = "Draw Bode Plot"
        Me.btnBodePlot.UseVisualStyleBackColor = False
        '
        'Label251
        '
        Me.Label251.AutoSize = True
        Me.Label251.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label251.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label251.Location = New System.Drawing.Point(350, 265)
        Me.Label251.Name = "Label251"
        Me.Label251.Size = New System.Drawing.Size(28, 15)
        Me.Label251.TabIndex = 352
        Me.Label251.Text = "deg"
        Me.Label251.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label250
        '
        Me.Label250.AutoSize = True
        Me.Label250.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label250.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label250.Location = New System.Drawing.Point(351, 292)
        Me.Label250.Name = "Label250"
        Me.Label250.Size = New System.Drawing.Size(22, 15)
        Me.Label250.TabIndex = 353
        Me.Label250.Text = "dB"
        Me.Label250.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnPoleZero2Pid
        '
        Me.btnPoleZero2Pid.BackColor = System.Drawing.Color.DarkKhaki
        Me.btnPoleZero2Pid.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPoleZero2Pid.Location = New System.Drawing.Point(223, 352)
        Me.btnPoleZero2Pid.Name = "btnPoleZero2Pid"
        Me.btnPoleZero2Pid.Size = New System.Drawing.Size(146, 49)
        Me.btnPoleZero2Pid.TabIndex = 386
        Me.btnPoleZero2Pid.Text = "<=="
        Me.btnPoleZero2Pid.UseVisualStyleBackColor = False
        '
        'Label252
        '
        Me.Label252.AutoSize = True
        Me.Label252.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label252.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label252.Location = New System.Drawing.Point(351, 318)
        Me.Label252.Name = "Label252"
        Me.Label252.Size = New System.Drawing.Size(30, 15)
        Me.Label252.TabIndex = 354
        Me.Label252.Text = "KHz"
        Me.Label252.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tabLoadModel
        '
        Me.tabLoadModel.Controls.Add(Me.lblLoadline)
        Me.tabLoadModel.Controls.Add(Me.lblLLBW)
        Me.tabLoadModel.Controls.Add(Me.lblDCR)
        Me.tabLoadModel.Controls.Add(Me.lblInductor)
        Me.tabLoadModel.Controls.Add(Me.cboHsMosfet)
        Me.tabLoadModel.Controls.Add(Me.cboLsMosfet)
        Me.tabLoadModel.Controls.Add(Me.Label15)
        Me.tabLoadModel.Controls.Add(Me.nudLpcb)
        Me.tabLoadModel.Controls.Add(Me.Label16)
        Me.tabLoadModel.Controls.Add(Me.nudRpcb)
        Me.tabLoadModel.Controls.Add(Me.Label17)
        Me.tabLoadModel.Controls.Add(Me.Label18)
        Me.tabLoadModel.Controls.Add(Me.GroupBox3)
        Me.tabLoadModel.Controls.Add(Me.lblFsw)
        Me.tabLoadModel.Controls.Add(Me.lblNumberOfPhases)
        Me.tabLoadModel.Controls.Add(Me.nudVin)
        Me.tabLoadModel.Controls.Add(Me.Label535)
        Me.tabLoadModel.Controls.Add(Me.Label536)
        Me.tabLoadModel.Controls.Add(Me.lblHsMosfet)
        Me.tabLoadModel.Controls.Add(Me.nudVout)
        Me.tabLoadModel.Controls.Add(Me.lblLsMosfet)
        Me.tabLoadModel.Controls.Add(Me.Label523)
        Me.tabLoadModel.Controls.Add(Me.Label526)
        Me.tabLoadModel.Controls.Add(Me.grpMLCC1)
        Me.tabLoadModel.Controls.Add(Me.grpBulk)
        Me.tabLoadModel.Controls.Add(Me.grpMLCC2)
        Me.tabLoadModel.Controls.Add(Me.PictureBox1)
        Me.tabLoadModel.Location = New System.Drawing.Point(4, 22)
        Me.tabLoadModel.Name = "tabLoadModel"
        Me.tabLoadModel.Padding = New System.Windows.Forms.Padding(3)
        Me.tabLoadModel.Size = New System.Drawing.Size(571, 475)
        Me.tabLoadModel.TabIndex = 1
        Me.tabLoadModel.Text = "Load Model"
        Me.tabLoadModel.UseVisualStyleBackColor = True
        '
        'lblLoadline
        '
        Me.lblLoadline.AutoSize = True
        Me.lblLoadline.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoadline.ForeColor = System.Drawing.Color.Blue
        Me.lblLoadline.Location = New System.Drawing.Point(84, 193)
        Me.lblLoadline.Name = "lblLoadline"
        Me.lblLoadline.Size = New System.Drawing.Size(105, 15)
        Me.lblLoadline.TabIndex = 747
        Me.lblLoadline.Text = "Loadline : 1.0 mΩ"
        Me.lblLoadline.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLLBW
        '
        Me.lblLLBW.AutoSize = True
        Me.lblLLBW.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLLBW.ForeColor = System.Drawing.Color.Blue
        Me.lblLLBW.Location = New System.Drawing.Point(61, 230)
        Me.lblLLBW.Name = "lblLLBW"
        Me.lblLLBW.Size = New System.Drawing.Size(133, 15)
        Me.lblLLBW.TabIndex = 746
        Me.lblLLBW.Text = "Loadline BW : 400 KHz"
        Me.lblLLBW.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblDCR
        '
        Me.lblDCR.AutoSize = True
        Me.lblDCR.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDCR.ForeColor = System.Drawing.Color.Blue
        Me.lblDCR.Location = New System.Drawing.Point(104, 288)
        Me.lblDCR.Name = "lblDCR"
        Me.lblDCR.Size = New System.Drawing.Size(90, 15)
        Me.lblDCR.TabIndex = 576
        Me.lblDCR.Text = "DCR : 0.39 mΩ"
        Me.lblDCR.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblInductor
        '
        Me.lblInductor.AutoSize = True
        Me.lblInductor.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInductor.ForeColor = System.Drawing.Color.Blue
        Me.lblInductor.Location = New System.Drawing.Point(123, 269)
        Me.lblInductor.Name = "lblInductor"
        Me.lblInductor.Size = New System.Drawing.Size(63, 15)
        Me.lblInductor.TabIndex = 575
        Me.lblInductor.Text = "L : 400 nH"
        Me.lblInductor.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboHsMosfet
        '
        Me.cboHsMosfet.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboHsMosfet.FormattingEnabled = True
        Me.cboHsMosfet.Location = New System.Drawing.Point(107, 418)
        Me.cboHsMosfet.Name = "cboHsMosfet"
        Me.cboHsMosfet.Size = New System.Drawing.Size(100, 21)
        Me.cboHsMosfet.TabIndex = 574
        Me.cboHsMosfet.Tag = ""
        '
        'cboLsMosfet
        '
        Me.cboLsMosfet.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLsMosfet.FormattingEnabled = True
        Me.cboLsMosfet.Location = New System.Drawing.Point(107, 445)
        Me.cboLsMosfet.Name = "cboLsMosfet"
        Me.cboLsMosfet.Size = New System.Drawing.Size(100, 21)
        Me.cboLsMosfet.TabIndex = 573
        Me.cboLsMosfet.Tag = ""
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(172, 340)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(28, 15)
        Me.Label15.TabIndex = 572
        Me.Label15.Text = "mΩ"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudLpcb
        '
        Me.nudLpcb.AllowDrop = True
        Me.nudLpcb.Location = New System.Drawing.Point(107, 312)
        Me.nudLpcb.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.nudLpcb.Name = "nudLpcb"
        Me.nudLpcb.Size = New System.Drawing.Size(63, 20)
        Me.nudLpcb.TabIndex = 571
        Me.nudLpcb.Tag = ""
        Me.nudLpcb.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLpcb.Value = New Decimal(New Integer() {64, 0, 0, 0})
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(172, 314)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(23, 15)
        Me.Label16.TabIndex = 570
        Me.Label16.Text = "pH"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudRpcb
        '
        Me.nudRpcb.AllowDrop = True
        Me.nudRpcb.DecimalPlaces = 1
        Me.nudRpcb.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudRpcb.Location = New System.Drawing.Point(107, 338)
        Me.nudRpcb.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nudRpcb.Name = "nudRpcb"
        Me.nudRpcb.Size = New System.Drawing.Size(63, 20)
        Me.nudRpcb.TabIndex = 569
        Me.nudRpcb.Tag = ""
        Me.nudRpcb.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudRpcb.Value = New Decimal(New Integer() {3, 0, 0, 65536})
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label17.Location = New System.Drawing.Point(71, 314)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(34, 15)
        Me.Label17.TabIndex = 568
        Me.Label17.Text = "Lpcb"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label18.Location = New System.Drawing.Point(69, 340)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(36, 15)
        Me.Label18.TabIndex = 567
        Me.Label18.Text = "Rpcb"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.nudBank3ESL)
        Me.GroupBox3.Controls.Add(Me.Label5)
        Me.GroupBox3.Controls.Add(Me.Label7)
        Me.GroupBox3.Controls.Add(Me.nudBank3ESR)
        Me.GroupBox3.Controls.Add(Me.Label8)
        Me.GroupBox3.Controls.Add(Me.Label9)
        Me.GroupBox3.Controls.Add(Me.nudBank3Cap)
        Me.GroupBox3.Controls.Add(Me.Label10)
        Me.GroupBox3.Controls.Add(Me.Label11)
        Me.GroupBox3.Controls.Add(Me.Label12)
        Me.GroupBox3.Controls.Add(Me.nudBank3Quantity)
        Me.GroupBox3.Location = New System.Drawing.Point(398, 191)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(151, 126)
        Me.GroupBox3.TabIndex = 563
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Bank 3 Capacitors"
        '
        'nudBank3ESL
        '
        Me.nudBank3ESL.AllowDrop = True
        Me.nudBank3ESL.Location = New System.Drawing.Point(58, 74)
        Me.nudBank3ESL.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.nudBank3ESL.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudBank3ESL.Name = "nudBank3ESL"
        Me.nudBank3ESL.Size = New System.Drawing.Size(55, 20)
        Me.nudBank3ESL.TabIndex = 289
        Me.nudBank3ESL.Tag = ""
        Me.nudBank3ESL.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudBank3ESL.Value = New Decimal(New Integer() {40, 0, 0, 0})
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(114, 74)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(23, 15)
        Me.Label5.TabIndex = 288
        Me.Label5.Text = "pH"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(115, 50)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(28, 15)
        Me.Label7.TabIndex = 287
        Me.Label7.Text = "mΩ"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudBank3ESR
        '
        Me.nudBank3ESR.AllowDrop = True
        Me.nudBank3ESR.DecimalPlaces = 1
        Me.nudBank3ESR.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudBank3ESR.Location = New System.Drawing.Point(58, 48)
        Me.nudBank3ESR.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nudBank3ESR.Minimum = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudBank3ESR.Name = "nudBank3ESR"
        Me.nudBank3ESR.Size = New System.Drawing.Size(55, 20)
        Me.nudBank3ESR.TabIndex = 286
        Me.nudBank3ESR.Tag = ""
        Me.nudBank3ESR.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudBank3ESR.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(26, 76)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(30, 15)
        Me.Label8.TabIndex = 285
        Me.Label8.Text = "ESL"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(24, 50)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(32, 15)
        Me.Label9.TabIndex = 284
        Me.Label9.Text = "ESR"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudBank3Cap
        '
        Me.nudBank3Cap.AllowDrop = True
        Me.nudBank3Cap.BackColor = System.Drawing.Color.White
        Me.nudBank3Cap.Location = New System.Drawing.Point(58, 22)
        Me.nudBank3Cap.Maximum = New Decimal(New Integer() {3300, 0, 0, 0})
        Me.nudBank3Cap.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudBank3Cap.Name = "nudBank3Cap"
        Me.nudBank3Cap.Size = New System.Drawing.Size(55, 20)
        Me.nudBank3Cap.TabIndex = 283
        Me.nudBank3Cap.Tag = ""
        Me.nudBank3Cap.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudBank3Cap.Value = New Decimal(New Integer() {22, 0, 0, 0})
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(5, 102)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(51, 15)
        Me.Label10.TabIndex = 282
        Me.Label10.Text = "Quantity"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(115, 24)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(21, 15)
        Me.Label11.TabIndex = 281
        Me.Label11.Text = "µF"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(18, 24)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(38, 15)
        Me.Label12.TabIndex = 280
        Me.Label12.Text = "Value"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudBank3Quantity
        '
        Me.nudBank3Quantity.AllowDrop = True
        Me.nudBank3Quantity.Location = New System.Drawing.Point(58, 100)
        Me.nudBank3Quantity.Maximum = New Decimal(New Integer() {200, 0, 0, 0})
        Me.nudBank3Quantity.Name = "nudBank3Quantity"
        Me.nudBank3Quantity.Size = New System.Drawing.Size(55, 20)
        Me.nudBank3Quantity.TabIndex = 279
        Me.nudBank3Quantity.Tag = ""
        Me.nudBank3Quantity.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblFsw
        '
        Me.lblFsw.AutoSize = True
        Me.lblFsw.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFsw.ForeColor = System.Drawing.Color.Blue
        Me.lblFsw.Location = New System.Drawing.Point(109, 250)
        Me.lblFsw.Name = "lblFsw"
        Me.lblFsw.Size = New System.Drawing.Size(85, 15)
        Me.lblFsw.TabIndex = 555
        Me.lblFsw.Text = "Fsw : 400 KHz"
        Me.lblFsw.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblNumberOfPhases
        '
        Me.lblNumberOfPhases.AutoSize = True
        Me.lblNumberOfPhases.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNumberOfPhases.ForeColor = System.Drawing.Color.Blue
        Me.lblNumberOfPhases.Location = New System.Drawing.Point(56, 212)
        Me.lblNumberOfPhases.Name = "lblNumberOfPhases"
        Me.lblNumberOfPhases.Size = New System.Drawing.Size(99, 15)
        Me.lblNumberOfPhases.TabIndex = 552
        Me.lblNumberOfPhases.Text = "No. of Phases : 1"
        Me.lblNumberOfPhases.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudVin
        '
        Me.nudVin.DecimalPlaces = 1
        Me.nudVin.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudVin.Location = New System.Drawing.Point(107, 364)
        Me.nudVin.Maximum = New Decimal(New Integer() {30, 0, 0, 0})
        Me.nudVin.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudVin.Name = "nudVin"
        Me.nudVin.Size = New System.Drawing.Size(63, 20)
        Me.nudVin.TabIndex = 548
        Me.nudVin.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudVin.Value = New Decimal(New Integer() {12, 0, 0, 0})
        '
        'Label535
        '
        Me.Label535.AutoSize = True
        Me.Label535.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label535.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label535.Location = New System.Drawing.Point(172, 366)
        Me.Label535.Name = "Label535"
        Me.Label535.Size = New System.Drawing.Size(14, 15)
        Me.Label535.TabIndex = 547
        Me.Label535.Text = "V"
        Me.Label535.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label536
        '
        Me.Label536.AutoSize = True
        Me.Label536.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label536.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label536.Location = New System.Drawing.Point(81, 366)
        Me.Label536.Name = "Label536"
        Me.Label536.Size = New System.Drawing.Size(24, 15)
        Me.Label536.TabIndex = 546
        Me.Label536.Text = "Vin"
        Me.Label536.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblHsMosfet
        '
        Me.lblHsMosfet.AutoSize = True
        Me.lblHsMosfet.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHsMosfet.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblHsMosfet.Location = New System.Drawing.Point(28, 420)
        Me.lblHsMosfet.Name = "lblHsMosfet"
        Me.lblHsMosfet.Size = New System.Drawing.Size(77, 15)
        Me.lblHsMosfet.TabIndex = 544
        Me.lblHsMosfet.Text = "HS MOSFET"
        Me.lblHsMosfet.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudVout
        '
        Me.nudVout.DecimalPlaces = 3
        Me.nudVout.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudVout.Location = New System.Drawing.Point(107, 390)
        Me.nudVout.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudVout.Minimum = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.nudVout.Name = "nudVout"
        Me.nudVout.Size = New System.Drawing.Size(63, 20)
        Me.nudVout.TabIndex = 542
        Me.nudVout.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudVout.Value = New Decimal(New Integer() {1000, 0, 0, 196608})
        '
        'lblLsMosfet
        '
        Me.lblLsMosfet.AutoSize = True
        Me.lblLsMosfet.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLsMosfet.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLsMosfet.Location = New System.Drawing.Point(30, 448)
        Me.lblLsMosfet.Name = "lblLsMosfet"
        Me.lblLsMosfet.Size = New System.Drawing.Size(75, 15)
        Me.lblLsMosfet.TabIndex = 539
        Me.lblLsMosfet.Text = "LS MOSFET"
        Me.lblLsMosfet.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label523
        '
        Me.Label523.AutoSize = True
        Me.Label523.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label523.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label523.Location = New System.Drawing.Point(172, 392)
        Me.Label523.Name = "Label523"
        Me.Label523.Size = New System.Drawing.Size(14, 15)
        Me.Label523.TabIndex = 538
        Me.Label523.Text = "V"
        Me.Label523.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label526
        '
        Me.Label526.AutoSize = True
        Me.Label526.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label526.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label526.Location = New System.Drawing.Point(74, 392)
        Me.Label526.Name = "Label526"
        Me.Label526.Size = New System.Drawing.Size(31, 15)
        Me.Label526.TabIndex = 537
        Me.Label526.Text = "Vout"
        Me.Label526.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'grpMLCC1
        '
        Me.grpMLCC1.Controls.Add(Me.nudBank4ESL)
        Me.grpMLCC1.Controls.Add(Me.Label98)
        Me.grpMLCC1.Controls.Add(Me.Label99)
        Me.grpMLCC1.Controls.Add(Me.nudBank4ESR)
        Me.grpMLCC1.Controls.Add(Me.Label101)
        Me.grpMLCC1.Controls.Add(Me.Label102)
        Me.grpMLCC1.Controls.Add(Me.nudBank4Cap)
        Me.grpMLCC1.Controls.Add(Me.Label103)
        Me.grpMLCC1.Controls.Add(Me.Label104)
        Me.grpMLCC1.Controls.Add(Me.Label105)
        Me.grpMLCC1.Controls.Add(Me.nudBank4Quantity)
        Me.grpMLCC1.Location = New System.Drawing.Point(398, 337)
        Me.grpMLCC1.Name = "grpMLCC1"
        Me.grpMLCC1.Size = New System.Drawing.Size(151, 126)
        Me.grpMLCC1.TabIndex = 387
        Me.grpMLCC1.TabStop = False
        Me.grpMLCC1.Text = "Bank 4 Capacitors"
        '
        'nudBank4ESL
        '
        Me.nudBank4ESL.AllowDrop = True
        Me.nudBank4ESL.Location = New System.Drawing.Point(58, 74)
        Me.nudBank4ESL.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.nudBank4ESL.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudBank4ESL.Name = "nudBank4ESL"
        Me.nudBank4ESL.Size = New System.Drawing.Size(55, 20)
        Me.nudBank4ESL.TabIndex = 289
        Me.nudBank4ESL.Tag = ""
        Me.nudBank4ESL.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudBank4ESL.Value = New Decimal(New Integer() {40, 0, 0, 0})
        '
        'Label98
        '
        Me.Label98.AutoSize = True
        Me.Label98.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label98.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label98.Location = New System.Drawing.Point(114, 74)
        Me.Label98.Name = "Label98"
        Me.Label98.Size = New System.Drawing.Size(23, 15)
        Me.Label98.TabIndex = 288
        Me.Label98.Text = "pH"
        Me.Label98.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label99
        '
        Me.Label99.AutoSize = True
        Me.Label99.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label99.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label99.Location = New System.Drawing.Point(115, 50)
        Me.Label99.Name = "Label99"
        Me.Label99.Size = New System.Drawing.Size(28, 15)
        Me.Label99.TabIndex = 287
        Me.Label99.Text = "mΩ"
        Me.Label99.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudBank4ESR
        '
        Me.nudBank4ESR.AllowDrop = True
        Me.nudBank4ESR.DecimalPlaces = 1
        Me.nudBank4ESR.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudBank4ESR.Location = New System.Drawing.Point(58, 48)
        Me.nudBank4ESR.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nudBank4ESR.Minimum = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudBank4ESR.Name = "nudBank4ESR"
        Me.nudBank4ESR.Size = New System.Drawing.Size(55, 20)
        Me.nudBank4ESR.TabIndex = 286
        Me.nudBank4ESR.Tag = ""
        Me.nudBank4ESR.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudBank4ESR.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'Label101
        '
        Me.Label101.AutoSize = True
        Me.Label101.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label101.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label101.Location = New System.Drawing.Point(26, 76)
        Me.Label101.Name = "Label101"
        Me.Label101.Size = New System.Drawing.Size(30, 15)
        Me.Label101.TabIndex = 285
        Me.Label101.Text = "ESL"
        Me.Label101.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label102
        '
        Me.Label102.AutoSize = True
        Me.Label102.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label102.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label102.Location = New System.Drawing.Point(24, 50)
        Me.Label102.Name = "Label102"
        Me.Label102.Size = New System.Drawing.Size(32, 15)
        Me.Label102.TabIndex = 284
        Me.Label102.Text = "ESR"
        Me.Label102.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudBank4Cap
        '
        Me.nudBank4Cap.AllowDrop = True
        Me.nudBank4Cap.BackColor = System.Drawing.Color.White
        Me.nudBank4Cap.Location = New System.Drawing.Point(58, 22)
        Me.nudBank4Cap.Maximum = New Decimal(New Integer() {3300, 0, 0, 0})
        Me.nudBank4Cap.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudBank4Cap.Name = "nudBank4Cap"
        Me.nudBank4Cap.Size = New System.Drawing.Size(55, 20)
        Me.nudBank4Cap.TabIndex = 283
        Me.nudBank4Cap.Tag = ""
        Me.nudBank4Cap.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudBank4Cap.Value = New Decimal(New Integer() {22, 0, 0, 0})
        '
        'Label103
        '
        Me.Label103.AutoSize = True
        Me.Label103.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label103.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label103.Location = New System.Drawing.Point(5, 102)
        Me.Label103.Name = "Label103"
        Me.Label103.Size = New System.Drawing.Size(51, 15)
        Me.Label103.TabIndex = 282
        Me.Label103.Text = "Quantity"
        Me.Label103.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label104
        '
        Me.Label104.AutoSize = True
        Me.Label104.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label104.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label104.Location = New System.Drawing.Point(115, 24)
        Me.Label104.Name = "Label104"
        Me.Label104.Size = New System.Drawing.Size(21, 15)
        Me.Label104.TabIndex = 281
        Me.Label104.Text = "µF"
        Me.Label104.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label105
        '
        Me.Label105.AutoSize = True
        Me.Label105.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label105.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label105.Location = New System.Drawing.Point(18, 24)
        Me.Label105.Name = "Label105"
        Me.Label105.Size = New System.Drawing.Size(38, 15)
        Me.Label105.TabIndex = 280
        Me.Label105.Text = "Value"
        Me.Label105.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudBank4Quantity
        '
        Me.nudBank4Quantity.AllowDrop = True
        Me.nudBank4Quantity.Location = New System.Drawing.Point(58, 100)
        Me.nudBank4Quantity.Maximum = New Decimal(New Integer() {200, 0, 0, 0})
        Me.nudBank4Quantity.Name = "nudBank4Quantity"
        Me.nudBank4Quantity.Size = New System.Drawing.Size(55, 20)
        Me.nudBank4Quantity.TabIndex = 279
        Me.nudBank4Quantity.Tag = ""
        Me.nudBank4Quantity.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'grpBulk
        '
        Me.grpBulk.Controls.Add(Me.Label110)
        Me.grpBulk.Controls.Add(Me.Label97)
        Me.grpBulk.Controls.Add(Me.nudBank1ESL)
        Me.grpBulk.Controls.Add(Me.Label100)
        Me.grpBulk.Controls.Add(Me.nudBank1ESR)
        Me.grpBulk.Controls.Add(Me.Label107)
        Me.grpBulk.Controls.Add(Me.Label108)
        Me.grpBulk.Controls.Add(Me.nudBank1Cap)
        Me.grpBulk.Controls.Add(Me.Label109)
        Me.grpBulk.Controls.Add(Me.Label111)
        Me.grpBulk.Controls.Add(Me.nudBank1Quantity)
        Me.grpBulk.Location = New System.Drawing.Point(230, 191)
        Me.grpBulk.Name = "grpBulk"
        Me.grpBulk.Size = New System.Drawing.Size(145, 126)
        Me.grpBulk.TabIndex = 388
        Me.grpBulk.TabStop = False
        Me.grpBulk.Text = "Bank 1 Capacitors"
        '
        'Label110
        '
        Me.Label110.AutoSize = True
        Me.Label110.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label110.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label110.Location = New System.Drawing.Point(113, 24)
        Me.Label110.Name = "Label110"
        Me.Label110.Size = New System.Drawing.Size(21, 15)
        Me.Label110.TabIndex = 289
        Me.Label110.Text = "µF"
        Me.Label110.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label97
        '
        Me.Label97.AutoSize = True
        Me.Label97.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label97.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label97.Location = New System.Drawing.Point(113, 50)
        Me.Label97.Name = "Label97"
        Me.Label97.Size = New System.Drawing.Size(28, 15)
        Me.Label97.TabIndex = 288
        Me.Label97.Text = "mΩ"
        Me.Label97.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudBank1ESL
        '
        Me.nudBank1ESL.AllowDrop = True
        Me.nudBank1ESL.Location = New System.Drawing.Point(56, 74)
        Me.nudBank1ESL.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.nudBank1ESL.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudBank1ESL.Name = "nudBank1ESL"
        Me.nudBank1ESL.Size = New System.Drawing.Size(55, 20)
        Me.nudBank1ESL.TabIndex = 278
        Me.nudBank1ESL.Tag = ""
        Me.nudBank1ESL.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudBank1ESL.Value = New Decimal(New Integer() {40, 0, 0, 0})
        '
        'Label100
        '
        Me.Label100.AutoSize = True
        Me.Label100.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label100.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label100.Location = New System.Drawing.Point(112, 74)
        Me.Label100.Name = "Label100"
        Me.Label100.Size = New System.Drawing.Size(23, 15)
        Me.Label100.TabIndex = 277
        Me.Label100.Text = "pH"
        Me.Label100.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudBank1ESR
        '
        Me.nudBank1ESR.AllowDrop = True
        Me.nudBank1ESR.DecimalPlaces = 1
        Me.nudBank1ESR.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudBank1ESR.Location = New System.Drawing.Point(56, 48)
        Me.nudBank1ESR.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nudBank1ESR.Name = "nudBank1ESR"
        Me.nudBank1ESR.Size = New System.Drawing.Size(55, 20)
        Me.nudBank1ESR.TabIndex = 275
        Me.nudBank1ESR.Tag = ""
        Me.nudBank1ESR.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudBank1ESR.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'Label107
        '
        Me.Label107.AutoSize = True
        Me.Label107.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label107.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label107.Location = New System.Drawing.Point(24, 76)
        Me.Label107.Name = "Label107"
        Me.Label107.Size = New System.Drawing.Size(30, 15)
        Me.Label107.TabIndex = 274
        Me.Label107.Text = "ESL"
        Me.Label107.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label108
        '
        Me.Label108.AutoSize = True
        Me.Label108.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label108.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label108.Location = New System.Drawing.Point(22, 50)
        Me.Label108.Name = "Label108"
        Me.Label108.Size = New System.Drawing.Size(32, 15)
        Me.Label108.TabIndex = 273
        Me.Label108.Text = "ESR"
        Me.Label108.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudBank1Cap
        '
        Me.nudBank1Cap.AllowDrop = True
        Me.nudBank1Cap.BackColor = System.Drawing.Color.White
        Me.nudBank1Cap.Location = New System.Drawing.Point(56, 22)
        Me.nudBank1Cap.Maximum = New Decimal(New Integer() {3300, 0, 0, 0})
        Me.nudBank1Cap.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudBank1Cap.Name = "nudBank1Cap"
        Me.nudBank1Cap.Size = New System.Drawing.Size(55, 20)
        Me.nudBank1Cap.TabIndex = 272
        Me.nudBank1Cap.Tag = ""
        Me.nudBank1Cap.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudBank1Cap.Value = New Decimal(New Integer() {22, 0, 0, 0})
        '
        'Label109
        '
        Me.Label109.AutoSize = True
        Me.Label109.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label109.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label109.Location = New System.Drawing.Point(4, 102)
        Me.Label109.Name = "Label109"
        Me.Label109.Size = New System.Drawing.Size(51, 15)
        Me.Label109.TabIndex = 271
        Me.Label109.Text = "Quantity"
        Me.Label109.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label111
        '
        Me.Label111.AutoSize = True
        Me.Label111.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label111.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label111.Location = New System.Drawing.Point(16, 24)
        Me.Label111.Name = "Label111"
        Me.Label111.Size = New System.Drawing.Size(38, 15)
        Me.Label111.TabIndex = 268
        Me.Label111.Text = "Value"
        Me.Label111.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudBank1Quantity
        '
        Me.nudBank1Quantity.AllowDrop = True
        Me.nudBank1Quantity.Location = New System.Drawing.Point(57, 100)
        Me.nudBank1Quantity.Maximum = New Decimal(New Integer() {200, 0, 0, 0})
        Me.nudBank1Quantity.Name = "nudBank1Quantity"
        Me.nudBank1Quantity.Size = New System.Drawing.Size(55, 20)
        Me.nudBank1Quantity.TabIndex = 267
        Me.nudBank1Quantity.Tag = ""
        Me.nudBank1Quantity.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'grpMLCC2
        '
        Me.grpMLCC2.Controls.Add(Me.nudBank2ESL)
        Me.grpMLCC2.Controls.Add(Me.Label96)
        Me.grpMLCC2.Controls.Add(Me.Label113)
        Me.grpMLCC2.Controls.Add(Me.nudBank2ESR)
        Me.grpMLCC2.Controls.Add(Me.Label115)
        Me.grpMLCC2.Controls.Add(Me.Label145)
        Me.grpMLCC2.Controls.Add(Me.nudBank2Cap)
        Me.grpMLCC2.Controls.Add(Me.Label159)
        Me.grpMLCC2.Controls.Add(Me.Label185)
        Me.grpMLCC2.Controls.Add(Me.Label186)
        Me.grpMLCC2.Controls.Add(Me.nudBank2Quantity)
        Me.grpMLCC2.Location = New System.Drawing.Point(227, 337)
        Me.grpMLCC2.Name = "grpMLCC2"
        Me.grpMLCC2.Size = New System.Drawing.Size(148, 126)
        Me.grpMLCC2.TabIndex = 389
        Me.grpMLCC2.TabStop = False
        Me.grpMLCC2.Text = "Bank 2 Capacitors"
        '
        'nudBank2ESL
        '
        Me.nudBank2ESL.AllowDrop = True
        Me.nudBank2ESL.Location = New System.Drawing.Point(58, 74)
        Me.nudBank2ESL.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.nudBank2ESL.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudBank2ESL.Name = "nudBank2ESL"
        Me.nudBank2ESL.Size = New System.Drawing.Size(55, 20)
        Me.nudBank2ESL.TabIndex = 289
        Me.nudBank2ESL.Tag = ""
        Me.nudBank2ESL.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudBank2ESL.Value = New Decimal(New Integer() {40, 0, 0, 0})
        '
        'Label96
        '
        Me.Label96.AutoSize = True
        Me.Label96.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label96.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label96.Location = New System.Drawing.Point(114, 74)
        Me.Label96.Name = "Label96"
        Me.Label96.Size = New System.Drawing.Size(23, 15)
        Me.Label96.TabIndex = 288
        Me.Label96.Text = "pH"
        Me.Label96.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label113
        '
        Me.Label113.AutoSize = True
        Me.Label113.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label113.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label113.Location = New System.Drawing.Point(115, 50)
        Me.Label113.Name = "Label113"
        Me.Label113.Size = New System.Drawing.Size(28, 15)
        Me.Label113.TabIndex = 287
        Me.Label113.Text = "mΩ"
        Me.Label113.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudBank2ESR
        '
        Me.nudBank2ESR.AllowDrop = True
        Me.nudBank2ESR.DecimalPlaces = 1
        Me.nudBank2ESR.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudBank2ESR.Location = New System.Drawing.Point(58, 48)
        Me.nudBank2ESR.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nudBank2ESR.Minimum = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudBank2ESR.Name = "nudBank2ESR"
        Me.nudBank2ESR.Size = New System.Drawing.Size(55, 20)
        Me.nudBank2ESR.TabIndex = 286
        Me.nudBank2ESR.Tag = ""
        Me.nudBank2ESR.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudBank2ESR.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'Label115
        '
        Me.Label115.AutoSize = True
        Me.Label115.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label115.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label115.Location = New System.Drawing.Point(26, 76)
        Me.Label115.Name = "Label115"
        Me.Label115.Size = New System.Drawing.Size(30, 15)
        Me.Label115.TabIndex = 285
        Me.Label115.Text = "ESL"
        Me.Label115.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label145
        '
        Me.Label145.AutoSize = True
        Me.Label145.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label145.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label145.Location = New System.Drawing.Point(24, 50)
        Me.Label145.Name = "Label145"
        Me.Label145.Size = New System.Drawing.Size(32, 15)
        Me.Label145.TabIndex = 284
        Me.Label145.Text = "ESR"
        Me.Label145.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudBank2Cap
        '
        Me.nudBank2Cap.AllowDrop = True
        Me.nudBank2Cap.BackColor = System.Drawing.Color.White
        Me.nudBank2Cap.Location = New System.Drawing.Point(58, 22)
        Me.nudBank2Cap.Maximum = New Decimal(New Integer() {3300, 0, 0, 0})
        Me.nudBank2Cap.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudBank2Cap.Name = "nudBank2Cap"
        Me.nudBank2Cap.Size = New System.Drawing.Size(55, 20)
        Me.nudBank2Cap.TabIndex = 283
        Me.nudBank2Cap.Tag = ""
        Me.nudBank2Cap.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudBank2Cap.Value = New Decimal(New Integer() {22, 0, 0, 0})
        '
        'Label159
        '
        Me.Label159.AutoSize = True
        Me.Label159.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label159.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label159.Location = New System.Drawing.Point(5, 102)
        Me.Label159.Name = "Label159"
        Me.Label159.Size = New System.Drawing.Size(51, 15)
        Me.Label159.TabIndex = 282
        Me.Label159.Text = "Quantity"
        Me.Label159.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label185
        '
        Me.Label185.AutoSize = True
        Me.Label185.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label185.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label185.Location = New System.Drawing.Point(115, 24)
        Me.Label185.Name = "Label185"
        Me.Label185.Size = New System.Drawing.Size(21, 15)
        Me.Label185.TabIndex = 281
        Me.Label185.Text = "µF"
        Me.Label185.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label186
        '
        Me.Label186.AutoSize = True
        Me.Label186.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label186.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label186.Location = New System.Drawing.Point(18, 24)
        Me.Label186.Name = "Label186"
        Me.Label186.Size = New System.Drawing.Size(38, 15)
        Me.Label186.TabIndex = 280
        Me.Label186.Text = "Value"
        Me.Label186.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudBank2Quantity
        '
        Me.nudBank2Quantity.AllowDrop = True
        Me.nudBank2Quantity.Location = New System.Drawing.Point(58, 100)
        Me.nudBank2Quantity.Maximum = New Decimal(New Integer() {200, 0, 0, 0})
        Me.nudBank2Quantity.Name = "nudBank2Quantity"
        Me.nudBank2Quantity.Size = New System.Drawing.Size(55, 20)
        Me.nudBank2Quantity.TabIndex = 279
        Me.nudBank2Quantity.Tag = ""
        Me.nudBank2Quantity.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudBank2Quantity.Value = New Decimal(New Integer() {24, 0, 0, 0})
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.White
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox1.Image = My.Resources.Resources.Load_Model
        Me.PictureBox1.Location = New System.Drawing.Point(3, 3)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(565, 182)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 3
        Me.PictureBox1.TabStop = False
        '
        'tabOutputImpedance
        '
        Me.tabOutputImpedance.Controls.Add(Me.picZoutPlot)
        Me.tabOutputImpedance.Location = New System.Drawing.Point(4, 22)
        Me.tabOutputImpedance.Name = "tabOutputImpedance"
        Me.tabOutputImpedance.Size = New System.Drawing.Size(571, 475)
        Me.tabOutputImpedance.TabIndex = 4
        Me.tabOutputImpedance.Text = "Output Impedance"
        Me.tabOutputImpedance.UseVisualStyleBackColor = True
        '
        'picZoutPlot
        '
        Me.picZoutPlot.BackColor = System.Drawing.Color.Transparent
        Me.picZoutPlot.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picZoutPlot.Location = New System.Drawing.Point(3, 6)
        Me.picZoutPlot.Name = "picZoutPlot"
        Me.picZoutPlot.Size = New System.Drawing.Size(565, 463)
        Me.picZoutPlot.TabIndex = 377
        Me.picZoutPlot.TabStop = False
        '
        'tabPIDAutoTune
        '
        Me.tabPIDAutoTune.Controls.Add(Me.btnLoadFromResultsAT)
        Me.tabPIDAutoTune.Controls.Add(Me.btnShowCurrentPoints)
        Me.tabPIDAutoTune.Controls.Add(Me.btnShowLimits)
        Me.tabPIDAutoTune.Controls.Add(Me.Label72)
        Me.tabPIDAutoTune.Controls.Add(Me.btnKillSwitch)
        Me.tabPIDAutoTune.Controls.Add(Me.lblRunCounter)
        Me.tabPIDAutoTune.Controls.Add(Me.Label52)
        Me.tabPIDAutoTune.Controls.Add(Me.Label46)
        Me.tabPIDAutoTune.Controls.Add(Me.Label47)
        Me.tabPIDAutoTune.Controls.Add(Me.Label44)
        Me.tabPIDAutoTune.Controls.Add(Me.Label40)
        Me.tabPIDAutoTune.Controls.Add(Me.btnWriteToModelAT)
        Me.tabPIDAutoTune.Controls.Add(Me.btnLoadFromModelAT)
        Me.tabPIDAutoTune.Controls.Add(Me.btnAutoTuneAT)
        Me.tabPIDAutoTune.Controls.Add(Me.Label68)
        Me.tabPIDAutoTune.Controls.Add(Me.txtFactorReqMax)
        Me.tabPIDAutoTune.Controls.Add(Me.Label69)
        Me.tabPIDAutoTune.Controls.Add(Me.txtFactorReqMin)
        Me.tabPIDAutoTune.Controls.Add(Me.Label64)
        Me.tabPIDAutoTune.Controls.Add(Me.txtGMReqMax)
        Me.tabPIDAutoTune.Controls.Add(Me.Label67)
        Me.tabPIDAutoTune.Controls.Add(Me.txtGMReqMin)
        Me.tabPIDAutoTune.Controls.Add(Me.Label62)
        Me.tabPIDAutoTune.Controls.Add(Me.txtPMReqMax)
        Me.tabPIDAutoTune.Controls.Add(Me.Label63)
        Me.tabPIDAutoTune.Controls.Add(Me.txtPMReqMin)
        Me.tabPIDAutoTune.Controls.Add(Me.Label61)
        Me.tabPIDAutoTune.Controls.Add(Me.txtFoAT)
        Me.tabPIDAutoTune.Controls.Add(Me.Label60)
        Me.tabPIDAutoTune.Controls.Add(Me.Label58)
        Me.tabPIDAutoTune.Controls.Add(Me.txtFoReqMax)
        Me.tabPIDAutoTune.Controls.Add(Me.Label59)
        Me.tabPIDAutoTune.Controls.Add(Me.txtFoReqMin)
        Me.tabPIDAutoTune.Controls.Add(Me.Label57)
        Me.tabPIDAutoTune.Controls.Add(Me.Label56)
        Me.tabPIDAutoTune.Controls.Add(Me.Label55)
        Me.tabPIDAutoTune.Controls.Add(Me.txtFcoReqMax)
        Me.tabPIDAutoTune.Controls.Add(Me.Label54)
        Me.tabPIDAutoTune.Controls.Add(Me.txtFcoReqMin)
        Me.tabPIDAutoTune.Controls.Add(Me.Label53)
        Me.tabPIDAutoTune.Controls.Add(Me.lblLPF2AT)
        Me.tabPIDAutoTune.Controls.Add(Me.lblLPF1AT)
        Me.tabPIDAutoTune.Controls.Add(Me.lblKdAT)
        Me.tabPIDAutoTune.Controls.Add(Me.lblKiAT)
        Me.tabPIDAutoTune.Controls.Add(Me.lblKpAT)
        Me.tabPIDAutoTune.Controls.Add(Me.Label38)
        Me.tabPIDAutoTune.Controls.Add(Me.Label51)
        Me.tabPIDAutoTune.Controls.Add(Me.Label37)
        Me.tabPIDAutoTune.Controls.Add(Me.nudKpole2AT)
        Me.tabPIDAutoTune.Controls.Add(Me.nudKpole1AT)
        Me.tabPIDAutoTune.Controls.Add(Me.Label42)
        Me.tabPIDAutoTune.Controls.Add(Me.nudKdAT)
        Me.tabPIDAutoTune.Controls.Add(Me.nudKiAT)
        Me.tabPIDAutoTune.Controls.Add(Me.nudKpAT)
        Me.tabPIDAutoTune.Controls.Add(Me.Label48)
        Me.tabPIDAutoTune.Controls.Add(Me.Label49)
        Me.tabPIDAutoTune.Controls.Add(Me.Label50)
        Me.tabPIDAutoTune.Controls.Add(Me.txtKpole2AT)
        Me.tabPIDAutoTune.Controls.Add(Me.Label39)
        Me.tabPIDAutoTune.Controls.Add(Me.txtKpole1AT)
        Me.tabPIDAutoTune.Controls.Add(Me.Label41)
        Me.tabPIDAutoTune.Controls.Add(Me.txtZero2AT)
        Me.tabPIDAutoTune.Controls.Add(Me.Label43)
        Me.tabPIDAutoTune.Controls.Add(Me.txtZero1AT)
        Me.tabPIDAutoTune.Controls.Add(Me.Label45)
        Me.tabPIDAutoTune.Controls.Add(Me.Label27)
        Me.tabPIDAutoTune.Controls.Add(Me.txtGMAT)
        Me.tabPIDAutoTune.Controls.Add(Me.Label28)
        Me.tabPIDAutoTune.Controls.Add(Me.Label31)
        Me.tabPIDAutoTune.Controls.Add(Me.txtPMAT)
        Me.tabPIDAutoTune.Controls.Add(Me.Label33)
        Me.tabPIDAutoTune.Controls.Add(Me.Label34)
        Me.tabPIDAutoTune.Controls.Add(Me.txtFcoAT)
        Me.tabPIDAutoTune.Controls.Add(Me.Label36)
        Me.tabPIDAutoTune.Controls.Add(Me.Label29)
        Me.tabPIDAutoTune.Controls.Add(Me.txtCoutAT)
        Me.tabPIDAutoTune.Controls.Add(Me.Label30)
        Me.tabPIDAutoTune.Controls.Add(Me.Label23)
        Me.tabPIDAutoTune.Controls.Add(Me.txtLoutAT)
        Me.tabPIDAutoTune.Controls.Add(Me.Label24)
        Me.tabPIDAutoTune.Controls.Add(Me.Label25)
        Me.tabPIDAutoTune.Controls.Add(Me.txtNumOfPhasesAT)
        Me.tabPIDAutoTune.Controls.Add(Me.Label26)
        Me.tabPIDAutoTune.Controls.Add(Me.Label21)
        Me.tabPIDAutoTune.Controls.Add(Me.txtLoadlineAT)
        Me.tabPIDAutoTune.Controls.Add(Me.Label22)
        Me.tabPIDAutoTune.Controls.Add(Me.Label20)
        Me.tabPIDAutoTune.Controls.Add(Me.txtFswAT)
        Me.tabPIDAutoTune.Controls.Add(Me.Label19)
        Me.tabPIDAutoTune.Location = New System.Drawing.Point(4, 22)
        Me.tabPIDAutoTune.Name = "tabPIDAutoTune"
        Me.tabPIDAutoTune.Size = New System.Drawing.Size(571, 475)
        Me.tabPIDAutoTune.TabIndex = 3
        Me.tabPIDAutoTune.Text = "PID Auto Tune"
        Me.tabPIDAutoTune.UseVisualStyleBackColor = True
        '
        'btnLoadFromResultsAT
        '
        Me.btnLoadFromResultsAT.Location = New System.Drawing.Point(237, 17)
        Me.btnLoadFromResultsAT.Name = "btnLoadFromResultsAT"
        Me.btnLoadFromResultsAT.Size = New System.Drawing.Size(163, 23)
        Me.btnLoadFromResultsAT.TabIndex = 806
        Me.btnLoadFromResultsAT.Text = "Load From Results"
        Me.btnLoadFromResultsAT.UseVisualStyleBackColor = True
        '
        'btnShowCurrentPoints
        '
        Me.btnShowCurrentPoints.Location = New System.Drawing.Point(278, 210)
        Me.btnShowCurrentPoints.Name = "btnShowCurrentPoints"
        Me.btnShowCurrentPoints.Size = New System.Drawing.Size(75, 23)
        Me.btnShowCurrentPoints.TabIndex = 805
        Me.btnShowCurrentPoints.Text = "Show Points"
        Me.btnShowCurrentPoints.UseVisualStyleBackColor = True
        '
        'btnShowLimits
        '
        Me.btnShowLimits.Location = New System.Drawing.Point(359, 210)
        Me.btnShowLimits.Name = "btnShowLimits"
        Me.btnShowLimits.Size = New System.Drawing.Size(75, 23)
        Me.btnShowLimits.TabIndex = 804
        Me.btnShowLimits.Text = "Show Limits"
        Me.btnShowLimits.UseVisualStyleBackColor = True
        '
        'Label72
        '
        Me.Label72.AutoSize = True
        Me.Label72.Location = New System.Drawing.Point(245, 315)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(86, 13)
        Me.Label72.TabIndex = 803
        Me.Label72.Text = "DominantZero = "
        '
        'btnKillSwitch
        '
        Me.btnKillSwitch.Location = New System.Drawing.Point(202, 419)
        Me.btnKillSwitch.Name = "btnKillSwitch"
        Me.btnKillSwitch.Size = New System.Drawing.Size(81, 40)
        Me.btnKillSwitch.TabIndex = 802
        Me.btnKillSwitch.Text = "Kill Switch"
        Me.btnKillSwitch.UseVisualStyleBackColor = True
        '
        'lblRunCounter
        '
        Me.lblRunCounter.AutoSize = True
        Me.lblRunCounter.Location = New System.Drawing.Point(62, 418)
        Me.lblRunCounter.Name = "lblRunCounter"
        Me.lblRunCounter.Size = New System.Drawing.Size(103, 13)
        Me.lblRunCounter.TabIndex = 801
        Me.lblRunCounter.Text = "Run Counter: X / 30"
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label52.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label52.Location = New System.Drawing.Point(292, 287)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(39, 15)
        Me.Label52.TabIndex = 800
        Me.Label52.Text = "Fco is"
        Me.Label52.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(530, 78)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(25, 13)
        Me.Label46.TabIndex = 799
        Me.Label46.Text = "Khz"
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(530, 56)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(25, 13)
        Me.Label47.TabIndex = 798
        Me.Label47.Text = "Khz"
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(530, 134)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(25, 13)
        Me.Label44.TabIndex = 797
        Me.Label44.Text = "Khz"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(530, 112)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(25, 13)
        Me.Label40.TabIndex = 796
        Me.Label40.Text = "Khz"
        '
        'btnWriteToModelAT
        '
        Me.btnWriteToModelAT.Location = New System.Drawing.Point(59, 227)
        Me.btnWriteToModelAT.Name = "btnWriteToModelAT"
        Me.btnWriteToModelAT.Size = New System.Drawing.Size(163, 23)
        Me.btnWriteToModelAT.TabIndex = 795
        Me.btnWriteToModelAT.Text = "Write to Model"
        Me.btnWriteToModelAT.UseVisualStyleBackColor = True
        '
        'btnLoadFromModelAT
        '
        Me.btnLoadFromModelAT.Location = New System.Drawing.Point(59, 17)
        Me.btnLoadFromModelAT.Name = "btnLoadFromModelAT"
        Me.btnLoadFromModelAT.Size = New System.Drawing.Size(163, 23)
        Me.btnLoadFromModelAT.TabIndex = 794
        Me.btnLoadFromModelAT.Text = "Load From Model"
        Me.btnLoadFromModelAT.UseVisualStyleBackColor = True
        '
        'btnAutoTuneAT
        '
        Me.btnAutoTuneAT.Location = New System.Drawing.Point(337, 418)
        Me.btnAutoTuneAT.Name = "btnAutoTuneAT"
        Me.btnAutoTuneAT.Size = New System.Drawing.Size(144, 42)
        Me.btnAutoTuneAT.TabIndex = 793
        Me.btnAutoTuneAT.Text = "Auto Tune"
        Me.btnAutoTuneAT.UseVisualStyleBackColor = True
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label68.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label68.Location = New System.Drawing.Point(452, 391)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(102, 15)
        Me.Label68.TabIndex = 792
        Me.Label68.Text = "Kd * LPF1 * LPF2"
        Me.Label68.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtFactorReqMax
        '
        Me.txtFactorReqMax.Location = New System.Drawing.Point(406, 390)
        Me.txtFactorReqMax.Name = "txtFactorReqMax"
        Me.txtFactorReqMax.Size = New System.Drawing.Size(40, 20)
        Me.txtFactorReqMax.TabIndex = 791
        Me.txtFactorReqMax.Text = "0.09"
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label69.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label69.Location = New System.Drawing.Point(383, 390)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(17, 15)
        Me.Label69.TabIndex = 790
        Me.Label69.Text = "to"
        Me.Label69.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtFactorReqMin
        '
        Me.txtFactorReqMin.Location = New System.Drawing.Point(337, 389)
        Me.txtFactorReqMin.Name = "txtFactorReqMin"
        Me.txtFactorReqMin.Size = New System.Drawing.Size(40, 20)
        Me.txtFactorReqMin.TabIndex = 789
        Me.txtFactorReqMin.Text = "0.001"
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label64.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label64.Location = New System.Drawing.Point(452, 365)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(53, 15)
        Me.Label64.TabIndex = 788
        Me.Label64.Text = "GM (dB)"
        Me.Label64.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtGMReqMax
        '
        Me.txtGMReqMax.Location = New System.Drawing.Point(406, 364)
        Me.txtGMReqMax.Name = "txtGMReqMax"
        Me.txtGMReqMax.Size = New System.Drawing.Size(40, 20)
        Me.txtGMReqMax.TabIndex = 787
        Me.txtGMReqMax.Text = "25"
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label67.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label67.Location = New System.Drawing.Point(383, 364)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(17, 15)
        Me.Label67.TabIndex = 786
        Me.Label67.Text = "to"
        Me.Label67.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtGMReqMin
        '
        Me.txtGMReqMin.Location = New System.Drawing.Point(337, 363)
        Me.txtGMReqMin.Name = "txtGMReqMin"
        Me.txtGMReqMin.Size = New System.Drawing.Size(40, 20)
        Me.txtGMReqMin.TabIndex = 785
        Me.txtGMReqMin.Text = "15"
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label62.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label62.Location = New System.Drawing.Point(452, 339)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(82, 15)
        Me.Label62.TabIndex = 784
        Me.Label62.Text = "PM (degrees)"
        Me.Label62.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtPMReqMax
        '
        Me.txtPMReqMax.Location = New System.Drawing.Point(406, 338)
        Me.txtPMReqMax.Name = "txtPMReqMax"
        Me.txtPMReqMax.Size = New System.Drawing.Size(40, 20)
        Me.txtPMReqMax.TabIndex = 783
        Me.txtPMReqMax.Text = "80"
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label63.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label63.Location = New System.Drawing.Point(383, 338)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(17, 15)
        Me.Label63.TabIndex = 782
        Me.Label63.Text = "to"
        Me.Label63.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtPMReqMin
        '
        Me.txtPMReqMin.Location = New System.Drawing.Point(337, 337)
        Me.txtPMReqMin.Name = "txtPMReqMin"
        Me.txtPMReqMin.Size = New System.Drawing.Size(40, 20)
        Me.txtPMReqMin.TabIndex = 781
        Me.txtPMReqMin.Text = "55"
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Location = New System.Drawing.Point(403, 163)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(20, 13)
        Me.Label61.TabIndex = 780
        Me.Label61.Text = "Hz"
        '
        'txtFoAT
        '
        Me.txtFoAT.Enabled = False
        Me.txtFoAT.Location = New System.Drawing.Point(295, 161)
        Me.txtFoAT.Name = "txtFoAT"
        Me.txtFoAT.Size = New System.Drawing.Size(105, 20)
        Me.txtFoAT.TabIndex = 779
        Me.txtFoAT.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label60.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label60.Location = New System.Drawing.Point(263, 161)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(21, 15)
        Me.Label60.TabIndex = 778
        Me.Label60.Text = "Fo"
        Me.Label60.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label58.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label58.Location = New System.Drawing.Point(452, 313)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(29, 15)
        Me.Label58.TabIndex = 777
        Me.Label58.Text = "* Fo"
        Me.Label58.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtFoReqMax
        '
        Me.txtFoReqMax.Location = New System.Drawing.Point(406, 312)
        Me.txtFoReqMax.Name = "txtFoReqMax"
        Me.txtFoReqMax.Size = New System.Drawing.Size(40, 20)
        Me.txtFoReqMax.TabIndex = 776
        Me.txtFoReqMax.Text = "4"
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label59.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label59.Location = New System.Drawing.Point(383, 312)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(17, 15)
        Me.Label59.TabIndex = 775
        Me.Label59.Text = "to"
        Me.Label59.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtFoReqMin
        '
        Me.txtFoReqMin.Location = New System.Drawing.Point(337, 311)
        Me.txtFoReqMin.Name = "txtFoReqMin"
        Me.txtFoReqMin.Size = New System.Drawing.Size(37, 20)
        Me.txtFoReqMin.TabIndex = 774
        Me.txtFoReqMin.Text = "0"
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label57.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label57.Location = New System.Drawing.Point(452, 287)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(30, 15)
        Me.Label57.TabIndex = 773
        Me.Label57.Text = "KHz"
        Me.Label57.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label56.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label56.Location = New System.Drawing.Point(403, 267)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(31, 15)
        Me.Label56.TabIndex = 772
        Me.Label56.Text = "Max"
        Me.Label56.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label55.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label55.Location = New System.Drawing.Point(346, 267)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(28, 15)
        Me.Label55.TabIndex = 771
        Me.Label55.Text = "Min"
        Me.Label55.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtFcoReqMax
        '
        Me.txtFcoReqMax.Location = New System.Drawing.Point(406, 286)
        Me.txtFcoReqMax.Name = "txtFcoReqMax"
        Me.txtFcoReqMax.Size = New System.Drawing.Size(40, 20)
        Me.txtFcoReqMax.TabIndex = 770
        Me.txtFcoReqMax.Text = "15"
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label54.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label54.Location = New System.Drawing.Point(383, 286)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(17, 15)
        Me.Label54.TabIndex = 769
        Me.Label54.Text = "to"
        Me.Label54.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtFcoReqMin
        '
        Me.txtFcoReqMin.Location = New System.Drawing.Point(337, 285)
        Me.txtFcoReqMin.Name = "txtFcoReqMin"
        Me.txtFcoReqMin.Size = New System.Drawing.Size(37, 20)
        Me.txtFcoReqMin.TabIndex = 768
        Me.txtFcoReqMin.Text = "8"
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Location = New System.Drawing.Point(358, 251)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(72, 13)
        Me.Label53.TabIndex = 767
        Me.Label53.Text = "Requirements"
        Me.Label53.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLPF2AT
        '
        Me.lblLPF2AT.AutoSize = True
        Me.lblLPF2AT.Location = New System.Drawing.Point(152, 387)
        Me.lblLPF2AT.Name = "lblLPF2AT"
        Me.lblLPF2AT.Size = New System.Drawing.Size(97, 13)
        Me.lblLPF2AT.TabIndex = 766
        Me.lblLPF2AT.Text = "Coefficient of LPF2"
        '
        'lblLPF1AT
        '
        Me.lblLPF1AT.AutoSize = True
        Me.lblLPF1AT.Location = New System.Drawing.Point(152, 361)
        Me.lblLPF1AT.Name = "lblLPF1AT"
        Me.lblLPF1AT.Size = New System.Drawing.Size(97, 13)
        Me.lblLPF1AT.TabIndex = 765
        Me.lblLPF1AT.Text = "Coefficient of LPF1"
        '
        'lblKdAT
        '
        Me.lblKdAT.AutoSize = True
        Me.lblKdAT.Location = New System.Drawing.Point(152, 335)
        Me.lblKdAT.Name = "lblKdAT"
        Me.lblKdAT.Size = New System.Drawing.Size(85, 13)
        Me.lblKdAT.TabIndex = 764
        Me.lblKdAT.Text = "Coefficient of Kd"
        '
        'lblKiAT
        '
        Me.lblKiAT.AutoSize = True
        Me.lblKiAT.Location = New System.Drawing.Point(152, 309)
        Me.lblKiAT.Name = "lblKiAT"
        Me.lblKiAT.Size = New System.Drawing.Size(81, 13)
        Me.lblKiAT.TabIndex = 763
        Me.lblKiAT.Text = "Coefficient of Ki"
        '
        'lblKpAT
        '
        Me.lblKpAT.AutoSize = True
        Me.lblKpAT.Location = New System.Drawing.Point(152, 283)
        Me.lblKpAT.Name = "lblKpAT"
        Me.lblKpAT.Size = New System.Drawing.Size(85, 13)
        Me.lblKpAT.TabIndex = 762
        Me.lblKpAT.Text = "Coefficient of Kp"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(152, 253)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(57, 13)
        Me.Label38.TabIndex = 761
        Me.Label38.Text = "Coefficient"
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Location = New System.Drawing.Point(81, 253)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(57, 13)
        Me.Label51.TabIndex = 760
        Me.Label51.Text = "Reg Value"
        Me.Label51.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label37.Location = New System.Drawing.Point(41, 386)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(39, 15)
        Me.Label37.TabIndex = 759
        Me.Label37.Text = "LPF 2"
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudKpole2AT
        '
        Me.nudKpole2AT.AllowDrop = True
        Me.nudKpole2AT.Location = New System.Drawing.Point(82, 384)
        Me.nudKpole2AT.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.nudKpole2AT.Name = "nudKpole2AT"
        Me.nudKpole2AT.Size = New System.Drawing.Size(56, 20)
        Me.nudKpole2AT.TabIndex = 756
        Me.nudKpole2AT.Tag = ""
        Me.nudKpole2AT.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudKpole2AT.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'nudKpole1AT
        '
        Me.nudKpole1AT.AllowDrop = True
        Me.nudKpole1AT.Location = New System.Drawing.Point(82, 358)
        Me.nudKpole1AT.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.nudKpole1AT.Name = "nudKpole1AT"
        Me.nudKpole1AT.Size = New System.Drawing.Size(56, 20)
        Me.nudKpole1AT.TabIndex = 755
        Me.nudKpole1AT.Tag = ""
        Me.nudKpole1AT.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudKpole1AT.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label42.Location = New System.Drawing.Point(41, 360)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(39, 15)
        Me.Label42.TabIndex = 754
        Me.Label42.Text = "LPF 1"
        Me.Label42.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudKdAT
        '
        Me.nudKdAT.AllowDrop = True
        Me.nudKdAT.Location = New System.Drawing.Point(82, 332)
        Me.nudKdAT.Maximum = New Decimal(New Integer() {63, 0, 0, 0})
        Me.nudKdAT.Name = "nudKdAT"
        Me.nudKdAT.Size = New System.Drawing.Size(56, 20)
        Me.nudKdAT.TabIndex = 752
        Me.nudKdAT.Tag = ""
        Me.nudKdAT.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudKdAT.Value = New Decimal(New Integer() {37, 0, 0, 0})
        '
        'nudKiAT
        '
        Me.nudKiAT.AllowDrop = True
        Me.nudKiAT.Location = New System.Drawing.Point(82, 306)
        Me.nudKiAT.Maximum = New Decimal(New Integer() {63, 0, 0, 0})
        Me.nudKiAT.Name = "nudKiAT"
        Me.nudKiAT.Size = New System.Drawing.Size(56, 20)
        Me.nudKiAT.TabIndex = 750
        Me.nudKiAT.Tag = ""
        Me.nudKiAT.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudKiAT.Value = New Decimal(New Integer() {37, 0, 0, 0})
        '
        'nudKpAT
        '
        Me.nudKpAT.AllowDrop = True
        Me.nudKpAT.Location = New System.Drawing.Point(82, 280)
        Me.nudKpAT.Maximum = New Decimal(New Integer() {63, 0, 0, 0})
        Me.nudKpAT.Name = "nudKpAT"
        Me.nudKpAT.Size = New System.Drawing.Size(56, 20)
        Me.nudKpAT.TabIndex = 748
        Me.nudKpAT.Tag = ""
        Me.nudKpAT.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudKpAT.Value = New Decimal(New Integer() {37, 0, 0, 0})
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label48.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label48.Location = New System.Drawing.Point(58, 282)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(22, 15)
        Me.Label48.TabIndex = 745
        Me.Label48.Text = "Kp"
        Me.Label48.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label49.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label49.Location = New System.Drawing.Point(58, 333)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(22, 15)
        Me.Label49.TabIndex = 747
        Me.Label49.Text = "Kd"
        Me.Label49.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label50.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label50.Location = New System.Drawing.Point(62, 308)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(18, 15)
        Me.Label50.TabIndex = 746
        Me.Label50.Text = "Ki"
        Me.Label50.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtKpole2AT
        '
        Me.txtKpole2AT.Enabled = False
        Me.txtKpole2AT.Location = New System.Drawing.Point(452, 131)
        Me.txtKpole2AT.Name = "txtKpole2AT"
        Me.txtKpole2AT.Size = New System.Drawing.Size(72, 20)
        Me.txtKpole2AT.TabIndex = 34
        Me.txtKpole2AT.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(412, 134)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(34, 13)
        Me.Label39.TabIndex = 33
        Me.Label39.Text = "Pole2"
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtKpole1AT
        '
        Me.txtKpole1AT.Enabled = False
        Me.txtKpole1AT.Location = New System.Drawing.Point(452, 105)
        Me.txtKpole1AT.Name = "txtKpole1AT"
        Me.txtKpole1AT.Size = New System.Drawing.Size(72, 20)
        Me.txtKpole1AT.TabIndex = 31
        Me.txtKpole1AT.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(412, 108)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(34, 13)
        Me.Label41.TabIndex = 30
        Me.Label41.Text = "Pole1"
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtZero2AT
        '
        Me.txtZero2AT.Enabled = False
        Me.txtZero2AT.Location = New System.Drawing.Point(452, 75)
        Me.txtZero2AT.Name = "txtZero2AT"
        Me.txtZero2AT.Size = New System.Drawing.Size(72, 20)
        Me.txtZero2AT.TabIndex = 28
        Me.txtZero2AT.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(411, 78)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(35, 13)
        Me.Label43.TabIndex = 27
        Me.Label43.Text = "Zero2"
        Me.Label43.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtZero1AT
        '
        Me.txtZero1AT.Enabled = False
        Me.txtZero1AT.Location = New System.Drawing.Point(452, 49)
        Me.txtZero1AT.Name = "txtZero1AT"
        Me.txtZero1AT.Size = New System.Drawing.Size(72, 20)
        Me.txtZero1AT.TabIndex = 25
        Me.txtZero1AT.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(411, 52)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(35, 13)
        Me.Label45.TabIndex = 24
        Me.Label45.Text = "Zero1"
        Me.Label45.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(341, 105)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(20, 13)
        Me.Label27.TabIndex = 23
        Me.Label27.Text = "dB"
        '
        'txtGMAT
        '
        Me.txtGMAT.Enabled = False
        Me.txtGMAT.Location = New System.Drawing.Point(295, 102)
        Me.txtGMAT.Name = "txtGMAT"
        Me.txtGMAT.Size = New System.Drawing.Size(40, 20)
        Me.txtGMAT.TabIndex = 22
        Me.txtGMAT.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(263, 105)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(24, 13)
        Me.Label28.TabIndex = 21
        Me.Label28.Text = "GM"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(341, 79)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(47, 13)
        Me.Label31.TabIndex = 20
        Me.Label31.Text = "Degrees"
        '
        'txtPMAT
        '
        Me.txtPMAT.Enabled = False
        Me.txtPMAT.Location = New System.Drawing.Point(295, 76)
        Me.txtPMAT.Name = "txtPMAT"
        Me.txtPMAT.Size = New System.Drawing.Size(40, 20)
        Me.txtPMAT.TabIndex = 19
        Me.txtPMAT.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(263, 79)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(23, 13)
        Me.Label33.TabIndex = 18
        Me.Label33.Text = "PM"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(341, 49)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(25, 13)
        Me.Label34.TabIndex = 17
        Me.Label34.Text = "Khz"
        '
        'txtFcoAT
        '
        Me.txtFcoAT.Enabled = False
        Me.txtFcoAT.Location = New System.Drawing.Point(295, 46)
        Me.txtFcoAT.Name = "txtFcoAT"
        Me.txtFcoAT.Size = New System.Drawing.Size(40, 20)
        Me.txtFcoAT.TabIndex = 16
        Me.txtFcoAT.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(263, 49)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(25, 13)
        Me.Label36.TabIndex = 15
        Me.Label36.Text = "Fco"
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(197, 175)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(19, 13)
        Me.Label29.TabIndex = 14
        Me.Label29.Text = "uF"
        '
        'txtCoutAT
        '
        Me.txtCoutAT.Enabled = False
        Me.txtCoutAT.Location = New System.Drawing.Point(91, 172)
        Me.txtCoutAT.Name = "txtCoutAT"
        Me.txtCoutAT.Size = New System.Drawing.Size(100, 20)
        Me.txtCoutAT.TabIndex = 13
        Me.txtCoutAT.Text = "0"
        Me.txtCoutAT.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(56, 175)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(29, 13)
        Me.Label30.TabIndex = 12
        Me.Label30.Text = "Cout"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(197, 149)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(21, 13)
        Me.Label23.TabIndex = 11
        Me.Label23.Text = "nH"
        '
        'txtLoutAT
        '
        Me.txtLoutAT.Location = New System.Drawing.Point(91, 146)
        Me.txtLoutAT.Name = "txtLoutAT"
        Me.txtLoutAT.Size = New System.Drawing.Size(100, 20)
        Me.txtLoutAT.TabIndex = 10
        Me.txtLoutAT.Text = "170"
        Me.txtLoutAT.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(10, 149)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(80, 13)
        Me.Label24.TabIndex = 9
        Me.Label24.Text = "Lout Per Phase"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(197, 105)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(42, 13)
        Me.Label25.TabIndex = 8
        Me.Label25.Text = "Phases"
        '
        'txtNumOfPhasesAT
        '
        Me.txtNumOfPhasesAT.Location = New System.Drawing.Point(91, 102)
        Me.txtNumOfPhasesAT.Name = "txtNumOfPhasesAT"
        Me.txtNumOfPhasesAT.Size = New System.Drawing.Size(100, 20)
        Me.txtNumOfPhasesAT.TabIndex = 7
        Me.txtNumOfPhasesAT.Text = "6"
        Me.txtNumOfPhasesAT.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(3, 105)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(87, 13)
        Me.Label26.TabIndex = 6
        Me.Label26.Text = "Max # of Phases"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(197, 79)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(37, 13)
        Me.Label21.TabIndex = 5
        Me.Label21.Text = "mOhm"
        '
        'txtLoadlineAT
        '
        Me.txtLoadlineAT.Location = New System.Drawing.Point(91, 76)
        Me.txtLoadlineAT.Name = "txtLoadlineAT"
        Me.txtLoadlineAT.Size = New System.Drawing.Size(100, 20)
        Me.txtLoadlineAT.TabIndex = 4
        Me.txtLoadlineAT.Text = "1.0"
        Me.txtLoadlineAT.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(38, 79)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(47, 13)
        Me.Label22.TabIndex = 3
        Me.Label22.Text = "Loadline"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(197, 49)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(25, 13)
        Me.Label20.TabIndex = 2
        Me.Label20.Text = "Khz"
        '
        'txtFswAT
        '
        Me.txtFswAT.Location = New System.Drawing.Point(91, 46)
        Me.txtFswAT.Name = "txtFswAT"
        Me.txtFswAT.Size = New System.Drawing.Size(100, 20)
        Me.txtFswAT.TabIndex = 1
        Me.txtFswAT.Text = "500"
        Me.txtFswAT.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(59, 49)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(26, 13)
        Me.Label19.TabIndex = 0
        Me.Label19.Text = "Fsw"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'AcadiaPIDUC
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.tbcPID)
        Me.Name = "AcadiaPIDUC"
        Me.Size = New System.Drawing.Size(579, 501)
        Me.tbcPID.ResumeLayout(False)
        Me.tabBodePlot.ResumeLayout(False)
        Me.tabBodePlot.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.nudPole1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPole2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPoleZeroGain, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudZero1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudZero2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picBodePlot, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.nudKpole2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudKpole1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudKd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudKi, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudKp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.trkPreset, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabLoadModel.ResumeLayout(False)
        Me.tabLoadModel.PerformLayout()
        CType(Me.nudLpcb, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudRpcb, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.nudBank3ESL, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudBank3ESR, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudBank3Cap, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudBank3Quantity, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudVin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudVout, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpMLCC1.ResumeLayout(False)
        Me.grpMLCC1.PerformLayout()
        CType(Me.nudBank4ESL, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudBank4ESR, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudBank4Cap, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudBank4Quantity, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpBulk.ResumeLayout(False)
        Me.grpBulk.PerformLayout()
        CType(Me.nudBank1ESL, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudBank1ESR, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudBank1Cap, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudBank1Quantity, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpMLCC2.ResumeLayout(False)
        Me.grpMLCC2.PerformLayout()
        CType(Me.nudBank2ESL, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudBank2ESR, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudBank2Cap, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudBank2Quantity, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabOutputImpedance.ResumeLayout(False)
        CType(Me.picZoutPlot, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabPIDAutoTune.ResumeLayout(False)
        Me.tabPIDAutoTune.PerformLayout()
        CType(Me.nudKpole2AT, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudKpole1AT, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudKdAT, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudKiAT, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudKpAT, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
