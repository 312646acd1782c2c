Partial Class RockyR2VoutVinAdvancedDesignWizard
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.nudSWAVinUVWarnLimit = New System.Windows.Forms.NumericUpDown()
        Me.lblSWAVinUVWarnLimitUnit = New System.Windows.Forms.Label()
        Me.lblVinUVWarnLimit = New System.Windows.Forms.Label()
        Me.nudSWAVinOff = New System.Windows.Forms.NumericUpDown()
        Me.lblSWAVinOffuNIT = New System.Windows.Forms.Label()
        Me.lblVinOff = New System.Windows.Forms.Label()
        Me.nudSWAVinOn = New System.Windows.Forms.NumericUpDown()
        Me.lblSWAVinOnUnit = New System.Windows.Forms.Label()
        Me.lblVinOn = New System.Windows.Forms.Label()
        Me.nudSWAPowerGoodOff = New System.Windows.Forms.NumericUpDown()
        Me.lblSWAPowerGoodOffUnit = New System.Windows.Forms.Label()
        Me.lblPowerGoodOff = New System.Windows.Forms.Label()
        Me.nudSWAPowerGoodOn = New System.Windows.Forms.NumericUpDown()
        Me.lblSWAPowerGoodOnUnit = New System.Windows.Forms.Label()
        Me.lblPowerGoodOn = New System.Windows.Forms.Label()
        Me.nudSWAOvWarnLimit = New System.Windows.Forms.NumericUpDown()
        Me.lblSWAOvWarnLimitUnit = New System.Windows.Forms.Label()
        Me.lblOvWarnLimit = New System.Windows.Forms.Label()
        Me.nudSWAOvFaultLimit = New System.Windows.Forms.NumericUpDown()
        Me.lblSWAOvFaultLimitUnit = New System.Windows.Forms.Label()
        Me.lblOvFaultLimit = New System.Windows.Forms.Label()
        Me.radSWAScaleLoop0p5 = New System.Windows.Forms.RadioButton()
        Me.radSWAScaleLoop1 = New System.Windows.Forms.RadioButton()
        Me.lblScaleLoop = New System.Windows.Forms.Label()
        Me.nudSWAMarginLow = New System.Windows.Forms.NumericUpDown()
        Me.lblSWAMarginLowUnit = New System.Windows.Forms.Label()
        Me.lblMarginLow = New System.Windows.Forms.Label()
        Me.nudSWAMarginHigh = New System.Windows.Forms.NumericUpDown()
        Me.lblSWAMarginHighUnit = New System.Windows.Forms.Label()
        Me.lblMarginHigh = New System.Windows.Forms.Label()
        Me.nudSWAVoutMax = New System.Windows.Forms.NumericUpDown()
        Me.lblSWAVoutMaxUnit = New System.Windows.Forms.Label()
        Me.lblVoutMax = New System.Windows.Forms.Label()
        Me.lblSWAVoutTrimUnit = New System.Windows.Forms.Label()
        Me.nudSWAVoutTrim = New System.Windows.Forms.NumericUpDown()
        Me.lblVoutTrim = New System.Windows.Forms.Label()
        Me.lblSWAVoutCommandUnit = New System.Windows.Forms.Label()
        Me.nudSWAVoutCommand = New System.Windows.Forms.NumericUpDown()
        Me.lblVoutCommand = New System.Windows.Forms.Label()
        Me.radSWAModeNeg12 = New System.Windows.Forms.RadioButton()
        Me.radSWAModeNeg9 = New System.Windows.Forms.RadioButton()
        Me.radSWAModeNeg8 = New System.Windows.Forms.RadioButton()
        Me.lblVoutMode = New System.Windows.Forms.Label()
        Me.lblSWA = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.lblSWB = New System.Windows.Forms.Label()
        Me.nudSWBVinUVWarnLimit = New System.Windows.Forms.NumericUpDown()
        Me.lblSWBVinUVWarnLimitUnit = New System.Windows.Forms.Label()
        Me.nudSWBVinOff = New System.Windows.Forms.NumericUpDown()
        Me.lblSWBVinOffuNIT = New System.Windows.Forms.Label()
        Me.nudSWBVinOn = New System.Windows.Forms.NumericUpDown()
        Me.lblSWBVinOnUnit = New System.Windows.Forms.Label()
        Me.nudSWBPowerGoodOff = New System.Windows.Forms.NumericUpDown()
        Me.lblSWBPowerGoodOffUnit = New System.Windows.Forms.Label()
        Me.nudSWBPowerGoodOn = New System.Windows.Forms.NumericUpDown()
        Me.lblSWBPowerGoodOnUnit = New System.Windows.Forms.Label()
        Me.nudSWBOvWarnLimit = New System.Windows.Forms.NumericUpDown()
        Me.lblSWBOvWarnLimitUnit = New System.Windows.Forms.Label()
        Me.nudSWBOvFaultLimit = New System.Windows.Forms.NumericUpDown()
        Me.lblSWBOvFaultLimitUnit = New System.Windows.Forms.Label()
        Me.radSWBScaleLoop0p5 = New System.Windows.Forms.RadioButton()
        Me.radSWBScaleLoop1 = New System.Windows.Forms.RadioButton()
        Me.nudSWBMarginLow = New System.Windows.Forms.NumericUpDown()
        Me.lblSWBMarginLowUnit = New System.Windows.Forms.Label()
        Me.nudSWBMarginHigh = New System.Windows.Forms.NumericUpDown()
        Me.lblSWBMarginHighUnit = New System.Windows.Forms.Label()
        Me.nudSWBVoutMax = New System.Windows.Forms.NumericUpDown()
        Me.lblSWBVoutMaxUnit = New System.Windows.Forms.Label()
        Me.lblSWBVoutTrimUnit = New System.Windows.Forms.Label()
        Me.nudSWBVoutTrim = New System.Windows.Forms.NumericUpDown()
        Me.lblSWBVoutCommandUnit = New System.Windows.Forms.Label()
        Me.nudSWBVoutCommand = New System.Windows.Forms.NumericUpDown()
        Me.radSWBModeNeg12 = New System.Windows.Forms.RadioButton()
        Me.radSWBModeNeg9 = New System.Windows.Forms.RadioButton()
        Me.radSWBModeNeg8 = New System.Windows.Forms.RadioButton()
        Me.lblSWC = New System.Windows.Forms.Label()
        Me.nudSWCVinUVWarnLimit = New System.Windows.Forms.NumericUpDown()
        Me.lblSWCVinUVWarnLimitUnit = New System.Windows.Forms.Label()
        Me.nudSWCVinOff = New System.Windows.Forms.NumericUpDown()
        Me.lblSWCVinOffuNIT = New System.Windows.Forms.Label()
        Me.nudSWCVinOn = New System.Windows.Forms.NumericUpDown()
        Me.lblSWCVinOnUnit = New System.Windows.Forms.Label()
        Me.nudSWCPowerGoodOff = New System.Windows.Forms.NumericUpDown()
        Me.lblSWCPowerGoodOffUnit = New System.Windows.Forms.Label()
        Me.nudSWCPowerGoodOn = New System.Windows.Forms.NumericUpDown()
        Me.lblSWCPowerGoodOnUnit = New System.Windows.Forms.Label()
        Me.nudSWCOvWarnLimit = New System.Windows.Forms.NumericUpDown()
        Me.lblSWCOvWarnLimitUnit = New System.Windows.Forms.Label()
        Me.nudSWCOvFaultLimit = New System.Windows.Forms.NumericUpDown()
        Me.lblSWCOvFaultLimitUnit = New System.Windows.Forms.Label()
        Me.radSWCScaleLoop0p5 = New System.Windows.Forms.RadioButton()
        Me.radSWCScaleLoop1 = New System.Windows.Forms.RadioButton()
        Me.nudSWCMarginLow = New System.Windows.Forms.NumericUpDown()
        Me.lblSWCMarginLowUnit = New System.Windows.Forms.Label()
        Me.nudSWCMarginHigh = New System.Windows.Forms.NumericUpDown()
        Me.lblSWCMarginHighUnit = New System.Windows.Forms.Label()
        Me.nudSWCVoutMax = New System.Windows.Forms.NumericUpDown()
        Me.lblSWCVoutMaxUnit = New System.Windows.Forms.Label()
        Me.lblSWCVoutTrimUnit = New System.Windows.Forms.Label()
        Me.nudSWCVoutTrim = New System.Windows.Forms.NumericUpDown()
        Me.lblSWCVoutCommandUnit = New System.Windows.Forms.Label()
        Me.nudSWCVoutCommand = New System.Windows.Forms.NumericUpDown()
        Me.radSWCModeNeg12 = New System.Windows.Forms.RadioButton()
        Me.radSWCModeNeg9 = New System.Windows.Forms.RadioButton()
        Me.radSWCModeNeg8 = New System.Windows.Forms.RadioButton()
        Me.lblSWD = New System.Windows.Forms.Label()
        Me.nudSWDVinUVWarnLimit = New System.Windows.Forms.NumericUpDown()
        Me.lblSWDVinUVWarnLimitUnit = New System.Windows.Forms.Label()
        Me.nudSWDVinOff = New System.Windows.Forms.NumericUpDown()
        Me.lblSWDVinOffuNIT = New System.Windows.Forms.Label()
        Me.nudSWDVinOn = New System.Windows.Forms.NumericUpDown()
        Me.lblSWDVinOnUnit = New System.Windows.Forms.Label()
        Me.nudSWDPowerGoodOff = New System.Windows.Forms.NumericUpDown()
        Me.lblSWDPowerGoodOffUnit = New System.Windows.Forms.Label()
        Me.nudSWDPowerGoodOn = New System.Windows.Forms.NumericUpDown()
        Me.lblSWDPowerGoodOnUnit = New System.Windows.Forms.Label()
        Me.nudSWDOvWarnLimit = New System.Windows.Forms.NumericUpDown()
        Me.lblSWDOvWarnLimitUnit = New System.Windows.Forms.Label()
        Me.nudSWDOvFaultLimit = New System.Windows.Forms.NumericUpDown()
        Me.lblSWDOvFaultLimitUnit = New System.Windows.Forms.Label()
        Me.radSWDScaleLoop0p5 = New System.Windows.Forms.RadioButton()
        Me.radSWDScaleLoop1 = New System.Windows.Forms.RadioButton()
        Me.nudSWDMarginLow = New System.Windows.Forms.NumericUpDown()
        Me.lblSWDMarginLowUnit = New System.Windows.Forms.Label()
        Me.nudSWDMarginHigh = New System.Windows.Forms.NumericUpDown()
        Me.lblSWDMarginHighUnit = New System.Windows.Forms.Label()
        Me.nudSWDVoutMax = New System.Windows.Forms.NumericUpDown()
        Me.lblSWDVoutMaxUnit = New System.Windows.Forms.Label()
        Me.lblSWDVoutTrimUnit = New System.Windows.Forms.Label()
        Me.nudSWDVoutTrim = New System.Windows.Forms.NumericUpDown()
        Me.lblSWDVoutCommandUnit = New System.Windows.Forms.Label()
        Me.nudSWDVoutCommand = New System.Windows.Forms.NumericUpDown()
        Me.radSWDModeNeg12 = New System.Windows.Forms.RadioButton()
        Me.radSWDModeNeg9 = New System.Windows.Forms.RadioButton()
        Me.radSWDModeNeg8 = New System.Windows.Forms.RadioButton()
        Me.radSWAVin5 = New System.Windows.Forms.RadioButton()
        Me.radSWAVin9 = New System.Windows.Forms.RadioButton()
        Me.radSWAVin12 = New System.Windows.Forms.RadioButton()
        Me.radSWBVin5 = New System.Windows.Forms.RadioButton()
        Me.radSWBVin9 = New System.Windows.Forms.RadioButton()
        Me.radSWBVin12 = New System.Windows.Forms.RadioButton()
        Me.radSWCVin5 = New System.Windows.Forms.RadioButton()
        Me.radSWCVin9 = New System.Windows.Forms.RadioButton()
        Me.radSWCVin12 = New System.Windows.Forms.RadioButton()
        Me.radSWDVin5 = New System.Windows.Forms.RadioButton()
        Me.radSWDVin9 = New System.Windows.Forms.RadioButton()
        Me.radSWDVin12 = New System.Windows.Forms.RadioButton()
        Me.nudSWDUvWarnLimit = New System.Windows.Forms.NumericUpDown()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.nudSWDUvFaultLimit = New System.Windows.Forms.NumericUpDown()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.nudSWCUvWarnLimit = New System.Windows.Forms.NumericUpDown()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.nudSWCUvFaultLimit = New System.Windows.Forms.NumericUpDown()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.nudSWBUvWarnLimit = New System.Windows.Forms.NumericUpDown()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.nudSWBUvFaultLimit = New System.Windows.Forms.NumericUpDown()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.nudSWAUvWarnLimit = New System.Windows.Forms.NumericUpDown()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.nudSWAUvFaultLimit = New System.Windows.Forms.NumericUpDown()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.nudSWDVinOVFaultLimit = New System.Windows.Forms.NumericUpDown()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.nudSWCVinOVFaultLimit = New System.Windows.Forms.NumericUpDown()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.nudSWBVinOVFaultLimit = New System.Windows.Forms.NumericUpDown()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.nudSWAVinOVFaultLimit = New System.Windows.Forms.NumericUpDown()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.chkFollowAutoValuesVout = New System.Windows.Forms.CheckBox()
        Me.chkFollowAutoValuesVin = New System.Windows.Forms.CheckBox()
        Me.btnSetValues = New System.Windows.Forms.Button()
        Me.lblUvWarnLimit = New System.Windows.Forms.Label()
        Me.lblUvFaultLimit = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.Panel12 = New System.Windows.Forms.Panel()
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.btnLoadValuesFromDevice = New System.Windows.Forms.Button()
        CType(Me.nudSWAVinUVWarnLimit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSWAVinOff, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSWAVinOn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSWAPowerGoodOff, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSWAPowerGoodOn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSWAOvWarnLimit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSWAOvFaultLimit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSWAMarginLow, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSWAMarginHigh, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSWAVoutMax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSWAVoutTrim, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSWAVoutCommand, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSWBVinUVWarnLimit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSWBVinOff, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSWBVinOn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSWBPowerGoodOff, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSWBPowerGoodOn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSWBOvWarnLimit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSWBOvFaultLimit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSWBMarginLow, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSWBMarginHigh, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSWBVoutMax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSWBVoutTrim, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSWBVoutCommand, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSWCVinUVWarnLimit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSWCVinOff, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSWCVinOn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSWCPowerGoodOff, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSWCPowerGoodOn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSWCOvWarnLimit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSWCOvFaultLimit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSWCMarginLow, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSWCMarginHigh, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSWCVoutMax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSWCVoutTrim, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSWCVoutCommand, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSWDVinUVWarnLimit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSWDVinOff, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSWDVinOn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSWDPowerGoodOff, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSWDPowerGoodOn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSWDOvWarnLimit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSWDOvFaultLimit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSWDMarginLow, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSWDMarginHigh, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSWDVoutMax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSWDVoutTrim, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSWDVoutCommand, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSWDUvWarnLimit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSWDUvFaultLimit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSWCUvWarnLimit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSWCUvFaultLimit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSWBUvWarnLimit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSWBUvFaultLimit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSWAUvWarnLimit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSWAUvFaultLimit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSWDVinOVFaultLimit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSWCVinOVFaultLimit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSWBVinOVFaultLimit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSWAVinOVFaultLimit, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.Panel10.SuspendLayout()
        Me.Panel11.SuspendLayout()
        Me.Panel12.SuspendLayout()
        Me.SuspendLayout()
        '
        'nudSWAVinUVWarnLimit
        '
        Me.nudSWAVinUVWarnLimit.DecimalPlaces = 4
        Me.nudSWAVinUVWarnLimit.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudSWAVinUVWarnLimit.Increment = New Decimal(New Integer() {625, 0, 0, 262144})
        Me.nudSWAVinUVWarnLimit.Location = New System.Drawing.Point(192, 538)
        Me.nudSWAVinUVWarnLimit.Maximum = New Decimal(New Integer() {639375, 0, 0, 262144})
        Me.nudSWAVinUVWarnLimit.Name = "nudSWAVinUVWarnLimit"
        Me.nudSWAVinUVWarnLimit.Size = New System.Drawing.Size(86, 23)
        Me.nudSWAVinUVWarnLimit.TabIndex = 88
        Me.ToolTip1.SetToolTip(Me.nudSWAVinUVWarnLimit, "SWA_VIN_UV_WARN_LIMIT")
        '
        'lblSWAVinUVWarnLimitUnit
        '
        Me.lblSWAVinUVWarnLimitUnit.AutoSize = True
        Me.lblSWAVinUVWarnLimitUnit.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSWAVinUVWarnLimitUnit.Location = New System.Drawing.Point(282, 540)
        Me.lblSWAVinUVWarnLimitUnit.Name = "lblSWAVinUVWarnLimitUnit"
        Me.lblSWAVinUVWarnLimitUnit.Size = New System.Drawing.Size(16, 15)
        Me.lblSWAVinUVWarnLimitUnit.TabIndex = 87
        Me.lblSWAVinUVWarnLimitUnit.Text = "V"
        Me.ToolTip1.SetToolTip(Me.lblSWAVinUVWarnLimitUnit, "Switcher A Control")
        '
        'lblVinUVWarnLimit
        '
        Me.lblVinUVWarnLimit.AutoSize = True
        Me.lblVinUVWarnLimit.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVinUVWarnLimit.Location = New System.Drawing.Point(33, 540)
        Me.lblVinUVWarnLimit.Name = "lblVinUVWarnLimit"
        Me.lblVinUVWarnLimit.Size = New System.Drawing.Size(133, 15)
        Me.lblVinUVWarnLimit.TabIndex = 86
        Me.lblVinUVWarnLimit.Text = "VIN_UV_WARN_LIMIT"
        '
        'nudSWAVinOff
        '
        Me.nudSWAVinOff.DecimalPlaces = 2
        Me.nudSWAVinOff.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudSWAVinOff.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.nudSWAVinOff.Location = New System.Drawing.Point(192, 510)
        Me.nudSWAVinOff.Maximum = New Decimal(New Integer() {16, 0, 0, 0})
        Me.nudSWAVinOff.Name = "nudSWAVinOff"
        Me.nudSWAVinOff.Size = New System.Drawing.Size(86, 23)
        Me.nudSWAVinOff.TabIndex = 85
        Me.ToolTip1.SetToolTip(Me.nudSWAVinOff, "SWA_VIN_OFF")
        '
        'lblSWAVinOffuNIT
        '
        Me.lblSWAVinOffuNIT.AutoSize = True
        Me.lblSWAVinOffuNIT.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSWAVinOffuNIT.Location = New System.Drawing.Point(282, 512)
        Me.lblSWAVinOffuNIT.Name = "lblSWAVinOffuNIT"
        Me.lblSWAVinOffuNIT.Size = New System.Drawing.Size(16, 15)
        Me.lblSWAVinOffuNIT.TabIndex = 84
        Me.lblSWAVinOffuNIT.Text = "V"
        Me.ToolTip1.SetToolTip(Me.lblSWAVinOffuNIT, "Switcher A Control")
        '
        'lblVinOff
        '
        Me.lblVinOff.AutoSize = True
        Me.lblVinOff.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVinOff.Location = New System.Drawing.Point(108, 512)
        Me.lblVinOff.Name = "lblVinOff"
        Me.lblVinOff.Size = New System.Drawing.Size(58, 15)
        Me.lblVinOff.TabIndex = 83
        Me.lblVinOff.Text = "VIN_OFF"
        '
        'nudSWAVinOn
        '
        Me.nudSWAVinOn.DecimalPlaces = 2
        Me.nudSWAVinOn.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudSWAVinOn.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.nudSWAVinOn.Location = New System.Drawing.Point(192, 482)
        Me.nudSWAVinOn.Maximum = New Decimal(New Integer() {16, 0, 0, 0})
        Me.nudSWAVinOn.Name = "nudSWAVinOn"
        Me.nudSWAVinOn.Size = New System.Drawing.Size(86, 23)
        Me.nudSWAVinOn.TabIndex = 82
        Me.ToolTip1.SetToolTip(Me.nudSWAVinOn, "SWA_VIN_ON")
        '
        'lblSWAVinOnUnit
        '
        Me.lblSWAVinOnUnit.AutoSize = True
        Me.lblSWAVinOnUnit.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSWAVinOnUnit.Location = New System.Drawing.Point(282, 484)
        Me.lblSWAVinOnUnit.Name = "lblSWAVinOnUnit"
        Me.lblSWAVinOnUnit.Size = New System.Drawing.Size(16, 15)
        Me.lblSWAVinOnUnit.TabIndex = 81
        Me.lblSWAVinOnUnit.Text = "V"
        Me.ToolTip1.SetToolTip(Me.lblSWAVinOnUnit, "Switcher A Control")
        '
        'lblVinOn
        '
        Me.lblVinOn.AutoSize = True
        Me.lblVinOn.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVinOn.Location = New System.Drawing.Point(113, 484)
        Me.lblVinOn.Name = "lblVinOn"
        Me.lblVinOn.Size = New System.Drawing.Size(53, 15)
        Me.lblVinOn.TabIndex = 80
        Me.lblVinOn.Text = "VIN_ON"
        '
        'nudSWAPowerGoodOff
        '
        Me.nudSWAPowerGoodOff.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudSWAPowerGoodOff.Location = New System.Drawing.Point(193, 390)
        Me.nudSWAPowerGoodOff.Name = "nudSWAPowerGoodOff"
        Me.nudSWAPowerGoodOff.Size = New System.Drawing.Size(86, 23)
        Me.nudSWAPowerGoodOff.TabIndex = 79
        Me.ToolTip1.SetToolTip(Me.nudSWAPowerGoodOff, "SWA_POWER_GOOD_OFF")
        '
        'lblSWAPowerGoodOffUnit
        '
        Me.lblSWAPowerGoodOffUnit.AutoSize = True
        Me.lblSWAPowerGoodOffUnit.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSWAPowerGoodOffUnit.Location = New System.Drawing.Point(283, 392)
        Me.lblSWAPowerGoodOffUnit.Name = "lblSWAPowerGoodOffUnit"
        Me.lblSWAPowerGoodOffUnit.Size = New System.Drawing.Size(16, 15)
        Me.lblSWAPowerGoodOffUnit.TabIndex = 78
        Me.lblSWAPowerGoodOffUnit.Text = "V"
        Me.ToolTip1.SetToolTip(Me.lblSWAPowerGoodOffUnit, "Switcher A Control")
        '
        'lblPowerGoodOff
        '
        Me.lblPowerGoodOff.AutoSize = True
        Me.lblPowerGoodOff.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPowerGoodOff.Location = New System.Drawing.Point(40, 392)
        Me.lblPowerGoodOff.Name = "lblPowerGoodOff"
        Me.lblPowerGoodOff.Size = New System.Drawing.Size(126, 15)
        Me.lblPowerGoodOff.TabIndex = 77
        Me.lblPowerGoodOff.Text = "POWER_GOOD_OFF"
        '
        'nudSWAPowerGoodOn
        '
        Me.nudSWAPowerGoodOn.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudSWAPowerGoodOn.Location = New System.Drawing.Point(193, 362)
        Me.nudSWAPowerGoodOn.Name = "nudSWAPowerGoodOn"
        Me.nudSWAPowerGoodOn.Size = New System.Drawing.Size(86, 23)
        Me.nudSWAPowerGoodOn.TabIndex = 76
        Me.ToolTip1.SetToolTip(Me.nudSWAPowerGoodOn, "SWA_POWER_GOOD_ON")
        '
        'lblSWAPowerGoodOnUnit
        '
        Me.lblSWAPowerGoodOnUnit.AutoSize = True
        Me.lblSWAPowerGoodOnUnit.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSWAPowerGoodOnUnit.Location = New System.Drawing.Point(283, 364)
        Me.lblSWAPowerGoodOnUnit.Name = "lblSWAPowerGoodOnUnit"
        Me.lblSWAPowerGoodOnUnit.Size = New System.Drawing.Size(16, 15)
        Me.lblSWAPowerGoodOnUnit.TabIndex = 75
        Me.lblSWAPowerGoodOnUnit.Text = "V"
        Me.ToolTip1.SetToolTip(Me.lblSWAPowerGoodOnUnit, "Switcher A Control")
        '
        'lblPowerGoodOn
        '
        Me.lblPowerGoodOn.AutoSize = True
        Me.lblPowerGoodOn.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPowerGoodOn.Location = New System.Drawing.Point(44, 364)
        Me.lblPowerGoodOn.Name = "lblPowerGoodOn"
        Me.lblPowerGoodOn.Size = New System.Drawing.Size(121, 15)
        Me.lblPowerGoodOn.TabIndex = 74
        Me.lblPowerGoodOn.Text = "POWER_GOOD_ON"
        '
        'nudSWAOvWarnLimit
        '
        Me.nudSWAOvWarnLimit.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudSWAOvWarnLimit.Location = New System.Drawing.Point(193, 276)
        Me.nudSWAOvWarnLimit.Name = "nudSWAOvWarnLimit"
        Me.nudSWAOvWarnLimit.Size = New System.Drawing.Size(86, 23)
        Me.nudSWAOvWarnLimit.TabIndex = 73
        Me.ToolTip1.SetToolTip(Me.nudSWAOvWarnLimit, "SWA_VOUT_OV_WARN_LIMIT")
        '
        'lblSWAOvWarnLimitUnit
        '
        Me.lblSWAOvWarnLimitUnit.AutoSize = True
        Me.lblSWAOvWarnLimitUnit.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSWAOvWarnLimitUnit.Location = New System.Drawing.Point(283, 278)
        Me.lblSWAOvWarnLimitUnit.Name = "lblSWAOvWarnLimitUnit"
        Me.lblSWAOvWarnLimitUnit.Size = New System.Drawing.Size(16, 15)
        Me.lblSWAOvWarnLimitUnit.TabIndex = 72
        Me.lblSWAOvWarnLimitUnit.Text = "V"
        Me.ToolTip1.SetToolTip(Me.lblSWAOvWarnLimitUnit, "Switcher A Control")
        '
        'lblOvWarnLimit
        '
        Me.lblOvWarnLimit.AutoSize = True
        Me.lblOvWarnLimit.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOvWarnLimit.Location = New System.Drawing.Point(18, 278)
        Me.lblOvWarnLimit.Name = "lblOvWarnLimit"
        Me.lblOvWarnLimit.Size = New System.Drawing.Size(148, 15)
        Me.lblOvWarnLimit.TabIndex = 71
        Me.lblOvWarnLimit.Text = "VOUT_OV_WARN_LIMIT"
        '
        'nudSWAOvFaultLimit
        '
        Me.nudSWAOvFaultLimit.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudSWAOvFaultLimit.Location = New System.Drawing.Point(192, 248)
        Me.nudSWAOvFaultLimit.Name = "nudSWAOvFaultLimit"
        Me.nudSWAOvFaultLimit.Size = New System.Drawing.Size(86, 23)
        Me.nudSWAOvFaultLimit.TabIndex = 70
        Me.ToolTip1.SetToolTip(Me.nudSWAOvFaultLimit, "SWA_VOUT_OV_FAULT_LIMIT")
        '
        'lblSWAOvFaultLimitUnit
        '
        Me.lblSWAOvFaultLimitUnit.AutoSize = True
        Me.lblSWAOvFaultLimitUnit.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSWAOvFaultLimitUnit.Location = New System.Drawing.Point(282, 250)
        Me.lblSWAOvFaultLimitUnit.Name = "lblSWAOvFaultLimitUnit"
        Me.lblSWAOvFaultLimitUnit.Size = New System.Drawing.Size(16, 15)
        Me.lblSWAOvFaultLimitUnit.TabIndex = 69
        Me.lblSWAOvFaultLimitUnit.Text = "V"
        Me.ToolTip1.SetToolTip(Me.lblSWAOvFaultLimitUnit, "Switcher A Control")
        '
        'lblOvFaultLimit
        '
        Me.lblOvFaultLimit.AutoSize = True
        Me.lblOvFaultLimit.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOvFaultLimit.Location = New System.Drawing.Point(16, 250)
        Me.lblOvFaultLimit.Name = "lblOvFaultLimit"
        Me.lblOvFaultLimit.Size = New System.Drawing.Size(149, 15)
        Me.lblOvFaultLimit.TabIndex = 68
        Me.lblOvFaultLimit.Text = "VOUT_OV_FAULT_LIMIT"
        '
        'radSWAScaleLoop0p5
        '
        Me.radSWAScaleLoop0p5.AutoSize = True
        Me.radSWAScaleLoop0p5.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radSWAScaleLoop0p5.Location = New System.Drawing.Point(44, 0)
        Me.radSWAScaleLoop0p5.Name = "radSWAScaleLoop0p5"
        Me.radSWAScaleLoop0p5.Size = New System.Drawing.Size(45, 19)
        Me.radSWAScaleLoop0p5.TabIndex = 67
        Me.radSWAScaleLoop0p5.TabStop = True
        Me.radSWAScaleLoop0p5.Text = "0.5"
        Me.ToolTip1.SetToolTip(Me.radSWAScaleLoop0p5, "SWA_VOUT_SCALE_LOOP")
        Me.radSWAScaleLoop0p5.UseVisualStyleBackColor = True
        '
        'radSWAScaleLoop1
        '
        Me.radSWAScaleLoop1.AutoSize = True
        Me.radSWAScaleLoop1.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radSWAScaleLoop1.Location = New System.Drawing.Point(1, 0)
        Me.radSWAScaleLoop1.Name = "radSWAScaleLoop1"
        Me.radSWAScaleLoop1.Size = New System.Drawing.Size(33, 19)
        Me.radSWAScaleLoop1.TabIndex = 66
        Me.radSWAScaleLoop1.TabStop = True
        Me.radSWAScaleLoop1.Text = "1"
        Me.ToolTip1.SetToolTip(Me.radSWAScaleLoop1, "SWA_VOUT_SCALE_LOOP")
        Me.radSWAScaleLoop1.UseVisualStyleBackColor = True
        '
        'lblScaleLoop
        '
        Me.lblScaleLoop.AutoSize = True
        Me.lblScaleLoop.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblScaleLoop.Location = New System.Drawing.Point(38, 85)
        Me.lblScaleLoop.Name = "lblScaleLoop"
        Me.lblScaleLoop.Size = New System.Drawing.Size(128, 15)
        Me.lblScaleLoop.TabIndex = 65
        Me.lblScaleLoop.Text = "VOUT_SCALE_LOOP"
        '
        'nudSWAMarginLow
        '
        Me.nudSWAMarginLow.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudSWAMarginLow.Location = New System.Drawing.Point(192, 220)
        Me.nudSWAMarginLow.Name = "nudSWAMarginLow"
        Me.nudSWAMarginLow.Size = New System.Drawing.Size(86, 23)
        Me.nudSWAMarginLow.TabIndex = 64
        Me.ToolTip1.SetToolTip(Me.nudSWAMarginLow, "SWA_VOUT_MARGIN_LOW")
        '
        'lblSWAMarginLowUnit
        '
        Me.lblSWAMarginLowUnit.AutoSize = True
        Me.lblSWAMarginLowUnit.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSWAMarginLowUnit.Location = New System.Drawing.Point(282, 222)
        Me.lblSWAMarginLowUnit.Name = "lblSWAMarginLowUnit"
        Me.lblSWAMarginLowUnit.Size = New System.Drawing.Size(16, 15)
        Me.lblSWAMarginLowUnit.TabIndex = 63
        Me.lblSWAMarginLowUnit.Text = "V"
        Me.ToolTip1.SetToolTip(Me.lblSWAMarginLowUnit, "Switcher A Control")
        '
        'lblMarginLow
        '
        Me.lblMarginLow.AutoSize = True
        Me.lblMarginLow.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMarginLow.Location = New System.Drawing.Point(33, 222)
        Me.lblMarginLow.Name = "lblMarginLow"
        Me.lblMarginLow.Size = New System.Drawing.Size(132, 15)
        Me.lblMarginLow.TabIndex = 62
        Me.lblMarginLow.Text = "VOUT_MARGIN_LOW" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'nudSWAMarginHigh
        '
        Me.nudSWAMarginHigh.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudSWAMarginHigh.Location = New System.Drawing.Point(192, 192)
        Me.nudSWAMarginHigh.Name = "nudSWAMarginHigh"
        Me.nudSWAMarginHigh.Size = New System.Drawing.Size(86, 23)
        Me.nudSWAMarginHigh.TabIndex = 61
        Me.ToolTip1.SetToolTip(Me.nudSWAMarginHigh, "SWA_VOUT_MARGIN_HIGH")
        '
        'lblSWAMarginHighUnit
        '
        Me.lblSWAMarginHighUnit.AutoSize = True
        Me.lblSWAMarginHighUnit.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSWAMarginHighUnit.Location = New System.Drawing.Point(282, 194)
        Me.lblSWAMarginHighUnit.Name = "lblSWAMarginHighUnit"
        Me.lblSWAMarginHighUnit.Size = New System.Drawing.Size(16, 15)
        Me.lblSWAMarginHighUnit.TabIndex = 60
        Me.lblSWAMarginHighUnit.Text = "V"
        Me.ToolTip1.SetToolTip(Me.lblSWAMarginHighUnit, "Switcher A Control")
        '
        'lblMarginHigh
        '
        Me.lblMarginHigh.AutoSize = True
        Me.lblMarginHigh.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMarginHigh.Location = New System.Drawing.Point(31, 194)
        Me.lblMarginHigh.Name = "lblMarginHigh"
        Me.lblMarginHigh.Size = New System.Drawing.Size(134, 15)
        Me.lblMarginHigh.TabIndex = 59
        Me.lblMarginHigh.Text = "VOUT_MARGIN_HIGH"
        '
        'nudSWAVoutMax
        '
        Me.nudSWAVoutMax.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudSWAVoutMax.Location = New System.Drawing.Point(192, 164)
        Me.nudSWAVoutMax.Name = "nudSWAVoutMax"
        Me.nudSWAVoutMax.Size = New System.Drawing.Size(86, 23)
        Me.nudSWAVoutMax.TabIndex = 58
        Me.ToolTip1.SetToolTip(Me.nudSWAVoutMax, "SWA_VOUT_MAX")
        '
        'lblSWAVoutMaxUnit
        '
        Me.lblSWAVoutMaxUnit.AutoSize = True
        Me.lblSWAVoutMaxUnit.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSWAVoutMaxUnit.Location = New System.Drawing.Point(282, 166)
        Me.lblSWAVoutMaxUnit.Name = "lblSWAVoutMaxUnit"
        Me.lblSWAVoutMaxUnit.Size = New System.Drawing.Size(16, 15)
        Me.lblSWAVoutMaxUnit.TabIndex = 57
        Me.lblSWAVoutMaxUnit.Text = "V"
        Me.ToolTip1.SetToolTip(Me.lblSWAVoutMaxUnit, "Switcher A Control")
        '
        'lblVoutMax
        '
        Me.lblVoutMax.AutoSize = True
        Me.lblVoutMax.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVoutMax.Location = New System.Drawing.Point(89, 166)
        Me.lblVoutMax.Name = "lblVoutMax"
        Me.lblVoutMax.Size = New System.Drawing.Size(77, 15)
        Me.lblVoutMax.TabIndex = 56
        Me.lblVoutMax.Text = "VOUT_MAX"
        '
        'lblSWAVoutTrimUnit
        '
        Me.lblSWAVoutTrimUnit.AutoSize = True
        Me.lblSWAVoutTrimUnit.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSWAVoutTrimUnit.Location = New System.Drawing.Point(282, 139)
        Me.lblSWAVoutTrimUnit.Name = "lblSWAVoutTrimUnit"
        Me.lblSWAVoutTrimUnit.Size = New System.Drawing.Size(16, 15)
        Me.lblSWAVoutTrimUnit.TabIndex = 55
        Me.lblSWAVoutTrimUnit.Text = "V"
        Me.ToolTip1.SetToolTip(Me.lblSWAVoutTrimUnit, "VOUT_TRIM")
        '
        'nudSWAVoutTrim
        '
        Me.nudSWAVoutTrim.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudSWAVoutTrim.Location = New System.Drawing.Point(192, 136)
        Me.nudSWAVoutTrim.Name = "nudSWAVoutTrim"
        Me.nudSWAVoutTrim.Size = New System.Drawing.Size(86, 23)
        Me.nudSWAVoutTrim.TabIndex = 54
        Me.ToolTip1.SetToolTip(Me.nudSWAVoutTrim, "SWA_VOUT_TRIM")
        '
        'lblVoutTrim
        '
        Me.lblVoutTrim.AutoSize = True
        Me.lblVoutTrim.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVoutTrim.Location = New System.Drawing.Point(87, 138)
        Me.lblVoutTrim.Name = "lblVoutTrim"
        Me.lblVoutTrim.Size = New System.Drawing.Size(78, 15)
        Me.lblVoutTrim.TabIndex = 53
        Me.lblVoutTrim.Text = "VOUT_TRIM"
        '
        'lblSWAVoutCommandUnit
        '
        Me.lblSWAVoutCommandUnit.AutoSize = True
        Me.lblSWAVoutCommandUnit.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSWAVoutCommandUnit.Location = New System.Drawing.Point(282, 111)
        Me.lblSWAVoutCommandUnit.Name = "lblSWAVoutCommandUnit"
        Me.lblSWAVoutCommandUnit.Size = New System.Drawing.Size(16, 15)
        Me.lblSWAVoutCommandUnit.TabIndex = 52
        Me.lblSWAVoutCommandUnit.Text = "V"
        '
        'nudSWAVoutCommand
        '
        Me.nudSWAVoutCommand.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudSWAVoutCommand.Location = New System.Drawing.Point(192, 108)
        Me.nudSWAVoutCommand.Name = "nudSWAVoutCommand"
        Me.nudSWAVoutCommand.Size = New System.Drawing.Size(86, 23)
        Me.nudSWAVoutCommand.TabIndex = 51
        Me.ToolTip1.SetToolTip(Me.nudSWAVoutCommand, "SWA_VOUT_COMMAND")
        '
        'lblVoutCommand
        '
        Me.lblVoutCommand.AutoSize = True
        Me.lblVoutCommand.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVoutCommand.Location = New System.Drawing.Point(48, 112)
        Me.lblVoutCommand.Name = "lblVoutCommand"
        Me.lblVoutCommand.Size = New System.Drawing.Size(117, 15)
        Me.lblVoutCommand.TabIndex = 50
        Me.lblVoutCommand.Text = "VOUT_COMMAND"
        '
        'radSWAModeNeg12
        '
        Me.radSWAModeNeg12.AutoSize = True
        Me.radSWAModeNeg12.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radSWAModeNeg12.Location = New System.Drawing.Point(87, 0)
        Me.radSWAModeNeg12.Name = "radSWAModeNeg12"
        Me.radSWAModeNeg12.Size = New System.Drawing.Size(45, 19)
        Me.radSWAModeNeg12.TabIndex = 49
        Me.radSWAModeNeg12.TabStop = True
        Me.radSWAModeNeg12.Text = "-12"
        Me.ToolTip1.SetToolTip(Me.radSWAModeNeg12, "SWA_VOUT_MODE")
        Me.radSWAModeNeg12.UseVisualStyleBackColor = True
        '
        'radSWAModeNeg9
        '
        Me.radSWAModeNeg9.AutoSize = True
        Me.radSWAModeNeg9.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radSWAModeNeg9.Location = New System.Drawing.Point(44, 0)
        Me.radSWAModeNeg9.Name = "radSWAModeNeg9"
        Me.radSWAModeNeg9.Size = New System.Drawing.Size(37, 19)
        Me.radSWAModeNeg9.TabIndex = 48
        Me.radSWAModeNeg9.TabStop = True
        Me.radSWAModeNeg9.Text = "-9"
        Me.ToolTip1.SetToolTip(Me.radSWAModeNeg9, "SWA_VOUT_MODE")
        Me.radSWAModeNeg9.UseVisualStyleBackColor = True
        '
        'radSWAModeNeg8
        '
        Me.radSWAModeNeg8.AutoSize = True
        Me.radSWAModeNeg8.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radSWAModeNeg8.Location = New System.Drawing.Point(1, 0)
        Me.radSWAModeNeg8.Name = "radSWAModeNeg8"
        Me.radSWAModeNeg8.Size = New System.Drawing.Size(37, 19)
        Me.radSWAModeNeg8.TabIndex = 47
        Me.radSWAModeNeg8.TabStop = True
        Me.radSWAModeNeg8.Text = "-8"
        Me.ToolTip1.SetToolTip(Me.radSWAModeNeg8, "SWA_VOUT_MODE")
        Me.radSWAModeNeg8.UseVisualStyleBackColor = True
        '
        'lblVoutMode
        '
        Me.lblVoutMode.AutoSize = True
        Me.lblVoutMode.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVoutMode.Location = New System.Drawing.Point(79, 62)
        Me.lblVoutMode.Name = "lblVoutMode"
        Me.lblVoutMode.Size = New System.Drawing.Size(86, 15)
        Me.lblVoutMode.TabIndex = 46
        Me.lblVoutMode.Text = "VOUT_MODE"
        '
        'lblSWA
        '
        Me.lblSWA.AutoSize = True
        Me.lblSWA.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSWA.Location = New System.Drawing.Point(198, 39)
        Me.lblSWA.Name = "lblSWA"
        Me.lblSWA.Size = New System.Drawing.Size(80, 15)
        Me.lblSWA.TabIndex = 92
        Me.lblSWA.Text = "Switcher A"
        '
        'lblSWB
        '
        Me.lblSWB.AutoSize = True
        Me.lblSWB.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSWB.Location = New System.Drawing.Point(367, 39)
        Me.lblSWB.Name = "lblSWB"
        Me.lblSWB.Size = New System.Drawing.Size(79, 15)
        Me.lblSWB.TabIndex = 156
        Me.lblSWB.Text = "Switcher B"
        Me.ToolTip1.SetToolTip(Me.lblSWB, "Switcher B Control")
        '
        'nudSWBVinUVWarnLimit
        '
        Me.nudSWBVinUVWarnLimit.DecimalPlaces = 4
        Me.nudSWBVinUVWarnLimit.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudSWBVinUVWarnLimit.Increment = New Decimal(New Integer() {625, 0, 0, 262144})
        Me.nudSWBVinUVWarnLimit.Location = New System.Drawing.Point(361, 538)
        Me.nudSWBVinUVWarnLimit.Maximum = New Decimal(New Integer() {639375, 0, 0, 262144})
        Me.nudSWBVinUVWarnLimit.Name = "nudSWBVinUVWarnLimit"
        Me.nudSWBVinUVWarnLimit.Size = New System.Drawing.Size(86, 23)
        Me.nudSWBVinUVWarnLimit.TabIndex = 153
        Me.ToolTip1.SetToolTip(Me.nudSWBVinUVWarnLimit, "SWB_VIN_UV_WARN_LIMIT")
        '
        'lblSWBVinUVWarnLimitUnit
        '
        Me.lblSWBVinUVWarnLimitUnit.AutoSize = True
        Me.lblSWBVinUVWarnLimitUnit.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSWBVinUVWarnLimitUnit.Location = New System.Drawing.Point(451, 540)
        Me.lblSWBVinUVWarnLimitUnit.Name = "lblSWBVinUVWarnLimitUnit"
        Me.lblSWBVinUVWarnLimitUnit.Size = New System.Drawing.Size(16, 15)
        Me.lblSWBVinUVWarnLimitUnit.TabIndex = 152
        Me.lblSWBVinUVWarnLimitUnit.Text = "V"
        Me.ToolTip1.SetToolTip(Me.lblSWBVinUVWarnLimitUnit, "Switcher B Control")
        '
        'nudSWBVinOff
        '
        Me.nudSWBVinOff.DecimalPlaces = 2
        Me.nudSWBVinOff.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudSWBVinOff.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.nudSWBVinOff.Location = New System.Drawing.Point(361, 510)
        Me.nudSWBVinOff.Maximum = New Decimal(New Integer() {16, 0, 0, 0})
        Me.nudSWBVinOff.Name = "nudSWBVinOff"
        Me.nudSWBVinOff.Size = New System.Drawing.Size(86, 23)
        Me.nudSWBVinOff.TabIndex = 151
        Me.ToolTip1.SetToolTip(Me.nudSWBVinOff, "SWB_VIN_OFF")
        '
        'lblSWBVinOffuNIT
        '
        Me.lblSWBVinOffuNIT.AutoSize = True
        Me.lblSWBVinOffuNIT.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSWBVinOffuNIT.Location = New System.Drawing.Point(451, 512)
        Me.lblSWBVinOffuNIT.Name = "lblSWBVinOffuNIT"
        Me.lblSWBVinOffuNIT.Size = New System.Drawing.Size(16, 15)
        Me.lblSWBVinOffuNIT.TabIndex = 150
        Me.lblSWBVinOffuNIT.Text = "V"
        Me.ToolTip1.SetToolTip(Me.lblSWBVinOffuNIT, "Switcher B Control")
        '
        'nudSWBVinOn
        '
        Me.nudSWBVinOn.DecimalPlaces = 2
        Me.nudSWBVinOn.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudSWBVinOn.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.nudSWBVinOn.Location = New System.Drawing.Point(361, 482)
        Me.nudSWBVinOn.Maximum = New Decimal(New Integer() {16, 0, 0, 0})
        Me.nudSWBVinOn.Name = "nudSWBVinOn"
        Me.nudSWBVinOn.Size = New System.Drawing.Size(86, 23)
        Me.nudSWBVinOn.TabIndex = 149
        Me.ToolTip1.SetToolTip(Me.nudSWBVinOn, "SWB_VIN_ON")
        '
        'lblSWBVinOnUnit
        '
        Me.lblSWBVinOnUnit.AutoSize = True
        Me.lblSWBVinOnUnit.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSWBVinOnUnit.Location = New System.Drawing.Point(451, 484)
        Me.lblSWBVinOnUnit.Name = "lblSWBVinOnUnit"
        Me.lblSWBVinOnUnit.Size = New System.Drawing.Size(16, 15)
        Me.lblSWBVinOnUnit.TabIndex = 148
        Me.lblSWBVinOnUnit.Text = "V"
        Me.ToolTip1.SetToolTip(Me.lblSWBVinOnUnit, "Switcher B Control")
        '
        'nudSWBPowerGoodOff
        '
        Me.nudSWBPowerGoodOff.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudSWBPowerGoodOff.Location = New System.Drawing.Point(362, 390)
        Me.nudSWBPowerGoodOff.Name = "nudSWBPowerGoodOff"
        Me.nudSWBPowerGoodOff.Size = New System.Drawing.Size(86, 23)
        Me.nudSWBPowerGoodOff.TabIndex = 147
        Me.ToolTip1.SetToolTip(Me.nudSWBPowerGoodOff, "SWB_POWER_GOOD_OFF")
        '
        'lblSWBPowerGoodOffUnit
        '
        Me.lblSWBPowerGoodOffUnit.AutoSize = True
        Me.lblSWBPowerGoodOffUnit.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSWBPowerGoodOffUnit.Location = New System.Drawing.Point(452, 392)
        Me.lblSWBPowerGoodOffUnit.Name = "lblSWBPowerGoodOffUnit"
        Me.lblSWBPowerGoodOffUnit.Size = New System.Drawing.Size(16, 15)
        Me.lblSWBPowerGoodOffUnit.TabIndex = 146
        Me.lblSWBPowerGoodOffUnit.Text = "V"
        Me.ToolTip1.SetToolTip(Me.lblSWBPowerGoodOffUnit, "Switcher B Control")
        '
        'nudSWBPowerGoodOn
        '
        Me.nudSWBPowerGoodOn.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudSWBPowerGoodOn.Location = New System.Drawing.Point(362, 362)
        Me.nudSWBPowerGoodOn.Name = "nudSWBPowerGoodOn"
        Me.nudSWBPowerGoodOn.Size = New System.Drawing.Size(86, 23)
        Me.nudSWBPowerGoodOn.TabIndex = 145
        Me.ToolTip1.SetToolTip(Me.nudSWBPowerGoodOn, "SWB_POWER_GOOD_ON")
        '
        'lblSWBPowerGoodOnUnit
        '
        Me.lblSWBPowerGoodOnUnit.AutoSize = True
        Me.lblSWBPowerGoodOnUnit.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSWBPowerGoodOnUnit.Location = New System.Drawing.Point(452, 364)
        Me.lblSWBPowerGoodOnUnit.Name = "lblSWBPowerGoodOnUnit"
        Me.lblSWBPowerGoodOnUnit.Size = New System.Drawing.Size(16, 15)
        Me.lblSWBPowerGoodOnUnit.TabIndex = 144
        Me.lblSWBPowerGoodOnUnit.Text = "V"
        Me.ToolTip1.SetToolTip(Me.lblSWBPowerGoodOnUnit, "Switcher B Control")
        '
        'nudSWBOvWarnLimit
        '
        Me.nudSWBOvWarnLimit.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudSWBOvWarnLimit.Location = New System.Drawing.Point(362, 276)
        Me.nudSWBOvWarnLimit.Name = "nudSWBOvWarnLimit"
        Me.nudSWBOvWarnLimit.Size = New System.Drawing.Size(86, 23)
        Me.nudSWBOvWarnLimit.TabIndex = 143
        Me.ToolTip1.SetToolTip(Me.nudSWBOvWarnLimit, "SWB_VOUT_OV_WARN_LIMIT")
        '
        'lblSWBOvWarnLimitUnit
        '
        Me.lblSWBOvWarnLimitUnit.AutoSize = True
        Me.lblSWBOvWarnLimitUnit.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSWBOvWarnLimitUnit.Location = New System.Drawing.Point(452, 278)
        Me.lblSWBOvWarnLimitUnit.Name = "lblSWBOvWarnLimitUnit"
        Me.lblSWBOvWarnLimitUnit.Size = New System.Drawing.Size(16, 15)
        Me.lblSWBOvWarnLimitUnit.TabIndex = 142
        Me.lblSWBOvWarnLimitUnit.Text = "V"
        Me.ToolTip1.SetToolTip(Me.lblSWBOvWarnLimitUnit, "Switcher B Control")
        '
        'nudSWBOvFaultLimit
        '
        Me.nudSWBOvFaultLimit.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudSWBOvFaultLimit.Location = New System.Drawing.Point(361, 248)
        Me.nudSWBOvFaultLimit.Name = "nudSWBOvFaultLimit"
        Me.nudSWBOvFaultLimit.Size = New System.Drawing.Size(86, 23)
        Me.nudSWBOvFaultLimit.TabIndex = 141
        Me.ToolTip1.SetToolTip(Me.nudSWBOvFaultLimit, "SWB_VOUT_OV_FAULT_LIMIT")
        '
        'lblSWBOvFaultLimitUnit
        '
        Me.lblSWBOvFaultLimitUnit.AutoSize = True
        Me.lblSWBOvFaultLimitUnit.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSWBOvFaultLimitUnit.Location = New System.Drawing.Point(451, 250)
        Me.lblSWBOvFaultLimitUnit.Name = "lblSWBOvFaultLimitUnit"
        Me.lblSWBOvFaultLimitUnit.Size = New System.Drawing.Size(16, 15)
        Me.lblSWBOvFaultLimitUnit.TabIndex = 140
        Me.lblSWBOvFaultLimitUnit.Text = "V"
        Me.ToolTip1.SetToolTip(Me.lblSWBOvFaultLimitUnit, "Switcher B Control")
        '
        'radSWBScaleLoop0p5
        '
        Me.radSWBScaleLoop0p5.AutoSize = True
        Me.radSWBScaleLoop0p5.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radSWBScaleLoop0p5.Location = New System.Drawing.Point(43, 1)
        Me.radSWBScaleLoop0p5.Name = "radSWBScaleLoop0p5"
        Me.radSWBScaleLoop0p5.Size = New System.Drawing.Size(45, 19)
        Me.radSWBScaleLoop0p5.TabIndex = 139
        Me.radSWBScaleLoop0p5.TabStop = True
        Me.radSWBScaleLoop0p5.Text = "0.5"
        Me.ToolTip1.SetToolTip(Me.radSWBScaleLoop0p5, "SWB_VOUT_SCALE_LOOP")
        Me.radSWBScaleLoop0p5.UseVisualStyleBackColor = True
        '
        'radSWBScaleLoop1
        '
        Me.radSWBScaleLoop1.AutoSize = True
        Me.radSWBScaleLoop1.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radSWBScaleLoop1.Location = New System.Drawing.Point(0, 1)
        Me.radSWBScaleLoop1.Name = "radSWBScaleLoop1"
        Me.radSWBScaleLoop1.Size = New System.Drawing.Size(33, 19)
        Me.radSWBScaleLoop1.TabIndex = 138
        Me.radSWBScaleLoop1.TabStop = True
        Me.radSWBScaleLoop1.Text = "1"
        Me.ToolTip1.SetToolTip(Me.radSWBScaleLoop1, "SWB_VOUT_SCALE_LOOP")
        Me.radSWBScaleLoop1.UseVisualStyleBackColor = True
        '
        'nudSWBMarginLow
        '
        Me.nudSWBMarginLow.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudSWBMarginLow.Location = New System.Drawing.Point(361, 220)
        Me.nudSWBMarginLow.Name = "nudSWBMarginLow"
        Me.nudSWBMarginLow.Size = New System.Drawing.Size(86, 23)
        Me.nudSWBMarginLow.TabIndex = 137
        Me.ToolTip1.SetToolTip(Me.nudSWBMarginLow, "SWB_VOUT_MARGIN_LOW")
        '
        'lblSWBMarginLowUnit
        '
        Me.lblSWBMarginLowUnit.AutoSize = True
        Me.lblSWBMarginLowUnit.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSWBMarginLowUnit.Location = New System.Drawing.Point(451, 222)
        Me.lblSWBMarginLowUnit.Name = "lblSWBMarginLowUnit"
        Me.lblSWBMarginLowUnit.Size = New System.Drawing.Size(16, 15)
        Me.lblSWBMarginLowUnit.TabIndex = 136
        Me.lblSWBMarginLowUnit.Text = "V"
        Me.ToolTip1.SetToolTip(Me.lblSWBMarginLowUnit, "Switcher B Control")
        '
        'nudSWBMarginHigh
        '
        Me.nudSWBMarginHigh.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudSWBMarginHigh.Location = New System.Drawing.Point(361, 192)
        Me.nudSWBMarginHigh.Name = "nudSWBMarginHigh"
        Me.nudSWBMarginHigh.Size = New System.Drawing.Size(86, 23)
        Me.nudSWBMarginHigh.TabIndex = 135
        Me.ToolTip1.SetToolTip(Me.nudSWBMarginHigh, "SWB_VOUT_MARGIN_HIGH")
        '
        'lblSWBMarginHighUnit
        '
        Me.lblSWBMarginHighUnit.AutoSize = True
        Me.lblSWBMarginHighUnit.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSWBMarginHighUnit.Location = New System.Drawing.Point(451, 194)
        Me.lblSWBMarginHighUnit.Name = "lblSWBMarginHighUnit"
        Me.lblSWBMarginHighUnit.Size = New System.Drawing.Size(16, 15)
        Me.lblSWBMarginHighUnit.TabIndex = 134
        Me.lblSWBMarginHighUnit.Text = "V"
        Me.ToolTip1.SetToolTip(Me.lblSWBMarginHighUnit, "Switcher B Control")
        '
        'nudSWBVoutMax
        '
        Me.nudSWBVoutMax.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudSWBVoutMax.Location = New System.Drawing.Point(361, 164)
        Me.nudSWBVoutMax.Name = "nudSWBVoutMax"
        Me.nudSWBVoutMax.Size = New System.Drawing.Size(86, 23)
        Me.nudSWBVoutMax.TabIndex = 133
        Me.ToolTip1.SetToolTip(Me.nudSWBVoutMax, "SWB_VOUT_MAX")
        '
        'lblSWBVoutMaxUnit
        '
        Me.lblSWBVoutMaxUnit.AutoSize = True
        Me.lblSWBVoutMaxUnit.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSWBVoutMaxUnit.Location = New System.Drawing.Point(451, 166)
        Me.lblSWBVoutMaxUnit.Name = "lblSWBVoutMaxUnit"
        Me.lblSWBVoutMaxUnit.Size = New System.Drawing.Size(16, 15)
        Me.lblSWBVoutMaxUnit.TabIndex = 132
        Me.lblSWBVoutMaxUnit.Text = "V"
        Me.ToolTip1.SetToolTip(Me.lblSWBVoutMaxUnit, "Switcher B Control")
        '
        'lblSWBVoutTrimUnit
        '
        Me.lblSWBVoutTrimUnit.AutoSize = True
        Me.lblSWBVoutTrimUnit.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSWBVoutTrimUnit.Location = New System.Drawing.Point(451, 139)
        Me.lblSWBVoutTrimUnit.Name = "lblSWBVoutTrimUnit"
        Me.lblSWBVoutTrimUnit.Size = New System.Drawing.Size(16, 15)
        Me.lblSWBVoutTrimUnit.TabIndex = 131
        Me.lblSWBVoutTrimUnit.Text = "V"
        Me.ToolTip1.SetToolTip(Me.lblSWBVoutTrimUnit, "VOUT_TRIM")
        '
        'nudSWBVoutTrim
        '
        Me.nudSWBVoutTrim.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudSWBVoutTrim.Location = New System.Drawing.Point(361, 136)
        Me.nudSWBVoutTrim.Name = "nudSWBVoutTrim"
        Me.nudSWBVoutTrim.Size = New System.Drawing.Size(86, 23)
        Me.nudSWBVoutTrim.TabIndex = 130
        Me.ToolTip1.SetToolTip(Me.nudSWBVoutTrim, "SWB_VOUT_TRIM")
        '
        'lblSWBVoutCommandUnit
        '
        Me.lblSWBVoutCommandUnit.AutoSize = True
        Me.lblSWBVoutCommandUnit.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSWBVoutCommandUnit.Location = New System.Drawing.Point(451, 111)
        Me.lblSWBVoutCommandUnit.Name = "lblSWBVoutCommandUnit"
        Me.lblSWBVoutCommandUnit.Size = New System.Drawing.Size(16, 15)
        Me.lblSWBVoutCommandUnit.TabIndex = 129
        Me.lblSWBVoutCommandUnit.Text = "V"
        Me.ToolTip1.SetToolTip(Me.lblSWBVoutCommandUnit, "VOUT_COMMAND")
        '
        'nudSWBVoutCommand
        '
        Me.nudSWBVoutCommand.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudSWBVoutCommand.Location = New System.Drawing.Point(361, 108)
        Me.nudSWBVoutCommand.Name = "nudSWBVoutCommand"
        Me.nudSWBVoutCommand.Size = New System.Drawing.Size(86, 23)
        Me.nudSWBVoutCommand.TabIndex = 128
        Me.ToolTip1.SetToolTip(Me.nudSWBVoutCommand, "SWB_VOUT_COMMAND")
        '
        'radSWBModeNeg12
        '
        Me.radSWBModeNeg12.AutoSize = True
        Me.radSWBModeNeg12.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radSWBModeNeg12.Location = New System.Drawing.Point(90, 1)
        Me.radSWBModeNeg12.Name = "radSWBModeNeg12"
        Me.radSWBModeNeg12.Size = New System.Drawing.Size(45, 19)
        Me.radSWBModeNeg12.TabIndex = 127
        Me.radSWBModeNeg12.TabStop = True
        Me.radSWBModeNeg12.Text = "-12"
        Me.ToolTip1.SetToolTip(Me.radSWBModeNeg12, "SWB_VOUT_MODE")
        Me.radSWBModeNeg12.UseVisualStyleBackColor = True
        '
        'radSWBModeNeg9
        '
        Me.radSWBModeNeg9.AutoSize = True
        Me.radSWBModeNeg9.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radSWBModeNeg9.Location = New System.Drawing.Point(43, 1)
        Me.radSWBModeNeg9.Name = "radSWBModeNeg9"
        Me.radSWBModeNeg9.Size = New System.Drawing.Size(37, 19)
        Me.radSWBModeNeg9.TabIndex = 126
        Me.radSWBModeNeg9.TabStop = True
        Me.radSWBModeNeg9.Text = "-9"
        Me.ToolTip1.SetToolTip(Me.radSWBModeNeg9, "SWB_VOUT_MODE")
        Me.radSWBModeNeg9.UseVisualStyleBackColor = True
        '
        'radSWBModeNeg8
        '
        Me.radSWBModeNeg8.AutoSize = True
        Me.radSWBModeNeg8.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radSWBModeNeg8.Location = New System.Drawing.Point(0, 1)
        Me.radSWBModeNeg8.Name = "radSWBModeNeg8"
        Me.radSWBModeNeg8.Size = New System.Drawing.Size(37, 19)
        Me.radSWBModeNeg8.TabIndex = 125
        Me.radSWBModeNeg8.TabStop = True
        Me.radSWBModeNeg8.Text = "-8"
        Me.ToolTip1.SetToolTip(Me.radSWBModeNeg8, "SWB_VOUT_MODE")
        Me.radSWBModeNeg8.UseVisualStyleBackColor = True
        '
        'lblSWC
        '
        Me.lblSWC.AutoSize = True
        Me.lblSWC.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSWC.Location = New System.Drawing.Point(533, 39)
        Me.lblSWC.Name = "lblSWC"
        Me.lblSWC.Size = New System.Drawing.Size(80, 15)
        Me.lblSWC.TabIndex = 188
        Me.lblSWC.Text = "Switcher C"
        Me.ToolTip1.SetToolTip(Me.lblSWC, "Switcher C Control")
        '
        'nudSWCVinUVWarnLimit
        '
        Me.nudSWCVinUVWarnLimit.DecimalPlaces = 4
        Me.nudSWCVinUVWarnLimit.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudSWCVinUVWarnLimit.Increment = New Decimal(New Integer() {625, 0, 0, 262144})
        Me.nudSWCVinUVWarnLimit.Location = New System.Drawing.Point(527, 538)
        Me.nudSWCVinUVWarnLimit.Maximum = New Decimal(New Integer() {639375, 0, 0, 262144})
        Me.nudSWCVinUVWarnLimit.Name = "nudSWCVinUVWarnLimit"
        Me.nudSWCVinUVWarnLimit.Size = New System.Drawing.Size(86, 23)
        Me.nudSWCVinUVWarnLimit.TabIndex = 185
        Me.ToolTip1.SetToolTip(Me.nudSWCVinUVWarnLimit, "SWC_VIN_UV_WARN_LIMIT")
        '
        'lblSWCVinUVWarnLimitUnit
        '
        Me.lblSWCVinUVWarnLimitUnit.AutoSize = True
        Me.lblSWCVinUVWarnLimitUnit.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSWCVinUVWarnLimitUnit.Location = New System.Drawing.Point(619, 539)
        Me.lblSWCVinUVWarnLimitUnit.Name = "lblSWCVinUVWarnLimitUnit"
        Me.lblSWCVinUVWarnLimitUnit.Size = New System.Drawing.Size(16, 15)
        Me.lblSWCVinUVWarnLimitUnit.TabIndex = 184
        Me.lblSWCVinUVWarnLimitUnit.Text = "V"
        Me.ToolTip1.SetToolTip(Me.lblSWCVinUVWarnLimitUnit, "Switcher C Control")
        '
        'nudSWCVinOff
        '
        Me.nudSWCVinOff.DecimalPlaces = 2
        Me.nudSWCVinOff.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudSWCVinOff.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.nudSWCVinOff.Location = New System.Drawing.Point(527, 510)
        Me.nudSWCVinOff.Maximum = New Decimal(New Integer() {16, 0, 0, 0})
        Me.nudSWCVinOff.Name = "nudSWCVinOff"
        Me.nudSWCVinOff.Size = New System.Drawing.Size(86, 23)
        Me.nudSWCVinOff.TabIndex = 183
        Me.ToolTip1.SetToolTip(Me.nudSWCVinOff, "SWC_VIN_OFF")
        '
        'lblSWCVinOffuNIT
        '
        Me.lblSWCVinOffuNIT.AutoSize = True
        Me.lblSWCVinOffuNIT.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSWCVinOffuNIT.Location = New System.Drawing.Point(619, 511)
        Me.lblSWCVinOffuNIT.Name = "lblSWCVinOffuNIT"
        Me.lblSWCVinOffuNIT.Size = New System.Drawing.Size(16, 15)
        Me.lblSWCVinOffuNIT.TabIndex = 182
        Me.lblSWCVinOffuNIT.Text = "V"
        Me.ToolTip1.SetToolTip(Me.lblSWCVinOffuNIT, "Switcher C Control")
        '
        'nudSWCVinOn
        '
        Me.nudSWCVinOn.DecimalPlaces = 2
        Me.nudSWCVinOn.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudSWCVinOn.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.nudSWCVinOn.Location = New System.Drawing.Point(527, 482)
        Me.nudSWCVinOn.Maximum = New Decimal(New Integer() {16, 0, 0, 0})
        Me.nudSWCVinOn.Name = "nudSWCVinOn"
        Me.nudSWCVinOn.Size = New System.Drawing.Size(86, 23)
        Me.nudSWCVinOn.TabIndex = 181
        Me.ToolTip1.SetToolTip(Me.nudSWCVinOn, "SWC_VIN_ON")
        '
        'lblSWCVinOnUnit
        '
        Me.lblSWCVinOnUnit.AutoSize = True
        Me.lblSWCVinOnUnit.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSWCVinOnUnit.Location = New System.Drawing.Point(619, 483)
        Me.lblSWCVinOnUnit.Name = "lblSWCVinOnUnit"
        Me.lblSWCVinOnUnit.Size = New System.Drawing.Size(16, 15)
        Me.lblSWCVinOnUnit.TabIndex = 180
        Me.lblSWCVinOnUnit.Text = "V"
        Me.ToolTip1.SetToolTip(Me.lblSWCVinOnUnit, "Switcher C Control")
        '
        'nudSWCPowerGoodOff
        '
        Me.nudSWCPowerGoodOff.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudSWCPowerGoodOff.Location = New System.Drawing.Point(527, 390)
        Me.nudSWCPowerGoodOff.Name = "nudSWCPowerGoodOff"
        Me.nudSWCPowerGoodOff.Size = New System.Drawing.Size(86, 23)
        Me.nudSWCPowerGoodOff.TabIndex = 179
        Me.ToolTip1.SetToolTip(Me.nudSWCPowerGoodOff, "SWC_POWER_GOOD_OFF")
        '
        'lblSWCPowerGoodOffUnit
        '
        Me.lblSWCPowerGoodOffUnit.AutoSize = True
        Me.lblSWCPowerGoodOffUnit.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSWCPowerGoodOffUnit.Location = New System.Drawing.Point(619, 391)
        Me.lblSWCPowerGoodOffUnit.Name = "lblSWCPowerGoodOffUnit"
        Me.lblSWCPowerGoodOffUnit.Size = New System.Drawing.Size(16, 15)
        Me.lblSWCPowerGoodOffUnit.TabIndex = 178
        Me.lblSWCPowerGoodOffUnit.Text = "V"
        Me.ToolTip1.SetToolTip(Me.lblSWCPowerGoodOffUnit, "Switcher C Control")
        '
        'nudSWCPowerGoodOn
        '
        Me.nudSWCPowerGoodOn.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudSWCPowerGoodOn.Location = New System.Drawing.Point(527, 362)
        Me.nudSWCPowerGoodOn.Name = "nudSWCPowerGoodOn"
        Me.nudSWCPowerGoodOn.Size = New System.Drawing.Size(86, 23)
        Me.nudSWCPowerGoodOn.TabIndex = 177
        Me.ToolTip1.SetToolTip(Me.nudSWCPowerGoodOn, "SWC_POWER_GOOD_ON")
        '
        'lblSWCPowerGoodOnUnit
        '
        Me.lblSWCPowerGoodOnUnit.AutoSize = True
        Me.lblSWCPowerGoodOnUnit.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSWCPowerGoodOnUnit.Location = New System.Drawing.Point(619, 363)
        Me.lblSWCPowerGoodOnUnit.Name = "lblSWCPowerGoodOnUnit"
        Me.lblSWCPowerGoodOnUnit.Size = New System.Drawing.Size(16, 15)
        Me.lblSWCPowerGoodOnUnit.TabIndex = 176
        Me.lblSWCPowerGoodOnUnit.Text = "V"
        Me.ToolTip1.SetToolTip(Me.lblSWCPowerGoodOnUnit, "Switcher C Control")
        '
        'nudSWCOvWarnLimit
        '
        Me.nudSWCOvWarnLimit.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudSWCOvWarnLimit.Location = New System.Drawing.Point(527, 276)
        Me.nudSWCOvWarnLimit.Name = "nudSWCOvWarnLimit"
        Me.nudSWCOvWarnLimit.Size = New System.Drawing.Size(86, 23)
        Me.nudSWCOvWarnLimit.TabIndex = 175
        Me.ToolTip1.SetToolTip(Me.nudSWCOvWarnLimit, "SWC_VOUT_OV_WARN_LIMIT")
        '
        'lblSWCOvWarnLimitUnit
        '
        Me.lblSWCOvWarnLimitUnit.AutoSize = True
        Me.lblSWCOvWarnLimitUnit.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSWCOvWarnLimitUnit.Location = New System.Drawing.Point(619, 277)
        Me.lblSWCOvWarnLimitUnit.Name = "lblSWCOvWarnLimitUnit"
        Me.lblSWCOvWarnLimitUnit.Size = New System.Drawing.Size(16, 15)
        Me.lblSWCOvWarnLimitUnit.TabIndex = 174
        Me.lblSWCOvWarnLimitUnit.Text = "V"
        Me.ToolTip1.SetToolTip(Me.lblSWCOvWarnLimitUnit, "Switcher C Control")
        '
        'nudSWCOvFaultLimit
        '
        Me.nudSWCOvFaultLimit.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudSWCOvFaultLimit.Location = New System.Drawing.Point(527, 248)
        Me.nudSWCOvFaultLimit.Name = "nudSWCOvFaultLimit"
        Me.nudSWCOvFaultLimit.Size = New System.Drawing.Size(86, 23)
        Me.nudSWCOvFaultLimit.TabIndex = 173
        Me.ToolTip1.SetToolTip(Me.nudSWCOvFaultLimit, "SWC_VOUT_OV_FAULT_LIMIT")
        '
        'lblSWCOvFaultLimitUnit
        '
        Me.lblSWCOvFaultLimitUnit.AutoSize = True
        Me.lblSWCOvFaultLimitUnit.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSWCOvFaultLimitUnit.Location = New System.Drawing.Point(619, 249)
        Me.lblSWCOvFaultLimitUnit.Name = "lblSWCOvFaultLimitUnit"
        Me.lblSWCOvFaultLimitUnit.Size = New System.Drawing.Size(16, 15)
        Me.lblSWCOvFaultLimitUnit.TabIndex = 172
        Me.lblSWCOvFaultLimitUnit.Text = "V"
        Me.ToolTip1.SetToolTip(Me.lblSWCOvFaultLimitUnit, "Switcher C Control")
        '
        'radSWCScaleLoop0p5
        '
        Me.radSWCScaleLoop0p5.AutoSize = True
        Me.radSWCScaleLoop0p5.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radSWCScaleLoop0p5.Location = New System.Drawing.Point(43, -1)
        Me.radSWCScaleLoop0p5.Name = "radSWCScaleLoop0p5"
        Me.radSWCScaleLoop0p5.Size = New System.Drawing.Size(45, 19)
        Me.radSWCScaleLoop0p5.TabIndex = 171
        Me.radSWCScaleLoop0p5.TabStop = True
        Me.radSWCScaleLoop0p5.Text = "0.5"
        Me.ToolTip1.SetToolTip(Me.radSWCScaleLoop0p5, "SWC_VOUT_SCALE_LOOP")
        Me.radSWCScaleLoop0p5.UseVisualStyleBackColor = True
        '
        'radSWCScaleLoop1
        '
        Me.radSWCScaleLoop1.AutoSize = True
        Me.radSWCScaleLoop1.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radSWCScaleLoop1.Location = New System.Drawing.Point(0, -1)
        Me.radSWCScaleLoop1.Name = "radSWCScaleLoop1"
        Me.radSWCScaleLoop1.Size = New System.Drawing.Size(33, 19)
        Me.radSWCScaleLoop1.TabIndex = 170
        Me.radSWCScaleLoop1.TabStop = True
        Me.radSWCScaleLoop1.Text = "1"
        Me.ToolTip1.SetToolTip(Me.radSWCScaleLoop1, "SWC_VOUT_SCALE_LOOP")
        Me.radSWCScaleLoop1.UseVisualStyleBackColor = True
        '
        'nudSWCMarginLow
        '
        Me.nudSWCMarginLow.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudSWCMarginLow.Location = New System.Drawing.Point(527, 220)
        Me.nudSWCMarginLow.Name = "nudSWCMarginLow"
        Me.nudSWCMarginLow.Size = New System.Drawing.Size(86, 23)
        Me.nudSWCMarginLow.TabIndex = 169
        Me.ToolTip1.SetToolTip(Me.nudSWCMarginLow, "SWC_VOUT_MARGIN_LOW")
        '
        'lblSWCMarginLowUnit
        '
        Me.lblSWCMarginLowUnit.AutoSize = True
        Me.lblSWCMarginLowUnit.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSWCMarginLowUnit.Location = New System.Drawing.Point(619, 221)
        Me.lblSWCMarginLowUnit.Name = "lblSWCMarginLowUnit"
        Me.lblSWCMarginLowUnit.Size = New System.Drawing.Size(16, 15)
        Me.lblSWCMarginLowUnit.TabIndex = 168
        Me.lblSWCMarginLowUnit.Text = "V"
        Me.ToolTip1.SetToolTip(Me.lblSWCMarginLowUnit, "Switcher C Control")
        '
        'nudSWCMarginHigh
        '
        Me.nudSWCMarginHigh.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudSWCMarginHigh.Location = New System.Drawing.Point(527, 192)
        Me.nudSWCMarginHigh.Name = "nudSWCMarginHigh"
        Me.nudSWCMarginHigh.Size = New System.Drawing.Size(86, 23)
        Me.nudSWCMarginHigh.TabIndex = 167
        Me.ToolTip1.SetToolTip(Me.nudSWCMarginHigh, "SWC_VOUT_MARGIN_HIGH")
        '
        'lblSWCMarginHighUnit
        '
        Me.lblSWCMarginHighUnit.AutoSize = True
        Me.lblSWCMarginHighUnit.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSWCMarginHighUnit.Location = New System.Drawing.Point(619, 193)
        Me.lblSWCMarginHighUnit.Name = "lblSWCMarginHighUnit"
        Me.lblSWCMarginHighUnit.Size = New System.Drawing.Size(16, 15)
        Me.lblSWCMarginHighUnit.TabIndex = 166
        Me.lblSWCMarginHighUnit.Text = "V"
        Me.ToolTip1.SetToolTip(Me.lblSWCMarginHighUnit, "Switcher C Control")
        '
        'nudSWCVoutMax
        '
        Me.nudSWCVoutMax.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudSWCVoutMax.Location = New System.Drawing.Point(527, 164)
        Me.nudSWCVoutMax.Name = "nudSWCVoutMax"
        Me.nudSWCVoutMax.Size = New System.Drawing.Size(86, 23)
        Me.nudSWCVoutMax.TabIndex = 165
        Me.ToolTip1.SetToolTip(Me.nudSWCVoutMax, "SWC_VOUT_MAX")
        '
        'lblSWCVoutMaxUnit
        '
        Me.lblSWCVoutMaxUnit.AutoSize = True
        Me.lblSWCVoutMaxUnit.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSWCVoutMaxUnit.Location = New System.Drawing.Point(619, 165)
        Me.lblSWCVoutMaxUnit.Name = "lblSWCVoutMaxUnit"
        Me.lblSWCVoutMaxUnit.Size = New System.Drawing.Size(16, 15)
        Me.lblSWCVoutMaxUnit.TabIndex = 164
        Me.lblSWCVoutMaxUnit.Text = "V"
        Me.ToolTip1.SetToolTip(Me.lblSWCVoutMaxUnit, "Switcher C Control")
        '
        'lblSWCVoutTrimUnit
        '
        Me.lblSWCVoutTrimUnit.AutoSize = True
        Me.lblSWCVoutTrimUnit.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSWCVoutTrimUnit.Location = New System.Drawing.Point(619, 138)
        Me.lblSWCVoutTrimUnit.Name = "lblSWCVoutTrimUnit"
        Me.lblSWCVoutTrimUnit.Size = New System.Drawing.Size(16, 15)
        Me.lblSWCVoutTrimUnit.TabIndex = 163
        Me.lblSWCVoutTrimUnit.Text = "V"
        Me.ToolTip1.SetToolTip(Me.lblSWCVoutTrimUnit, "VOUT_TRIM")
        '
        'nudSWCVoutTrim
        '
        Me.nudSWCVoutTrim.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudSWCVoutTrim.Location = New System.Drawing.Point(527, 136)
        Me.nudSWCVoutTrim.Name = "nudSWCVoutTrim"
        Me.nudSWCVoutTrim.Size = New System.Drawing.Size(86, 23)
        Me.nudSWCVoutTrim.TabIndex = 162
        Me.ToolTip1.SetToolTip(Me.nudSWCVoutTrim, "SWC_VOUT_TRIM")
        '
        'lblSWCVoutCommandUnit
        '
        Me.lblSWCVoutCommandUnit.AutoSize = True
        Me.lblSWCVoutCommandUnit.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSWCVoutCommandUnit.Location = New System.Drawing.Point(619, 110)
        Me.lblSWCVoutCommandUnit.Name = "lblSWCVoutCommandUnit"
        Me.lblSWCVoutCommandUnit.Size = New System.Drawing.Size(16, 15)
        Me.lblSWCVoutCommandUnit.TabIndex = 161
        Me.lblSWCVoutCommandUnit.Text = "V"
        Me.ToolTip1.SetToolTip(Me.lblSWCVoutCommandUnit, "VOUT_COMMAND")
        '
        'nudSWCVoutCommand
        '
        Me.nudSWCVoutCommand.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudSWCVoutCommand.Location = New System.Drawing.Point(527, 108)
        Me.nudSWCVoutCommand.Name = "nudSWCVoutCommand"
        Me.nudSWCVoutCommand.Size = New System.Drawing.Size(86, 23)
        Me.nudSWCVoutCommand.TabIndex = 160
        Me.ToolTip1.SetToolTip(Me.nudSWCVoutCommand, "SWC_VOUT_COMMAND")
        '
        'radSWCModeNeg12
        '
        Me.radSWCModeNeg12.AutoSize = True
        Me.radSWCModeNeg12.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radSWCModeNeg12.Location = New System.Drawing.Point(86, 0)
        Me.radSWCModeNeg12.Name = "radSWCModeNeg12"
        Me.radSWCModeNeg12.Size = New System.Drawing.Size(45, 19)
        Me.radSWCModeNeg12.TabIndex = 159
        Me.radSWCModeNeg12.TabStop = True
        Me.radSWCModeNeg12.Text = "-12"
        Me.ToolTip1.SetToolTip(Me.radSWCModeNeg12, "SWC_VOUT_MODE")
        Me.radSWCModeNeg12.UseVisualStyleBackColor = True
        '
        'radSWCModeNeg9
        '
        Me.radSWCModeNeg9.AutoSize = True
        Me.radSWCModeNeg9.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radSWCModeNeg9.Location = New System.Drawing.Point(43, 0)
        Me.radSWCModeNeg9.Name = "radSWCModeNeg9"
        Me.radSWCModeNeg9.Size = New System.Drawing.Size(37, 19)
        Me.radSWCModeNeg9.TabIndex = 158
        Me.radSWCModeNeg9.TabStop = True
        Me.radSWCModeNeg9.Text = "-9"
        Me.ToolTip1.SetToolTip(Me.radSWCModeNeg9, "SWC_VOUT_MODE")
        Me.radSWCModeNeg9.UseVisualStyleBackColor = True
        '
        'radSWCModeNeg8
        '
        Me.radSWCModeNeg8.AutoSize = True
        Me.radSWCModeNeg8.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radSWCModeNeg8.Location = New System.Drawing.Point(0, 0)
        Me.radSWCModeNeg8.Name = "radSWCModeNeg8"
        Me.radSWCModeNeg8.Size = New System.Drawing.Size(37, 19)
        Me.radSWCModeNeg8.TabIndex = 157
        Me.radSWCModeNeg8.TabStop = True
        Me.radSWCModeNeg8.Text = "-8"
        Me.ToolTip1.SetToolTip(Me.radSWCModeNeg8, "SWC_VOUT_MODE")
        Me.radSWCModeNeg8.UseVisualStyleBackColor = True
        '
        'lblSWD
        '
        Me.lblSWD.AutoSize = True
        Me.lblSWD.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSWD.Location = New System.Drawing.Point(687, 40)
        Me.lblSWD.Name = "lblSWD"
        Me.lblSWD.Size = New System.Drawing.Size(81, 15)
        Me.lblSWD.TabIndex = 252
        Me.lblSWD.Text = "Switcher D"
        Me.ToolTip1.SetToolTip(Me.lblSWD, "Switcher D Control")
        '
        'nudSWDVinUVWarnLimit
        '
        Me.nudSWDVinUVWarnLimit.DecimalPlaces = 4
        Me.nudSWDVinUVWarnLimit.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudSWDVinUVWarnLimit.Increment = New Decimal(New Integer() {625, 0, 0, 262144})
        Me.nudSWDVinUVWarnLimit.Location = New System.Drawing.Point(687, 538)
        Me.nudSWDVinUVWarnLimit.Maximum = New Decimal(New Integer() {639375, 0, 0, 262144})
        Me.nudSWDVinUVWarnLimit.Name = "nudSWDVinUVWarnLimit"
        Me.nudSWDVinUVWarnLimit.Size = New System.Drawing.Size(86, 23)
        Me.nudSWDVinUVWarnLimit.TabIndex = 249
        Me.ToolTip1.SetToolTip(Me.nudSWDVinUVWarnLimit, "SWD_VIN_UV_WARN_LIMIT")
        '
        'lblSWDVinUVWarnLimitUnit
        '
        Me.lblSWDVinUVWarnLimitUnit.AutoSize = True
        Me.lblSWDVinUVWarnLimitUnit.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSWDVinUVWarnLimitUnit.Location = New System.Drawing.Point(779, 539)
        Me.lblSWDVinUVWarnLimitUnit.Name = "lblSWDVinUVWarnLimitUnit"
        Me.lblSWDVinUVWarnLimitUnit.Size = New System.Drawing.Size(16, 15)
        Me.lblSWDVinUVWarnLimitUnit.TabIndex = 248
        Me.lblSWDVinUVWarnLimitUnit.Text = "V"
        Me.ToolTip1.SetToolTip(Me.lblSWDVinUVWarnLimitUnit, "Switcher D Control")
        '
        'nudSWDVinOff
        '
        Me.nudSWDVinOff.DecimalPlaces = 2
        Me.nudSWDVinOff.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudSWDVinOff.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.nudSWDVinOff.Location = New System.Drawing.Point(687, 510)
        Me.nudSWDVinOff.Maximum = New Decimal(New Integer() {16, 0, 0, 0})
        Me.nudSWDVinOff.Name = "nudSWDVinOff"
        Me.nudSWDVinOff.Size = New System.Drawing.Size(86, 23)
        Me.nudSWDVinOff.TabIndex = 247
        Me.ToolTip1.SetToolTip(Me.nudSWDVinOff, "SWD_VIN_OFF")
        '
        'lblSWDVinOffuNIT
        '
        Me.lblSWDVinOffuNIT.AutoSize = True
        Me.lblSWDVinOffuNIT.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSWDVinOffuNIT.Location = New System.Drawing.Point(779, 511)
        Me.lblSWDVinOffuNIT.Name = "lblSWDVinOffuNIT"
        Me.lblSWDVinOffuNIT.Size = New System.Drawing.Size(16, 15)
        Me.lblSWDVinOffuNIT.TabIndex = 246
        Me.lblSWDVinOffuNIT.Text = "V"
        Me.ToolTip1.SetToolTip(Me.lblSWDVinOffuNIT, "Switcher D Control")
        '
        'nudSWDVinOn
        '
        Me.nudSWDVinOn.DecimalPlaces = 2
        Me.nudSWDVinOn.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudSWDVinOn.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.nudSWDVinOn.Location = New System.Drawing.Point(687, 482)
        Me.nudSWDVinOn.Maximum = New Decimal(New Integer() {16, 0, 0, 0})
        Me.nudSWDVinOn.Name = "nudSWDVinOn"
        Me.nudSWDVinOn.Size = New System.Drawing.Size(86, 23)
        Me.nudSWDVinOn.TabIndex = 245
        Me.ToolTip1.SetToolTip(Me.nudSWDVinOn, "SWD_VIN_ON")
        '
        'lblSWDVinOnUnit
        '
        Me.lblSWDVinOnUnit.AutoSize = True
        Me.lblSWDVinOnUnit.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSWDVinOnUnit.Location = New System.Drawing.Point(779, 483)
        Me.lblSWDVinOnUnit.Name = "lblSWDVinOnUnit"
        Me.lblSWDVinOnUnit.Size = New System.Drawing.Size(16, 15)
        Me.lblSWDVinOnUnit.TabIndex = 244
        Me.lblSWDVinOnUnit.Text = "V"
        Me.ToolTip1.SetToolTip(Me.lblSWDVinOnUnit, "Switcher D Control")
        '
        'nudSWDPowerGoodOff
        '
        Me.nudSWDPowerGoodOff.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudSWDPowerGoodOff.Location = New System.Drawing.Point(687, 390)
        Me.nudSWDPowerGoodOff.Name = "nudSWDPowerGoodOff"
        Me.nudSWDPowerGoodOff.Size = New System.Drawing.Size(86, 23)
        Me.nudSWDPowerGoodOff.TabIndex = 243
        Me.ToolTip1.SetToolTip(Me.nudSWDPowerGoodOff, "SWD_POWER_GOOD_OFF")
        '
        'lblSWDPowerGoodOffUnit
        '
        Me.lblSWDPowerGoodOffUnit.AutoSize = True
        Me.lblSWDPowerGoodOffUnit.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSWDPowerGoodOffUnit.Location = New System.Drawing.Point(779, 391)
        Me.lblSWDPowerGoodOffUnit.Name = "lblSWDPowerGoodOffUnit"
        Me.lblSWDPowerGoodOffUnit.Size = New System.Drawing.Size(16, 15)
        Me.lblSWDPowerGoodOffUnit.TabIndex = 242
        Me.lblSWDPowerGoodOffUnit.Text = "V"
        Me.ToolTip1.SetToolTip(Me.lblSWDPowerGoodOffUnit, "Switcher D Control")
        '
        'nudSWDPowerGoodOn
        '
        Me.nudSWDPowerGoodOn.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudSWDPowerGoodOn.Location = New System.Drawing.Point(687, 362)
        Me.nudSWDPowerGoodOn.Name = "nudSWDPowerGoodOn"
        Me.nudSWDPowerGoodOn.Size = New System.Drawing.Size(86, 23)
        Me.nudSWDPowerGoodOn.TabIndex = 241
        Me.ToolTip1.SetToolTip(Me.nudSWDPowerGoodOn, "SWD_POWER_GOOD_ON")
        '
        'lblSWDPowerGoodOnUnit
        '
        Me.lblSWDPowerGoodOnUnit.AutoSize = True
        Me.lblSWDPowerGoodOnUnit.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSWDPowerGoodOnUnit.Location = New System.Drawing.Point(779, 363)
        Me.lblSWDPowerGoodOnUnit.Name = "lblSWDPowerGoodOnUnit"
        Me.lblSWDPowerGoodOnUnit.Size = New System.Drawing.Size(16, 15)
        Me.lblSWDPowerGoodOnUnit.TabIndex = 240
        Me.lblSWDPowerGoodOnUnit.Text = "V"
        Me.ToolTip1.SetToolTip(Me.lblSWDPowerGoodOnUnit, "Switcher D Control")
        '
        'nudSWDOvWarnLimit
        '
        Me.nudSWDOvWarnLimit.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudSWDOvWarnLimit.Location = New System.Drawing.Point(687, 276)
        Me.nudSWDOvWarnLimit.Name = "nudSWDOvWarnLimit"
        Me.nudSWDOvWarnLimit.Size = New System.Drawing.Size(86, 23)
        Me.nudSWDOvWarnLimit.TabIndex = 239
        Me.ToolTip1.SetToolTip(Me.nudSWDOvWarnLimit, "SWD_VOUT_OV_WARN_LIMIT")
        '
        'lblSWDOvWarnLimitUnit
        '
        Me.lblSWDOvWarnLimitUnit.AutoSize = True
        Me.lblSWDOvWarnLimitUnit.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSWDOvWarnLimitUnit.Location = New System.Drawing.Point(779, 277)
        Me.lblSWDOvWarnLimitUnit.Name = "lblSWDOvWarnLimitUnit"
        Me.lblSWDOvWarnLimitUnit.Size = New System.Drawing.Size(16, 15)
        Me.lblSWDOvWarnLimitUnit.TabIndex = 238
        Me.lblSWDOvWarnLimitUnit.Text = "V"
        Me.ToolTip1.SetToolTip(Me.lblSWDOvWarnLimitUnit, "Switcher D Control")
        '
        'nudSWDOvFaultLimit
        '
        Me.nudSWDOvFaultLimit.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudSWDOvFaultLimit.Location = New System.Drawing.Point(687, 248)
        Me.nudSWDOvFaultLimit.Name = "nudSWDOvFaultLimit"
        Me.nudSWDOvFaultLimit.Size = New System.Drawing.Size(86, 23)
        Me.nudSWDOvFaultLimit.TabIndex = 237
        Me.ToolTip1.SetToolTip(Me.nudSWDOvFaultLimit, "SWD_VOUT_OV_FAULT_LIMIT")
        '
        'lblSWDOvFaultLimitUnit
        '
        Me.lblSWDOvFaultLimitUnit.AutoSize = True
        Me.lblSWDOvFaultLimitUnit.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSWDOvFaultLimitUnit.Location = New System.Drawing.Point(779, 249)
        Me.lblSWDOvFaultLimitUnit.Name = "lblSWDOvFaultLimitUnit"
        Me.lblSWDOvFaultLimitUnit.Size = New System.Drawing.Size(16, 15)
        Me.lblSWDOvFaultLimitUnit.TabIndex = 236
        Me.lblSWDOvFaultLimitUnit.Text = "V"
        Me.ToolTip1.SetToolTip(Me.lblSWDOvFaultLimitUnit, "Switcher D Control")
        '
        'radSWDScaleLoop0p5
        '
        Me.radSWDScaleLoop0p5.AutoSize = True
        Me.radSWDScaleLoop0p5.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radSWDScaleLoop0p5.Location = New System.Drawing.Point(43, 0)
        Me.radSWDScaleLoop0p5.Name = "radSWDScaleLoop0p5"
        Me.radSWDScaleLoop0p5.Size = New System.Drawing.Size(45, 19)
        Me.radSWDScaleLoop0p5.TabIndex = 235
        Me.radSWDScaleLoop0p5.TabStop = True
        Me.radSWDScaleLoop0p5.Text = "0.5"
        Me.ToolTip1.SetToolTip(Me.radSWDScaleLoop0p5, "SWD_VOUT_SCALE_LOOP")
        Me.radSWDScaleLoop0p5.UseVisualStyleBackColor = True
        '
        'radSWDScaleLoop1
        '
        Me.radSWDScaleLoop1.AutoSize = True
        Me.radSWDScaleLoop1.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radSWDScaleLoop1.Location = New System.Drawing.Point(0, 0)
        Me.radSWDScaleLoop1.Name = "radSWDScaleLoop1"
        Me.radSWDScaleLoop1.Size = New System.Drawing.Size(33, 19)
        Me.radSWDScaleLoop1.TabIndex = 234
        Me.radSWDScaleLoop1.TabStop = True
        Me.radSWDScaleLoop1.Text = "1"
        Me.ToolTip1.SetToolTip(Me.radSWDScaleLoop1, "SWD_VOUT_SCALE_LOOP")
        Me.radSWDScaleLoop1.UseVisualStyleBackColor = True
        '
        'nudSWDMarginLow
        '
        Me.nudSWDMarginLow.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudSWDMarginLow.Location = New System.Drawing.Point(687, 220)
        Me.nudSWDMarginLow.Name = "nudSWDMarginLow"
        Me.nudSWDMarginLow.Size = New System.Drawing.Size(86, 23)
        Me.nudSWDMarginLow.TabIndex = 233
        Me.ToolTip1.SetToolTip(Me.nudSWDMarginLow, "SWD_VOUT_MARGIN_LOW")
        '
        'lblSWDMarginLowUnit
        '
        Me.lblSWDMarginLowUnit.AutoSize = True
        Me.lblSWDMarginLowUnit.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSWDMarginLowUnit.Location = New System.Drawing.Point(779, 221)
        Me.lblSWDMarginLowUnit.Name = "lblSWDMarginLowUnit"
        Me.lblSWDMarginLowUnit.Size = New System.Drawing.Size(16, 15)
        Me.lblSWDMarginLowUnit.TabIndex = 232
        Me.lblSWDMarginLowUnit.Text = "V"
        Me.ToolTip1.SetToolTip(Me.lblSWDMarginLowUnit, "Switcher D Control")
        '
        'nudSWDMarginHigh
        '
        Me.nudSWDMarginHigh.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudSWDMarginHigh.Location = New System.Drawing.Point(687, 192)
        Me.nudSWDMarginHigh.Name = "nudSWDMarginHigh"
        Me.nudSWDMarginHigh.Size = New System.Drawing.Size(86, 23)
        Me.nudSWDMarginHigh.TabIndex = 231
        Me.ToolTip1.SetToolTip(Me.nudSWDMarginHigh, "SWD_VOUT_MARGIN_HIGH")
        '
        'lblSWDMarginHighUnit
        '
        Me.lblSWDMarginHighUnit.AutoSize = True
        Me.lblSWDMarginHighUnit.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSWDMarginHighUnit.Location = New System.Drawing.Point(779, 193)
        Me.lblSWDMarginHighUnit.Name = "lblSWDMarginHighUnit"
        Me.lblSWDMarginHighUnit.Size = New System.Drawing.Size(16, 15)
        Me.lblSWDMarginHighUnit.TabIndex = 230
        Me.lblSWDMarginHighUnit.Text = "V"
        Me.ToolTip1.SetToolTip(Me.lblSWDMarginHighUnit, "Switcher D Control")
        '
        'nudSWDVoutMax
        '
        Me.nudSWDVoutMax.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudSWDVoutMax.Location = New System.Drawing.Point(687, 164)
        Me.nudSWDVoutMax.Name = "nudSWDVoutMax"
        Me.nudSWDVoutMax.Size = New System.Drawing.Size(86, 23)
        Me.nudSWDVoutMax.TabIndex = 229
        Me.ToolTip1.SetToolTip(Me.nudSWDVoutMax, "SWD_VOUT_MAX")
        '
        'lblSWDVoutMaxUnit
        '
        Me.lblSWDVoutMaxUnit.AutoSize = True
        Me.lblSWDVoutMaxUnit.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSWDVoutMaxUnit.Location = New System.Drawing.Point(779, 165)
        Me.lblSWDVoutMaxUnit.Name = "lblSWDVoutMaxUnit"
        Me.lblSWDVoutMaxUnit.Size = New System.Drawing.Size(16, 15)
        Me.lblSWDVoutMaxUnit.TabIndex = 228
        Me.lblSWDVoutMaxUnit.Text = "V"
        Me.ToolTip1.SetToolTip(Me.lblSWDVoutMaxUnit, "Switcher D Control")
        '
        'lblSWDVoutTrimUnit
        '
        Me.lblSWDVoutTrimUnit.AutoSize = True
        Me.lblSWDVoutTrimUnit.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSWDVoutTrimUnit.Location = New System.Drawing.Point(779, 138)
        Me.lblSWDVoutTrimUnit.Name = "lblSWDVoutTrimUnit"
        Me.lblSWDVoutTrimUnit.Size = New System.Drawing.Size(16, 15)
        Me.lblSWDVoutTrimUnit.TabIndex = 227
        Me.lblSWDVoutTrimUnit.Text = "V"
        Me.ToolTip1.SetToolTip(Me.lblSWDVoutTrimUnit, "VOUT_TRIM")
        '
        'nudSWDVoutTrim
        '
        Me.nudSWDVoutTrim.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudSWDVoutTrim.Location = New System.Drawing.Point(687, 136)
        Me.nudSWDVoutTrim.Name = "nudSWDVoutTrim"
        Me.nudSWDVoutTrim.Size = New System.Drawing.Size(86, 23)
        Me.nudSWDVoutTrim.TabIndex = 226
        Me.ToolTip1.SetToolTip(Me.nudSWDVoutTrim, "SWD_VOUT_TRIM")
        '
        'lblSWDVoutCommandUnit
        '
        Me.lblSWDVoutCommandUnit.AutoSize = True
        Me.lblSWDVoutCommandUnit.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSWDVoutCommandUnit.Location = New System.Drawing.Point(779, 110)
        Me.lblSWDVoutCommandUnit.Name = "lblSWDVoutCommandUnit"
        Me.lblSWDVoutCommandUnit.Size = New System.Drawing.Size(16, 15)
        Me.lblSWDVoutCommandUnit.TabIndex = 225
        Me.lblSWDVoutCommandUnit.Text = "V"
        Me.ToolTip1.SetToolTip(Me.lblSWDVoutCommandUnit, "VOUT_COMMAND")
        '
        'nudSWDVoutCommand
        '
        Me.nudSWDVoutCommand.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudSWDVoutCommand.Location = New System.Drawing.Point(687, 108)
        Me.nudSWDVoutCommand.Name = "nudSWDVoutCommand"
        Me.nudSWDVoutCommand.Size = New System.Drawing.Size(86, 23)
        Me.nudSWDVoutCommand.TabIndex = 224
        Me.ToolTip1.SetToolTip(Me.nudSWDVoutCommand, "SWD_VOUT_COMMAND")
        '
        'radSWDModeNeg12
        '
        Me.radSWDModeNeg12.AutoSize = True
        Me.radSWDModeNeg12.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radSWDModeNeg12.Location = New System.Drawing.Point(86, 0)
        Me.radSWDModeNeg12.Name = "radSWDModeNeg12"
        Me.radSWDModeNeg12.Size = New System.Drawing.Size(45, 19)
        Me.radSWDModeNeg12.TabIndex = 223
        Me.radSWDModeNeg12.TabStop = True
        Me.radSWDModeNeg12.Text = "-12"
        Me.ToolTip1.SetToolTip(Me.radSWDModeNeg12, "SWD_VOUT_MODE")
        Me.radSWDModeNeg12.UseVisualStyleBackColor = True
        '
        'radSWDModeNeg9
        '
        Me.radSWDModeNeg9.AutoSize = True
        Me.radSWDModeNeg9.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radSWDModeNeg9.Location = New System.Drawing.Point(43, 0)
        Me.radSWDModeNeg9.Name = "radSWDModeNeg9"
        Me.radSWDModeNeg9.Size = New System.Drawing.Size(37, 19)
        Me.radSWDModeNeg9.TabIndex = 222
        Me.radSWDModeNeg9.TabStop = True
        Me.radSWDModeNeg9.Text = "-9"
        Me.ToolTip1.SetToolTip(Me.radSWDModeNeg9, "SWD_VOUT_MODE")
        Me.radSWDModeNeg9.UseVisualStyleBackColor = True
        '
        'radSWDModeNeg8
        '
        Me.radSWDModeNeg8.AutoSize = True
        Me.radSWDModeNeg8.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radSWDModeNeg8.Location = New System.Drawing.Point(0, 0)
        Me.radSWDModeNeg8.Name = "radSWDModeNeg8"
        Me.radSWDModeNeg8.Size = New System.Drawing.Size(37, 19)
        Me.radSWDModeNeg8.TabIndex = 221
        Me.radSWDModeNeg8.TabStop = True
        Me.radSWDModeNeg8.Text = "-8"
        Me.ToolTip1.SetToolTip(Me.radSWDModeNeg8, "SWD_VOUT_MODE")
        Me.radSWDModeNeg8.UseVisualStyleBackColor = True
        '
        'radSWAVin5
        '
        Me.radSWAVin5.AutoSize = True
        Me.radSWAVin5.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radSWAVin5.Location = New System.Drawing.Point(104, 0)
        Me.radSWAVin5.Name = "radSWAVin5"
        Me.radSWAVin5.Size = New System.Drawing.Size(42, 19)
        Me.radSWAVin5.TabIndex = 288
        Me.radSWAVin5.TabStop = True
        Me.radSWAVin5.Text = "5V"
        Me.ToolTip1.SetToolTip(Me.radSWAVin5, "SWA_VIN")
        Me.radSWAVin5.UseVisualStyleBackColor = True
        '
        'radSWAVin9
        '
        Me.radSWAVin9.AutoSize = True
        Me.radSWAVin9.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radSWAVin9.Location = New System.Drawing.Point(56, 0)
        Me.radSWAVin9.Name = "radSWAVin9"
        Me.radSWAVin9.Size = New System.Drawing.Size(42, 19)
        Me.radSWAVin9.TabIndex = 287
        Me.radSWAVin9.TabStop = True
        Me.radSWAVin9.Text = "9V"
        Me.ToolTip1.SetToolTip(Me.radSWAVin9, "SWA_VIN")
        Me.radSWAVin9.UseVisualStyleBackColor = True
        '
        'radSWAVin12
        '
        Me.radSWAVin12.AutoSize = True
        Me.radSWAVin12.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radSWAVin12.Location = New System.Drawing.Point(0, 0)
        Me.radSWAVin12.Name = "radSWAVin12"
        Me.radSWAVin12.Size = New System.Drawing.Size(50, 19)
        Me.radSWAVin12.TabIndex = 286
        Me.radSWAVin12.TabStop = True
        Me.radSWAVin12.Text = "12V"
        Me.ToolTip1.SetToolTip(Me.radSWAVin12, "SWA_VIN")
        Me.radSWAVin12.UseVisualStyleBackColor = True
        '
        'radSWBVin5
        '
        Me.radSWBVin5.AutoSize = True
        Me.radSWBVin5.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radSWBVin5.Location = New System.Drawing.Point(104, 0)
        Me.radSWBVin5.Name = "radSWBVin5"
        Me.radSWBVin5.Size = New System.Drawing.Size(42, 19)
        Me.radSWBVin5.TabIndex = 291
        Me.radSWBVin5.TabStop = True
        Me.radSWBVin5.Text = "5V"
        Me.ToolTip1.SetToolTip(Me.radSWBVin5, "SWB_VIN")
        Me.radSWBVin5.UseVisualStyleBackColor = True
        '
        'radSWBVin9
        '
        Me.radSWBVin9.AutoSize = True
        Me.radSWBVin9.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radSWBVin9.Location = New System.Drawing.Point(56, 0)
        Me.radSWBVin9.Name = "radSWBVin9"
        Me.radSWBVin9.Size = New System.Drawing.Size(42, 19)
        Me.radSWBVin9.TabIndex = 290
        Me.radSWBVin9.TabStop = True
        Me.radSWBVin9.Text = "9V"
        Me.ToolTip1.SetToolTip(Me.radSWBVin9, "SWB_VIN")
        Me.radSWBVin9.UseVisualStyleBackColor = True
        '
        'radSWBVin12
        '
        Me.radSWBVin12.AutoSize = True
        Me.radSWBVin12.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radSWBVin12.Location = New System.Drawing.Point(0, 0)
        Me.radSWBVin12.Name = "radSWBVin12"
        Me.radSWBVin12.Size = New System.Drawing.Size(50, 19)
        Me.radSWBVin12.TabIndex = 289
        Me.radSWBVin12.TabStop = True
        Me.radSWBVin12.Text = "12V"
        Me.ToolTip1.SetToolTip(Me.radSWBVin12, "SWB_VIN")
        Me.radSWBVin12.UseVisualStyleBackColor = True
        '
        'radSWCVin5
        '
        Me.radSWCVin5.AutoSize = True
        Me.radSWCVin5.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radSWCVin5.Location = New System.Drawing.Point(104, -1)
        Me.radSWCVin5.Name = "radSWCVin5"
        Me.radSWCVin5.Size = New System.Drawing.Size(42, 19)
        Me.radSWCVin5.TabIndex = 294
        Me.radSWCVin5.TabStop = True
        Me.radSWCVin5.Text = "5V"
        Me.ToolTip1.SetToolTip(Me.radSWCVin5, "SWC_VIN")
        Me.radSWCVin5.UseVisualStyleBackColor = True
        '
        'radSWCVin9
        '
        Me.radSWCVin9.AutoSize = True
        Me.radSWCVin9.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radSWCVin9.Location = New System.Drawing.Point(56, -1)
        Me.radSWCVin9.Name = "radSWCVin9"
        Me.radSWCVin9.Size = New System.Drawing.Size(42, 19)
        Me.radSWCVin9.TabIndex = 293
        Me.radSWCVin9.TabStop = True
        Me.radSWCVin9.Text = "9V"
        Me.ToolTip1.SetToolTip(Me.radSWCVin9, "SWC_VIN")
        Me.radSWCVin9.UseVisualStyleBackColor = True
        '
        'radSWCVin12
        '
        Me.radSWCVin12.AutoSize = True
        Me.radSWCVin12.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radSWCVin12.Location = New System.Drawing.Point(0, -1)
        Me.radSWCVin12.Name = "radSWCVin12"
        Me.radSWCVin12.Size = New System.Drawing.Size(50, 19)
        Me.radSWCVin12.TabIndex = 292
        Me.radSWCVin12.TabStop = True
        Me.radSWCVin12.Text = "12V"
        Me.ToolTip1.SetToolTip(Me.radSWCVin12, "SWC_VIN")
        Me.radSWCVin12.UseVisualStyleBackColor = True
        '
        'radSWDVin5
        '
        Me.radSWDVin5.AutoSize = True
        Me.radSWDVin5.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radSWDVin5.Location = New System.Drawing.Point(104, 1)
        Me.radSWDVin5.Name = "radSWDVin5"
        Me.radSWDVin5.Size = New System.Drawing.Size(42, 19)
        Me.radSWDVin5.TabIndex = 297
        Me.radSWDVin5.TabStop = True
        Me.radSWDVin5.Text = "5V"
        Me.ToolTip1.SetToolTip(Me.radSWDVin5, "SWD_VIN")
        Me.radSWDVin5.UseVisualStyleBackColor = True
        '
        'radSWDVin9
        '
        Me.radSWDVin9.AutoSize = True
        Me.radSWDVin9.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radSWDVin9.Location = New System.Drawing.Point(56, 1)
        Me.radSWDVin9.Name = "radSWDVin9"
        Me.radSWDVin9.Size = New System.Drawing.Size(42, 19)
        Me.radSWDVin9.TabIndex = 296
        Me.radSWDVin9.TabStop = True
        Me.radSWDVin9.Text = "9V"
        Me.ToolTip1.SetToolTip(Me.radSWDVin9, "SWD_VIN")
        Me.radSWDVin9.UseVisualStyleBackColor = True
        '
        'radSWDVin12
        '
        Me.radSWDVin12.AutoSize = True
        Me.radSWDVin12.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radSWDVin12.Location = New System.Drawing.Point(0, 1)
        Me.radSWDVin12.Name = "radSWDVin12"
        Me.radSWDVin12.Size = New System.Drawing.Size(50, 19)
        Me.radSWDVin12.TabIndex = 295
        Me.radSWDVin12.TabStop = True
        Me.radSWDVin12.Text = "12V"
        Me.ToolTip1.SetToolTip(Me.radSWDVin12, "SWD_VIN")
        Me.radSWDVin12.UseVisualStyleBackColor = True
        '
        'nudSWDUvWarnLimit
        '
        Me.nudSWDUvWarnLimit.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudSWDUvWarnLimit.Location = New System.Drawing.Point(687, 333)
        Me.nudSWDUvWarnLimit.Name = "nudSWDUvWarnLimit"
        Me.nudSWDUvWarnLimit.Size = New System.Drawing.Size(86, 23)
        Me.nudSWDUvWarnLimit.TabIndex = 321
        Me.ToolTip1.SetToolTip(Me.nudSWDUvWarnLimit, "SWD_VOUT_UV_WARN_LIMIT")
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(779, 334)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(16, 15)
        Me.Label4.TabIndex = 320
        Me.Label4.Text = "V"
        Me.ToolTip1.SetToolTip(Me.Label4, "Switcher D Control")
        '
        'nudSWDUvFaultLimit
        '
        Me.nudSWDUvFaultLimit.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudSWDUvFaultLimit.Location = New System.Drawing.Point(687, 305)
        Me.nudSWDUvFaultLimit.Name = "nudSWDUvFaultLimit"
        Me.nudSWDUvFaultLimit.Size = New System.Drawing.Size(86, 23)
        Me.nudSWDUvFaultLimit.TabIndex = 319
        Me.ToolTip1.SetToolTip(Me.nudSWDUvFaultLimit, "SWD_VOUT_UV_FAULT_LIMIT")
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(779, 306)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(16, 15)
        Me.Label5.TabIndex = 318
        Me.Label5.Text = "V"
        Me.ToolTip1.SetToolTip(Me.Label5, "Switcher D Control")
        '
        'nudSWCUvWarnLimit
        '
        Me.nudSWCUvWarnLimit.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudSWCUvWarnLimit.Location = New System.Drawing.Point(527, 333)
        Me.nudSWCUvWarnLimit.Name = "nudSWCUvWarnLimit"
        Me.nudSWCUvWarnLimit.Size = New System.Drawing.Size(86, 23)
        Me.nudSWCUvWarnLimit.TabIndex = 317
        Me.ToolTip1.SetToolTip(Me.nudSWCUvWarnLimit, "SWC_VOUT_UV_WARN_LIMIT")
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(619, 334)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(16, 15)
        Me.Label6.TabIndex = 316
        Me.Label6.Text = "V"
        Me.ToolTip1.SetToolTip(Me.Label6, "Switcher C Control")
        '
        'nudSWCUvFaultLimit
        '
        Me.nudSWCUvFaultLimit.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudSWCUvFaultLimit.Location = New System.Drawing.Point(527, 305)
        Me.nudSWCUvFaultLimit.Name = "nudSWCUvFaultLimit"
        Me.nudSWCUvFaultLimit.Size = New System.Drawing.Size(86, 23)
        Me.nudSWCUvFaultLimit.TabIndex = 315
        Me.ToolTip1.SetToolTip(Me.nudSWCUvFaultLimit, "SWC_VOUT_UV_FAULT_LIMIT")
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(619, 306)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(16, 15)
        Me.Label7.TabIndex = 314
        Me.Label7.Text = "V"
        Me.ToolTip1.SetToolTip(Me.Label7, "Switcher C Control")
        '
        'nudSWBUvWarnLimit
        '
        Me.nudSWBUvWarnLimit.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudSWBUvWarnLimit.Location = New System.Drawing.Point(362, 333)
        Me.nudSWBUvWarnLimit.Name = "nudSWBUvWarnLimit"
        Me.nudSWBUvWarnLimit.Size = New System.Drawing.Size(86, 23)
        Me.nudSWBUvWarnLimit.TabIndex = 313
        Me.ToolTip1.SetToolTip(Me.nudSWBUvWarnLimit, "SWB_VOUT_UV_WARN_LIMIT")
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(452, 335)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(16, 15)
        Me.Label8.TabIndex = 312
        Me.Label8.Text = "V"
        Me.ToolTip1.SetToolTip(Me.Label8, "Switcher B Control")
        '
        'nudSWBUvFaultLimit
        '
        Me.nudSWBUvFaultLimit.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudSWBUvFaultLimit.Location = New System.Drawing.Point(362, 305)
        Me.nudSWBUvFaultLimit.Name = "nudSWBUvFaultLimit"
        Me.nudSWBUvFaultLimit.Size = New System.Drawing.Size(86, 23)
        Me.nudSWBUvFaultLimit.TabIndex = 311
        Me.ToolTip1.SetToolTip(Me.nudSWBUvFaultLimit, "SWB_VOUT_UV_FAULT_LIMIT")
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(452, 307)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(16, 15)
        Me.Label9.TabIndex = 310
        Me.Label9.Text = "V"
        Me.ToolTip1.SetToolTip(Me.Label9, "Switcher B Control")
        '
        'nudSWAUvWarnLimit
        '
        Me.nudSWAUvWarnLimit.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudSWAUvWarnLimit.Location = New System.Drawing.Point(193, 333)
        Me.nudSWAUvWarnLimit.Name = "nudSWAUvWarnLimit"
        Me.nudSWAUvWarnLimit.Size = New System.Drawing.Size(86, 23)
        Me.nudSWAUvWarnLimit.TabIndex = 309
        Me.ToolTip1.SetToolTip(Me.nudSWAUvWarnLimit, "SWA_VOUT_UV_WARN_LIMIT")
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(283, 335)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(16, 15)
        Me.Label10.TabIndex = 308
        Me.Label10.Text = "V"
        Me.ToolTip1.SetToolTip(Me.Label10, "Switcher A Control")
        '
        'nudSWAUvFaultLimit
        '
        Me.nudSWAUvFaultLimit.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudSWAUvFaultLimit.Location = New System.Drawing.Point(193, 305)
        Me.nudSWAUvFaultLimit.Name = "nudSWAUvFaultLimit"
        Me.nudSWAUvFaultLimit.Size = New System.Drawing.Size(86, 23)
        Me.nudSWAUvFaultLimit.TabIndex = 306
        Me.ToolTip1.SetToolTip(Me.nudSWAUvFaultLimit, "SWA_VOUT_UV_FAULT_LIMIT")
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(283, 307)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(16, 15)
        Me.Label12.TabIndex = 305
        Me.Label12.Text = "V"
        Me.ToolTip1.SetToolTip(Me.Label12, "Switcher A Control")
        '
        'nudSWDVinOVFaultLimit
        '
        Me.nudSWDVinOVFaultLimit.DecimalPlaces = 4
        Me.nudSWDVinOVFaultLimit.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudSWDVinOVFaultLimit.Increment = New Decimal(New Integer() {625, 0, 0, 262144})
        Me.nudSWDVinOVFaultLimit.Location = New System.Drawing.Point(687, 567)
        Me.nudSWDVinOVFaultLimit.Maximum = New Decimal(New Integer() {639375, 0, 0, 262144})
        Me.nudSWDVinOVFaultLimit.Name = "nudSWDVinOVFaultLimit"
        Me.nudSWDVinOVFaultLimit.Size = New System.Drawing.Size(86, 23)
        Me.nudSWDVinOVFaultLimit.TabIndex = 344
        Me.ToolTip1.SetToolTip(Me.nudSWDVinOVFaultLimit, "SWD_VIN_UV_WARN_LIMIT")
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(779, 568)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(16, 15)
        Me.Label3.TabIndex = 343
        Me.Label3.Text = "V"
        Me.ToolTip1.SetToolTip(Me.Label3, "Switcher D Control")
        '
        'nudSWCVinOVFaultLimit
        '
        Me.nudSWCVinOVFaultLimit.DecimalPlaces = 4
        Me.nudSWCVinOVFaultLimit.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudSWCVinOVFaultLimit.Increment = New Decimal(New Integer() {625, 0, 0, 262144})
        Me.nudSWCVinOVFaultLimit.Location = New System.Drawing.Point(527, 567)
        Me.nudSWCVinOVFaultLimit.Maximum = New Decimal(New Integer() {639375, 0, 0, 262144})
        Me.nudSWCVinOVFaultLimit.Name = "nudSWCVinOVFaultLimit"
        Me.nudSWCVinOVFaultLimit.Size = New System.Drawing.Size(86, 23)
        Me.nudSWCVinOVFaultLimit.TabIndex = 342
        Me.ToolTip1.SetToolTip(Me.nudSWCVinOVFaultLimit, "SWC_VIN_UV_WARN_LIMIT")
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(619, 568)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(16, 15)
        Me.Label11.TabIndex = 341
        Me.Label11.Text = "V"
        Me.ToolTip1.SetToolTip(Me.Label11, "Switcher C Control")
        '
        'nudSWBVinOVFaultLimit
        '
        Me.nudSWBVinOVFaultLimit.DecimalPlaces = 4
        Me.nudSWBVinOVFaultLimit.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudSWBVinOVFaultLimit.Increment = New Decimal(New Integer() {625, 0, 0, 262144})
        Me.nudSWBVinOVFaultLimit.Location = New System.Drawing.Point(361, 567)
        Me.nudSWBVinOVFaultLimit.Maximum = New Decimal(New Integer() {639375, 0, 0, 262144})
        Me.nudSWBVinOVFaultLimit.Name = "nudSWBVinOVFaultLimit"
        Me.nudSWBVinOVFaultLimit.Size = New System.Drawing.Size(86, 23)
        Me.nudSWBVinOVFaultLimit.TabIndex = 340
        Me.ToolTip1.SetToolTip(Me.nudSWBVinOVFaultLimit, "SWB_VIN_UV_WARN_LIMIT")
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(451, 569)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(16, 15)
        Me.Label13.TabIndex = 339
        Me.Label13.Text = "V"
        Me.ToolTip1.SetToolTip(Me.Label13, "Switcher B Control")
        '
        'nudSWAVinOVFaultLimit
        '
        Me.nudSWAVinOVFaultLimit.DecimalPlaces = 4
        Me.nudSWAVinOVFaultLimit.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudSWAVinOVFaultLimit.Increment = New Decimal(New Integer() {625, 0, 0, 262144})
        Me.nudSWAVinOVFaultLimit.Location = New System.Drawing.Point(192, 567)
        Me.nudSWAVinOVFaultLimit.Maximum = New Decimal(New Integer() {639375, 0, 0, 262144})
        Me.nudSWAVinOVFaultLimit.Name = "nudSWAVinOVFaultLimit"
        Me.nudSWAVinOVFaultLimit.Size = New System.Drawing.Size(86, 23)
        Me.nudSWAVinOVFaultLimit.TabIndex = 338
        Me.ToolTip1.SetToolTip(Me.nudSWAVinOVFaultLimit, "SWA_VIN_UV_WARN_LIMIT")
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(282, 569)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(16, 15)
        Me.Label14.TabIndex = 337
        Me.Label14.Text = "V"
        Me.ToolTip1.SetToolTip(Me.Label14, "Switcher A Control")
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(137, 460)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(28, 15)
        Me.Label1.TabIndex = 285
        Me.Label1.Text = "VIN"
        '
        'chkFollowAutoValuesVout
        '
        Me.chkFollowAutoValuesVout.AutoSize = True
        Me.chkFollowAutoValuesVout.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkFollowAutoValuesVout.Location = New System.Drawing.Point(46, 22)
        Me.chkFollowAutoValuesVout.Name = "chkFollowAutoValuesVout"
        Me.chkFollowAutoValuesVout.Size = New System.Drawing.Size(401, 19)
        Me.chkFollowAutoValuesVout.TabIndex = 301
        Me.chkFollowAutoValuesVout.Text = "Auto-generate Vout related values based on VOUT_COMMAND." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.chkFollowAutoValuesVout.UseVisualStyleBackColor = True
        '
        'chkFollowAutoValuesVin
        '
        Me.chkFollowAutoValuesVin.AutoSize = True
        Me.chkFollowAutoValuesVin.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkFollowAutoValuesVin.Location = New System.Drawing.Point(46, 432)
        Me.chkFollowAutoValuesVin.Name = "chkFollowAutoValuesVin"
        Me.chkFollowAutoValuesVin.Size = New System.Drawing.Size(307, 19)
        Me.chkFollowAutoValuesVin.TabIndex = 302
        Me.chkFollowAutoValuesVin.Text = "Auto-generate Vin related values based on VIN." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.chkFollowAutoValuesVin.UseVisualStyleBackColor = True
        '
        'btnSetValues
        '
        Me.btnSetValues.Font = New System.Drawing.Font("Lucida Sans", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSetValues.Location = New System.Drawing.Point(687, 604)
        Me.btnSetValues.Name = "btnSetValues"
        Me.btnSetValues.Size = New System.Drawing.Size(122, 34)
        Me.btnSetValues.TabIndex = 303
        Me.btnSetValues.Text = "Set Values"
        Me.btnSetValues.UseVisualStyleBackColor = True
        '
        'lblUvWarnLimit
        '
        Me.lblUvWarnLimit.AutoSize = True
        Me.lblUvWarnLimit.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUvWarnLimit.Location = New System.Drawing.Point(18, 334)
        Me.lblUvWarnLimit.Name = "lblUvWarnLimit"
        Me.lblUvWarnLimit.Size = New System.Drawing.Size(147, 15)
        Me.lblUvWarnLimit.TabIndex = 307
        Me.lblUvWarnLimit.Text = "VOUT_UV_WARN_LIMIT"
        '
        'lblUvFaultLimit
        '
        Me.lblUvFaultLimit.AutoSize = True
        Me.lblUvFaultLimit.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUvFaultLimit.Location = New System.Drawing.Point(18, 306)
        Me.lblUvFaultLimit.Name = "lblUvFaultLimit"
        Me.lblUvFaultLimit.Size = New System.Drawing.Size(148, 15)
        Me.lblUvFaultLimit.TabIndex = 304
        Me.lblUvFaultLimit.Text = "VOUT_UV_FAULT_LIMIT"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.radSWAModeNeg8)
        Me.Panel1.Controls.Add(Me.radSWAModeNeg12)
        Me.Panel1.Controls.Add(Me.radSWAModeNeg9)
        Me.Panel1.Location = New System.Drawing.Point(192, 58)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(135, 19)
        Me.Panel1.TabIndex = 322
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.radSWAScaleLoop1)
        Me.Panel2.Controls.Add(Me.radSWAScaleLoop0p5)
        Me.Panel2.Location = New System.Drawing.Point(192, 82)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(87, 18)
        Me.Panel2.TabIndex = 323
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.radSWAVin12)
        Me.Panel3.Controls.Add(Me.radSWAVin9)
        Me.Panel3.Controls.Add(Me.radSWAVin5)
        Me.Panel3.Location = New System.Drawing.Point(192, 457)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(148, 18)
        Me.Panel3.TabIndex = 324
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.radSWBModeNeg8)
        Me.Panel4.Controls.Add(Me.radSWBModeNeg9)
        Me.Panel4.Controls.Add(Me.radSWBModeNeg12)
        Me.Panel4.Location = New System.Drawing.Point(361, 59)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(135, 18)
        Me.Panel4.TabIndex = 325
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.radSWBScaleLoop1)
        Me.Panel5.Controls.Add(Me.radSWBScaleLoop0p5)
        Me.Panel5.Location = New System.Drawing.Point(361, 81)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(91, 20)
        Me.Panel5.TabIndex = 326
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.radSWCModeNeg8)
        Me.Panel6.Controls.Add(Me.radSWCModeNeg9)
        Me.Panel6.Controls.Add(Me.radSWCModeNeg12)
        Me.Panel6.Location = New System.Drawing.Point(528, 58)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(134, 19)
        Me.Panel6.TabIndex = 327
        '
        'Panel7
        '
        Me.Panel7.Controls.Add(Me.radSWCScaleLoop1)
        Me.Panel7.Controls.Add(Me.radSWCScaleLoop0p5)
        Me.Panel7.Location = New System.Drawing.Point(528, 84)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(88, 16)
        Me.Panel7.TabIndex = 328
        '
        'Panel8
        '
        Me.Panel8.Controls.Add(Me.radSWDModeNeg8)
        Me.Panel8.Controls.Add(Me.radSWDModeNeg9)
        Me.Panel8.Controls.Add(Me.radSWDModeNeg12)
        Me.Panel8.Location = New System.Drawing.Point(687, 59)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(132, 20)
        Me.Panel8.TabIndex = 329
        '
        'Panel9
        '
        Me.Panel9.Controls.Add(Me.radSWDScaleLoop1)
        Me.Panel9.Controls.Add(Me.radSWDScaleLoop0p5)
        Me.Panel9.Location = New System.Drawing.Point(687, 85)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(95, 16)
        Me.Panel9.TabIndex = 330
        '
        'Panel10
        '
        Me.Panel10.Controls.Add(Me.radSWBVin12)
        Me.Panel10.Controls.Add(Me.radSWBVin9)
        Me.Panel10.Controls.Add(Me.radSWBVin5)
        Me.Panel10.Location = New System.Drawing.Point(361, 457)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(145, 17)
        Me.Panel10.TabIndex = 331
        '
        'Panel11
        '
        Me.Panel11.Controls.Add(Me.radSWCVin12)
        Me.Panel11.Controls.Add(Me.radSWCVin9)
        Me.Panel11.Controls.Add(Me.radSWCVin5)
        Me.Panel11.Location = New System.Drawing.Point(527, 457)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(145, 20)
        Me.Panel11.TabIndex = 332
        '
        'Panel12
        '
        Me.Panel12.Controls.Add(Me.radSWDVin12)
        Me.Panel12.Controls.Add(Me.radSWDVin9)
        Me.Panel12.Controls.Add(Me.radSWDVin5)
        Me.Panel12.Location = New System.Drawing.Point(687, 456)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(144, 22)
        Me.Panel12.TabIndex = 333
        '
        'lblStatus
        '
        Me.lblStatus.AutoSize = True
        Me.lblStatus.Font = New System.Drawing.Font("Lucida Sans", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStatus.Location = New System.Drawing.Point(12, 621)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(69, 18)
        Me.lblStatus.TabIndex = 334
        Me.lblStatus.Text = "Ready..."
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.Red
        Me.Label2.Location = New System.Drawing.Point(-1, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(586, 14)
        Me.Label2.TabIndex = 335
        Me.Label2.Text = "NOTE: Only sets the displayed PMBus commands. All other commands and registers mus" & _
            "t be set separately." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(33, 569)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(135, 15)
        Me.Label15.TabIndex = 336
        Me.Label15.Text = "VIN_OV_FAULT_LIMIT"
        '
        'btnLoadValuesFromDevice
        '
        Me.btnLoadValuesFromDevice.Font = New System.Drawing.Font("Lucida Sans", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLoadValuesFromDevice.Location = New System.Drawing.Point(460, 604)
        Me.btnLoadValuesFromDevice.Name = "btnLoadValuesFromDevice"
        Me.btnLoadValuesFromDevice.Size = New System.Drawing.Size(212, 34)
        Me.btnLoadValuesFromDevice.TabIndex = 345
        Me.btnLoadValuesFromDevice.Text = "Load Values From Device"
        Me.btnLoadValuesFromDevice.UseVisualStyleBackColor = True
        '
        'RockyR2VoutVinAdvancedDesignWizard
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(856, 648)
        Me.Controls.Add(Me.btnLoadValuesFromDevice)
        Me.Controls.Add(Me.nudSWDVinOVFaultLimit)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.nudSWCVinOVFaultLimit)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.nudSWBVinOVFaultLimit)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.nudSWAVinOVFaultLimit)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lblStatus)
        Me.Controls.Add(Me.Panel12)
        Me.Controls.Add(Me.Panel11)
        Me.Controls.Add(Me.Panel10)
        Me.Controls.Add(Me.Panel9)
        Me.Controls.Add(Me.Panel8)
        Me.Controls.Add(Me.Panel7)
        Me.Controls.Add(Me.Panel6)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.nudSWDUvWarnLimit)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.nudSWDUvFaultLimit)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.nudSWCUvWarnLimit)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.nudSWCUvFaultLimit)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.nudSWBUvWarnLimit)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.nudSWBUvFaultLimit)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.nudSWAUvWarnLimit)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.lblUvWarnLimit)
        Me.Controls.Add(Me.nudSWAUvFaultLimit)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.lblUvFaultLimit)
        Me.Controls.Add(Me.btnSetValues)
        Me.Controls.Add(Me.chkFollowAutoValuesVin)
        Me.Controls.Add(Me.chkFollowAutoValuesVout)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblSWD)
        Me.Controls.Add(Me.nudSWDVinUVWarnLimit)
        Me.Controls.Add(Me.lblSWDVinUVWarnLimitUnit)
        Me.Controls.Add(Me.nudSWDVinOff)
        Me.Controls.Add(Me.lblSWDVinOffuNIT)
        Me.Controls.Add(Me.nudSWDVinOn)
        Me.Controls.Add(Me.lblSWDVinOnUnit)
        Me.Controls.Add(Me.nudSWDPowerGoodOff)
        Me.Controls.Add(Me.lblSWDPowerGoodOffUnit)
        Me.Controls.Add(Me.nudSWDPowerGoodOn)
        Me.Controls.Add(Me.lblSWDPowerGoodOnUnit)
        Me.Controls.Add(Me.nudSWDOvWarnLimit)
        Me.Controls.Add(Me.lblSWDOvWarnLimitUnit)
        Me.Controls.Add(Me.nudSWDOvFaultLimit)
        Me.Controls.Add(Me.lblSWDOvFaultLimitUnit)
        Me.Controls.Add(Me.nudSWDMarginLow)
        Me.Controls.Add(Me.lblSWDMarginLowUnit)
        Me.Controls.Add(Me.nudSWDMarginHigh)
        Me.Controls.Add(Me.lblSWDMarginHighUnit)
        Me.Controls.Add(Me.nudSWDVoutMax)
        Me.Controls.Add(Me.lblSWDVoutMaxUnit)
        Me.Controls.Add(Me.lblSWDVoutTrimUnit)
        Me.Controls.Add(Me.nudSWDVoutTrim)
        Me.Controls.Add(Me.lblSWDVoutCommandUnit)
        Me.Controls.Add(Me.nudSWDVoutCommand)
        Me.Controls.Add(Me.lblSWC)
        Me.Controls.Add(Me.nudSWCVinUVWarnLimit)
        Me.Controls.Add(Me.lblSWCVinUVWarnLimitUnit)
        Me.Controls.Add(Me.nudSWCVinOff)
        Me.Controls.Add(Me.lblSWCVinOffuNIT)
        Me.Controls.Add(Me.nudSWCVinOn)
        Me.Controls.Add(Me.lblSWCVinOnUnit)
        Me.Controls.Add(Me.nudSWCPowerGoodOff)
        Me.Controls.Add(Me.lblSWCPowerGoodOffUnit)
        Me.Controls.Add(Me.nudSWCPowerGoodOn)
        Me.Controls.Add(Me.lblSWCPowerGoodOnUnit)
        Me.Controls.Add(Me.nudSWCOvWarnLimit)
        Me.Controls.Add(Me.lblSWCOvWarnLimitUnit)
        Me.Controls.Add(Me.nudSWCOvFaultLimit)
        Me.Controls.Add(Me.lblSWCOvFaultLimitUnit)
        Me.Controls.Add(Me.nudSWCMarginLow)
        Me.Controls.Add(Me.lblSWCMarginLowUnit)
        Me.Controls.Add(Me.nudSWCMarginHigh)
        Me.Controls.Add(Me.lblSWCMarginHighUnit)
        Me.Controls.Add(Me.nudSWCVoutMax)
        Me.Controls.Add(Me.lblSWCVoutMaxUnit)
        Me.Controls.Add(Me.lblSWCVoutTrimUnit)
        Me.Controls.Add(Me.nudSWCVoutTrim)
        Me.Controls.Add(Me.lblSWCVoutCommandUnit)
        Me.Controls.Add(Me.nudSWCVoutCommand)
        Me.Controls.Add(Me.lblSWB)
        Me.Controls.Add(Me.nudSWBVinUVWarnLimit)
        Me.Controls.Add(Me.lblSWBVinUVWarnLimitUnit)
        Me.Controls.Add(Me.nudSWBVinOff)
        Me.Controls.Add(Me.lblSWBVinOffuNIT)
        Me.Controls.Add(Me.nudSWBVinOn)
        Me.Controls.Add(Me.lblSWBVinOnUnit)
        Me.Controls.Add(Me.nudSWBPowerGoodOff)
        Me.Controls.Add(Me.lblSWBPowerGoodOffUnit)
        Me.Controls.Add(Me.nudSWBPowerGoodOn)
        Me.Controls.Add(Me.lblSWBPowerGoodOnUnit)
        Me.Controls.Add(Me.nudSWBOvWarnLimit)
        Me.Controls.Add(Me.lblSWBOvWarnLimitUnit)
        Me.Controls.Add(Me.nudSWBOvFaultLimit)
        Me.Controls.Add(Me.lblSWBOvFaultLimitUnit)
        Me.Controls.Add(Me.nudSWBMarginLow)
        Me.Controls.Add(Me.lblSWBMarginLowUnit)
        Me.Controls.Add(Me.nudSWBMarginHigh)
        Me.Controls.Add(Me.lblSWBMarginHighUnit)
        Me.Controls.Add(Me.nudSWBVoutMax)
        Me.Controls.Add(Me.lblSWBVoutMaxUnit)
        Me.Controls.Add(Me.lblSWBVoutTrimUnit)
        Me.Controls.Add(Me.nudSWBVoutTrim)
        Me.Controls.Add(Me.lblSWBVoutCommandUnit)
        Me.Controls.Add(Me.nudSWBVoutCommand)
        Me.Controls.Add(Me.lblSWA)
        Me.Controls.Add(Me.nudSWAVinUVWarnLimit)
        Me.Controls.Add(Me.lblSWAVinUVWarnLimitUnit)
        Me.Controls.Add(Me.lblVinUVWarnLimit)
        Me.Controls.Add(Me.nudSWAVinOff)
        Me.Controls.Add(Me.lblSWAVinOffuNIT)
        Me.Controls.Add(Me.lblVinOff)
        Me.Controls.Add(Me.nudSWAVinOn)
        Me.Controls.Add(Me.lblSWAVinOnUnit)
        Me.Controls.Add(Me.lblVinOn)
        Me.Controls.Add(Me.nudSWAPowerGoodOff)
        Me.Controls.Add(Me.lblSWAPowerGoodOffUnit)
        Me.Controls.Add(Me.lblPowerGoodOff)
        Me.Controls.Add(Me.nudSWAPowerGoodOn)
        Me.Controls.Add(Me.lblSWAPowerGoodOnUnit)
        Me.Controls.Add(Me.lblPowerGoodOn)
        Me.Controls.Add(Me.nudSWAOvWarnLimit)
        Me.Controls.Add(Me.lblSWAOvWarnLimitUnit)
        Me.Controls.Add(Me.lblOvWarnLimit)
        Me.Controls.Add(Me.nudSWAOvFaultLimit)
        Me.Controls.Add(Me.lblSWAOvFaultLimitUnit)
        Me.Controls.Add(Me.lblOvFaultLimit)
        Me.Controls.Add(Me.lblScaleLoop)
        Me.Controls.Add(Me.nudSWAMarginLow)
        Me.Controls.Add(Me.lblSWAMarginLowUnit)
        Me.Controls.Add(Me.lblMarginLow)
        Me.Controls.Add(Me.nudSWAMarginHigh)
        Me.Controls.Add(Me.lblSWAMarginHighUnit)
        Me.Controls.Add(Me.lblMarginHigh)
        Me.Controls.Add(Me.nudSWAVoutMax)
        Me.Controls.Add(Me.lblSWAVoutMaxUnit)
        Me.Controls.Add(Me.lblVoutMax)
        Me.Controls.Add(Me.lblSWAVoutTrimUnit)
        Me.Controls.Add(Me.nudSWAVoutTrim)
        Me.Controls.Add(Me.lblVoutTrim)
        Me.Controls.Add(Me.lblSWAVoutCommandUnit)
        Me.Controls.Add(Me.nudSWAVoutCommand)
        Me.Controls.Add(Me.lblVoutCommand)
        Me.Controls.Add(Me.lblVoutMode)
        Me.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "RockyR2VoutVinAdvancedDesignWizard"
        Me.Text = "Advanced VOUT/VIN Design Tool"
        CType(Me.nudSWAVinUVWarnLimit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSWAVinOff, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSWAVinOn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSWAPowerGoodOff, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSWAPowerGoodOn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSWAOvWarnLimit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSWAOvFaultLimit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSWAMarginLow, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSWAMarginHigh, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSWAVoutMax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSWAVoutTrim, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSWAVoutCommand, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSWBVinUVWarnLimit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSWBVinOff, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSWBVinOn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSWBPowerGoodOff, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSWBPowerGoodOn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSWBOvWarnLimit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSWBOvFaultLimit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSWBMarginLow, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSWBMarginHigh, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSWBVoutMax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSWBVoutTrim, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSWBVoutCommand, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSWCVinUVWarnLimit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSWCVinOff, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSWCVinOn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSWCPowerGoodOff, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSWCPowerGoodOn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSWCOvWarnLimit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSWCOvFaultLimit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSWCMarginLow, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSWCMarginHigh, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSWCVoutMax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSWCVoutTrim, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSWCVoutCommand, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSWDVinUVWarnLimit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSWDVinOff, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSWDVinOn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSWDPowerGoodOff, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSWDPowerGoodOn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSWDOvWarnLimit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSWDOvFaultLimit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSWDMarginLow, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSWDMarginHigh, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSWDVoutMax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSWDVoutTrim, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSWDVoutCommand, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSWDUvWarnLimit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSWDUvFaultLimit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSWCUvWarnLimit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSWCUvFaultLimit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSWBUvWarnLimit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSWBUvFaultLimit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSWAUvWarnLimit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSWAUvFaultLimit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSWDVinOVFaultLimit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSWCVinOVFaultLimit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSWBVinOVFaultLimit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSWAVinOVFaultLimit, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        Me.Panel9.ResumeLayout(False)
        Me.Panel9.PerformLayout()
        Me.Panel10.ResumeLayout(False)
        Me.Panel10.PerformLayout()
        Me.Panel11.ResumeLayout(False)
        Me.Panel11.PerformLayout()
        Me.Panel12.ResumeLayout(False)
        Me.Panel12.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
