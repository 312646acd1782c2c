Partial Class I2CBusDebugger
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(I2CBusDebugger))
        Me.txtTxData1 = New System.Windows.Forms.TextBox
        Me.btnSendOnly = New System.Windows.Forms.Button
        Me.Label34 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.btnReceiveOnly = New System.Windows.Forms.Button
        Me.txtSlaveAddress = New System.Windows.Forms.TextBox
        Me.txtTxData2 = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.nudNoRxData = New System.Windows.Forms.NumericUpDown
        Me.txtRxData2 = New System.Windows.Forms.TextBox
        Me.txtRxData1 = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.btnRead = New System.Windows.Forms.Button
        Me.txtTxData3 = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.nudI2CSpeed = New System.Windows.Forms.NumericUpDown
        Me.btnSetI2CSpeed = New System.Windows.Forms.Button
        Me.txtTimeoutAddr = New System.Windows.Forms.TextBox
        Me.Label89 = New System.Windows.Forms.Label
        Me.txtTimeoutReg = New System.Windows.Forms.TextBox
        Me.Label82 = New System.Windows.Forms.Label
        Me.btnTimeoutTest = New System.Windows.Forms.Button
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.btnStopStartTest = New System.Windows.Forms.Button
        Me.txtTimeoutData = New System.Windows.Forms.TextBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.btnMsRead = New System.Windows.Forms.Button
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.btnDebug = New System.Windows.Forms.Button
        Me.btnWritePattern = New System.Windows.Forms.Button
        Me.rad00toFF = New System.Windows.Forms.RadioButton
        Me.radData = New System.Windows.Forms.RadioButton
        Me.txtData = New System.Windows.Forms.TextBox
        Me.btnReadEEPROM = New System.Windows.Forms.Button
        Me.RadioButton1 = New System.Windows.Forms.RadioButton
        Me.Label16 = New System.Windows.Forms.Label
        Me.radOneByOne = New System.Windows.Forms.RadioButton
        Me.nudToAddress = New System.Windows.Forms.NumericUpDown
        Me.Label15 = New System.Windows.Forms.Label
        Me.nudFromAddress = New System.Windows.Forms.NumericUpDown
        Me.picRead = New System.Windows.Forms.PictureBox
        Me.picReceive = New System.Windows.Forms.PictureBox
        Me.picWrite = New System.Windows.Forms.PictureBox
        Me.lblReceivedPEC = New System.Windows.Forms.TextBox
        Me.Label626 = New System.Windows.Forms.Label
        Me.lblExpectedPEC = New System.Windows.Forms.TextBox
        Me.Label625 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.lblCorrectTxPEC = New System.Windows.Forms.TextBox
        Me.chkEnablePEC = New System.Windows.Forms.CheckBox
        Me.chkInsertPecError = New System.Windows.Forms.CheckBox
        Me.txtRxData8 = New System.Windows.Forms.TextBox
        Me.txtRxData7 = New System.Windows.Forms.TextBox
        Me.txtRxData6 = New System.Windows.Forms.TextBox
        Me.txtRxData5 = New System.Windows.Forms.TextBox
        Me.txtTxData8 = New System.Windows.Forms.TextBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.txtTxData7 = New System.Windows.Forms.TextBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.txtRxData4 = New System.Windows.Forms.TextBox
        Me.txtRxData3 = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.txtTxData6 = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.nudNoTxData = New System.Windows.Forms.NumericUpDown
        Me.txtTxData5 = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtTxData4 = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.tssMessage = New System.Windows.Forms.ToolStripStatusLabel
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.lblAraAddress = New System.Windows.Forms.Label
        Me.btnSendARA = New System.Windows.Forms.Button
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.txtFlagValue = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.btnSetFlag = New System.Windows.Forms.Button
        Me.cboFlagList = New System.Windows.Forms.ComboBox
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.btnCheckCRC8 = New System.Windows.Forms.Button
        Me.Button7 = New System.Windows.Forms.Button
        Me.Button6 = New System.Windows.Forms.Button
        Me.Button5 = New System.Windows.Forms.Button
        Me.btnUnsupportedCommands_Test = New System.Windows.Forms.Button
        Me.btnOPERATION_Test = New System.Windows.Forms.Button
        Me.btnWRITE_PROTECT_Test = New System.Windows.Forms.Button
        Me.btnPAGE_PLUS_WRITE_Test = New System.Windows.Forms.Button
        Me.btnPAGE_PLUS_READ_Test = New System.Windows.Forms.Button
        Me.tabGroupCommand = New System.Windows.Forms.TabPage
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.radGroup = New System.Windows.Forms.RadioButton
        Me.radSeparate = New System.Windows.Forms.RadioButton
        Me.pnlGroupCmd = New System.Windows.Forms.Panel
        Me.nudGroupCmdNoByte = New System.Windows.Forms.NumericUpDown
        Me.txtGroupCmdCommand = New System.Windows.Forms.TextBox
        Me.txtGroupCmdHighByte = New System.Windows.Forms.TextBox
        Me.txtGroupCmdLowByte = New System.Windows.Forms.TextBox
        Me.txtGroupCmdAddress = New System.Windows.Forms.TextBox
        Me.lblGroupCmdNo = New System.Windows.Forms.Label
        Me.chkGroupCmdPEC = New System.Windows.Forms.CheckBox
        Me.btnGroupCmdMoveUp = New System.Windows.Forms.Button
        Me.btnGroupCmdMoveDown = New System.Windows.Forms.Button
        Me.btnGroupCmdSend = New System.Windows.Forms.Button
        Me.btnGroupCmdSave = New System.Windows.Forms.Button
        Me.btnGroupCmdLoad = New System.Windows.Forms.Button
        Me.btnGroupCmdDeleteAll = New System.Windows.Forms.Button
        Me.btnGroupCmdEdit = New System.Windows.Forms.Button
        Me.btnGroupCmdAdd = New System.Windows.Forms.Button
        Me.btnGroupCmdDelete = New System.Windows.Forms.Button
        Me.lvwGroupCmd = New System.Windows.Forms.ListView
        Me.No = New System.Windows.Forms.ColumnHeader
        Me.AddressW = New System.Windows.Forms.ColumnHeader
        Me.Command = New System.Windows.Forms.ColumnHeader
        Me.LowByte = New System.Windows.Forms.ColumnHeader
        Me.HighByte = New System.Windows.Forms.ColumnHeader
        Me.NoDataByte = New System.Windows.Forms.ColumnHeader
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.Button10 = New System.Windows.Forms.Button
        Me.btnReadOTPCRC8 = New System.Windows.Forms.Button
        Me.Label51 = New System.Windows.Forms.Label
        Me.btnProgramFT2 = New System.Windows.Forms.Button
        Me.Label29 = New System.Windows.Forms.Label
        Me.txtADCAverageADCOutput = New System.Windows.Forms.TextBox
        Me.Label28 = New System.Windows.Forms.Label
        Me.txtADCNumberOfReadings = New System.Windows.Forms.TextBox
        Me.btnADCReadADCAverage = New System.Windows.Forms.Button
        Me.Button4 = New System.Windows.Forms.Button
        Me.Button3 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.txtImageNumber = New System.Windows.Forms.TextBox
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.lblWrtReadData = New System.Windows.Forms.Label
        Me.lblCounter = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.nudSecond = New System.Windows.Forms.NumericUpDown
        Me.Label25 = New System.Windows.Forms.Label
        Me.nudMinute = New System.Windows.Forms.NumericUpDown
        Me.Label26 = New System.Windows.Forms.Label
        Me.nudHour = New System.Windows.Forms.NumericUpDown
        Me.btnStart = New System.Windows.Forms.Button
        Me.Label649 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.txtWrtWriteData = New System.Windows.Forms.TextBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.txtWRTregister = New System.Windows.Forms.TextBox
        Me.txtWRTaddress = New System.Windows.Forms.TextBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.txtIxraliaAddress = New System.Windows.Forms.TextBox
        Me.Label31 = New System.Windows.Forms.Label
        Me.txtReadA1 = New System.Windows.Forms.TextBox
        Me.btnReadA1 = New System.Windows.Forms.Button
        Me.Label30 = New System.Windows.Forms.Label
        Me.nudReadA1 = New System.Windows.Forms.NumericUpDown
        Me.TabPage5 = New System.Windows.Forms.TabPage
        Me.Button9 = New System.Windows.Forms.Button
        Me.btnOpusReadPage = New System.Windows.Forms.Button
        Me.btnOpusReadRegister = New System.Windows.Forms.Button
        Me.txtOpusRegData = New System.Windows.Forms.TextBox
        Me.Label50 = New System.Windows.Forms.Label
        Me.btnOpusWriteRegister = New System.Windows.Forms.Button
        Me.txtOpusRegAddr = New System.Windows.Forms.TextBox
        Me.Label49 = New System.Windows.Forms.Label
        Me.btnOpusWritePage = New System.Windows.Forms.Button
        Me.txtOpusPage = New System.Windows.Forms.TextBox
        Me.Label48 = New System.Windows.Forms.Label
        Me.btnOpusReadTelemetry = New System.Windows.Forms.Button
        Me.txtOpusReadIout = New System.Windows.Forms.TextBox
        Me.Label45 = New System.Windows.Forms.Label
        Me.txtOpusReadVout = New System.Windows.Forms.TextBox
        Me.Label46 = New System.Windows.Forms.Label
        Me.txtOpusReadVin = New System.Windows.Forms.TextBox
        Me.Label47 = New System.Windows.Forms.Label
        Me.cboOpusVIDResolution = New System.Windows.Forms.ComboBox
        Me.Label44 = New System.Windows.Forms.Label
        Me.btnOpusSetVoutCommand = New System.Windows.Forms.Button
        Me.nudOpusSetVoutCommand = New System.Windows.Forms.NumericUpDown
        Me.btnOpusReadTorritixMinMax = New System.Windows.Forms.Button
        Me.txtOpusMaxIout = New System.Windows.Forms.TextBox
        Me.Label43 = New System.Windows.Forms.Label
        Me.txtOpusMinVout = New System.Windows.Forms.TextBox
        Me.Label42 = New System.Windows.Forms.Label
        Me.txtOpusMaxVout = New System.Windows.Forms.TextBox
        Me.Label41 = New System.Windows.Forms.Label
        Me.chkOpusEnablePEC = New System.Windows.Forms.CheckBox
        Me.txtOpusStatusMfr = New System.Windows.Forms.TextBox
        Me.Label40 = New System.Windows.Forms.Label
        Me.txtOpusStatusCML = New System.Windows.Forms.TextBox
        Me.Label39 = New System.Windows.Forms.Label
        Me.txtOpusStatusTemp = New System.Windows.Forms.TextBox
        Me.Label38 = New System.Windows.Forms.Label
        Me.txtOpusStatusInput = New System.Windows.Forms.TextBox
        Me.Label37 = New System.Windows.Forms.Label
        Me.txtOpusStatusIout = New System.Windows.Forms.TextBox
        Me.Label36 = New System.Windows.Forms.Label
        Me.txtOpusStatusVout = New System.Windows.Forms.TextBox
        Me.Label35 = New System.Windows.Forms.Label
        Me.txtOpusStatusWord = New System.Windows.Forms.TextBox
        Me.Label33 = New System.Windows.Forms.Label
        Me.btnOpusReadStatus = New System.Windows.Forms.Button
        Me.btnOpusClearFaults = New System.Windows.Forms.Button
        Me.txtOpusAddress = New System.Windows.Forms.TextBox
        Me.Label32 = New System.Windows.Forms.Label
        Me.TabPage6 = New System.Windows.Forms.TabPage
        Me.Button8 = New System.Windows.Forms.Button
        Me.Label52 = New System.Windows.Forms.Label
        Me.lblTimeRemaining = New System.Windows.Forms.Label
        Me.btnNorvetroTest = New System.Windows.Forms.Button
        Me.tmrLogger = New System.Windows.Forms.Timer(Me.components)
        Me.btnSclLow35ms = New System.Windows.Forms.Button
        CType(Me.nudNoRxData, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.nudI2CSpeed, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.nudToAddress, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudFromAddress, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picRead, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picReceive, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picWrite, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudNoTxData, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.tabGroupCommand.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.pnlGroupCmd.SuspendLayout()
        CType(Me.nudGroupCmdNoByte, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        CType(Me.nudSecond, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudMinute, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudHour, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage4.SuspendLayout()
        CType(Me.nudReadA1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage5.SuspendLayout()
        CType(Me.nudOpusSetVoutCommand, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage6.SuspendLayout()
        Me.SuspendLayout()
        'txtTxData1
        resources.ApplyResources(Me.txtTxData1, "txtTxData1")
        Me.txtTxData1.Name = "txtTxData1"
        'btnSendOnly
        resources.ApplyResources(Me.btnSendOnly, "btnSendOnly")
        Me.btnSendOnly.Name = "btnSendOnly"
        Me.btnSendOnly.UseVisualStyleBackColor = True
        'Label34
        resources.ApplyResources(Me.Label34, "Label34")
        Me.Label34.ForeColor = System.Drawing.Color.Black
        Me.Label34.Name = "Label34"
        'Label9
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Name = "Label9"
        'btnReceiveOnly
        resources.ApplyResources(Me.btnReceiveOnly, "btnReceiveOnly")
        Me.btnReceiveOnly.Name = "btnReceiveOnly"
        Me.btnReceiveOnly.UseVisualStyleBackColor = True
        'txtSlaveAddress
        Me.txtSlaveAddress.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtSlaveAddress, "txtSlaveAddress")
        Me.txtSlaveAddress.Name = "txtSlaveAddress"
        'txtTxData2
        resources.ApplyResources(Me.txtTxData2, "txtTxData2")
        Me.txtTxData2.Name = "txtTxData2"
        'Label1
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Name = "Label1"
        'nudNoRxData
        resources.ApplyResources(Me.nudNoRxData, "nudNoRxData")
        Me.nudNoRxData.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudNoRxData.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudNoRxData.Name = "nudNoRxData"
        Me.nudNoRxData.Value = New Decimal(New Integer() {1, 0, 0, 0})
        'txtRxData2
        Me.txtRxData2.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtRxData2, "txtRxData2")
        Me.txtRxData2.Name = "txtRxData2"
        'txtRxData1
        Me.txtRxData1.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtRxData1, "txtRxData1")
        Me.txtRxData1.Name = "txtRxData1"
        'Label2
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Name = "Label2"
        'btnRead
        resources.ApplyResources(Me.btnRead, "btnRead")
        Me.btnRead.Name = "btnRead"
        Me.btnRead.UseVisualStyleBackColor = True
        'txtTxData3
        resources.ApplyResources(Me.txtTxData3, "txtTxData3")
        Me.txtTxData3.Name = "txtTxData3"
        'Label4
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Name = "Label4"
        'GroupBox1
        Me.GroupBox1.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.nudI2CSpeed)
        Me.GroupBox1.Controls.Add(Me.btnSetI2CSpeed)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        'Label14
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.ForeColor = System.Drawing.Color.Black
        Me.Label14.Name = "Label14"
        'Label13
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.ForeColor = System.Drawing.Color.Black
        Me.Label13.Name = "Label13"
        'Label12
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Name = "Label12"
        'nudI2CSpeed
        resources.ApplyResources(Me.nudI2CSpeed, "nudI2CSpeed")
        Me.nudI2CSpeed.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudI2CSpeed.Name = "nudI2CSpeed"
        Me.nudI2CSpeed.Value = New Decimal(New Integer() {12, 0, 0, 0})
        'btnSetI2CSpeed
        resources.ApplyResources(Me.btnSetI2CSpeed, "btnSetI2CSpeed")
        Me.btnSetI2CSpeed.Name = "btnSetI2CSpeed"
        Me.btnSetI2CSpeed.UseVisualStyleBackColor = True
        'txtTimeoutAddr
        resources.ApplyResources(Me.txtTimeoutAddr, "txtTimeoutAddr")
        Me.txtTimeoutAddr.Name = "txtTimeoutAddr"
        'Label89
        resources.ApplyResources(Me.Label89, "Label89")
        Me.Label89.ForeColor = System.Drawing.Color.Black
        Me.Label89.Name = "Label89"
        'txtTimeoutReg
        resources.ApplyResources(Me.txtTimeoutReg, "txtTimeoutReg")
        Me.txtTimeoutReg.Name = "txtTimeoutReg"
        'Label82
        resources.ApplyResources(Me.Label82, "Label82")
        Me.Label82.ForeColor = System.Drawing.Color.Black
        Me.Label82.Name = "Label82"
        'btnTimeoutTest
        resources.ApplyResources(Me.btnTimeoutTest, "btnTimeoutTest")
        Me.btnTimeoutTest.Name = "btnTimeoutTest"
        Me.btnTimeoutTest.UseVisualStyleBackColor = True
        'GroupBox2
        Me.GroupBox2.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.btnStopStartTest)
        Me.GroupBox2.Controls.Add(Me.btnTimeoutTest)
        Me.GroupBox2.Controls.Add(Me.txtTimeoutData)
        Me.GroupBox2.Controls.Add(Me.Label89)
        Me.GroupBox2.Controls.Add(Me.txtTimeoutReg)
        Me.GroupBox2.Controls.Add(Me.txtTimeoutAddr)
        Me.GroupBox2.Controls.Add(Me.Label82)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        'Label3
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Name = "Label3"
        'btnStopStartTest
        resources.ApplyResources(Me.btnStopStartTest, "btnStopStartTest")
        Me.btnStopStartTest.Name = "btnStopStartTest"
        Me.btnStopStartTest.UseVisualStyleBackColor = True
        'txtTimeoutData
        resources.ApplyResources(Me.txtTimeoutData, "txtTimeoutData")
        Me.txtTimeoutData.Name = "txtTimeoutData"
        'GroupBox3
        Me.GroupBox3.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox3.Controls.Add(Me.btnMsRead)
        Me.GroupBox3.Controls.Add(Me.Panel1)
        Me.GroupBox3.Controls.Add(Me.picRead)
        Me.GroupBox3.Controls.Add(Me.picReceive)
        Me.GroupBox3.Controls.Add(Me.picWrite)
        Me.GroupBox3.Controls.Add(Me.lblReceivedPEC)
        Me.GroupBox3.Controls.Add(Me.Label626)
        Me.GroupBox3.Controls.Add(Me.lblExpectedPEC)
        Me.GroupBox3.Controls.Add(Me.Label625)
        Me.GroupBox3.Controls.Add(Me.Label17)
        Me.GroupBox3.Controls.Add(Me.lblCorrectTxPEC)
        Me.GroupBox3.Controls.Add(Me.chkEnablePEC)
        Me.GroupBox3.Controls.Add(Me.chkInsertPecError)
        Me.GroupBox3.Controls.Add(Me.txtRxData8)
        Me.GroupBox3.Controls.Add(Me.txtRxData7)
        Me.GroupBox3.Controls.Add(Me.txtRxData6)
        Me.GroupBox3.Controls.Add(Me.txtRxData5)
        Me.GroupBox3.Controls.Add(Me.txtTxData8)
        Me.GroupBox3.Controls.Add(Me.Label18)
        Me.GroupBox3.Controls.Add(Me.txtTxData7)
        Me.GroupBox3.Controls.Add(Me.Label19)
        Me.GroupBox3.Controls.Add(Me.txtRxData4)
        Me.GroupBox3.Controls.Add(Me.txtRxData3)
        Me.GroupBox3.Controls.Add(Me.Label11)
        Me.GroupBox3.Controls.Add(Me.txtTxData6)
        Me.GroupBox3.Controls.Add(Me.Label10)
        Me.GroupBox3.Controls.Add(Me.Label8)
        Me.GroupBox3.Controls.Add(Me.nudNoTxData)
        Me.GroupBox3.Controls.Add(Me.txtTxData5)
        Me.GroupBox3.Controls.Add(Me.Label7)
        Me.GroupBox3.Controls.Add(Me.txtTxData4)
        Me.GroupBox3.Controls.Add(Me.Label6)
        Me.GroupBox3.Controls.Add(Me.Label1)
        Me.GroupBox3.Controls.Add(Me.txtSlaveAddress)
        Me.GroupBox3.Controls.Add(Me.btnReceiveOnly)
        Me.GroupBox3.Controls.Add(Me.txtTxData3)
        Me.GroupBox3.Controls.Add(Me.Label9)
        Me.GroupBox3.Controls.Add(Me.Label4)
        Me.GroupBox3.Controls.Add(Me.Label34)
        Me.GroupBox3.Controls.Add(Me.btnRead)
        Me.GroupBox3.Controls.Add(Me.btnSendOnly)
        Me.GroupBox3.Controls.Add(Me.Label2)
        Me.GroupBox3.Controls.Add(Me.txtTxData1)
        Me.GroupBox3.Controls.Add(Me.txtRxData2)
        Me.GroupBox3.Controls.Add(Me.txtTxData2)
        Me.GroupBox3.Controls.Add(Me.txtRxData1)
        Me.GroupBox3.Controls.Add(Me.nudNoRxData)
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        'btnMsRead
        resources.ApplyResources(Me.btnMsRead, "btnMsRead")
        Me.btnMsRead.Name = "btnMsRead"
        Me.btnMsRead.UseVisualStyleBackColor = True
        'Panel1
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.btnDebug)
        Me.Panel1.Controls.Add(Me.btnWritePattern)
        Me.Panel1.Controls.Add(Me.rad00toFF)
        Me.Panel1.Controls.Add(Me.radData)
        Me.Panel1.Controls.Add(Me.txtData)
        Me.Panel1.Controls.Add(Me.btnReadEEPROM)
        Me.Panel1.Controls.Add(Me.RadioButton1)
        Me.Panel1.Controls.Add(Me.Label16)
        Me.Panel1.Controls.Add(Me.radOneByOne)
        Me.Panel1.Controls.Add(Me.nudToAddress)
        Me.Panel1.Controls.Add(Me.Label15)
        Me.Panel1.Controls.Add(Me.nudFromAddress)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        'btnDebug
        resources.ApplyResources(Me.btnDebug, "btnDebug")
        Me.btnDebug.Name = "btnDebug"
        Me.btnDebug.UseVisualStyleBackColor = True
        'btnWritePattern
        resources.ApplyResources(Me.btnWritePattern, "btnWritePattern")
        Me.btnWritePattern.Name = "btnWritePattern"
        Me.btnWritePattern.UseVisualStyleBackColor = True
        'rad00toFF
        resources.ApplyResources(Me.rad00toFF, "rad00toFF")
        Me.rad00toFF.Name = "rad00toFF"
        Me.rad00toFF.UseVisualStyleBackColor = True
        'radData
        resources.ApplyResources(Me.radData, "radData")
        Me.radData.Checked = True
        Me.radData.Name = "radData"
        Me.radData.TabStop = True
        Me.radData.UseVisualStyleBackColor = True
        'txtData
        resources.ApplyResources(Me.txtData, "txtData")
        Me.txtData.Name = "txtData"
        'btnReadEEPROM
        resources.ApplyResources(Me.btnReadEEPROM, "btnReadEEPROM")
        Me.btnReadEEPROM.Name = "btnReadEEPROM"
        Me.btnReadEEPROM.UseVisualStyleBackColor = True
        'RadioButton1
        resources.ApplyResources(Me.RadioButton1, "RadioButton1")
        Me.RadioButton1.Checked = True
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.UseVisualStyleBackColor = True
        'Label16
        resources.ApplyResources(Me.Label16, "Label16")
        Me.Label16.ForeColor = System.Drawing.Color.Black
        Me.Label16.Name = "Label16"
        'radOneByOne
        resources.ApplyResources(Me.radOneByOne, "radOneByOne")
        Me.radOneByOne.Name = "radOneByOne"
        Me.radOneByOne.UseVisualStyleBackColor = True
        'nudToAddress
        resources.ApplyResources(Me.nudToAddress, "nudToAddress")
        Me.nudToAddress.Hexadecimal = True
        Me.nudToAddress.Maximum = New Decimal(New Integer() {254, 0, 0, 0})
        Me.nudToAddress.Name = "nudToAddress"
        Me.nudToAddress.Value = New Decimal(New Integer() {2, 0, 0, 0})
        'Label15
        resources.ApplyResources(Me.Label15, "Label15")
        Me.Label15.ForeColor = System.Drawing.Color.Black
        Me.Label15.Name = "Label15"
        'nudFromAddress
        resources.ApplyResources(Me.nudFromAddress, "nudFromAddress")
        Me.nudFromAddress.Hexadecimal = True
        Me.nudFromAddress.Maximum = New Decimal(New Integer() {254, 0, 0, 0})
        Me.nudFromAddress.Name = "nudFromAddress"
        'picRead
        resources.ApplyResources(Me.picRead, "picRead")
        Me.picRead.Name = "picRead"
        Me.picRead.TabStop = False
        'picReceive
        resources.ApplyResources(Me.picReceive, "picReceive")
        Me.picReceive.Name = "picReceive"
        Me.picReceive.TabStop = False
        'picWrite
        resources.ApplyResources(Me.picWrite, "picWrite")
        Me.picWrite.Name = "picWrite"
        Me.picWrite.TabStop = False
        'lblReceivedPEC
        Me.lblReceivedPEC.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.lblReceivedPEC, "lblReceivedPEC")
        Me.lblReceivedPEC.Name = "lblReceivedPEC"
        Me.lblReceivedPEC.ReadOnly = True
        'Label626
        resources.ApplyResources(Me.Label626, "Label626")
        Me.Label626.Name = "Label626"
        'lblExpectedPEC
        Me.lblExpectedPEC.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.lblExpectedPEC, "lblExpectedPEC")
        Me.lblExpectedPEC.Name = "lblExpectedPEC"
        Me.lblExpectedPEC.ReadOnly = True
        'Label625
        resources.ApplyResources(Me.Label625, "Label625")
        Me.Label625.Name = "Label625"
        'Label17
        resources.ApplyResources(Me.Label17, "Label17")
        Me.Label17.Name = "Label17"
        'lblCorrectTxPEC
        Me.lblCorrectTxPEC.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.lblCorrectTxPEC, "lblCorrectTxPEC")
        Me.lblCorrectTxPEC.Name = "lblCorrectTxPEC"
        Me.lblCorrectTxPEC.ReadOnly = True
        'chkEnablePEC
        resources.ApplyResources(Me.chkEnablePEC, "chkEnablePEC")
        Me.chkEnablePEC.Name = "chkEnablePEC"
        Me.chkEnablePEC.UseVisualStyleBackColor = True
        'chkInsertPecError
        resources.ApplyResources(Me.chkInsertPecError, "chkInsertPecError")
        Me.chkInsertPecError.Name = "chkInsertPecError"
        Me.chkInsertPecError.UseVisualStyleBackColor = True
        'txtRxData8
        Me.txtRxData8.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtRxData8, "txtRxData8")
        Me.txtRxData8.Name = "txtRxData8"
        'txtRxData7
        Me.txtRxData7.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtRxData7, "txtRxData7")
        Me.txtRxData7.Name = "txtRxData7"
        'txtRxData6
        Me.txtRxData6.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtRxData6, "txtRxData6")
        Me.txtRxData6.Name = "txtRxData6"
        'txtRxData5
        Me.txtRxData5.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtRxData5, "txtRxData5")
        Me.txtRxData5.Name = "txtRxData5"
        'txtTxData8
        resources.ApplyResources(Me.txtTxData8, "txtTxData8")
        Me.txtTxData8.Name = "txtTxData8"
        'Label18
        resources.ApplyResources(Me.Label18, "Label18")
        Me.Label18.ForeColor = System.Drawing.Color.Black
        Me.Label18.Name = "Label18"
        'txtTxData7
        resources.ApplyResources(Me.txtTxData7, "txtTxData7")
        Me.txtTxData7.Name = "txtTxData7"
        'Label19
        resources.ApplyResources(Me.Label19, "Label19")
        Me.Label19.ForeColor = System.Drawing.Color.Black
        Me.Label19.Name = "Label19"
        'txtRxData4
        Me.txtRxData4.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtRxData4, "txtRxData4")
        Me.txtRxData4.Name = "txtRxData4"
        'txtRxData3
        Me.txtRxData3.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtRxData3, "txtRxData3")
        Me.txtRxData3.Name = "txtRxData3"
        'Label11
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Name = "Label11"
        'txtTxData6
        resources.ApplyResources(Me.txtTxData6, "txtTxData6")
        Me.txtTxData6.Name = "txtTxData6"
        'Label10
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Name = "Label10"
        'Label8
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Name = "Label8"
        'nudNoTxData
        resources.ApplyResources(Me.nudNoTxData, "nudNoTxData")
        Me.nudNoTxData.Maximum = New Decimal(New Integer() {9, 0, 0, 0})
        Me.nudNoTxData.Name = "nudNoTxData"
        Me.nudNoTxData.Value = New Decimal(New Integer() {1, 0, 0, 0})
        'txtTxData5
        resources.ApplyResources(Me.txtTxData5, "txtTxData5")
        Me.txtTxData5.Name = "txtTxData5"
        'Label7
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Name = "Label7"
        'txtTxData4
        resources.ApplyResources(Me.txtTxData4, "txtTxData4")
        Me.txtTxData4.Name = "txtTxData4"
        'Label6
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Name = "Label6"
        'StatusStrip1
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tssMessage})
        resources.ApplyResources(Me.StatusStrip1, "StatusStrip1")
        Me.StatusStrip1.Name = "StatusStrip1"
        'tssMessage
        resources.ApplyResources(Me.tssMessage, "tssMessage")
        Me.tssMessage.Name = "tssMessage"
        'TabControl1
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.tabGroupCommand)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Controls.Add(Me.TabPage6)
        resources.ApplyResources(Me.TabControl1, "TabControl1")
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        'TabPage1
        Me.TabPage1.Controls.Add(Me.lblAraAddress)
        Me.TabPage1.Controls.Add(Me.btnSendARA)
        Me.TabPage1.Controls.Add(Me.GroupBox4)
        Me.TabPage1.Controls.Add(Me.GroupBox3)
        Me.TabPage1.Controls.Add(Me.GroupBox1)
        resources.ApplyResources(Me.TabPage1, "TabPage1")
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.UseVisualStyleBackColor = True
        'lblAraAddress
        resources.ApplyResources(Me.lblAraAddress, "lblAraAddress")
        Me.lblAraAddress.Name = "lblAraAddress"
        'btnSendARA
        Me.btnSendARA.BackColor = System.Drawing.Color.Khaki
        resources.ApplyResources(Me.btnSendARA, "btnSendARA")
        Me.btnSendARA.Name = "btnSendARA"
        Me.btnSendARA.UseVisualStyleBackColor = False
        'GroupBox4
        Me.GroupBox4.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox4.Controls.Add(Me.txtFlagValue)
        Me.GroupBox4.Controls.Add(Me.Label5)
        Me.GroupBox4.Controls.Add(Me.btnSetFlag)
        Me.GroupBox4.Controls.Add(Me.cboFlagList)
        resources.ApplyResources(Me.GroupBox4, "GroupBox4")
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.TabStop = False
        'txtFlagValue
        resources.ApplyResources(Me.txtFlagValue, "txtFlagValue")
        Me.txtFlagValue.Name = "txtFlagValue"
        'Label5
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Name = "Label5"
        'btnSetFlag
        resources.ApplyResources(Me.btnSetFlag, "btnSetFlag")
        Me.btnSetFlag.Name = "btnSetFlag"
        Me.btnSetFlag.UseVisualStyleBackColor = True
        'cboFlagList
        Me.cboFlagList.BackColor = System.Drawing.Color.White
        Me.cboFlagList.FormattingEnabled = True
        Me.cboFlagList.Items.AddRange(New Object() {resources.GetString("cboFlagList.Items")})
        resources.ApplyResources(Me.cboFlagList, "cboFlagList")
        Me.cboFlagList.Name = "cboFlagList"
        'TabPage2
        Me.TabPage2.Controls.Add(Me.btnSclLow35ms)
        Me.TabPage2.Controls.Add(Me.btnCheckCRC8)
        Me.TabPage2.Controls.Add(Me.Button7)
        Me.TabPage2.Controls.Add(Me.Button6)
        Me.TabPage2.Controls.Add(Me.Button5)
        Me.TabPage2.Controls.Add(Me.btnUnsupportedCommands_Test)
        Me.TabPage2.Controls.Add(Me.btnOPERATION_Test)
        Me.TabPage2.Controls.Add(Me.btnWRITE_PROTECT_Test)
        Me.TabPage2.Controls.Add(Me.btnPAGE_PLUS_WRITE_Test)
        Me.TabPage2.Controls.Add(Me.btnPAGE_PLUS_READ_Test)
        Me.TabPage2.Controls.Add(Me.GroupBox2)
        resources.ApplyResources(Me.TabPage2, "TabPage2")
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.UseVisualStyleBackColor = True
        'btnCheckCRC8
        resources.ApplyResources(Me.btnCheckCRC8, "btnCheckCRC8")
        Me.btnCheckCRC8.Name = "btnCheckCRC8"
        Me.btnCheckCRC8.UseVisualStyleBackColor = True
        'Button7
        resources.ApplyResources(Me.Button7, "Button7")
        Me.Button7.ForeColor = System.Drawing.Color.Black
        Me.Button7.Name = "Button7"
        Me.Button7.UseVisualStyleBackColor = True
        'Button6
        resources.ApplyResources(Me.Button6, "Button6")
        Me.Button6.Name = "Button6"
        Me.Button6.UseVisualStyleBackColor = True
        'Button5
        resources.ApplyResources(Me.Button5, "Button5")
        Me.Button5.Name = "Button5"
        Me.Button5.UseVisualStyleBackColor = True
        'btnUnsupportedCommands_Test
        resources.ApplyResources(Me.btnUnsupportedCommands_Test, "btnUnsupportedCommands_Test")
        Me.btnUnsupportedCommands_Test.Name = "btnUnsupportedCommands_Test"
        Me.btnUnsupportedCommands_Test.UseVisualStyleBackColor = True
        'btnOPERATION_Test
        resources.ApplyResources(Me.btnOPERATION_Test, "btnOPERATION_Test")
        Me.btnOPERATION_Test.Name = "btnOPERATION_Test"
        Me.btnOPERATION_Test.UseVisualStyleBackColor = True
        'btnWRITE_PROTECT_Test
        resources.ApplyResources(Me.btnWRITE_PROTECT_Test, "btnWRITE_PROTECT_Test")
        Me.btnWRITE_PROTECT_Test.Name = "btnWRITE_PROTECT_Test"
        Me.btnWRITE_PROTECT_Test.UseVisualStyleBackColor = True
        'btnPAGE_PLUS_WRITE_Test
        resources.ApplyResources(Me.btnPAGE_PLUS_WRITE_Test, "btnPAGE_PLUS_WRITE_Test")
        Me.btnPAGE_PLUS_WRITE_Test.Name = "btnPAGE_PLUS_WRITE_Test"
        Me.btnPAGE_PLUS_WRITE_Test.UseVisualStyleBackColor = True
        'btnPAGE_PLUS_READ_Test
        resources.ApplyResources(Me.btnPAGE_PLUS_READ_Test, "btnPAGE_PLUS_READ_Test")
        Me.btnPAGE_PLUS_READ_Test.Name = "btnPAGE_PLUS_READ_Test"
        Me.btnPAGE_PLUS_READ_Test.UseVisualStyleBackColor = True
        'tabGroupCommand
        Me.tabGroupCommand.Controls.Add(Me.GroupBox5)
        resources.ApplyResources(Me.tabGroupCommand, "tabGroupCommand")
        Me.tabGroupCommand.Name = "tabGroupCommand"
        Me.tabGroupCommand.UseVisualStyleBackColor = True
        'GroupBox5
        Me.GroupBox5.BackColor = System.Drawing.Color.LightGray
        Me.GroupBox5.Controls.Add(Me.radGroup)
        Me.GroupBox5.Controls.Add(Me.radSeparate)
        Me.GroupBox5.Controls.Add(Me.pnlGroupCmd)
        Me.GroupBox5.Controls.Add(Me.chkGroupCmdPEC)
        Me.GroupBox5.Controls.Add(Me.btnGroupCmdMoveUp)
        Me.GroupBox5.Controls.Add(Me.btnGroupCmdMoveDown)
        Me.GroupBox5.Controls.Add(Me.btnGroupCmdSend)
        Me.GroupBox5.Controls.Add(Me.btnGroupCmdSave)
        Me.GroupBox5.Controls.Add(Me.btnGroupCmdLoad)
        Me.GroupBox5.Controls.Add(Me.btnGroupCmdDeleteAll)
        Me.GroupBox5.Controls.Add(Me.btnGroupCmdEdit)
        Me.GroupBox5.Controls.Add(Me.btnGroupCmdAdd)
        Me.GroupBox5.Controls.Add(Me.btnGroupCmdDelete)
        Me.GroupBox5.Controls.Add(Me.lvwGroupCmd)
        resources.ApplyResources(Me.GroupBox5, "GroupBox5")
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.TabStop = False
        'radGroup
        resources.ApplyResources(Me.radGroup, "radGroup")
        Me.radGroup.BackColor = System.Drawing.Color.LightGray
        Me.radGroup.Checked = True
        Me.radGroup.Name = "radGroup"
        Me.radGroup.TabStop = True
        Me.radGroup.UseVisualStyleBackColor = False
        'radSeparate
        resources.ApplyResources(Me.radSeparate, "radSeparate")
        Me.radSeparate.BackColor = System.Drawing.Color.LightGray
        Me.radSeparate.Name = "radSeparate"
        Me.radSeparate.UseVisualStyleBackColor = False
        'pnlGroupCmd
        Me.pnlGroupCmd.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.pnlGroupCmd.Controls.Add(Me.nudGroupCmdNoByte)
        Me.pnlGroupCmd.Controls.Add(Me.txtGroupCmdCommand)
        Me.pnlGroupCmd.Controls.Add(Me.txtGroupCmdHighByte)
        Me.pnlGroupCmd.Controls.Add(Me.txtGroupCmdLowByte)
        Me.pnlGroupCmd.Controls.Add(Me.txtGroupCmdAddress)
        Me.pnlGroupCmd.Controls.Add(Me.lblGroupCmdNo)
        resources.ApplyResources(Me.pnlGroupCmd, "pnlGroupCmd")
        Me.pnlGroupCmd.Name = "pnlGroupCmd"
        'nudGroupCmdNoByte
        resources.ApplyResources(Me.nudGroupCmdNoByte, "nudGroupCmdNoByte")
        Me.nudGroupCmdNoByte.Maximum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nudGroupCmdNoByte.Name = "nudGroupCmdNoByte"
        Me.nudGroupCmdNoByte.Value = New Decimal(New Integer() {2, 0, 0, 0})
        'txtGroupCmdCommand
        resources.ApplyResources(Me.txtGroupCmdCommand, "txtGroupCmdCommand")
        Me.txtGroupCmdCommand.Name = "txtGroupCmdCommand"
        'txtGroupCmdHighByte
        resources.ApplyResources(Me.txtGroupCmdHighByte, "txtGroupCmdHighByte")
        Me.txtGroupCmdHighByte.Name = "txtGroupCmdHighByte"
        'txtGroupCmdLowByte
        resources.ApplyResources(Me.txtGroupCmdLowByte, "txtGroupCmdLowByte")
        Me.txtGroupCmdLowByte.Name = "txtGroupCmdLowByte"
        'txtGroupCmdAddress
        resources.ApplyResources(Me.txtGroupCmdAddress, "txtGroupCmdAddress")
        Me.txtGroupCmdAddress.Name = "txtGroupCmdAddress"
        'lblGroupCmdNo
        Me.lblGroupCmdNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.lblGroupCmdNo, "lblGroupCmdNo")
        Me.lblGroupCmdNo.ForeColor = System.Drawing.Color.Blue
        Me.lblGroupCmdNo.Name = "lblGroupCmdNo"
        'chkGroupCmdPEC
        resources.ApplyResources(Me.chkGroupCmdPEC, "chkGroupCmdPEC")
        Me.chkGroupCmdPEC.BackColor = System.Drawing.Color.Orange
        Me.chkGroupCmdPEC.Name = "chkGroupCmdPEC"
        Me.chkGroupCmdPEC.UseVisualStyleBackColor = False
        'btnGroupCmdMoveUp
        Me.btnGroupCmdMoveUp.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.btnGroupCmdMoveUp, "btnGroupCmdMoveUp")
        Me.btnGroupCmdMoveUp.Name = "btnGroupCmdMoveUp"
        Me.btnGroupCmdMoveUp.UseVisualStyleBackColor = False
        'btnGroupCmdMoveDown
        Me.btnGroupCmdMoveDown.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.btnGroupCmdMoveDown, "btnGroupCmdMoveDown")
        Me.btnGroupCmdMoveDown.Name = "btnGroupCmdMoveDown"
        Me.btnGroupCmdMoveDown.UseVisualStyleBackColor = False
        'btnGroupCmdSend
        Me.btnGroupCmdSend.BackColor = System.Drawing.Color.Khaki
        resources.ApplyResources(Me.btnGroupCmdSend, "btnGroupCmdSend")
        Me.btnGroupCmdSend.Name = "btnGroupCmdSend"
        Me.btnGroupCmdSend.UseVisualStyleBackColor = False
        'btnGroupCmdSave
        Me.btnGroupCmdSave.BackColor = System.Drawing.Color.YellowGreen
        resources.ApplyResources(Me.btnGroupCmdSave, "btnGroupCmdSave")
        Me.btnGroupCmdSave.Name = "btnGroupCmdSave"
        Me.btnGroupCmdSave.UseVisualStyleBackColor = False
        'btnGroupCmdLoad
        Me.btnGroupCmdLoad.BackColor = System.Drawing.Color.YellowGreen
        resources.ApplyResources(Me.btnGroupCmdLoad, "btnGroupCmdLoad")
        Me.btnGroupCmdLoad.Name = "btnGroupCmdLoad"
        Me.btnGroupCmdLoad.UseVisualStyleBackColor = False
        'btnGroupCmdDeleteAll
        Me.btnGroupCmdDeleteAll.BackColor = System.Drawing.Color.LightSteelBlue
        resources.ApplyResources(Me.btnGroupCmdDeleteAll, "btnGroupCmdDeleteAll")
        Me.btnGroupCmdDeleteAll.Name = "btnGroupCmdDeleteAll"
        Me.btnGroupCmdDeleteAll.UseVisualStyleBackColor = False
        'btnGroupCmdEdit
        Me.btnGroupCmdEdit.BackColor = System.Drawing.Color.LightSteelBlue
        resources.ApplyResources(Me.btnGroupCmdEdit, "btnGroupCmdEdit")
        Me.btnGroupCmdEdit.Name = "btnGroupCmdEdit"
        Me.btnGroupCmdEdit.UseVisualStyleBackColor = False
        'btnGroupCmdAdd
        Me.btnGroupCmdAdd.BackColor = System.Drawing.Color.LightSteelBlue
        resources.ApplyResources(Me.btnGroupCmdAdd, "btnGroupCmdAdd")
        Me.btnGroupCmdAdd.Name = "btnGroupCmdAdd"
        Me.btnGroupCmdAdd.UseVisualStyleBackColor = False
        'btnGroupCmdDelete
        Me.btnGroupCmdDelete.BackColor = System.Drawing.Color.LightSteelBlue
        resources.ApplyResources(Me.btnGroupCmdDelete, "btnGroupCmdDelete")
        Me.btnGroupCmdDelete.Name = "btnGroupCmdDelete"
        Me.btnGroupCmdDelete.UseVisualStyleBackColor = False
        'lvwGroupCmd
        Me.lvwGroupCmd.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.No, Me.AddressW, Me.Command, Me.LowByte, Me.HighByte, Me.NoDataByte})
        Me.lvwGroupCmd.FullRowSelect = True
        Me.lvwGroupCmd.GridLines = True
        resources.ApplyResources(Me.lvwGroupCmd, "lvwGroupCmd")
        Me.lvwGroupCmd.Name = "lvwGroupCmd"
        Me.lvwGroupCmd.UseCompatibleStateImageBehavior = False
        Me.lvwGroupCmd.View = System.Windows.Forms.View.Details
        'No
        resources.ApplyResources(Me.No, "No")
        'AddressW
        resources.ApplyResources(Me.AddressW, "AddressW")
        'Command
        resources.ApplyResources(Me.Command, "Command")
        'LowByte
        resources.ApplyResources(Me.LowByte, "LowByte")
        'HighByte
        resources.ApplyResources(Me.HighByte, "HighByte")
        'NoDataByte
        resources.ApplyResources(Me.NoDataByte, "NoDataByte")
        'TabPage3
        Me.TabPage3.Controls.Add(Me.Button10)
        Me.TabPage3.Controls.Add(Me.btnReadOTPCRC8)
        Me.TabPage3.Controls.Add(Me.Label51)
        Me.TabPage3.Controls.Add(Me.btnProgramFT2)
        Me.TabPage3.Controls.Add(Me.Label29)
        Me.TabPage3.Controls.Add(Me.txtADCAverageADCOutput)
        Me.TabPage3.Controls.Add(Me.Label28)
        Me.TabPage3.Controls.Add(Me.txtADCNumberOfReadings)
        Me.TabPage3.Controls.Add(Me.btnADCReadADCAverage)
        Me.TabPage3.Controls.Add(Me.Button4)
        Me.TabPage3.Controls.Add(Me.Button3)
        Me.TabPage3.Controls.Add(Me.Button2)
        Me.TabPage3.Controls.Add(Me.txtImageNumber)
        Me.TabPage3.Controls.Add(Me.TextBox2)
        Me.TabPage3.Controls.Add(Me.TextBox1)
        Me.TabPage3.Controls.Add(Me.Button1)
        Me.TabPage3.Controls.Add(Me.GroupBox6)
        resources.ApplyResources(Me.TabPage3, "TabPage3")
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.UseVisualStyleBackColor = True
        'Button10
        resources.ApplyResources(Me.Button10, "Button10")
        Me.Button10.Name = "Button10"
        Me.Button10.UseVisualStyleBackColor = True
        'btnReadOTPCRC8
        resources.ApplyResources(Me.btnReadOTPCRC8, "btnReadOTPCRC8")
        Me.btnReadOTPCRC8.Name = "btnReadOTPCRC8"
        Me.btnReadOTPCRC8.UseVisualStyleBackColor = True
        'Label51
        resources.ApplyResources(Me.Label51, "Label51")
        Me.Label51.Name = "Label51"
        'btnProgramFT2
        resources.ApplyResources(Me.btnProgramFT2, "btnProgramFT2")
        Me.btnProgramFT2.Name = "btnProgramFT2"
        Me.btnProgramFT2.UseVisualStyleBackColor = True
        'Label29
        resources.ApplyResources(Me.Label29, "Label29")
        Me.Label29.Name = "Label29"
        'txtADCAverageADCOutput
        resources.ApplyResources(Me.txtADCAverageADCOutput, "txtADCAverageADCOutput")
        Me.txtADCAverageADCOutput.Name = "txtADCAverageADCOutput"
        'Label28
        resources.ApplyResources(Me.Label28, "Label28")
        Me.Label28.Name = "Label28"
        'txtADCNumberOfReadings
        resources.ApplyResources(Me.txtADCNumberOfReadings, "txtADCNumberOfReadings")
        Me.txtADCNumberOfReadings.Name = "txtADCNumberOfReadings"
        'btnADCReadADCAverage
        resources.ApplyResources(Me.btnADCReadADCAverage, "btnADCReadADCAverage")
        Me.btnADCReadADCAverage.Name = "btnADCReadADCAverage"
        Me.btnADCReadADCAverage.UseVisualStyleBackColor = True
        'Button4
        resources.ApplyResources(Me.Button4, "Button4")
        Me.Button4.Name = "Button4"
        Me.Button4.UseVisualStyleBackColor = True
        'Button3
        resources.ApplyResources(Me.Button3, "Button3")
        Me.Button3.Name = "Button3"
        Me.Button3.UseVisualStyleBackColor = True
        'Button2
        resources.ApplyResources(Me.Button2, "Button2")
        Me.Button2.Name = "Button2"
        Me.Button2.UseVisualStyleBackColor = True
        'txtImageNumber
        resources.ApplyResources(Me.txtImageNumber, "txtImageNumber")
        Me.txtImageNumber.Name = "txtImageNumber"
        'TextBox2
        resources.ApplyResources(Me.TextBox2, "TextBox2")
        Me.TextBox2.Name = "TextBox2"
        'TextBox1
        resources.ApplyResources(Me.TextBox1, "TextBox1")
        Me.TextBox1.Name = "TextBox1"
        'Button1
        resources.ApplyResources(Me.Button1, "Button1")
        Me.Button1.Name = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        'GroupBox6
        Me.GroupBox6.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox6.Controls.Add(Me.lblWrtReadData)
        Me.GroupBox6.Controls.Add(Me.lblCounter)
        Me.GroupBox6.Controls.Add(Me.Label24)
        Me.GroupBox6.Controls.Add(Me.nudSecond)
        Me.GroupBox6.Controls.Add(Me.Label25)
        Me.GroupBox6.Controls.Add(Me.nudMinute)
        Me.GroupBox6.Controls.Add(Me.Label26)
        Me.GroupBox6.Controls.Add(Me.nudHour)
        Me.GroupBox6.Controls.Add(Me.btnStart)
        Me.GroupBox6.Controls.Add(Me.Label649)
        Me.GroupBox6.Controls.Add(Me.Label27)
        Me.GroupBox6.Controls.Add(Me.Label20)
        Me.GroupBox6.Controls.Add(Me.Label21)
        Me.GroupBox6.Controls.Add(Me.txtWrtWriteData)
        Me.GroupBox6.Controls.Add(Me.Label22)
        Me.GroupBox6.Controls.Add(Me.txtWRTregister)
        Me.GroupBox6.Controls.Add(Me.txtWRTaddress)
        Me.GroupBox6.Controls.Add(Me.Label23)
        resources.ApplyResources(Me.GroupBox6, "GroupBox6")
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.TabStop = False
        'lblWrtReadData
        Me.lblWrtReadData.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.lblWrtReadData, "lblWrtReadData")
        Me.lblWrtReadData.ForeColor = System.Drawing.Color.Black
        Me.lblWrtReadData.Name = "lblWrtReadData"
        'lblCounter
        resources.ApplyResources(Me.lblCounter, "lblCounter")
        Me.lblCounter.ForeColor = System.Drawing.Color.MediumBlue
        Me.lblCounter.Name = "lblCounter"
        'Label24
        resources.ApplyResources(Me.Label24, "Label24")
        Me.Label24.ForeColor = System.Drawing.Color.Black
        Me.Label24.Name = "Label24"
        'nudSecond
        resources.ApplyResources(Me.nudSecond, "nudSecond")
        Me.nudSecond.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.nudSecond.Name = "nudSecond"
        'Label25
        resources.ApplyResources(Me.Label25, "Label25")
        Me.Label25.ForeColor = System.Drawing.Color.Black
        Me.Label25.Name = "Label25"
        'nudMinute
        resources.ApplyResources(Me.nudMinute, "nudMinute")
        Me.nudMinute.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.nudMinute.Name = "nudMinute"
        'Label26
        resources.ApplyResources(Me.Label26, "Label26")
        Me.Label26.ForeColor = System.Drawing.Color.Black
        Me.Label26.Name = "Label26"
        'nudHour
        resources.ApplyResources(Me.nudHour, "nudHour")
        Me.nudHour.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.nudHour.Name = "nudHour"
        Me.nudHour.Value = New Decimal(New Integer() {24, 0, 0, 0})
        'btnStart
        Me.btnStart.BackColor = System.Drawing.Color.LightGray
        resources.ApplyResources(Me.btnStart, "btnStart")
        Me.btnStart.Name = "btnStart"
        Me.btnStart.UseVisualStyleBackColor = False
        'Label649
        resources.ApplyResources(Me.Label649, "Label649")
        Me.Label649.ForeColor = System.Drawing.Color.Black
        Me.Label649.Name = "Label649"
        'Label27
        resources.ApplyResources(Me.Label27, "Label27")
        Me.Label27.ForeColor = System.Drawing.Color.Black
        Me.Label27.Name = "Label27"
        'Label20
        resources.ApplyResources(Me.Label20, "Label20")
        Me.Label20.ForeColor = System.Drawing.Color.Black
        Me.Label20.Name = "Label20"
        'Label21
        resources.ApplyResources(Me.Label21, "Label21")
        Me.Label21.ForeColor = System.Drawing.Color.Black
        Me.Label21.Name = "Label21"
        'txtWrtWriteData
        resources.ApplyResources(Me.txtWrtWriteData, "txtWrtWriteData")
        Me.txtWrtWriteData.Name = "txtWrtWriteData"
        'Label22
        resources.ApplyResources(Me.Label22, "Label22")
        Me.Label22.ForeColor = System.Drawing.Color.Black
        Me.Label22.Name = "Label22"
        'txtWRTregister
        resources.ApplyResources(Me.txtWRTregister, "txtWRTregister")
        Me.txtWRTregister.Name = "txtWRTregister"
        'txtWRTaddress
        resources.ApplyResources(Me.txtWRTaddress, "txtWRTaddress")
        Me.txtWRTaddress.Name = "txtWRTaddress"
        'Label23
        resources.ApplyResources(Me.Label23, "Label23")
        Me.Label23.ForeColor = System.Drawing.Color.Black
        Me.Label23.Name = "Label23"
        'TabPage4
        Me.TabPage4.Controls.Add(Me.txtIxraliaAddress)
        Me.TabPage4.Controls.Add(Me.Label31)
        Me.TabPage4.Controls.Add(Me.txtReadA1)
        Me.TabPage4.Controls.Add(Me.btnReadA1)
        Me.TabPage4.Controls.Add(Me.Label30)
        Me.TabPage4.Controls.Add(Me.nudReadA1)
        resources.ApplyResources(Me.TabPage4, "TabPage4")
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.UseVisualStyleBackColor = True
        'txtIxraliaAddress
        Me.txtIxraliaAddress.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtIxraliaAddress, "txtIxraliaAddress")
        Me.txtIxraliaAddress.Name = "txtIxraliaAddress"
        'Label31
        resources.ApplyResources(Me.Label31, "Label31")
        Me.Label31.ForeColor = System.Drawing.Color.Black
        Me.Label31.Name = "Label31"
        'txtReadA1
        resources.ApplyResources(Me.txtReadA1, "txtReadA1")
        Me.txtReadA1.Name = "txtReadA1"
        'btnReadA1
        resources.ApplyResources(Me.btnReadA1, "btnReadA1")
        Me.btnReadA1.Name = "btnReadA1"
        Me.btnReadA1.UseVisualStyleBackColor = True
        'Label30
        resources.ApplyResources(Me.Label30, "Label30")
        Me.Label30.ForeColor = System.Drawing.Color.Black
        Me.Label30.Name = "Label30"
        'nudReadA1
        resources.ApplyResources(Me.nudReadA1, "nudReadA1")
        Me.nudReadA1.Maximum = New Decimal(New Integer() {1900, 0, 0, 0})
        Me.nudReadA1.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudReadA1.Name = "nudReadA1"
        Me.nudReadA1.Value = New Decimal(New Integer() {100, 0, 0, 0})
        'TabPage5
        Me.TabPage5.Controls.Add(Me.Button9)
        Me.TabPage5.Controls.Add(Me.btnOpusReadPage)
        Me.TabPage5.Controls.Add(Me.btnOpusReadRegister)
        Me.TabPage5.Controls.Add(Me.txtOpusRegData)
        Me.TabPage5.Controls.Add(Me.Label50)
        Me.TabPage5.Controls.Add(Me.btnOpusWriteRegister)
        Me.TabPage5.Controls.Add(Me.txtOpusRegAddr)
        Me.TabPage5.Controls.Add(Me.Label49)
        Me.TabPage5.Controls.Add(Me.btnOpusWritePage)
        Me.TabPage5.Controls.Add(Me.txtOpusPage)
        Me.TabPage5.Controls.Add(Me.Label48)
        Me.TabPage5.Controls.Add(Me.btnOpusReadTelemetry)
        Me.TabPage5.Controls.Add(Me.txtOpusReadIout)
        Me.TabPage5.Controls.Add(Me.Label45)
        Me.TabPage5.Controls.Add(Me.txtOpusReadVout)
        Me.TabPage5.Controls.Add(Me.Label46)
        Me.TabPage5.Controls.Add(Me.txtOpusReadVin)
        Me.TabPage5.Controls.Add(Me.Label47)
        Me.TabPage5.Controls.Add(Me.cboOpusVIDResolution)
        Me.TabPage5.Controls.Add(Me.Label44)
        Me.TabPage5.Controls.Add(Me.btnOpusSetVoutCommand)
        Me.TabPage5.Controls.Add(Me.nudOpusSetVoutCommand)
        Me.TabPage5.Controls.Add(Me.btnOpusReadTorritixMinMax)
        Me.TabPage5.Controls.Add(Me.txtOpusMaxIout)
        Me.TabPage5.Controls.Add(Me.Label43)
        Me.TabPage5.Controls.Add(Me.txtOpusMinVout)
        Me.TabPage5.Controls.Add(Me.Label42)
        Me.TabPage5.Controls.Add(Me.txtOpusMaxVout)
        Me.TabPage5.Controls.Add(Me.Label41)
        Me.TabPage5.Controls.Add(Me.chkOpusEnablePEC)
        Me.TabPage5.Controls.Add(Me.txtOpusStatusMfr)
        Me.TabPage5.Controls.Add(Me.Label40)
        Me.TabPage5.Controls.Add(Me.txtOpusStatusCML)
        Me.TabPage5.Controls.Add(Me.Label39)
        Me.TabPage5.Controls.Add(Me.txtOpusStatusTemp)
        Me.TabPage5.Controls.Add(Me.Label38)
        Me.TabPage5.Controls.Add(Me.txtOpusStatusInput)
        Me.TabPage5.Controls.Add(Me.Label37)
        Me.TabPage5.Controls.Add(Me.txtOpusStatusIout)
        Me.TabPage5.Controls.Add(Me.Label36)
        Me.TabPage5.Controls.Add(Me.txtOpusStatusVout)
        Me.TabPage5.Controls.Add(Me.Label35)
        Me.TabPage5.Controls.Add(Me.txtOpusStatusWord)
        Me.TabPage5.Controls.Add(Me.Label33)
        Me.TabPage5.Controls.Add(Me.btnOpusReadStatus)
        Me.TabPage5.Controls.Add(Me.btnOpusClearFaults)
        Me.TabPage5.Controls.Add(Me.txtOpusAddress)
        Me.TabPage5.Controls.Add(Me.Label32)
        resources.ApplyResources(Me.TabPage5, "TabPage5")
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.UseVisualStyleBackColor = True
        'Button9
        resources.ApplyResources(Me.Button9, "Button9")
        Me.Button9.Name = "Button9"
        Me.Button9.UseVisualStyleBackColor = True
        'btnOpusReadPage
        resources.ApplyResources(Me.btnOpusReadPage, "btnOpusReadPage")
        Me.btnOpusReadPage.Name = "btnOpusReadPage"
        Me.btnOpusReadPage.UseVisualStyleBackColor = True
        'btnOpusReadRegister
        resources.ApplyResources(Me.btnOpusReadRegister, "btnOpusReadRegister")
        Me.btnOpusReadRegister.Name = "btnOpusReadRegister"
        Me.btnOpusReadRegister.UseVisualStyleBackColor = True
        'txtOpusRegData
        Me.txtOpusRegData.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtOpusRegData, "txtOpusRegData")
        Me.txtOpusRegData.Name = "txtOpusRegData"
        'Label50
        resources.ApplyResources(Me.Label50, "Label50")
        Me.Label50.ForeColor = System.Drawing.Color.Black
        Me.Label50.Name = "Label50"
        'btnOpusWriteRegister
        resources.ApplyResources(Me.btnOpusWriteRegister, "btnOpusWriteRegister")
        Me.btnOpusWriteRegister.Name = "btnOpusWriteRegister"
        Me.btnOpusWriteRegister.UseVisualStyleBackColor = True
        'txtOpusRegAddr
        Me.txtOpusRegAddr.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtOpusRegAddr, "txtOpusRegAddr")
        Me.txtOpusRegAddr.Name = "txtOpusRegAddr"
        'Label49
        resources.ApplyResources(Me.Label49, "Label49")
        Me.Label49.ForeColor = System.Drawing.Color.Black
        Me.Label49.Name = "Label49"
        'btnOpusWritePage
        resources.ApplyResources(Me.btnOpusWritePage, "btnOpusWritePage")
        Me.btnOpusWritePage.Name = "btnOpusWritePage"
        Me.btnOpusWritePage.UseVisualStyleBackColor = True
        'txtOpusPage
        Me.txtOpusPage.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtOpusPage, "txtOpusPage")
        Me.txtOpusPage.Name = "txtOpusPage"
        'Label48
        resources.ApplyResources(Me.Label48, "Label48")
        Me.Label48.ForeColor = System.Drawing.Color.Black
        Me.Label48.Name = "Label48"
        'btnOpusReadTelemetry
        resources.ApplyResources(Me.btnOpusReadTelemetry, "btnOpusReadTelemetry")
        Me.btnOpusReadTelemetry.Name = "btnOpusReadTelemetry"
        Me.btnOpusReadTelemetry.UseVisualStyleBackColor = True
        'txtOpusReadIout
        Me.txtOpusReadIout.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtOpusReadIout, "txtOpusReadIout")
        Me.txtOpusReadIout.Name = "txtOpusReadIout"
        'Label45
        resources.ApplyResources(Me.Label45, "Label45")
        Me.Label45.ForeColor = System.Drawing.Color.Black
        Me.Label45.Name = "Label45"
        'txtOpusReadVout
        Me.txtOpusReadVout.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtOpusReadVout, "txtOpusReadVout")
        Me.txtOpusReadVout.Name = "txtOpusReadVout"
        'Label46
        resources.ApplyResources(Me.Label46, "Label46")
        Me.Label46.ForeColor = System.Drawing.Color.Black
        Me.Label46.Name = "Label46"
        'txtOpusReadVin
        Me.txtOpusReadVin.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtOpusReadVin, "txtOpusReadVin")
        Me.txtOpusReadVin.Name = "txtOpusReadVin"
        'Label47
        resources.ApplyResources(Me.Label47, "Label47")
        Me.Label47.ForeColor = System.Drawing.Color.Black
        Me.Label47.Name = "Label47"
        'cboOpusVIDResolution
        Me.cboOpusVIDResolution.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboOpusVIDResolution.FormattingEnabled = True
        Me.cboOpusVIDResolution.Items.AddRange(New Object() {resources.GetString("cboOpusVIDResolution.Items"), resources.GetString("cboOpusVIDResolution.Items1")})
        resources.ApplyResources(Me.cboOpusVIDResolution, "cboOpusVIDResolution")
        Me.cboOpusVIDResolution.Name = "cboOpusVIDResolution"
        'Label44
        resources.ApplyResources(Me.Label44, "Label44")
        Me.Label44.ForeColor = System.Drawing.Color.Black
        Me.Label44.Name = "Label44"
        'btnOpusSetVoutCommand
        resources.ApplyResources(Me.btnOpusSetVoutCommand, "btnOpusSetVoutCommand")
        Me.btnOpusSetVoutCommand.Name = "btnOpusSetVoutCommand"
        Me.btnOpusSetVoutCommand.UseVisualStyleBackColor = True
        'nudOpusSetVoutCommand
        Me.nudOpusSetVoutCommand.DecimalPlaces = 3
        resources.ApplyResources(Me.nudOpusSetVoutCommand, "nudOpusSetVoutCommand")
        Me.nudOpusSetVoutCommand.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.nudOpusSetVoutCommand.Name = "nudOpusSetVoutCommand"
        Me.nudOpusSetVoutCommand.Value = New Decimal(New Integer() {1, 0, 0, 0})
        'btnOpusReadTorritixMinMax
        resources.ApplyResources(Me.btnOpusReadTorritixMinMax, "btnOpusReadTorritixMinMax")
        Me.btnOpusReadTorritixMinMax.Name = "btnOpusReadTorritixMinMax"
        Me.btnOpusReadTorritixMinMax.UseVisualStyleBackColor = True
        'txtOpusMaxIout
        Me.txtOpusMaxIout.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtOpusMaxIout, "txtOpusMaxIout")
        Me.txtOpusMaxIout.Name = "txtOpusMaxIout"
        'Label43
        resources.ApplyResources(Me.Label43, "Label43")
        Me.Label43.ForeColor = System.Drawing.Color.Black
        Me.Label43.Name = "Label43"
        'txtOpusMinVout
        Me.txtOpusMinVout.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtOpusMinVout, "txtOpusMinVout")
        Me.txtOpusMinVout.Name = "txtOpusMinVout"
        'Label42
        resources.ApplyResources(Me.Label42, "Label42")
        Me.Label42.ForeColor = System.Drawing.Color.Black
        Me.Label42.Name = "Label42"
        'txtOpusMaxVout
        Me.txtOpusMaxVout.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtOpusMaxVout, "txtOpusMaxVout")
        Me.txtOpusMaxVout.Name = "txtOpusMaxVout"
        'Label41
        resources.ApplyResources(Me.Label41, "Label41")
        Me.Label41.ForeColor = System.Drawing.Color.Black
        Me.Label41.Name = "Label41"
        'chkOpusEnablePEC
        resources.ApplyResources(Me.chkOpusEnablePEC, "chkOpusEnablePEC")
        Me.chkOpusEnablePEC.Name = "chkOpusEnablePEC"
        Me.chkOpusEnablePEC.UseVisualStyleBackColor = True
        'txtOpusStatusMfr
        Me.txtOpusStatusMfr.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtOpusStatusMfr, "txtOpusStatusMfr")
        Me.txtOpusStatusMfr.Name = "txtOpusStatusMfr"
        'Label40
        resources.ApplyResources(Me.Label40, "Label40")
        Me.Label40.ForeColor = System.Drawing.Color.Black
        Me.Label40.Name = "Label40"
        'txtOpusStatusCML
        Me.txtOpusStatusCML.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtOpusStatusCML, "txtOpusStatusCML")
        Me.txtOpusStatusCML.Name = "txtOpusStatusCML"
        'Label39
        resources.ApplyResources(Me.Label39, "Label39")
        Me.Label39.ForeColor = System.Drawing.Color.Black
        Me.Label39.Name = "Label39"
        'txtOpusStatusTemp
        Me.txtOpusStatusTemp.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtOpusStatusTemp, "txtOpusStatusTemp")
        Me.txtOpusStatusTemp.Name = "txtOpusStatusTemp"
        'Label38
        resources.ApplyResources(Me.Label38, "Label38")
        Me.Label38.ForeColor = System.Drawing.Color.Black
        Me.Label38.Name = "Label38"
        'txtOpusStatusInput
        Me.txtOpusStatusInput.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtOpusStatusInput, "txtOpusStatusInput")
        Me.txtOpusStatusInput.Name = "txtOpusStatusInput"
        'Label37
        resources.ApplyResources(Me.Label37, "Label37")
        Me.Label37.ForeColor = System.Drawing.Color.Black
        Me.Label37.Name = "Label37"
        'txtOpusStatusIout
        Me.txtOpusStatusIout.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtOpusStatusIout, "txtOpusStatusIout")
        Me.txtOpusStatusIout.Name = "txtOpusStatusIout"
        'Label36
        resources.ApplyResources(Me.Label36, "Label36")
        Me.Label36.ForeColor = System.Drawing.Color.Black
        Me.Label36.Name = "Label36"
        'txtOpusStatusVout
        Me.txtOpusStatusVout.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtOpusStatusVout, "txtOpusStatusVout")
        Me.txtOpusStatusVout.Name = "txtOpusStatusVout"
        'Label35
        resources.ApplyResources(Me.Label35, "Label35")
        Me.Label35.ForeColor = System.Drawing.Color.Black
        Me.Label35.Name = "Label35"
        'txtOpusStatusWord
        Me.txtOpusStatusWord.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtOpusStatusWord, "txtOpusStatusWord")
        Me.txtOpusStatusWord.Name = "txtOpusStatusWord"
        'Label33
        resources.ApplyResources(Me.Label33, "Label33")
        Me.Label33.ForeColor = System.Drawing.Color.Black
        Me.Label33.Name = "Label33"
        'btnOpusReadStatus
        resources.ApplyResources(Me.btnOpusReadStatus, "btnOpusReadStatus")
        Me.btnOpusReadStatus.Name = "btnOpusReadStatus"
        Me.btnOpusReadStatus.UseVisualStyleBackColor = True
        'btnOpusClearFaults
        resources.ApplyResources(Me.btnOpusClearFaults, "btnOpusClearFaults")
        Me.btnOpusClearFaults.Name = "btnOpusClearFaults"
        Me.btnOpusClearFaults.UseVisualStyleBackColor = True
        'txtOpusAddress
        Me.txtOpusAddress.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtOpusAddress, "txtOpusAddress")
        Me.txtOpusAddress.Name = "txtOpusAddress"
        'Label32
        resources.ApplyResources(Me.Label32, "Label32")
        Me.Label32.ForeColor = System.Drawing.Color.Black
        Me.Label32.Name = "Label32"
        'TabPage6
        Me.TabPage6.Controls.Add(Me.Button8)
        Me.TabPage6.Controls.Add(Me.Label52)
        Me.TabPage6.Controls.Add(Me.lblTimeRemaining)
        Me.TabPage6.Controls.Add(Me.btnNorvetroTest)
        resources.ApplyResources(Me.TabPage6, "TabPage6")
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.UseVisualStyleBackColor = True
        'Button8
        Me.Button8.BackColor = System.Drawing.Color.DarkRed
        resources.ApplyResources(Me.Button8, "Button8")
        Me.Button8.Name = "Button8"
        Me.Button8.UseVisualStyleBackColor = False
        'Label52
        resources.ApplyResources(Me.Label52, "Label52")
        Me.Label52.Name = "Label52"
        'lblTimeRemaining
        resources.ApplyResources(Me.lblTimeRemaining, "lblTimeRemaining")
        Me.lblTimeRemaining.Name = "lblTimeRemaining"
        'btnNorvetroTest
        Me.btnNorvetroTest.BackColor = System.Drawing.Color.Green
        resources.ApplyResources(Me.btnNorvetroTest, "btnNorvetroTest")
        Me.btnNorvetroTest.Name = "btnNorvetroTest"
        Me.btnNorvetroTest.UseVisualStyleBackColor = False
        'tmrLogger
        Me.tmrLogger.Interval = 1000
        'btnSclLow35ms
        resources.ApplyResources(Me.btnSclLow35ms, "btnSclLow35ms")
        Me.btnSclLow35ms.Name = "btnSclLow35ms"
        Me.btnSclLow35ms.UseVisualStyleBackColor = True
        'I2CBusDebugger
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Name = "I2CBusDebugger"
        CType(Me.nudNoRxData, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.nudI2CSpeed, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.nudToAddress, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudFromAddress, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picRead, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picReceive, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picWrite, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudNoTxData, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.tabGroupCommand.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.pnlGroupCmd.ResumeLayout(False)
        Me.pnlGroupCmd.PerformLayout()
        CType(Me.nudGroupCmdNoByte, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        CType(Me.nudSecond, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudMinute, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudHour, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        CType(Me.nudReadA1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage5.PerformLayout()
        CType(Me.nudOpusSetVoutCommand, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage6.ResumeLayout(False)
        Me.TabPage6.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
