Partial Class RockyR2EfficiencyTool
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.btnEfficiencySweep = New System.Windows.Forms.Button()
        Me.grpLDO = New System.Windows.Forms.GroupBox()
        Me.nudLDOMaxCurrent = New System.Windows.Forms.NumericUpDown()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.nudLDOFsw = New System.Windows.Forms.NumericUpDown()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.nudLDOVout = New System.Windows.Forms.NumericUpDown()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.nudLDOVin = New System.Windows.Forms.NumericUpDown()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.chkEnableLDO = New System.Windows.Forms.CheckBox()
        Me.grpSWD = New System.Windows.Forms.GroupBox()
        Me.Label72 = New System.Windows.Forms.Label()
        Me.nudSWDMaxCurrent = New System.Windows.Forms.NumericUpDown()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.nudSWDoutputInductorCoreLoss = New System.Windows.Forms.NumericUpDown()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.nudSWDoutputInductorDCR = New System.Windows.Forms.NumericUpDown()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.nudSWDoutputInductance = New System.Windows.Forms.NumericUpDown()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.nudSWDFsw = New System.Windows.Forms.NumericUpDown()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.nudSWDVout = New System.Windows.Forms.NumericUpDown()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.nudSWDVin = New System.Windows.Forms.NumericUpDown()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.grpSWC = New System.Windows.Forms.GroupBox()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.nudSWCMaxCurrent = New System.Windows.Forms.NumericUpDown()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.nudSWCoutputInductorCoreLoss = New System.Windows.Forms.NumericUpDown()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.nudSWCoutputInductorDCR = New System.Windows.Forms.NumericUpDown()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.nudSWCoutputInductance = New System.Windows.Forms.NumericUpDown()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.nudSWCFsw = New System.Windows.Forms.NumericUpDown()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.nudSWCVout = New System.Windows.Forms.NumericUpDown()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.nudSWCVin = New System.Windows.Forms.NumericUpDown()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.grpSWB = New System.Windows.Forms.GroupBox()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.nudSWBMaxCurrent = New System.Windows.Forms.NumericUpDown()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.nudSWBoutputInductorCoreLoss = New System.Windows.Forms.NumericUpDown()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.nudSWBoutputInductorDCR = New System.Windows.Forms.NumericUpDown()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.nudSWBoutputInductance = New System.Windows.Forms.NumericUpDown()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.nudSWBFsw = New System.Windows.Forms.NumericUpDown()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.nudSWBVout = New System.Windows.Forms.NumericUpDown()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.nudSWBVin = New System.Windows.Forms.NumericUpDown()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.grpSWA = New System.Windows.Forms.GroupBox()
        Me.Label70 = New System.Windows.Forms.Label()
        Me.nudSWAMaxCurrent = New System.Windows.Forms.NumericUpDown()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.chkHalfSWCFsw = New System.Windows.Forms.CheckBox()
        Me.nudSWAoutputInductorCoreLoss = New System.Windows.Forms.NumericUpDown()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.nudSWAoutputInductorDCR = New System.Windows.Forms.NumericUpDown()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.nudSWAoutputInductance = New System.Windows.Forms.NumericUpDown()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.nudSWAFsw = New System.Windows.Forms.NumericUpDown()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.nudSWAVout = New System.Windows.Forms.NumericUpDown()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.nudSWAVin = New System.Windows.Forms.NumericUpDown()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.nudTambient = New System.Windows.Forms.NumericUpDown()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.cboAirFlow = New System.Windows.Forms.ComboBox()
        Me.chkExternal5V = New System.Windows.Forms.CheckBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.nudVsupply = New System.Windows.Forms.NumericUpDown()
        Me.lblControllerVsupply = New System.Windows.Forms.Label()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.chkEnableSWC = New System.Windows.Forms.CheckBox()
        Me.chkEnableSWA = New System.Windows.Forms.CheckBox()
        Me.chkEnableSWB = New System.Windows.Forms.CheckBox()
        Me.chkEnableSWD = New System.Windows.Forms.CheckBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.btnSaveSettings = New System.Windows.Forms.Button()
        Me.grpLDO.SuspendLayout()
        CType(Me.nudLDOMaxCurrent, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLDOFsw, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLDOVout, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLDOVin, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpSWD.SuspendLayout()
        CType(Me.nudSWDMaxCurrent, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSWDoutputInductorCoreLoss, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSWDoutputInductorDCR, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSWDoutputInductance, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSWDFsw, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSWDVout, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSWDVin, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpSWC.SuspendLayout()
        CType(Me.nudSWCMaxCurrent, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSWCoutputInductorCoreLoss, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSWCoutputInductorDCR, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSWCoutputInductance, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSWCFsw, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSWCVout, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSWCVin, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpSWB.SuspendLayout()
        CType(Me.nudSWBMaxCurrent, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSWBoutputInductorCoreLoss, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSWBoutputInductorDCR, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSWBoutputInductance, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSWBFsw, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSWBVout, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSWBVin, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpSWA.SuspendLayout()
        CType(Me.nudSWAMaxCurrent, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSWAoutputInductorCoreLoss, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSWAoutputInductorDCR, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSWAoutputInductance, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSWAFsw, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSWAVout, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSWAVin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudTambient, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.nudVsupply, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnEfficiencySweep
        '
        Me.btnEfficiencySweep.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEfficiencySweep.Location = New System.Drawing.Point(413, 460)
        Me.btnEfficiencySweep.Name = "btnEfficiencySweep"
        Me.btnEfficiencySweep.Size = New System.Drawing.Size(149, 49)
        Me.btnEfficiencySweep.TabIndex = 0
        Me.btnEfficiencySweep.Text = "Efficiency Sweep"
        Me.btnEfficiencySweep.UseVisualStyleBackColor = True
        '
        'grpLDO
        '
        Me.grpLDO.Controls.Add(Me.nudLDOMaxCurrent)
        Me.grpLDO.Controls.Add(Me.Label45)
        Me.grpLDO.Controls.Add(Me.nudLDOFsw)
        Me.grpLDO.Controls.Add(Me.Label50)
        Me.grpLDO.Controls.Add(Me.Label46)
        Me.grpLDO.Controls.Add(Me.Label51)
        Me.grpLDO.Controls.Add(Me.nudLDOVout)
        Me.grpLDO.Controls.Add(Me.Label52)
        Me.grpLDO.Controls.Add(Me.Label53)
        Me.grpLDO.Controls.Add(Me.nudLDOVin)
        Me.grpLDO.Controls.Add(Me.Label54)
        Me.grpLDO.Controls.Add(Me.Label55)
        Me.grpLDO.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpLDO.ForeColor = System.Drawing.Color.Blue
        Me.grpLDO.Location = New System.Drawing.Point(14, 396)
        Me.grpLDO.Name = "grpLDO"
        Me.grpLDO.Size = New System.Drawing.Size(379, 83)
        Me.grpLDO.TabIndex = 18
        Me.grpLDO.TabStop = False
        Me.grpLDO.Text = "LDO"
        '
        'nudLDOMaxCurrent
        '
        Me.nudLDOMaxCurrent.DecimalPlaces = 1
        Me.nudLDOMaxCurrent.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudLDOMaxCurrent.Location = New System.Drawing.Point(282, 23)
        Me.nudLDOMaxCurrent.Maximum = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.nudLDOMaxCurrent.Name = "nudLDOMaxCurrent"
        Me.nudLDOMaxCurrent.Size = New System.Drawing.Size(60, 22)
        Me.nudLDOMaxCurrent.TabIndex = 12
        Me.nudLDOMaxCurrent.Value = New Decimal(New Integer() {5, 0, 0, 65536})
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label45.Location = New System.Drawing.Point(191, 26)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(85, 15)
        Me.Label45.TabIndex = 10
        Me.Label45.Text = "Max Current"
        '
        'nudLDOFsw
        '
        Me.nudLDOFsw.Enabled = False
        Me.nudLDOFsw.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudLDOFsw.Location = New System.Drawing.Point(283, 51)
        Me.nudLDOFsw.Maximum = New Decimal(New Integer() {2000, 0, 0, 0})
        Me.nudLDOFsw.Name = "nudLDOFsw"
        Me.nudLDOFsw.Size = New System.Drawing.Size(60, 22)
        Me.nudLDOFsw.TabIndex = 9
        Me.nudLDOFsw.Value = New Decimal(New Integer() {800, 0, 0, 0})
        Me.nudLDOFsw.Visible = False
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label50.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label50.Location = New System.Drawing.Point(139, 54)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(138, 15)
        Me.Label50.TabIndex = 7
        Me.Label50.Text = "Switching Frequency"
        Me.Label50.Visible = False
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label46.Location = New System.Drawing.Point(348, 26)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(16, 15)
        Me.Label46.TabIndex = 11
        Me.Label46.Text = "A"
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label51.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label51.Location = New System.Drawing.Point(344, 54)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(32, 15)
        Me.Label51.TabIndex = 8
        Me.Label51.Text = "kHz"
        Me.Label51.Visible = False
        '
        'nudLDOVout
        '
        Me.nudLDOVout.DecimalPlaces = 3
        Me.nudLDOVout.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudLDOVout.Location = New System.Drawing.Point(50, 51)
        Me.nudLDOVout.Name = "nudLDOVout"
        Me.nudLDOVout.Size = New System.Drawing.Size(60, 22)
        Me.nudLDOVout.TabIndex = 6
        Me.nudLDOVout.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label52.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label52.Location = New System.Drawing.Point(6, 54)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(38, 15)
        Me.Label52.TabIndex = 4
        Me.Label52.Text = "Vout"
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label53.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label53.Location = New System.Drawing.Point(112, 53)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(16, 15)
        Me.Label53.TabIndex = 5
        Me.Label53.Text = "V"
        '
        'nudLDOVin
        '
        Me.nudLDOVin.DecimalPlaces = 1
        Me.nudLDOVin.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudLDOVin.Location = New System.Drawing.Point(50, 23)
        Me.nudLDOVin.Name = "nudLDOVin"
        Me.nudLDOVin.Size = New System.Drawing.Size(60, 22)
        Me.nudLDOVin.TabIndex = 3
        Me.nudLDOVin.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label54.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label54.Location = New System.Drawing.Point(17, 25)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(27, 15)
        Me.Label54.TabIndex = 0
        Me.Label54.Text = "Vin"
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label55.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label55.Location = New System.Drawing.Point(112, 25)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(16, 15)
        Me.Label55.TabIndex = 2
        Me.Label55.Text = "V"
        '
        'chkEnableLDO
        '
        Me.chkEnableLDO.AutoSize = True
        Me.chkEnableLDO.Checked = True
        Me.chkEnableLDO.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkEnableLDO.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkEnableLDO.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkEnableLDO.Location = New System.Drawing.Point(318, 14)
        Me.chkEnableLDO.Name = "chkEnableLDO"
        Me.chkEnableLDO.Size = New System.Drawing.Size(53, 19)
        Me.chkEnableLDO.TabIndex = 32
        Me.chkEnableLDO.Text = "LDO"
        Me.chkEnableLDO.UseVisualStyleBackColor = True
        '
        'grpSWD
        '
        Me.grpSWD.Controls.Add(Me.Label72)
        Me.grpSWD.Controls.Add(Me.nudSWDMaxCurrent)
        Me.grpSWD.Controls.Add(Me.Label57)
        Me.grpSWD.Controls.Add(Me.Label58)
        Me.grpSWD.Controls.Add(Me.nudSWDoutputInductorCoreLoss)
        Me.grpSWD.Controls.Add(Me.Label34)
        Me.grpSWD.Controls.Add(Me.nudSWDoutputInductorDCR)
        Me.grpSWD.Controls.Add(Me.Label35)
        Me.grpSWD.Controls.Add(Me.Label36)
        Me.grpSWD.Controls.Add(Me.nudSWDoutputInductance)
        Me.grpSWD.Controls.Add(Me.Label37)
        Me.grpSWD.Controls.Add(Me.Label38)
        Me.grpSWD.Controls.Add(Me.nudSWDFsw)
        Me.grpSWD.Controls.Add(Me.Label39)
        Me.grpSWD.Controls.Add(Me.Label40)
        Me.grpSWD.Controls.Add(Me.nudSWDVout)
        Me.grpSWD.Controls.Add(Me.Label41)
        Me.grpSWD.Controls.Add(Me.Label42)
        Me.grpSWD.Controls.Add(Me.nudSWDVin)
        Me.grpSWD.Controls.Add(Me.Label43)
        Me.grpSWD.Controls.Add(Me.Label44)
        Me.grpSWD.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpSWD.ForeColor = System.Drawing.Color.Blue
        Me.grpSWD.Location = New System.Drawing.Point(413, 276)
        Me.grpSWD.Name = "grpSWD"
        Me.grpSWD.Size = New System.Drawing.Size(379, 136)
        Me.grpSWD.TabIndex = 17
        Me.grpSWD.TabStop = False
        Me.grpSWD.Text = "Switcher D"
        '
        'Label72
        '
        Me.Label72.AutoSize = True
        Me.Label72.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label72.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label72.Location = New System.Drawing.Point(344, 110)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(18, 15)
        Me.Label72.TabIndex = 31
        Me.Label72.Text = "W"
        '
        'nudSWDMaxCurrent
        '
        Me.nudSWDMaxCurrent.DecimalPlaces = 1
        Me.nudSWDMaxCurrent.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudSWDMaxCurrent.Location = New System.Drawing.Point(282, 23)
        Me.nudSWDMaxCurrent.Name = "nudSWDMaxCurrent"
        Me.nudSWDMaxCurrent.Size = New System.Drawing.Size(60, 22)
        Me.nudSWDMaxCurrent.TabIndex = 30
        Me.nudSWDMaxCurrent.Value = New Decimal(New Integer() {4, 0, 0, 0})
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label57.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label57.Location = New System.Drawing.Point(191, 26)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(85, 15)
        Me.Label57.TabIndex = 28
        Me.Label57.Text = "Max Current"
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label58.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label58.Location = New System.Drawing.Point(344, 28)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(16, 15)
        Me.Label58.TabIndex = 29
        Me.Label58.Text = "A"
        '
        'nudSWDoutputInductorCoreLoss
        '
        Me.nudSWDoutputInductorCoreLoss.DecimalPlaces = 3
        Me.nudSWDoutputInductorCoreLoss.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudSWDoutputInductorCoreLoss.Location = New System.Drawing.Point(282, 107)
        Me.nudSWDoutputInductorCoreLoss.Name = "nudSWDoutputInductorCoreLoss"
        Me.nudSWDoutputInductorCoreLoss.Size = New System.Drawing.Size(60, 22)
        Me.nudSWDoutputInductorCoreLoss.TabIndex = 18
        Me.nudSWDoutputInductorCoreLoss.Value = New Decimal(New Integer() {4, 0, 0, 196608})
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label34.Location = New System.Drawing.Point(99, 110)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(177, 15)
        Me.Label34.TabIndex = 16
        Me.Label34.Text = "Output Inductor Core Loss"
        '
        'nudSWDoutputInductorDCR
        '
        Me.nudSWDoutputInductorDCR.DecimalPlaces = 1
        Me.nudSWDoutputInductorDCR.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudSWDoutputInductorDCR.Location = New System.Drawing.Point(282, 79)
        Me.nudSWDoutputInductorDCR.Name = "nudSWDoutputInductorDCR"
        Me.nudSWDoutputInductorDCR.Size = New System.Drawing.Size(60, 22)
        Me.nudSWDoutputInductorDCR.TabIndex = 15
        Me.nudSWDoutputInductorDCR.Value = New Decimal(New Integer() {81, 0, 0, 65536})
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label35.Location = New System.Drawing.Point(136, 82)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(140, 15)
        Me.Label35.TabIndex = 13
        Me.Label35.Text = "Output Inductor DCR"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label36.Location = New System.Drawing.Point(343, 82)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(27, 15)
        Me.Label36.TabIndex = 14
        Me.Label36.Text = "mΩ"
        '
        'nudSWDoutputInductance
        '
        Me.nudSWDoutputInductance.DecimalPlaces = 1
        Me.nudSWDoutputInductance.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudSWDoutputInductance.Location = New System.Drawing.Point(282, 51)
        Me.nudSWDoutputInductance.Name = "nudSWDoutputInductance"
        Me.nudSWDoutputInductance.Size = New System.Drawing.Size(60, 22)
        Me.nudSWDoutputInductance.TabIndex = 12
        Me.nudSWDoutputInductance.Value = New Decimal(New Integer() {15, 0, 0, 65536})
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label37.Location = New System.Drawing.Point(152, 54)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(124, 15)
        Me.Label37.TabIndex = 10
        Me.Label37.Text = "Output Inductance" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label38.Location = New System.Drawing.Point(343, 54)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(24, 15)
        Me.Label38.TabIndex = 11
        Me.Label38.Text = "µH"
        '
        'nudSWDFsw
        '
        Me.nudSWDFsw.Enabled = False
        Me.nudSWDFsw.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudSWDFsw.Location = New System.Drawing.Point(281, 135)
        Me.nudSWDFsw.Maximum = New Decimal(New Integer() {2000, 0, 0, 0})
        Me.nudSWDFsw.Name = "nudSWDFsw"
        Me.nudSWDFsw.Size = New System.Drawing.Size(60, 22)
        Me.nudSWDFsw.TabIndex = 9
        Me.nudSWDFsw.Value = New Decimal(New Integer() {800, 0, 0, 0})
        Me.nudSWDFsw.Visible = False
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label39.Location = New System.Drawing.Point(137, 138)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(138, 15)
        Me.Label39.TabIndex = 7
        Me.Label39.Text = "Switching Frequency"
        Me.Label39.Visible = False
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label40.Location = New System.Drawing.Point(342, 138)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(32, 15)
        Me.Label40.TabIndex = 8
        Me.Label40.Text = "kHz"
        Me.Label40.Visible = False
        '
        'nudSWDVout
        '
        Me.nudSWDVout.DecimalPlaces = 3
        Me.nudSWDVout.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudSWDVout.Location = New System.Drawing.Point(50, 51)
        Me.nudSWDVout.Name = "nudSWDVout"
        Me.nudSWDVout.Size = New System.Drawing.Size(60, 22)
        Me.nudSWDVout.TabIndex = 6
        Me.nudSWDVout.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label41.Location = New System.Drawing.Point(6, 54)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(38, 15)
        Me.Label41.TabIndex = 4
        Me.Label41.Text = "Vout"
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label42.Location = New System.Drawing.Point(112, 53)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(16, 15)
        Me.Label42.TabIndex = 5
        Me.Label42.Text = "V"
        '
        'nudSWDVin
        '
        Me.nudSWDVin.DecimalPlaces = 1
        Me.nudSWDVin.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudSWDVin.Location = New System.Drawing.Point(50, 23)
        Me.nudSWDVin.Name = "nudSWDVin"
        Me.nudSWDVin.Size = New System.Drawing.Size(60, 22)
        Me.nudSWDVin.TabIndex = 3
        Me.nudSWDVin.Value = New Decimal(New Integer() {12, 0, 0, 0})
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label43.Location = New System.Drawing.Point(17, 25)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(27, 15)
        Me.Label43.TabIndex = 0
        Me.Label43.Text = "Vin"
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label44.Location = New System.Drawing.Point(112, 25)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(16, 15)
        Me.Label44.TabIndex = 2
        Me.Label44.Text = "V"
        '
        'grpSWC
        '
        Me.grpSWC.Controls.Add(Me.Label69)
        Me.grpSWC.Controls.Add(Me.nudSWCMaxCurrent)
        Me.grpSWC.Controls.Add(Me.Label49)
        Me.grpSWC.Controls.Add(Me.Label56)
        Me.grpSWC.Controls.Add(Me.nudSWCoutputInductorCoreLoss)
        Me.grpSWC.Controls.Add(Me.Label23)
        Me.grpSWC.Controls.Add(Me.nudSWCoutputInductorDCR)
        Me.grpSWC.Controls.Add(Me.Label24)
        Me.grpSWC.Controls.Add(Me.Label25)
        Me.grpSWC.Controls.Add(Me.nudSWCoutputInductance)
        Me.grpSWC.Controls.Add(Me.Label26)
        Me.grpSWC.Controls.Add(Me.Label27)
        Me.grpSWC.Controls.Add(Me.nudSWCFsw)
        Me.grpSWC.Controls.Add(Me.Label28)
        Me.grpSWC.Controls.Add(Me.Label29)
        Me.grpSWC.Controls.Add(Me.nudSWCVout)
        Me.grpSWC.Controls.Add(Me.Label30)
        Me.grpSWC.Controls.Add(Me.Label31)
        Me.grpSWC.Controls.Add(Me.nudSWCVin)
        Me.grpSWC.Controls.Add(Me.Label32)
        Me.grpSWC.Controls.Add(Me.Label33)
        Me.grpSWC.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpSWC.ForeColor = System.Drawing.Color.Blue
        Me.grpSWC.Location = New System.Drawing.Point(413, 97)
        Me.grpSWC.Name = "grpSWC"
        Me.grpSWC.Size = New System.Drawing.Size(379, 173)
        Me.grpSWC.TabIndex = 16
        Me.grpSWC.TabStop = False
        Me.grpSWC.Text = "Switcher C"
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label69.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label69.Location = New System.Drawing.Point(342, 142)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(18, 15)
        Me.Label69.TabIndex = 25
        Me.Label69.Text = "W"
        '
        'nudSWCMaxCurrent
        '
        Me.nudSWCMaxCurrent.DecimalPlaces = 1
        Me.nudSWCMaxCurrent.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudSWCMaxCurrent.Location = New System.Drawing.Point(281, 23)
        Me.nudSWCMaxCurrent.Name = "nudSWCMaxCurrent"
        Me.nudSWCMaxCurrent.Size = New System.Drawing.Size(60, 22)
        Me.nudSWCMaxCurrent.TabIndex = 24
        Me.nudSWCMaxCurrent.Value = New Decimal(New Integer() {4, 0, 0, 0})
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label49.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label49.Location = New System.Drawing.Point(190, 26)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(85, 15)
        Me.Label49.TabIndex = 22
        Me.Label49.Text = "Max Current"
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label56.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label56.Location = New System.Drawing.Point(343, 26)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(16, 15)
        Me.Label56.TabIndex = 23
        Me.Label56.Text = "A"
        '
        'nudSWCoutputInductorCoreLoss
        '
        Me.nudSWCoutputInductorCoreLoss.DecimalPlaces = 3
        Me.nudSWCoutputInductorCoreLoss.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudSWCoutputInductorCoreLoss.Location = New System.Drawing.Point(281, 139)
        Me.nudSWCoutputInductorCoreLoss.Name = "nudSWCoutputInductorCoreLoss"
        Me.nudSWCoutputInductorCoreLoss.Size = New System.Drawing.Size(60, 22)
        Me.nudSWCoutputInductorCoreLoss.TabIndex = 18
        Me.nudSWCoutputInductorCoreLoss.Value = New Decimal(New Integer() {4, 0, 0, 196608})
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label23.Location = New System.Drawing.Point(98, 142)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(177, 15)
        Me.Label23.TabIndex = 16
        Me.Label23.Text = "Output Inductor Core Loss"
        '
        'nudSWCoutputInductorDCR
        '
        Me.nudSWCoutputInductorDCR.DecimalPlaces = 1
        Me.nudSWCoutputInductorDCR.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudSWCoutputInductorDCR.Location = New System.Drawing.Point(281, 111)
        Me.nudSWCoutputInductorDCR.Name = "nudSWCoutputInductorDCR"
        Me.nudSWCoutputInductorDCR.Size = New System.Drawing.Size(60, 22)
        Me.nudSWCoutputInductorDCR.TabIndex = 15
        Me.nudSWCoutputInductorDCR.Value = New Decimal(New Integer() {81, 0, 0, 65536})
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label24.Location = New System.Drawing.Point(135, 114)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(140, 15)
        Me.Label24.TabIndex = 13
        Me.Label24.Text = "Output Inductor DCR"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label25.Location = New System.Drawing.Point(342, 114)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(27, 15)
        Me.Label25.TabIndex = 14
        Me.Label25.Text = "mΩ"
        '
        'nudSWCoutputInductance
        '
        Me.nudSWCoutputInductance.DecimalPlaces = 1
        Me.nudSWCoutputInductance.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudSWCoutputInductance.Location = New System.Drawing.Point(281, 83)
        Me.nudSWCoutputInductance.Name = "nudSWCoutputInductance"
        Me.nudSWCoutputInductance.Size = New System.Drawing.Size(60, 22)
        Me.nudSWCoutputInductance.TabIndex = 12
        Me.nudSWCoutputInductance.Value = New Decimal(New Integer() {15, 0, 0, 65536})
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label26.Location = New System.Drawing.Point(151, 86)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(124, 15)
        Me.Label26.TabIndex = 10
        Me.Label26.Text = "Output Inductance" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label27.Location = New System.Drawing.Point(342, 86)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(24, 15)
        Me.Label27.TabIndex = 11
        Me.Label27.Text = "µH"
        '
        'nudSWCFsw
        '
        Me.nudSWCFsw.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudSWCFsw.Location = New System.Drawing.Point(282, 53)
        Me.nudSWCFsw.Maximum = New Decimal(New Integer() {2000, 0, 0, 0})
        Me.nudSWCFsw.Name = "nudSWCFsw"
        Me.nudSWCFsw.Size = New System.Drawing.Size(60, 22)
        Me.nudSWCFsw.TabIndex = 9
        Me.nudSWCFsw.Value = New Decimal(New Integer() {800, 0, 0, 0})
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label28.Location = New System.Drawing.Point(138, 56)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(138, 15)
        Me.Label28.TabIndex = 7
        Me.Label28.Text = "Switching Frequency"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label29.Location = New System.Drawing.Point(343, 56)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(32, 15)
        Me.Label29.TabIndex = 8
        Me.Label29.Text = "kHz"
        '
        'nudSWCVout
        '
        Me.nudSWCVout.DecimalPlaces = 3
        Me.nudSWCVout.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudSWCVout.Location = New System.Drawing.Point(50, 54)
        Me.nudSWCVout.Name = "nudSWCVout"
        Me.nudSWCVout.Size = New System.Drawing.Size(60, 22)
        Me.nudSWCVout.TabIndex = 6
        Me.nudSWCVout.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label30.Location = New System.Drawing.Point(6, 57)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(38, 15)
        Me.Label30.TabIndex = 4
        Me.Label30.Text = "Vout"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label31.Location = New System.Drawing.Point(112, 56)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(16, 15)
        Me.Label31.TabIndex = 5
        Me.Label31.Text = "V"
        '
        'nudSWCVin
        '
        Me.nudSWCVin.DecimalPlaces = 1
        Me.nudSWCVin.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudSWCVin.Location = New System.Drawing.Point(50, 23)
        Me.nudSWCVin.Name = "nudSWCVin"
        Me.nudSWCVin.Size = New System.Drawing.Size(60, 22)
        Me.nudSWCVin.TabIndex = 3
        Me.nudSWCVin.Value = New Decimal(New Integer() {6, 0, 0, 0})
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label32.Location = New System.Drawing.Point(17, 25)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(27, 15)
        Me.Label32.TabIndex = 0
        Me.Label32.Text = "Vin"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label33.Location = New System.Drawing.Point(112, 25)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(16, 15)
        Me.Label33.TabIndex = 2
        Me.Label33.Text = "V"
        '
        'grpSWB
        '
        Me.grpSWB.Controls.Add(Me.Label71)
        Me.grpSWB.Controls.Add(Me.nudSWBMaxCurrent)
        Me.grpSWB.Controls.Add(Me.Label61)
        Me.grpSWB.Controls.Add(Me.Label62)
        Me.grpSWB.Controls.Add(Me.nudSWBoutputInductorCoreLoss)
        Me.grpSWB.Controls.Add(Me.Label12)
        Me.grpSWB.Controls.Add(Me.nudSWBoutputInductorDCR)
        Me.grpSWB.Controls.Add(Me.Label13)
        Me.grpSWB.Controls.Add(Me.Label14)
        Me.grpSWB.Controls.Add(Me.nudSWBoutputInductance)
        Me.grpSWB.Controls.Add(Me.Label15)
        Me.grpSWB.Controls.Add(Me.Label16)
        Me.grpSWB.Controls.Add(Me.nudSWBFsw)
        Me.grpSWB.Controls.Add(Me.Label17)
        Me.grpSWB.Controls.Add(Me.Label18)
        Me.grpSWB.Controls.Add(Me.nudSWBVout)
        Me.grpSWB.Controls.Add(Me.Label19)
        Me.grpSWB.Controls.Add(Me.Label20)
        Me.grpSWB.Controls.Add(Me.nudSWBVin)
        Me.grpSWB.Controls.Add(Me.Label21)
        Me.grpSWB.Controls.Add(Me.Label22)
        Me.grpSWB.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpSWB.ForeColor = System.Drawing.Color.Blue
        Me.grpSWB.Location = New System.Drawing.Point(14, 240)
        Me.grpSWB.Name = "grpSWB"
        Me.grpSWB.Size = New System.Drawing.Size(379, 142)
        Me.grpSWB.TabIndex = 15
        Me.grpSWB.TabStop = False
        Me.grpSWB.Text = "Switcher B"
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label71.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label71.Location = New System.Drawing.Point(343, 110)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(18, 15)
        Me.Label71.TabIndex = 31
        Me.Label71.Text = "W"
        '
        'nudSWBMaxCurrent
        '
        Me.nudSWBMaxCurrent.DecimalPlaces = 1
        Me.nudSWBMaxCurrent.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudSWBMaxCurrent.Location = New System.Drawing.Point(282, 23)
        Me.nudSWBMaxCurrent.Name = "nudSWBMaxCurrent"
        Me.nudSWBMaxCurrent.Size = New System.Drawing.Size(60, 22)
        Me.nudSWBMaxCurrent.TabIndex = 30
        Me.nudSWBMaxCurrent.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label61.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label61.Location = New System.Drawing.Point(191, 26)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(85, 15)
        Me.Label61.TabIndex = 28
        Me.Label61.Text = "Max Current"
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label62.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label62.Location = New System.Drawing.Point(344, 26)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(16, 15)
        Me.Label62.TabIndex = 29
        Me.Label62.Text = "A"
        '
        'nudSWBoutputInductorCoreLoss
        '
        Me.nudSWBoutputInductorCoreLoss.DecimalPlaces = 3
        Me.nudSWBoutputInductorCoreLoss.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudSWBoutputInductorCoreLoss.Location = New System.Drawing.Point(281, 107)
        Me.nudSWBoutputInductorCoreLoss.Name = "nudSWBoutputInductorCoreLoss"
        Me.nudSWBoutputInductorCoreLoss.Size = New System.Drawing.Size(60, 22)
        Me.nudSWBoutputInductorCoreLoss.TabIndex = 18
        Me.nudSWBoutputInductorCoreLoss.Value = New Decimal(New Integer() {4, 0, 0, 196608})
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(98, 110)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(177, 15)
        Me.Label12.TabIndex = 16
        Me.Label12.Text = "Output Inductor Core Loss"
        '
        'nudSWBoutputInductorDCR
        '
        Me.nudSWBoutputInductorDCR.DecimalPlaces = 1
        Me.nudSWBoutputInductorDCR.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudSWBoutputInductorDCR.Location = New System.Drawing.Point(281, 79)
        Me.nudSWBoutputInductorDCR.Name = "nudSWBoutputInductorDCR"
        Me.nudSWBoutputInductorDCR.Size = New System.Drawing.Size(60, 22)
        Me.nudSWBoutputInductorDCR.TabIndex = 15
        Me.nudSWBoutputInductorDCR.Value = New Decimal(New Integer() {81, 0, 0, 65536})
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(135, 82)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(140, 15)
        Me.Label13.TabIndex = 13
        Me.Label13.Text = "Output Inductor DCR"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(342, 82)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(27, 15)
        Me.Label14.TabIndex = 14
        Me.Label14.Text = "mΩ"
        '
        'nudSWBoutputInductance
        '
        Me.nudSWBoutputInductance.DecimalPlaces = 1
        Me.nudSWBoutputInductance.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudSWBoutputInductance.Location = New System.Drawing.Point(281, 51)
        Me.nudSWBoutputInductance.Name = "nudSWBoutputInductance"
        Me.nudSWBoutputInductance.Size = New System.Drawing.Size(60, 22)
        Me.nudSWBoutputInductance.TabIndex = 12
        Me.nudSWBoutputInductance.Value = New Decimal(New Integer() {15, 0, 0, 65536})
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(151, 54)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(124, 15)
        Me.Label15.TabIndex = 10
        Me.Label15.Text = "Output Inductance" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(342, 54)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(24, 15)
        Me.Label16.TabIndex = 11
        Me.Label16.Text = "µH"
        '
        'nudSWBFsw
        '
        Me.nudSWBFsw.Enabled = False
        Me.nudSWBFsw.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudSWBFsw.Location = New System.Drawing.Point(281, 135)
        Me.nudSWBFsw.Maximum = New Decimal(New Integer() {2000, 0, 0, 0})
        Me.nudSWBFsw.Name = "nudSWBFsw"
        Me.nudSWBFsw.Size = New System.Drawing.Size(60, 22)
        Me.nudSWBFsw.TabIndex = 9
        Me.nudSWBFsw.Value = New Decimal(New Integer() {800, 0, 0, 0})
        Me.nudSWBFsw.Visible = False
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label17.Location = New System.Drawing.Point(137, 138)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(138, 15)
        Me.Label17.TabIndex = 7
        Me.Label17.Text = "Switching Frequency"
        Me.Label17.Visible = False
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label18.Location = New System.Drawing.Point(342, 138)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(32, 15)
        Me.Label18.TabIndex = 8
        Me.Label18.Text = "kHz"
        Me.Label18.Visible = False
        '
        'nudSWBVout
        '
        Me.nudSWBVout.DecimalPlaces = 3
        Me.nudSWBVout.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudSWBVout.Location = New System.Drawing.Point(50, 51)
        Me.nudSWBVout.Name = "nudSWBVout"
        Me.nudSWBVout.Size = New System.Drawing.Size(60, 22)
        Me.nudSWBVout.TabIndex = 6
        Me.nudSWBVout.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label19.Location = New System.Drawing.Point(6, 54)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(38, 15)
        Me.Label19.TabIndex = 4
        Me.Label19.Text = "Vout"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label20.Location = New System.Drawing.Point(112, 53)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(16, 15)
        Me.Label20.TabIndex = 5
        Me.Label20.Text = "V"
        '
        'nudSWBVin
        '
        Me.nudSWBVin.DecimalPlaces = 1
        Me.nudSWBVin.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudSWBVin.Location = New System.Drawing.Point(50, 23)
        Me.nudSWBVin.Name = "nudSWBVin"
        Me.nudSWBVin.Size = New System.Drawing.Size(60, 22)
        Me.nudSWBVin.TabIndex = 3
        Me.nudSWBVin.Value = New Decimal(New Integer() {12, 0, 0, 0})
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label21.Location = New System.Drawing.Point(17, 25)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(27, 15)
        Me.Label21.TabIndex = 0
        Me.Label21.Text = "Vin"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label22.Location = New System.Drawing.Point(112, 25)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(16, 15)
        Me.Label22.TabIndex = 2
        Me.Label22.Text = "V"
        '
        'grpSWA
        '
        Me.grpSWA.Controls.Add(Me.Label70)
        Me.grpSWA.Controls.Add(Me.nudSWAMaxCurrent)
        Me.grpSWA.Controls.Add(Me.Label65)
        Me.grpSWA.Controls.Add(Me.Label66)
        Me.grpSWA.Controls.Add(Me.chkHalfSWCFsw)
        Me.grpSWA.Controls.Add(Me.nudSWAoutputInductorCoreLoss)
        Me.grpSWA.Controls.Add(Me.Label11)
        Me.grpSWA.Controls.Add(Me.nudSWAoutputInductorDCR)
        Me.grpSWA.Controls.Add(Me.Label9)
        Me.grpSWA.Controls.Add(Me.Label10)
        Me.grpSWA.Controls.Add(Me.nudSWAoutputInductance)
        Me.grpSWA.Controls.Add(Me.Label7)
        Me.grpSWA.Controls.Add(Me.Label8)
        Me.grpSWA.Controls.Add(Me.nudSWAFsw)
        Me.grpSWA.Controls.Add(Me.Label5)
        Me.grpSWA.Controls.Add(Me.Label6)
        Me.grpSWA.Controls.Add(Me.nudSWAVout)
        Me.grpSWA.Controls.Add(Me.Label2)
        Me.grpSWA.Controls.Add(Me.Label4)
        Me.grpSWA.Controls.Add(Me.nudSWAVin)
        Me.grpSWA.Controls.Add(Me.Label1)
        Me.grpSWA.Controls.Add(Me.Label3)
        Me.grpSWA.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpSWA.ForeColor = System.Drawing.Color.Blue
        Me.grpSWA.Location = New System.Drawing.Point(13, 58)
        Me.grpSWA.Name = "grpSWA"
        Me.grpSWA.Size = New System.Drawing.Size(379, 168)
        Me.grpSWA.TabIndex = 14
        Me.grpSWA.TabStop = False
        Me.grpSWA.Text = "Switcher A"
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label70.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label70.Location = New System.Drawing.Point(343, 110)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(18, 15)
        Me.Label70.TabIndex = 31
        Me.Label70.Text = "W"
        '
        'nudSWAMaxCurrent
        '
        Me.nudSWAMaxCurrent.DecimalPlaces = 1
        Me.nudSWAMaxCurrent.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudSWAMaxCurrent.Location = New System.Drawing.Point(282, 23)
        Me.nudSWAMaxCurrent.Name = "nudSWAMaxCurrent"
        Me.nudSWAMaxCurrent.Size = New System.Drawing.Size(60, 22)
        Me.nudSWAMaxCurrent.TabIndex = 30
        Me.nudSWAMaxCurrent.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label65.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label65.Location = New System.Drawing.Point(191, 26)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(85, 15)
        Me.Label65.TabIndex = 28
        Me.Label65.Text = "Max Current"
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label66.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label66.Location = New System.Drawing.Point(344, 26)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(16, 15)
        Me.Label66.TabIndex = 29
        Me.Label66.Text = "A"
        '
        'chkHalfSWCFsw
        '
        Me.chkHalfSWCFsw.AutoSize = True
        Me.chkHalfSWCFsw.ForeColor = System.Drawing.Color.Black
        Me.chkHalfSWCFsw.Location = New System.Drawing.Point(100, 135)
        Me.chkHalfSWCFsw.Name = "chkHalfSWCFsw"
        Me.chkHalfSWCFsw.Size = New System.Drawing.Size(264, 20)
        Me.chkHalfSWCFsw.TabIndex = 19
        Me.chkHalfSWCFsw.Text = "Use 1/2 Switcher C Switching Frequency" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.chkHalfSWCFsw.UseVisualStyleBackColor = True
        '
        'nudSWAoutputInductorCoreLoss
        '
        Me.nudSWAoutputInductorCoreLoss.DecimalPlaces = 3
        Me.nudSWAoutputInductorCoreLoss.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudSWAoutputInductorCoreLoss.Location = New System.Drawing.Point(282, 107)
        Me.nudSWAoutputInductorCoreLoss.Name = "nudSWAoutputInductorCoreLoss"
        Me.nudSWAoutputInductorCoreLoss.Size = New System.Drawing.Size(60, 22)
        Me.nudSWAoutputInductorCoreLoss.TabIndex = 18
        Me.nudSWAoutputInductorCoreLoss.Value = New Decimal(New Integer() {4, 0, 0, 196608})
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(99, 110)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(177, 15)
        Me.Label11.TabIndex = 16
        Me.Label11.Text = "Output Inductor Core Loss"
        '
        'nudSWAoutputInductorDCR
        '
        Me.nudSWAoutputInductorDCR.DecimalPlaces = 1
        Me.nudSWAoutputInductorDCR.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudSWAoutputInductorDCR.Location = New System.Drawing.Point(282, 79)
        Me.nudSWAoutputInductorDCR.Name = "nudSWAoutputInductorDCR"
        Me.nudSWAoutputInductorDCR.Size = New System.Drawing.Size(60, 22)
        Me.nudSWAoutputInductorDCR.TabIndex = 15
        Me.nudSWAoutputInductorDCR.Value = New Decimal(New Integer() {81, 0, 0, 65536})
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(136, 82)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(140, 15)
        Me.Label9.TabIndex = 13
        Me.Label9.Text = "Output Inductor DCR"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(343, 82)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(27, 15)
        Me.Label10.TabIndex = 14
        Me.Label10.Text = "mΩ"
        '
        'nudSWAoutputInductance
        '
        Me.nudSWAoutputInductance.DecimalPlaces = 1
        Me.nudSWAoutputInductance.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudSWAoutputInductance.Location = New System.Drawing.Point(282, 51)
        Me.nudSWAoutputInductance.Name = "nudSWAoutputInductance"
        Me.nudSWAoutputInductance.Size = New System.Drawing.Size(60, 22)
        Me.nudSWAoutputInductance.TabIndex = 12
        Me.nudSWAoutputInductance.Value = New Decimal(New Integer() {15, 0, 0, 65536})
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(152, 54)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(124, 15)
        Me.Label7.TabIndex = 10
        Me.Label7.Text = "Output Inductance" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(343, 54)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(24, 15)
        Me.Label8.TabIndex = 11
        Me.Label8.Text = "µH"
        '
        'nudSWAFsw
        '
        Me.nudSWAFsw.Enabled = False
        Me.nudSWAFsw.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudSWAFsw.Location = New System.Drawing.Point(282, 161)
        Me.nudSWAFsw.Maximum = New Decimal(New Integer() {2000, 0, 0, 0})
        Me.nudSWAFsw.Name = "nudSWAFsw"
        Me.nudSWAFsw.Size = New System.Drawing.Size(60, 22)
        Me.nudSWAFsw.TabIndex = 9
        Me.nudSWAFsw.Value = New Decimal(New Integer() {800, 0, 0, 0})
        Me.nudSWAFsw.Visible = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(138, 164)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(138, 15)
        Me.Label5.TabIndex = 7
        Me.Label5.Text = "Switching Frequency"
        Me.Label5.Visible = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(343, 164)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(32, 15)
        Me.Label6.TabIndex = 8
        Me.Label6.Text = "kHz"
        Me.Label6.Visible = False
        '
        'nudSWAVout
        '
        Me.nudSWAVout.DecimalPlaces = 3
        Me.nudSWAVout.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudSWAVout.Location = New System.Drawing.Point(50, 51)
        Me.nudSWAVout.Name = "nudSWAVout"
        Me.nudSWAVout.Size = New System.Drawing.Size(60, 22)
        Me.nudSWAVout.TabIndex = 6
        Me.nudSWAVout.Value = New Decimal(New Integer() {7, 0, 0, 65536})
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(6, 54)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(38, 15)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Vout"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(112, 53)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(16, 15)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "V"
        '
        'nudSWAVin
        '
        Me.nudSWAVin.DecimalPlaces = 1
        Me.nudSWAVin.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudSWAVin.Location = New System.Drawing.Point(50, 23)
        Me.nudSWAVin.Name = "nudSWAVin"
        Me.nudSWAVin.Size = New System.Drawing.Size(60, 22)
        Me.nudSWAVin.TabIndex = 3
        Me.nudSWAVin.Value = New Decimal(New Integer() {8, 0, 0, 0})
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(17, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(27, 15)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Vin"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(112, 25)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(16, 15)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "V"
        '
        'nudTambient
        '
        Me.nudTambient.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudTambient.Location = New System.Drawing.Point(71, 19)
        Me.nudTambient.Name = "nudTambient"
        Me.nudTambient.Size = New System.Drawing.Size(60, 22)
        Me.nudTambient.TabIndex = 27
        Me.nudTambient.Value = New Decimal(New Integer() {25, 0, 0, 0})
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label67.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label67.Location = New System.Drawing.Point(1, 21)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(64, 15)
        Me.Label67.TabIndex = 25
        Me.Label67.Text = "Tambient"
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label68.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label68.Location = New System.Drawing.Point(129, 20)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(20, 15)
        Me.Label68.TabIndex = 26
        Me.Label68.Text = "°C"
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label47.Location = New System.Drawing.Point(188, 20)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(58, 15)
        Me.Label47.TabIndex = 28
        Me.Label47.Text = "Air Flow"
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label48.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label48.Location = New System.Drawing.Point(331, 20)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(32, 15)
        Me.Label48.TabIndex = 29
        Me.Label48.Text = "LFM"
        '
        'cboAirFlow
        '
        Me.cboAirFlow.FormattingEnabled = True
        Me.cboAirFlow.Items.AddRange(New Object() {"400", "300", "200", "100", "50", "0"})
        Me.cboAirFlow.Location = New System.Drawing.Point(252, 18)
        Me.cboAirFlow.Name = "cboAirFlow"
        Me.cboAirFlow.Size = New System.Drawing.Size(73, 23)
        Me.cboAirFlow.TabIndex = 30
        Me.cboAirFlow.Text = "400"
        '
        'chkExternal5V
        '
        Me.chkExternal5V.AutoSize = True
        Me.chkExternal5V.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkExternal5V.Location = New System.Drawing.Point(191, 47)
        Me.chkExternal5V.Name = "chkExternal5V"
        Me.chkExternal5V.Size = New System.Drawing.Size(126, 19)
        Me.chkExternal5V.TabIndex = 31
        Me.chkExternal5V.Text = "Use External 5V"
        Me.chkExternal5V.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.nudVsupply)
        Me.GroupBox1.Controls.Add(Me.lblControllerVsupply)
        Me.GroupBox1.Controls.Add(Me.Label60)
        Me.GroupBox1.Controls.Add(Me.cboAirFlow)
        Me.GroupBox1.Controls.Add(Me.chkExternal5V)
        Me.GroupBox1.Controls.Add(Me.Label67)
        Me.GroupBox1.Controls.Add(Me.Label47)
        Me.GroupBox1.Controls.Add(Me.nudTambient)
        Me.GroupBox1.Controls.Add(Me.Label48)
        Me.GroupBox1.Controls.Add(Me.Label68)
        Me.GroupBox1.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox1.Location = New System.Drawing.Point(413, 13)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(379, 78)
        Me.GroupBox1.TabIndex = 32
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Controller"
        '
        'nudVsupply
        '
        Me.nudVsupply.DecimalPlaces = 1
        Me.nudVsupply.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudVsupply.Location = New System.Drawing.Point(71, 47)
        Me.nudVsupply.Name = "nudVsupply"
        Me.nudVsupply.Size = New System.Drawing.Size(60, 22)
        Me.nudVsupply.TabIndex = 34
        Me.nudVsupply.Value = New Decimal(New Integer() {6, 0, 0, 0})
        '
        'lblControllerVsupply
        '
        Me.lblControllerVsupply.AutoSize = True
        Me.lblControllerVsupply.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblControllerVsupply.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblControllerVsupply.Location = New System.Drawing.Point(8, 49)
        Me.lblControllerVsupply.Name = "lblControllerVsupply"
        Me.lblControllerVsupply.Size = New System.Drawing.Size(57, 15)
        Me.lblControllerVsupply.TabIndex = 32
        Me.lblControllerVsupply.Text = "Vsupply"
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label60.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label60.Location = New System.Drawing.Point(133, 49)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(16, 15)
        Me.Label60.TabIndex = 33
        Me.Label60.Text = "V"
        '
        'chkEnableSWC
        '
        Me.chkEnableSWC.AutoSize = True
        Me.chkEnableSWC.Checked = True
        Me.chkEnableSWC.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkEnableSWC.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkEnableSWC.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkEnableSWC.Location = New System.Drawing.Point(165, 14)
        Me.chkEnableSWC.Name = "chkEnableSWC"
        Me.chkEnableSWC.Size = New System.Drawing.Size(54, 19)
        Me.chkEnableSWC.TabIndex = 33
        Me.chkEnableSWC.Text = "SWC"
        Me.chkEnableSWC.UseVisualStyleBackColor = True
        '
        'chkEnableSWA
        '
        Me.chkEnableSWA.AutoSize = True
        Me.chkEnableSWA.Checked = True
        Me.chkEnableSWA.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkEnableSWA.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkEnableSWA.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkEnableSWA.Location = New System.Drawing.Point(14, 16)
        Me.chkEnableSWA.Name = "chkEnableSWA"
        Me.chkEnableSWA.Size = New System.Drawing.Size(54, 19)
        Me.chkEnableSWA.TabIndex = 34
        Me.chkEnableSWA.Text = "SWA"
        Me.chkEnableSWA.UseVisualStyleBackColor = True
        '
        'chkEnableSWB
        '
        Me.chkEnableSWB.AutoSize = True
        Me.chkEnableSWB.Checked = True
        Me.chkEnableSWB.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkEnableSWB.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkEnableSWB.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkEnableSWB.Location = New System.Drawing.Point(90, 14)
        Me.chkEnableSWB.Name = "chkEnableSWB"
        Me.chkEnableSWB.Size = New System.Drawing.Size(53, 19)
        Me.chkEnableSWB.TabIndex = 34
        Me.chkEnableSWB.Text = "SWB"
        Me.chkEnableSWB.UseVisualStyleBackColor = True
        '
        'chkEnableSWD
        '
        Me.chkEnableSWD.AutoSize = True
        Me.chkEnableSWD.Checked = True
        Me.chkEnableSWD.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkEnableSWD.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkEnableSWD.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkEnableSWD.Location = New System.Drawing.Point(241, 14)
        Me.chkEnableSWD.Name = "chkEnableSWD"
        Me.chkEnableSWD.Size = New System.Drawing.Size(55, 19)
        Me.chkEnableSWD.TabIndex = 35
        Me.chkEnableSWD.Text = "SWD"
        Me.chkEnableSWD.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.chkEnableLDO)
        Me.GroupBox2.Controls.Add(Me.chkEnableSWD)
        Me.GroupBox2.Controls.Add(Me.chkEnableSWC)
        Me.GroupBox2.Controls.Add(Me.chkEnableSWB)
        Me.GroupBox2.Controls.Add(Me.chkEnableSWA)
        Me.GroupBox2.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox2.Location = New System.Drawing.Point(14, 13)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(379, 39)
        Me.GroupBox2.TabIndex = 33
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Select Loops"
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'btnSaveSettings
        '
        Me.btnSaveSettings.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSaveSettings.Location = New System.Drawing.Point(607, 460)
        Me.btnSaveSettings.Name = "btnSaveSettings"
        Me.btnSaveSettings.Size = New System.Drawing.Size(149, 49)
        Me.btnSaveSettings.TabIndex = 34
        Me.btnSaveSettings.Text = "Save Settings"
        Me.btnSaveSettings.UseVisualStyleBackColor = True
        '
        'RockyR2EfficiencyTool
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(808, 539)
        Me.Controls.Add(Me.btnSaveSettings)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.grpLDO)
        Me.Controls.Add(Me.grpSWD)
        Me.Controls.Add(Me.grpSWC)
        Me.Controls.Add(Me.grpSWB)
        Me.Controls.Add(Me.grpSWA)
        Me.Controls.Add(Me.btnEfficiencySweep)
        Me.MaximumSize = New System.Drawing.Size(824, 577)
        Me.MinimumSize = New System.Drawing.Size(824, 577)
        Me.Name = "RockyR2EfficiencyTool"
        Me.Text = "Rocky R2 Efficiency Tool"
        Me.grpLDO.ResumeLayout(False)
        Me.grpLDO.PerformLayout()
        CType(Me.nudLDOMaxCurrent, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLDOFsw, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLDOVout, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLDOVin, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpSWD.ResumeLayout(False)
        Me.grpSWD.PerformLayout()
        CType(Me.nudSWDMaxCurrent, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSWDoutputInductorCoreLoss, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSWDoutputInductorDCR, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSWDoutputInductance, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSWDFsw, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSWDVout, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSWDVin, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpSWC.ResumeLayout(False)
        Me.grpSWC.PerformLayout()
        CType(Me.nudSWCMaxCurrent, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSWCoutputInductorCoreLoss, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSWCoutputInductorDCR, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSWCoutputInductance, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSWCFsw, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSWCVout, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSWCVin, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpSWB.ResumeLayout(False)
        Me.grpSWB.PerformLayout()
        CType(Me.nudSWBMaxCurrent, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSWBoutputInductorCoreLoss, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSWBoutputInductorDCR, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSWBoutputInductance, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSWBFsw, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSWBVout, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSWBVin, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpSWA.ResumeLayout(False)
        Me.grpSWA.PerformLayout()
        CType(Me.nudSWAMaxCurrent, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSWAoutputInductorCoreLoss, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSWAoutputInductorDCR, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSWAoutputInductance, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSWAFsw, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSWAVout, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSWAVin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudTambient, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.nudVsupply, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents btnEfficiencySweep As System.Windows.Forms.Button
    Friend WithEvents grpLDO As System.Windows.Forms.GroupBox
    Friend WithEvents nudLDOMaxCurrent As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents nudLDOFsw As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents nudLDOVout As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents nudLDOVin As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents chkEnableLDO As System.Windows.Forms.CheckBox
    Friend WithEvents grpSWD As System.Windows.Forms.GroupBox
    Friend WithEvents Label72 As System.Windows.Forms.Label
    Friend WithEvents nudSWDMaxCurrent As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents nudSWDoutputInductorCoreLoss As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents nudSWDoutputInductorDCR As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents nudSWDoutputInductance As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents nudSWDFsw As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents nudSWDVout As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents nudSWDVin As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents grpSWC As System.Windows.Forms.GroupBox
    Friend WithEvents Label69 As System.Windows.Forms.Label
    Friend WithEvents nudSWCMaxCurrent As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents nudSWCoutputInductorCoreLoss As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents nudSWCoutputInductorDCR As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents nudSWCoutputInductance As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents nudSWCFsw As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents nudSWCVout As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents nudSWCVin As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents grpSWB As System.Windows.Forms.GroupBox
    Friend WithEvents Label71 As System.Windows.Forms.Label
    Friend WithEvents nudSWBMaxCurrent As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label61 As System.Windows.Forms.Label
    Friend WithEvents Label62 As System.Windows.Forms.Label
    Friend WithEvents nudSWBoutputInductorCoreLoss As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents nudSWBoutputInductorDCR As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents nudSWBoutputInductance As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents nudSWBFsw As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents nudSWBVout As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents nudSWBVin As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents grpSWA As System.Windows.Forms.GroupBox
    Friend WithEvents Label70 As System.Windows.Forms.Label
    Friend WithEvents nudSWAMaxCurrent As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label65 As System.Windows.Forms.Label
    Friend WithEvents Label66 As System.Windows.Forms.Label
    Friend WithEvents chkHalfSWCFsw As System.Windows.Forms.CheckBox
    Friend WithEvents nudSWAoutputInductorCoreLoss As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents nudSWAoutputInductorDCR As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents nudSWAoutputInductance As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents nudSWAFsw As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents nudSWAVout As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents nudSWAVin As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents nudTambient As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label67 As System.Windows.Forms.Label
    Friend WithEvents Label68 As System.Windows.Forms.Label
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents cboAirFlow As System.Windows.Forms.ComboBox
    Friend WithEvents chkExternal5V As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents nudVsupply As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblControllerVsupply As System.Windows.Forms.Label
    Friend WithEvents Label60 As System.Windows.Forms.Label
    Friend WithEvents chkEnableSWC As System.Windows.Forms.CheckBox
    Friend WithEvents chkEnableSWA As System.Windows.Forms.CheckBox
    Friend WithEvents chkEnableSWB As System.Windows.Forms.CheckBox
    Friend WithEvents chkEnableSWD As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents btnSaveSettings As System.Windows.Forms.Button
End Class
