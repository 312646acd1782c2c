Partial Class SvidDFEmulator
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btnScanSvidBus = New System.Windows.Forms.Button
        Me.txtScanSvidBus = New System.Windows.Forms.TextBox
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.tssMessage = New System.Windows.Forms.ToolStripStatusLabel
        Me.btnReadSvidRegister = New System.Windows.Forms.Button
        Me.lvwSvid = New System.Windows.Forms.ListView
        Me.Reg = New System.Windows.Forms.ColumnHeader
        Me.Command = New System.Windows.Forms.ColumnHeader
        Me.Loop1 = New System.Windows.Forms.ColumnHeader
        Me.Loop1Value = New System.Windows.Forms.ColumnHeader
        Me.Loop2 = New System.Windows.Forms.ColumnHeader
        Me.Loop2Value = New System.Windows.Forms.ColumnHeader
        Me.Comment = New System.Windows.Forms.ColumnHeader
        Me.pnlSvidFrame = New System.Windows.Forms.Panel
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblSvidRxAck = New System.Windows.Forms.Label
        Me.Label407 = New System.Windows.Forms.Label
        Me.lblSvidRxData = New System.Windows.Forms.Label
        Me.nudSvidPayload = New System.Windows.Forms.NumericUpDown
        Me.lblPayload = New System.Windows.Forms.Label
        Me.Label580 = New System.Windows.Forms.Label
        Me.nudSvidEnd = New System.Windows.Forms.NumericUpDown
        Me.lblSvidParity = New System.Windows.Forms.Label
        Me.Label408 = New System.Windows.Forms.Label
        Me.nudSvidStart = New System.Windows.Forms.NumericUpDown
        Me.Label317 = New System.Windows.Forms.Label
        Me.nudSvidAddress = New System.Windows.Forms.NumericUpDown
        Me.nudSvidCommand = New System.Windows.Forms.NumericUpDown
        Me.lblSvidCmd = New System.Windows.Forms.Label
        Me.btnSendSvidFrame = New System.Windows.Forms.Button
        Me.pnlDvidCommand = New System.Windows.Forms.Panel
        Me.rad25MHz = New System.Windows.Forms.RadioButton
        Me.rad50MHz = New System.Windows.Forms.RadioButton
        Me.btnDvidOff = New System.Windows.Forms.Button
        Me.cboDvidRate = New System.Windows.Forms.ComboBox
        Me.btnDvidOn = New System.Windows.Forms.Button
        Me.Label540 = New System.Windows.Forms.Label
        Me.btnDvidB2B = New System.Windows.Forms.Button
        Me.grpDvidCommand2 = New System.Windows.Forms.GroupBox
        Me.radDvidPS2 = New System.Windows.Forms.RadioButton
        Me.nudDvidPS2 = New System.Windows.Forms.NumericUpDown
        Me.lblDvidVidHex2 = New System.Windows.Forms.Label
        Me.nudDvidVid2 = New System.Windows.Forms.NumericUpDown
        Me.lblDvidVoltage2 = New System.Windows.Forms.Label
        Me.Label537 = New System.Windows.Forms.Label
        Me.nudDvidAddress2 = New System.Windows.Forms.NumericUpDown
        Me.radDvidDecay2 = New System.Windows.Forms.RadioButton
        Me.Label539 = New System.Windows.Forms.Label
        Me.radDvidFast2 = New System.Windows.Forms.RadioButton
        Me.radDvidSlow2 = New System.Windows.Forms.RadioButton
        Me.grpDvidCommand1 = New System.Windows.Forms.GroupBox
        Me.radDvidPS1 = New System.Windows.Forms.RadioButton
        Me.nudDvidPS1 = New System.Windows.Forms.NumericUpDown
        Me.lblDvidVidHex1 = New System.Windows.Forms.Label
        Me.nudDvidVid1 = New System.Windows.Forms.NumericUpDown
        Me.lblDvidVoltage1 = New System.Windows.Forms.Label
        Me.Label479 = New System.Windows.Forms.Label
        Me.nudDvidAddress1 = New System.Windows.Forms.NumericUpDown
        Me.radDvidDecay1 = New System.Windows.Forms.RadioButton
        Me.Label646 = New System.Windows.Forms.Label
        Me.radDvidFast1 = New System.Windows.Forms.RadioButton
        Me.radDvidSlow1 = New System.Windows.Forms.RadioButton
        Me.grpSvidCommand = New System.Windows.Forms.GroupBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.lblLcACK = New System.Windows.Forms.Label
        Me.lblLcRxData = New System.Windows.Forms.Label
        Me.lblLcAddress = New System.Windows.Forms.Label
        Me.lblLcCommand = New System.Windows.Forms.Label
        Me.btnLastCommand = New System.Windows.Forms.Button
        Me.radSetVidFast = New System.Windows.Forms.RadioButton
        Me.radSetVidSlow = New System.Windows.Forms.RadioButton
        Me.Panel10 = New System.Windows.Forms.Panel
        Me.nudLoop2Vid = New System.Windows.Forms.NumericUpDown
        Me.lblLoop2VidHex = New System.Windows.Forms.Label
        Me.lblLoop2Voltage = New System.Windows.Forms.Label
        Me.nudLoop2SvidAddress = New System.Windows.Forms.NumericUpDown
        Me.lblLoop1VidHex = New System.Windows.Forms.Label
        Me.Label106 = New System.Windows.Forms.Label
        Me.lblLoop1Voltage = New System.Windows.Forms.Label
        Me.nudLoop1Vid = New System.Windows.Forms.NumericUpDown
        Me.radLoop2Svid = New System.Windows.Forms.RadioButton
        Me.nudLoop1SvidAddress = New System.Windows.Forms.NumericUpDown
        Me.radLoop1Svid = New System.Windows.Forms.RadioButton
        Me.Label546 = New System.Windows.Forms.Label
        Me.radSetVidDecay = New System.Windows.Forms.RadioButton
        Me.Label154 = New System.Windows.Forms.Label
        Me.txtGetRegAddr = New System.Windows.Forms.TextBox
        Me.txtGetRegData = New System.Windows.Forms.TextBox
        Me.Label455 = New System.Windows.Forms.Label
        Me.btnGetReg = New System.Windows.Forms.Button
        Me.btnSetRegADR = New System.Windows.Forms.Button
        Me.btnSetVid = New System.Windows.Forms.Button
        Me.Label456 = New System.Windows.Forms.Label
        Me.btnSetPS = New System.Windows.Forms.Button
        Me.nudSvidPS = New System.Windows.Forms.NumericUpDown
        Me.txtSvidDAT = New System.Windows.Forms.TextBox
        Me.txtSvidADR = New System.Windows.Forms.TextBox
        Me.Label478 = New System.Windows.Forms.Label
        Me.btnSetRegDAT = New System.Windows.Forms.Button
        Me.StatusStrip1.SuspendLayout()
        Me.pnlSvidFrame.SuspendLayout()
        CType(Me.nudSvidPayload, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSvidEnd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSvidStart, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSvidAddress, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSvidCommand, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlDvidCommand.SuspendLayout()
        Me.grpDvidCommand2.SuspendLayout()
        CType(Me.nudDvidPS2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudDvidVid2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudDvidAddress2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpDvidCommand1.SuspendLayout()
        CType(Me.nudDvidPS1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudDvidVid1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudDvidAddress1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpSvidCommand.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Panel10.SuspendLayout()
        CType(Me.nudLoop2Vid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoop2SvidAddress, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoop1Vid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoop1SvidAddress, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSvidPS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnScanSvidBus
        '
        Me.btnScanSvidBus.BackColor = System.Drawing.SystemColors.Control
        Me.btnScanSvidBus.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnScanSvidBus.Location = New System.Drawing.Point(462, 552)
        Me.btnScanSvidBus.Name = "btnScanSvidBus"
        Me.btnScanSvidBus.Size = New System.Drawing.Size(83, 25)
        Me.btnScanSvidBus.TabIndex = 779
        Me.btnScanSvidBus.Text = "Scan SVID"
        Me.btnScanSvidBus.UseVisualStyleBackColor = False
        '
        'txtScanSvidBus
        '
        Me.txtScanSvidBus.BackColor = System.Drawing.Color.White
        Me.txtScanSvidBus.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtScanSvidBus.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtScanSvidBus.Location = New System.Drawing.Point(462, 477)
        Me.txtScanSvidBus.Multiline = True
        Me.txtScanSvidBus.Name = "txtScanSvidBus"
        Me.txtScanSvidBus.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtScanSvidBus.Size = New System.Drawing.Size(98, 69)
        Me.txtScanSvidBus.TabIndex = 778
        Me.txtScanSvidBus.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tssMessage})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 588)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(923, 22)
        Me.StatusStrip1.TabIndex = 777
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'tssMessage
        '
        Me.tssMessage.AutoSize = False
        Me.tssMessage.Name = "tssMessage"
        Me.tssMessage.Size = New System.Drawing.Size(900, 17)
        Me.tssMessage.Text = "Ready"
        Me.tssMessage.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnReadSvidRegister
        '
        Me.btnReadSvidRegister.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnReadSvidRegister.Location = New System.Drawing.Point(203, 513)
        Me.btnReadSvidRegister.Name = "btnReadSvidRegister"
        Me.btnReadSvidRegister.Size = New System.Drawing.Size(150, 28)
        Me.btnReadSvidRegister.TabIndex = 776
        Me.btnReadSvidRegister.Text = "Read SVID Registers"
        Me.btnReadSvidRegister.UseVisualStyleBackColor = True
        '
        'lvwSvid
        '
        Me.lvwSvid.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.Reg, Me.Command, Me.Loop1, Me.Loop1Value, Me.Loop2, Me.Loop2Value, Me.Comment})
        Me.lvwSvid.FullRowSelect = True
        Me.lvwSvid.GridLines = True
        Me.lvwSvid.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvwSvid.Location = New System.Drawing.Point(3, 8)
        Me.lvwSvid.Name = "lvwSvid"
        Me.lvwSvid.Size = New System.Drawing.Size(557, 463)
        Me.lvwSvid.TabIndex = 775
        Me.lvwSvid.UseCompatibleStateImageBehavior = False
        Me.lvwSvid.View = System.Windows.Forms.View.Details
        '
        'Reg
        '
        Me.Reg.Text = "Reg"
        Me.Reg.Width = 40
        '
        'Command
        '
        Me.Command.Text = "Command"
        Me.Command.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Command.Width = 120
        '
        'Loop1
        '
        Me.Loop1.Text = "L1 Reg"
        Me.Loop1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Loop1.Width = 50
        '
        'Loop1Value
        '
        Me.Loop1Value.Text = "L1 Value"
        Me.Loop1Value.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Loop1Value.Width = 85
        '
        'Loop2
        '
        Me.Loop2.Text = "L2 Reg"
        Me.Loop2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Loop2.Width = 50
        '
        'Loop2Value
        '
        Me.Loop2Value.Text = "L2 Value"
        Me.Loop2Value.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Loop2Value.Width = 85
        '
        'Comment
        '
        Me.Comment.Text = "Comment"
        Me.Comment.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Comment.Width = 120
        '
        'pnlSvidFrame
        '
        Me.pnlSvidFrame.Controls.Add(Me.Label1)
        Me.pnlSvidFrame.Controls.Add(Me.lblSvidRxAck)
        Me.pnlSvidFrame.Controls.Add(Me.Label407)
        Me.pnlSvidFrame.Controls.Add(Me.lblSvidRxData)
        Me.pnlSvidFrame.Controls.Add(Me.nudSvidPayload)
        Me.pnlSvidFrame.Controls.Add(Me.lblPayload)
        Me.pnlSvidFrame.Controls.Add(Me.Label580)
        Me.pnlSvidFrame.Controls.Add(Me.nudSvidEnd)
        Me.pnlSvidFrame.Controls.Add(Me.lblSvidParity)
        Me.pnlSvidFrame.Controls.Add(Me.Label408)
        Me.pnlSvidFrame.Controls.Add(Me.nudSvidStart)
        Me.pnlSvidFrame.Controls.Add(Me.Label317)
        Me.pnlSvidFrame.Controls.Add(Me.nudSvidAddress)
        Me.pnlSvidFrame.Controls.Add(Me.nudSvidCommand)
        Me.pnlSvidFrame.Controls.Add(Me.lblSvidCmd)
        Me.pnlSvidFrame.Controls.Add(Me.btnSendSvidFrame)
        Me.pnlSvidFrame.Location = New System.Drawing.Point(566, 495)
        Me.pnlSvidFrame.Name = "pnlSvidFrame"
        Me.pnlSvidFrame.Size = New System.Drawing.Size(353, 82)
        Me.pnlSvidFrame.TabIndex = 774
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(223, 60)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(37, 15)
        Me.Label1.TabIndex = 488
        Me.Label1.Text = "ACK :"
        '
        'lblSvidRxAck
        '
        Me.lblSvidRxAck.AutoSize = True
        Me.lblSvidRxAck.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSvidRxAck.ForeColor = System.Drawing.Color.Black
        Me.lblSvidRxAck.Location = New System.Drawing.Point(264, 60)
        Me.lblSvidRxAck.Name = "lblSvidRxAck"
        Me.lblSvidRxAck.Size = New System.Drawing.Size(21, 15)
        Me.lblSvidRxAck.TabIndex = 487
        Me.lblSvidRxAck.Text = "00"
        Me.lblSvidRxAck.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label407
        '
        Me.Label407.AutoSize = True
        Me.Label407.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label407.ForeColor = System.Drawing.Color.Black
        Me.Label407.Location = New System.Drawing.Point(203, 44)
        Me.Label407.Name = "Label407"
        Me.Label407.Size = New System.Drawing.Size(57, 15)
        Me.Label407.TabIndex = 486
        Me.Label407.Text = "Rx Data :"
        '
        'lblSvidRxData
        '
        Me.lblSvidRxData.AutoSize = True
        Me.lblSvidRxData.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSvidRxData.ForeColor = System.Drawing.Color.Black
        Me.lblSvidRxData.Location = New System.Drawing.Point(258, 45)
        Me.lblSvidRxData.Name = "lblSvidRxData"
        Me.lblSvidRxData.Size = New System.Drawing.Size(35, 15)
        Me.lblSvidRxData.TabIndex = 485
        Me.lblSvidRxData.Text = "0x00"
        Me.lblSvidRxData.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'nudSvidPayload
        '
        Me.nudSvidPayload.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudSvidPayload.Location = New System.Drawing.Point(202, 19)
        Me.nudSvidPayload.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudSvidPayload.Name = "nudSvidPayload"
        Me.nudSvidPayload.Size = New System.Drawing.Size(57, 22)
        Me.nudSvidPayload.TabIndex = 483
        Me.nudSvidPayload.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudSvidPayload.Value = New Decimal(New Integer() {255, 0, 0, 0})
        '
        'lblPayload
        '
        Me.lblPayload.AutoSize = True
        Me.lblPayload.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPayload.ForeColor = System.Drawing.Color.Black
        Me.lblPayload.Location = New System.Drawing.Point(208, 2)
        Me.lblPayload.Name = "lblPayload"
        Me.lblPayload.Size = New System.Drawing.Size(33, 15)
        Me.lblPayload.TabIndex = 484
        Me.lblPayload.Text = "0xFF"
        '
        'Label580
        '
        Me.Label580.AutoSize = True
        Me.Label580.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label580.ForeColor = System.Drawing.Color.Black
        Me.Label580.Location = New System.Drawing.Point(294, 1)
        Me.Label580.Name = "Label580"
        Me.Label580.Size = New System.Drawing.Size(28, 15)
        Me.Label580.TabIndex = 481
        Me.Label580.Text = "End"
        '
        'nudSvidEnd
        '
        Me.nudSvidEnd.BackColor = System.Drawing.Color.White
        Me.nudSvidEnd.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudSvidEnd.ForeColor = System.Drawing.Color.MediumSeaGreen
        Me.nudSvidEnd.Location = New System.Drawing.Point(291, 18)
        Me.nudSvidEnd.Maximum = New Decimal(New Integer() {7, 0, 0, 0})
        Me.nudSvidEnd.Name = "nudSvidEnd"
        Me.nudSvidEnd.Size = New System.Drawing.Size(39, 22)
        Me.nudSvidEnd.TabIndex = 482
        Me.nudSvidEnd.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudSvidEnd.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'lblSvidParity
        '
        Me.lblSvidParity.BackColor = System.Drawing.Color.Gainsboro
        Me.lblSvidParity.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSvidParity.ForeColor = System.Drawing.Color.MediumSeaGreen
        Me.lblSvidParity.Location = New System.Drawing.Point(264, 18)
        Me.lblSvidParity.Name = "lblSvidParity"
        Me.lblSvidParity.Size = New System.Drawing.Size(22, 23)
        Me.lblSvidParity.TabIndex = 480
        Me.lblSvidParity.Text = "E"
        Me.lblSvidParity.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label408
        '
        Me.Label408.AutoSize = True
        Me.Label408.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label408.ForeColor = System.Drawing.Color.Black
        Me.Label408.Location = New System.Drawing.Point(28, 2)
        Me.Label408.Name = "Label408"
        Me.Label408.Size = New System.Drawing.Size(35, 15)
        Me.Label408.TabIndex = 478
        Me.Label408.Text = "Start"
        '
        'nudSvidStart
        '
        Me.nudSvidStart.BackColor = System.Drawing.Color.White
        Me.nudSvidStart.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudSvidStart.ForeColor = System.Drawing.Color.MediumSeaGreen
        Me.nudSvidStart.Location = New System.Drawing.Point(28, 19)
        Me.nudSvidStart.Maximum = New Decimal(New Integer() {7, 0, 0, 0})
        Me.nudSvidStart.Name = "nudSvidStart"
        Me.nudSvidStart.Size = New System.Drawing.Size(39, 22)
        Me.nudSvidStart.TabIndex = 479
        Me.nudSvidStart.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudSvidStart.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'Label317
        '
        Me.Label317.AutoSize = True
        Me.Label317.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label317.ForeColor = System.Drawing.Color.Black
        Me.Label317.Location = New System.Drawing.Point(74, 2)
        Me.Label317.Name = "Label317"
        Me.Label317.Size = New System.Drawing.Size(34, 15)
        Me.Label317.TabIndex = 476
        Me.Label317.Text = "Addr"
        '
        'nudSvidAddress
        '
        Me.nudSvidAddress.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudSvidAddress.Location = New System.Drawing.Point(74, 19)
        Me.nudSvidAddress.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.nudSvidAddress.Name = "nudSvidAddress"
        Me.nudSvidAddress.Size = New System.Drawing.Size(39, 22)
        Me.nudSvidAddress.TabIndex = 477
        Me.nudSvidAddress.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'nudSvidCommand
        '
        Me.nudSvidCommand.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudSvidCommand.Location = New System.Drawing.Point(138, 19)
        Me.nudSvidCommand.Maximum = New Decimal(New Integer() {31, 0, 0, 0})
        Me.nudSvidCommand.Name = "nudSvidCommand"
        Me.nudSvidCommand.Size = New System.Drawing.Size(43, 22)
        Me.nudSvidCommand.TabIndex = 474
        Me.nudSvidCommand.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudSvidCommand.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'lblSvidCmd
        '
        Me.lblSvidCmd.AutoSize = True
        Me.lblSvidCmd.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSvidCmd.ForeColor = System.Drawing.Color.Blue
        Me.lblSvidCmd.Location = New System.Drawing.Point(121, 2)
        Me.lblSvidCmd.Name = "lblSvidCmd"
        Me.lblSvidCmd.Size = New System.Drawing.Size(72, 15)
        Me.lblSvidCmd.TabIndex = 475
        Me.lblSvidCmd.Text = "SetVID Fast"
        Me.lblSvidCmd.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnSendSvidFrame
        '
        Me.btnSendSvidFrame.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSendSvidFrame.Location = New System.Drawing.Point(74, 50)
        Me.btnSendSvidFrame.Name = "btnSendSvidFrame"
        Me.btnSendSvidFrame.Size = New System.Drawing.Size(115, 25)
        Me.btnSendSvidFrame.TabIndex = 473
        Me.btnSendSvidFrame.Text = "Send SVID Frame"
        Me.btnSendSvidFrame.UseVisualStyleBackColor = True
        '
        'pnlDvidCommand
        '
        Me.pnlDvidCommand.BackColor = System.Drawing.Color.LightSteelBlue
        Me.pnlDvidCommand.Controls.Add(Me.rad25MHz)
        Me.pnlDvidCommand.Controls.Add(Me.rad50MHz)
        Me.pnlDvidCommand.Controls.Add(Me.btnDvidOff)
        Me.pnlDvidCommand.Controls.Add(Me.cboDvidRate)
        Me.pnlDvidCommand.Controls.Add(Me.btnDvidOn)
        Me.pnlDvidCommand.Controls.Add(Me.Label540)
        Me.pnlDvidCommand.Controls.Add(Me.btnDvidB2B)
        Me.pnlDvidCommand.Location = New System.Drawing.Point(566, 405)
        Me.pnlDvidCommand.Name = "pnlDvidCommand"
        Me.pnlDvidCommand.Size = New System.Drawing.Size(353, 75)
        Me.pnlDvidCommand.TabIndex = 773
        '
        'rad25MHz
        '
        Me.rad25MHz.AutoSize = True
        Me.rad25MHz.BackColor = System.Drawing.Color.LightSteelBlue
        Me.rad25MHz.Checked = True
        Me.rad25MHz.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rad25MHz.Location = New System.Drawing.Point(202, 12)
        Me.rad25MHz.Name = "rad25MHz"
        Me.rad25MHz.Size = New System.Drawing.Size(68, 19)
        Me.rad25MHz.TabIndex = 472
        Me.rad25MHz.TabStop = True
        Me.rad25MHz.Text = "25 MHz"
        Me.rad25MHz.UseVisualStyleBackColor = False
        '
        'rad50MHz
        '
        Me.rad50MHz.AutoSize = True
        Me.rad50MHz.BackColor = System.Drawing.Color.LightSteelBlue
        Me.rad50MHz.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rad50MHz.Location = New System.Drawing.Point(275, 11)
        Me.rad50MHz.Name = "rad50MHz"
        Me.rad50MHz.Size = New System.Drawing.Size(68, 19)
        Me.rad50MHz.TabIndex = 473
        Me.rad50MHz.Text = "50 MHz"
        Me.rad50MHz.UseVisualStyleBackColor = False
        '
        'btnDvidOff
        '
        Me.btnDvidOff.BackColor = System.Drawing.Color.White
        Me.btnDvidOff.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDvidOff.Location = New System.Drawing.Point(126, 40)
        Me.btnDvidOff.Name = "btnDvidOff"
        Me.btnDvidOff.Size = New System.Drawing.Size(71, 24)
        Me.btnDvidOff.TabIndex = 467
        Me.btnDvidOff.Text = "DVID Off"
        Me.btnDvidOff.UseVisualStyleBackColor = False
        '
        'cboDvidRate
        '
        Me.cboDvidRate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDvidRate.FormattingEnabled = True
        Me.cboDvidRate.Items.AddRange(New Object() {"100", "500", "1 K", "5 K", "10 K", "50 K"})
        Me.cboDvidRate.Location = New System.Drawing.Point(91, 11)
        Me.cboDvidRate.Name = "cboDvidRate"
        Me.cboDvidRate.Size = New System.Drawing.Size(71, 21)
        Me.cboDvidRate.TabIndex = 471
        Me.cboDvidRate.Tag = ""
        '
        'btnDvidOn
        '
        Me.btnDvidOn.BackColor = System.Drawing.Color.White
        Me.btnDvidOn.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDvidOn.Location = New System.Drawing.Point(49, 40)
        Me.btnDvidOn.Name = "btnDvidOn"
        Me.btnDvidOn.Size = New System.Drawing.Size(71, 24)
        Me.btnDvidOn.TabIndex = 466
        Me.btnDvidOn.Text = "DVID On"
        Me.btnDvidOn.UseVisualStyleBackColor = False
        '
        'Label540
        '
        Me.Label540.AutoSize = True
        Me.Label540.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label540.ForeColor = System.Drawing.Color.Black
        Me.Label540.Location = New System.Drawing.Point(30, 15)
        Me.Label540.Name = "Label540"
        Me.Label540.Size = New System.Drawing.Size(59, 13)
        Me.Label540.TabIndex = 470
        Me.Label540.Text = "DVID Rate"
        Me.Label540.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnDvidB2B
        '
        Me.btnDvidB2B.BackColor = System.Drawing.Color.White
        Me.btnDvidB2B.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDvidB2B.Location = New System.Drawing.Point(203, 40)
        Me.btnDvidB2B.Name = "btnDvidB2B"
        Me.btnDvidB2B.Size = New System.Drawing.Size(101, 24)
        Me.btnDvidB2B.TabIndex = 468
        Me.btnDvidB2B.Text = "Back to Back"
        Me.btnDvidB2B.UseVisualStyleBackColor = False
        '
        'grpDvidCommand2
        '
        Me.grpDvidCommand2.BackColor = System.Drawing.Color.LightSteelBlue
        Me.grpDvidCommand2.Controls.Add(Me.radDvidPS2)
        Me.grpDvidCommand2.Controls.Add(Me.nudDvidPS2)
        Me.grpDvidCommand2.Controls.Add(Me.lblDvidVidHex2)
        Me.grpDvidCommand2.Controls.Add(Me.nudDvidVid2)
        Me.grpDvidCommand2.Controls.Add(Me.lblDvidVoltage2)
        Me.grpDvidCommand2.Controls.Add(Me.Label537)
        Me.grpDvidCommand2.Controls.Add(Me.nudDvidAddress2)
        Me.grpDvidCommand2.Controls.Add(Me.radDvidDecay2)
        Me.grpDvidCommand2.Controls.Add(Me.Label539)
        Me.grpDvidCommand2.Controls.Add(Me.radDvidFast2)
        Me.grpDvidCommand2.Controls.Add(Me.radDvidSlow2)
        Me.grpDvidCommand2.Location = New System.Drawing.Point(749, 275)
        Me.grpDvidCommand2.Name = "grpDvidCommand2"
        Me.grpDvidCommand2.Size = New System.Drawing.Size(170, 130)
        Me.grpDvidCommand2.TabIndex = 772
        Me.grpDvidCommand2.TabStop = False
        Me.grpDvidCommand2.Text = "DVID Command 2"
        '
        'radDvidPS2
        '
        Me.radDvidPS2.AutoSize = True
        Me.radDvidPS2.BackColor = System.Drawing.Color.LightSteelBlue
        Me.radDvidPS2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radDvidPS2.Location = New System.Drawing.Point(34, 105)
        Me.radDvidPS2.Name = "radDvidPS2"
        Me.radDvidPS2.Size = New System.Drawing.Size(55, 17)
        Me.radDvidPS2.TabIndex = 469
        Me.radDvidPS2.Text = "SetPS"
        Me.radDvidPS2.UseVisualStyleBackColor = False
        '
        'nudDvidPS2
        '
        Me.nudDvidPS2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudDvidPS2.Location = New System.Drawing.Point(92, 103)
        Me.nudDvidPS2.Maximum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.nudDvidPS2.Name = "nudDvidPS2"
        Me.nudDvidPS2.Size = New System.Drawing.Size(37, 20)
        Me.nudDvidPS2.TabIndex = 468
        Me.nudDvidPS2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblDvidVidHex2
        '
        Me.lblDvidVidHex2.AutoSize = True
        Me.lblDvidVidHex2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDvidVidHex2.ForeColor = System.Drawing.Color.Black
        Me.lblDvidVidHex2.Location = New System.Drawing.Point(132, 79)
        Me.lblDvidVidHex2.Name = "lblDvidVidHex2"
        Me.lblDvidVidHex2.Size = New System.Drawing.Size(30, 13)
        Me.lblDvidVidHex2.TabIndex = 462
        Me.lblDvidVidHex2.Text = "0x97"
        Me.lblDvidVidHex2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudDvidVid2
        '
        Me.nudDvidVid2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudDvidVid2.Location = New System.Drawing.Point(32, 75)
        Me.nudDvidVid2.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudDvidVid2.Name = "nudDvidVid2"
        Me.nudDvidVid2.Size = New System.Drawing.Size(49, 20)
        Me.nudDvidVid2.TabIndex = 464
        Me.nudDvidVid2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudDvidVid2.Value = New Decimal(New Integer() {151, 0, 0, 0})
        '
        'lblDvidVoltage2
        '
        Me.lblDvidVoltage2.AutoSize = True
        Me.lblDvidVoltage2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDvidVoltage2.ForeColor = System.Drawing.Color.Black
        Me.lblDvidVoltage2.Location = New System.Drawing.Point(83, 79)
        Me.lblDvidVoltage2.Name = "lblDvidVoltage2"
        Me.lblDvidVoltage2.Size = New System.Drawing.Size(44, 13)
        Me.lblDvidVoltage2.TabIndex = 465
        Me.lblDvidVoltage2.Text = "1.000 V"
        '
        'Label537
        '
        Me.Label537.AutoSize = True
        Me.Label537.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label537.ForeColor = System.Drawing.Color.Black
        Me.Label537.Location = New System.Drawing.Point(31, 23)
        Me.Label537.Name = "Label537"
        Me.Label537.Size = New System.Drawing.Size(45, 13)
        Me.Label537.TabIndex = 460
        Me.Label537.Text = "Address"
        '
        'nudDvidAddress2
        '
        Me.nudDvidAddress2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudDvidAddress2.Location = New System.Drawing.Point(78, 20)
        Me.nudDvidAddress2.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.nudDvidAddress2.Name = "nudDvidAddress2"
        Me.nudDvidAddress2.Size = New System.Drawing.Size(49, 20)
        Me.nudDvidAddress2.TabIndex = 461
        Me.nudDvidAddress2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'radDvidDecay2
        '
        Me.radDvidDecay2.AutoSize = True
        Me.radDvidDecay2.BackColor = System.Drawing.Color.LightSteelBlue
        Me.radDvidDecay2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radDvidDecay2.Location = New System.Drawing.Point(111, 47)
        Me.radDvidDecay2.Name = "radDvidDecay2"
        Me.radDvidDecay2.Size = New System.Drawing.Size(56, 17)
        Me.radDvidDecay2.TabIndex = 447
        Me.radDvidDecay2.Text = "Decay"
        Me.radDvidDecay2.UseVisualStyleBackColor = False
        '
        'Label539
        '
        Me.Label539.AutoSize = True
        Me.Label539.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label539.ForeColor = System.Drawing.Color.Black
        Me.Label539.Location = New System.Drawing.Point(5, 79)
        Me.Label539.Name = "Label539"
        Me.Label539.Size = New System.Drawing.Size(25, 13)
        Me.Label539.TabIndex = 402
        Me.Label539.Text = "VID"
        Me.Label539.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'radDvidFast2
        '
        Me.radDvidFast2.AutoSize = True
        Me.radDvidFast2.BackColor = System.Drawing.Color.LightSteelBlue
        Me.radDvidFast2.Checked = True
        Me.radDvidFast2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radDvidFast2.Location = New System.Drawing.Point(7, 47)
        Me.radDvidFast2.Name = "radDvidFast2"
        Me.radDvidFast2.Size = New System.Drawing.Size(45, 17)
        Me.radDvidFast2.TabIndex = 445
        Me.radDvidFast2.TabStop = True
        Me.radDvidFast2.Text = "Fast"
        Me.radDvidFast2.UseVisualStyleBackColor = False
        '
        'radDvidSlow2
        '
        Me.radDvidSlow2.AutoSize = True
        Me.radDvidSlow2.BackColor = System.Drawing.Color.LightSteelBlue
        Me.radDvidSlow2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radDvidSlow2.Location = New System.Drawing.Point(57, 47)
        Me.radDvidSlow2.Name = "radDvidSlow2"
        Me.radDvidSlow2.Size = New System.Drawing.Size(48, 17)
        Me.radDvidSlow2.TabIndex = 446
        Me.radDvidSlow2.Text = "Slow"
        Me.radDvidSlow2.UseVisualStyleBackColor = False
        '
        'grpDvidCommand1
        '
        Me.grpDvidCommand1.BackColor = System.Drawing.Color.LightSteelBlue
        Me.grpDvidCommand1.Controls.Add(Me.radDvidPS1)
        Me.grpDvidCommand1.Controls.Add(Me.nudDvidPS1)
        Me.grpDvidCommand1.Controls.Add(Me.lblDvidVidHex1)
        Me.grpDvidCommand1.Controls.Add(Me.nudDvidVid1)
        Me.grpDvidCommand1.Controls.Add(Me.lblDvidVoltage1)
        Me.grpDvidCommand1.Controls.Add(Me.Label479)
        Me.grpDvidCommand1.Controls.Add(Me.nudDvidAddress1)
        Me.grpDvidCommand1.Controls.Add(Me.radDvidDecay1)
        Me.grpDvidCommand1.Controls.Add(Me.Label646)
        Me.grpDvidCommand1.Controls.Add(Me.radDvidFast1)
        Me.grpDvidCommand1.Controls.Add(Me.radDvidSlow1)
        Me.grpDvidCommand1.Location = New System.Drawing.Point(566, 275)
        Me.grpDvidCommand1.Name = "grpDvidCommand1"
        Me.grpDvidCommand1.Size = New System.Drawing.Size(170, 130)
        Me.grpDvidCommand1.TabIndex = 771
        Me.grpDvidCommand1.TabStop = False
        Me.grpDvidCommand1.Text = "DVID Command 1"
        '
        'radDvidPS1
        '
        Me.radDvidPS1.AutoSize = True
        Me.radDvidPS1.BackColor = System.Drawing.Color.LightSteelBlue
        Me.radDvidPS1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radDvidPS1.Location = New System.Drawing.Point(38, 106)
        Me.radDvidPS1.Name = "radDvidPS1"
        Me.radDvidPS1.Size = New System.Drawing.Size(55, 17)
        Me.radDvidPS1.TabIndex = 467
        Me.radDvidPS1.Text = "SetPS"
        Me.radDvidPS1.UseVisualStyleBackColor = False
        '
        'nudDvidPS1
        '
        Me.nudDvidPS1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudDvidPS1.Location = New System.Drawing.Point(95, 104)
        Me.nudDvidPS1.Maximum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.nudDvidPS1.Name = "nudDvidPS1"
        Me.nudDvidPS1.Size = New System.Drawing.Size(37, 20)
        Me.nudDvidPS1.TabIndex = 466
        Me.nudDvidPS1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblDvidVidHex1
        '
        Me.lblDvidVidHex1.AutoSize = True
        Me.lblDvidVidHex1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDvidVidHex1.ForeColor = System.Drawing.Color.Black
        Me.lblDvidVidHex1.Location = New System.Drawing.Point(137, 79)
        Me.lblDvidVidHex1.Name = "lblDvidVidHex1"
        Me.lblDvidVidHex1.Size = New System.Drawing.Size(30, 13)
        Me.lblDvidVidHex1.TabIndex = 462
        Me.lblDvidVidHex1.Text = "0x97"
        Me.lblDvidVidHex1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudDvidVid1
        '
        Me.nudDvidVid1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudDvidVid1.Location = New System.Drawing.Point(37, 75)
        Me.nudDvidVid1.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudDvidVid1.Name = "nudDvidVid1"
        Me.nudDvidVid1.Size = New System.Drawing.Size(49, 20)
        Me.nudDvidVid1.TabIndex = 464
        Me.nudDvidVid1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudDvidVid1.Value = New Decimal(New Integer() {151, 0, 0, 0})
        '
        'lblDvidVoltage1
        '
        Me.lblDvidVoltage1.AutoSize = True
        Me.lblDvidVoltage1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDvidVoltage1.ForeColor = System.Drawing.Color.Black
        Me.lblDvidVoltage1.Location = New System.Drawing.Point(88, 79)
        Me.lblDvidVoltage1.Name = "lblDvidVoltage1"
        Me.lblDvidVoltage1.Size = New System.Drawing.Size(44, 13)
        Me.lblDvidVoltage1.TabIndex = 465
        Me.lblDvidVoltage1.Text = "1.000 V"
        '
        'Label479
        '
        Me.Label479.AutoSize = True
        Me.Label479.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label479.ForeColor = System.Drawing.Color.Black
        Me.Label479.Location = New System.Drawing.Point(29, 23)
        Me.Label479.Name = "Label479"
        Me.Label479.Size = New System.Drawing.Size(45, 13)
        Me.Label479.TabIndex = 460
        Me.Label479.Text = "Address"
        '
        'nudDvidAddress1
        '
        Me.nudDvidAddress1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudDvidAddress1.Location = New System.Drawing.Point(76, 20)
        Me.nudDvidAddress1.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.nudDvidAddress1.Name = "nudDvidAddress1"
        Me.nudDvidAddress1.Size = New System.Drawing.Size(49, 20)
        Me.nudDvidAddress1.TabIndex = 461
        Me.nudDvidAddress1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'radDvidDecay1
        '
        Me.radDvidDecay1.AutoSize = True
        Me.radDvidDecay1.BackColor = System.Drawing.Color.LightSteelBlue
        Me.radDvidDecay1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radDvidDecay1.Location = New System.Drawing.Point(111, 47)
        Me.radDvidDecay1.Name = "radDvidDecay1"
        Me.radDvidDecay1.Size = New System.Drawing.Size(56, 17)
        Me.radDvidDecay1.TabIndex = 447
        Me.radDvidDecay1.Text = "Decay"
        Me.radDvidDecay1.UseVisualStyleBackColor = False
        '
        'Label646
        '
        Me.Label646.AutoSize = True
        Me.Label646.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label646.ForeColor = System.Drawing.Color.Black
        Me.Label646.Location = New System.Drawing.Point(10, 78)
        Me.Label646.Name = "Label646"
        Me.Label646.Size = New System.Drawing.Size(25, 13)
        Me.Label646.TabIndex = 402
        Me.Label646.Text = "VID"
        Me.Label646.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'radDvidFast1
        '
        Me.radDvidFast1.AutoSize = True
        Me.radDvidFast1.BackColor = System.Drawing.Color.LightSteelBlue
        Me.radDvidFast1.Checked = True
        Me.radDvidFast1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radDvidFast1.Location = New System.Drawing.Point(8, 47)
        Me.radDvidFast1.Name = "radDvidFast1"
        Me.radDvidFast1.Size = New System.Drawing.Size(45, 17)
        Me.radDvidFast1.TabIndex = 445
        Me.radDvidFast1.TabStop = True
        Me.radDvidFast1.Text = "Fast"
        Me.radDvidFast1.UseVisualStyleBackColor = False
        '
        'radDvidSlow1
        '
        Me.radDvidSlow1.AutoSize = True
        Me.radDvidSlow1.BackColor = System.Drawing.Color.LightSteelBlue
        Me.radDvidSlow1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radDvidSlow1.Location = New System.Drawing.Point(58, 47)
        Me.radDvidSlow1.Name = "radDvidSlow1"
        Me.radDvidSlow1.Size = New System.Drawing.Size(48, 17)
        Me.radDvidSlow1.TabIndex = 446
        Me.radDvidSlow1.Text = "Slow"
        Me.radDvidSlow1.UseVisualStyleBackColor = False
        '
        'grpSvidCommand
        '
        Me.grpSvidCommand.BackColor = System.Drawing.Color.LemonChiffon
        Me.grpSvidCommand.Controls.Add(Me.GroupBox1)
        Me.grpSvidCommand.Controls.Add(Me.radSetVidFast)
        Me.grpSvidCommand.Controls.Add(Me.radSetVidSlow)
        Me.grpSvidCommand.Controls.Add(Me.Panel10)
        Me.grpSvidCommand.Controls.Add(Me.radSetVidDecay)
        Me.grpSvidCommand.Controls.Add(Me.Label154)
        Me.grpSvidCommand.Controls.Add(Me.txtGetRegAddr)
        Me.grpSvidCommand.Controls.Add(Me.txtGetRegData)
        Me.grpSvidCommand.Controls.Add(Me.Label455)
        Me.grpSvidCommand.Controls.Add(Me.btnGetReg)
        Me.grpSvidCommand.Controls.Add(Me.btnSetRegADR)
        Me.grpSvidCommand.Controls.Add(Me.btnSetVid)
        Me.grpSvidCommand.Controls.Add(Me.Label456)
        Me.grpSvidCommand.Controls.Add(Me.btnSetPS)
        Me.grpSvidCommand.Controls.Add(Me.nudSvidPS)
        Me.grpSvidCommand.Controls.Add(Me.txtSvidDAT)
        Me.grpSvidCommand.Controls.Add(Me.txtSvidADR)
        Me.grpSvidCommand.Controls.Add(Me.Label478)
        Me.grpSvidCommand.Controls.Add(Me.btnSetRegDAT)
        Me.grpSvidCommand.Location = New System.Drawing.Point(566, 4)
        Me.grpSvidCommand.Name = "grpSvidCommand"
        Me.grpSvidCommand.Size = New System.Drawing.Size(353, 256)
        Me.grpSvidCommand.TabIndex = 770
        Me.grpSvidCommand.TabStop = False
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.PapayaWhip
        Me.GroupBox1.Controls.Add(Me.lblLcACK)
        Me.GroupBox1.Controls.Add(Me.lblLcRxData)
        Me.GroupBox1.Controls.Add(Me.lblLcAddress)
        Me.GroupBox1.Controls.Add(Me.lblLcCommand)
        Me.GroupBox1.Controls.Add(Me.btnLastCommand)
        Me.GroupBox1.Location = New System.Drawing.Point(179, 101)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(165, 109)
        Me.GroupBox1.TabIndex = 494
        Me.GroupBox1.TabStop = False
        '
        'lblLcACK
        '
        Me.lblLcACK.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLcACK.ForeColor = System.Drawing.Color.Black
        Me.lblLcACK.Location = New System.Drawing.Point(8, 59)
        Me.lblLcACK.Name = "lblLcACK"
        Me.lblLcACK.Size = New System.Drawing.Size(149, 15)
        Me.lblLcACK.TabIndex = 517
        Me.lblLcACK.Text = "ACK"
        Me.lblLcACK.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblLcRxData
        '
        Me.lblLcRxData.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLcRxData.ForeColor = System.Drawing.Color.Black
        Me.lblLcRxData.Location = New System.Drawing.Point(8, 44)
        Me.lblLcRxData.Name = "lblLcRxData"
        Me.lblLcRxData.Size = New System.Drawing.Size(149, 15)
        Me.lblLcRxData.TabIndex = 516
        Me.lblLcRxData.Text = "Data (Reg)"
        Me.lblLcRxData.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblLcAddress
        '
        Me.lblLcAddress.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLcAddress.ForeColor = System.Drawing.Color.Black
        Me.lblLcAddress.Location = New System.Drawing.Point(8, 14)
        Me.lblLcAddress.Name = "lblLcAddress"
        Me.lblLcAddress.Size = New System.Drawing.Size(149, 15)
        Me.lblLcAddress.TabIndex = 512
        Me.lblLcAddress.Text = "Address"
        Me.lblLcAddress.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblLcCommand
        '
        Me.lblLcCommand.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLcCommand.ForeColor = System.Drawing.Color.Black
        Me.lblLcCommand.Location = New System.Drawing.Point(8, 29)
        Me.lblLcCommand.Name = "lblLcCommand"
        Me.lblLcCommand.Size = New System.Drawing.Size(149, 15)
        Me.lblLcCommand.TabIndex = 515
        Me.lblLcCommand.Text = "Command"
        Me.lblLcCommand.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnLastCommand
        '
        Me.btnLastCommand.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLastCommand.Location = New System.Drawing.Point(29, 77)
        Me.btnLastCommand.Name = "btnLastCommand"
        Me.btnLastCommand.Size = New System.Drawing.Size(106, 26)
        Me.btnLastCommand.TabIndex = 514
        Me.btnLastCommand.Text = "Last Command"
        Me.btnLastCommand.UseVisualStyleBackColor = True
        '
        'radSetVidFast
        '
        Me.radSetVidFast.AutoSize = True
        Me.radSetVidFast.BackColor = System.Drawing.Color.LemonChiffon
        Me.radSetVidFast.Checked = True
        Me.radSetVidFast.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radSetVidFast.Location = New System.Drawing.Point(10, 73)
        Me.radSetVidFast.Name = "radSetVidFast"
        Me.radSetVidFast.Size = New System.Drawing.Size(78, 19)
        Me.radSetVidFast.TabIndex = 441
        Me.radSetVidFast.TabStop = True
        Me.radSetVidFast.Text = "SVID Fast"
        Me.radSetVidFast.UseVisualStyleBackColor = False
        '
        'radSetVidSlow
        '
        Me.radSetVidSlow.AutoSize = True
        Me.radSetVidSlow.BackColor = System.Drawing.Color.LemonChiffon
        Me.radSetVidSlow.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radSetVidSlow.Location = New System.Drawing.Point(94, 73)
        Me.radSetVidSlow.Name = "radSetVidSlow"
        Me.radSetVidSlow.Size = New System.Drawing.Size(82, 19)
        Me.radSetVidSlow.TabIndex = 442
        Me.radSetVidSlow.Text = "SVID Slow"
        Me.radSetVidSlow.UseVisualStyleBackColor = False
        '
        'Panel10
        '
        Me.Panel10.BackColor = System.Drawing.Color.Khaki
        Me.Panel10.Controls.Add(Me.nudLoop2Vid)
        Me.Panel10.Controls.Add(Me.lblLoop2VidHex)
        Me.Panel10.Controls.Add(Me.lblLoop2Voltage)
        Me.Panel10.Controls.Add(Me.nudLoop2SvidAddress)
        Me.Panel10.Controls.Add(Me.lblLoop1VidHex)
        Me.Panel10.Controls.Add(Me.Label106)
        Me.Panel10.Controls.Add(Me.lblLoop1Voltage)
        Me.Panel10.Controls.Add(Me.nudLoop1Vid)
        Me.Panel10.Controls.Add(Me.radLoop2Svid)
        Me.Panel10.Controls.Add(Me.nudLoop1SvidAddress)
        Me.Panel10.Controls.Add(Me.radLoop1Svid)
        Me.Panel10.Controls.Add(Me.Label546)
        Me.Panel10.Location = New System.Drawing.Point(9, 14)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(333, 52)
        Me.Panel10.TabIndex = 493
        '
        'nudLoop2Vid
        '
        Me.nudLoop2Vid.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudLoop2Vid.Location = New System.Drawing.Point(186, 27)
        Me.nudLoop2Vid.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudLoop2Vid.Name = "nudLoop2Vid"
        Me.nudLoop2Vid.Size = New System.Drawing.Size(49, 22)
        Me.nudLoop2Vid.TabIndex = 453
        Me.nudLoop2Vid.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoop2Vid.Value = New Decimal(New Integer() {151, 0, 0, 0})
        '
        'lblLoop2VidHex
        '
        Me.lblLoop2VidHex.AutoSize = True
        Me.lblLoop2VidHex.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoop2VidHex.ForeColor = System.Drawing.Color.Black
        Me.lblLoop2VidHex.Location = New System.Drawing.Point(237, 30)
        Me.lblLoop2VidHex.Name = "lblLoop2VidHex"
        Me.lblLoop2VidHex.Size = New System.Drawing.Size(35, 16)
        Me.lblLoop2VidHex.TabIndex = 451
        Me.lblLoop2VidHex.Text = "0x97"
        Me.lblLoop2VidHex.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLoop2Voltage
        '
        Me.lblLoop2Voltage.AutoSize = True
        Me.lblLoop2Voltage.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoop2Voltage.ForeColor = System.Drawing.Color.Black
        Me.lblLoop2Voltage.Location = New System.Drawing.Point(278, 30)
        Me.lblLoop2Voltage.Name = "lblLoop2Voltage"
        Me.lblLoop2Voltage.Size = New System.Drawing.Size(51, 16)
        Me.lblLoop2Voltage.TabIndex = 454
        Me.lblLoop2Voltage.Text = "1.000 V"
        '
        'nudLoop2SvidAddress
        '
        Me.nudLoop2SvidAddress.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudLoop2SvidAddress.Location = New System.Drawing.Point(102, 27)
        Me.nudLoop2SvidAddress.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.nudLoop2SvidAddress.Name = "nudLoop2SvidAddress"
        Me.nudLoop2SvidAddress.Size = New System.Drawing.Size(45, 22)
        Me.nudLoop2SvidAddress.TabIndex = 461
        Me.nudLoop2SvidAddress.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoop2SvidAddress.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'lblLoop1VidHex
        '
        Me.lblLoop1VidHex.AutoSize = True
        Me.lblLoop1VidHex.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoop1VidHex.ForeColor = System.Drawing.Color.Black
        Me.lblLoop1VidHex.Location = New System.Drawing.Point(237, 6)
        Me.lblLoop1VidHex.Name = "lblLoop1VidHex"
        Me.lblLoop1VidHex.Size = New System.Drawing.Size(35, 16)
        Me.lblLoop1VidHex.TabIndex = 439
        Me.lblLoop1VidHex.Text = "0x97"
        Me.lblLoop1VidHex.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label106
        '
        Me.Label106.AutoSize = True
        Me.Label106.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label106.ForeColor = System.Drawing.Color.Black
        Me.Label106.Location = New System.Drawing.Point(154, 30)
        Me.Label106.Name = "Label106"
        Me.Label106.Size = New System.Drawing.Size(30, 16)
        Me.Label106.TabIndex = 472
        Me.Label106.Text = "VID"
        '
        'lblLoop1Voltage
        '
        Me.lblLoop1Voltage.AutoSize = True
        Me.lblLoop1Voltage.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoop1Voltage.ForeColor = System.Drawing.Color.Black
        Me.lblLoop1Voltage.Location = New System.Drawing.Point(278, 6)
        Me.lblLoop1Voltage.Name = "lblLoop1Voltage"
        Me.lblLoop1Voltage.Size = New System.Drawing.Size(51, 16)
        Me.lblLoop1Voltage.TabIndex = 443
        Me.lblLoop1Voltage.Text = "1.000 V"
        '
        'nudLoop1Vid
        '
        Me.nudLoop1Vid.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudLoop1Vid.Location = New System.Drawing.Point(186, 3)
        Me.nudLoop1Vid.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudLoop1Vid.Name = "nudLoop1Vid"
        Me.nudLoop1Vid.Size = New System.Drawing.Size(49, 22)
        Me.nudLoop1Vid.TabIndex = 442
        Me.nudLoop1Vid.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoop1Vid.Value = New Decimal(New Integer() {151, 0, 0, 0})
        '
        'radLoop2Svid
        '
        Me.radLoop2Svid.AutoSize = True
        Me.radLoop2Svid.BackColor = System.Drawing.Color.Transparent
        Me.radLoop2Svid.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radLoop2Svid.Location = New System.Drawing.Point(3, 27)
        Me.radLoop2Svid.Name = "radLoop2Svid"
        Me.radLoop2Svid.Size = New System.Drawing.Size(88, 19)
        Me.radLoop2Svid.TabIndex = 444
        Me.radLoop2Svid.Text = "Loop2 Addr"
        Me.radLoop2Svid.UseVisualStyleBackColor = False
        '
        'nudLoop1SvidAddress
        '
        Me.nudLoop1SvidAddress.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudLoop1SvidAddress.Location = New System.Drawing.Point(102, 3)
        Me.nudLoop1SvidAddress.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.nudLoop1SvidAddress.Name = "nudLoop1SvidAddress"
        Me.nudLoop1SvidAddress.Size = New System.Drawing.Size(45, 22)
        Me.nudLoop1SvidAddress.TabIndex = 459
        Me.nudLoop1SvidAddress.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'radLoop1Svid
        '
        Me.radLoop1Svid.AutoSize = True
        Me.radLoop1Svid.BackColor = System.Drawing.Color.Transparent
        Me.radLoop1Svid.Checked = True
        Me.radLoop1Svid.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radLoop1Svid.Location = New System.Drawing.Point(3, 2)
        Me.radLoop1Svid.Name = "radLoop1Svid"
        Me.radLoop1Svid.Size = New System.Drawing.Size(88, 19)
        Me.radLoop1Svid.TabIndex = 443
        Me.radLoop1Svid.TabStop = True
        Me.radLoop1Svid.Text = "Loop1 Addr"
        Me.radLoop1Svid.UseVisualStyleBackColor = False
        '
        'Label546
        '
        Me.Label546.AutoSize = True
        Me.Label546.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label546.ForeColor = System.Drawing.Color.Black
        Me.Label546.Location = New System.Drawing.Point(154, 6)
        Me.Label546.Name = "Label546"
        Me.Label546.Size = New System.Drawing.Size(30, 16)
        Me.Label546.TabIndex = 452
        Me.Label546.Text = "VID"
        '
        'radSetVidDecay
        '
        Me.radSetVidDecay.AutoSize = True
        Me.radSetVidDecay.BackColor = System.Drawing.Color.LemonChiffon
        Me.radSetVidDecay.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radSetVidDecay.Location = New System.Drawing.Point(183, 73)
        Me.radSetVidDecay.Name = "radSetVidDecay"
        Me.radSetVidDecay.Size = New System.Drawing.Size(89, 19)
        Me.radSetVidDecay.TabIndex = 444
        Me.radSetVidDecay.Text = "SVID Decay"
        Me.radSetVidDecay.UseVisualStyleBackColor = False
        '
        'Label154
        '
        Me.Label154.AutoSize = True
        Me.Label154.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label154.ForeColor = System.Drawing.Color.Black
        Me.Label154.Location = New System.Drawing.Point(13, 221)
        Me.Label154.Name = "Label154"
        Me.Label154.Size = New System.Drawing.Size(21, 16)
        Me.Label154.TabIndex = 471
        Me.Label154.Text = "0x"
        Me.Label154.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtGetRegAddr
        '
        Me.txtGetRegAddr.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGetRegAddr.Location = New System.Drawing.Point(36, 218)
        Me.txtGetRegAddr.Name = "txtGetRegAddr"
        Me.txtGetRegAddr.Size = New System.Drawing.Size(38, 22)
        Me.txtGetRegAddr.TabIndex = 470
        Me.txtGetRegAddr.Text = "10"
        Me.txtGetRegAddr.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtGetRegData
        '
        Me.txtGetRegData.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGetRegData.Location = New System.Drawing.Point(194, 219)
        Me.txtGetRegData.Name = "txtGetRegData"
        Me.txtGetRegData.ReadOnly = True
        Me.txtGetRegData.Size = New System.Drawing.Size(29, 22)
        Me.txtGetRegData.TabIndex = 469
        Me.txtGetRegData.Text = "10"
        Me.txtGetRegData.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label455
        '
        Me.Label455.AutoSize = True
        Me.Label455.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label455.ForeColor = System.Drawing.Color.Black
        Me.Label455.Location = New System.Drawing.Point(171, 222)
        Me.Label455.Name = "Label455"
        Me.Label455.Size = New System.Drawing.Size(21, 16)
        Me.Label455.TabIndex = 468
        Me.Label455.Text = "0x"
        Me.Label455.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnGetReg
        '
        Me.btnGetReg.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGetReg.Location = New System.Drawing.Point(80, 218)
        Me.btnGetReg.Name = "btnGetReg"
        Me.btnGetReg.Size = New System.Drawing.Size(90, 25)
        Me.btnGetReg.TabIndex = 467
        Me.btnGetReg.Text = "Get Reg"
        Me.btnGetReg.UseVisualStyleBackColor = True
        '
        'btnSetRegADR
        '
        Me.btnSetRegADR.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSetRegADR.Location = New System.Drawing.Point(80, 156)
        Me.btnSetRegADR.Name = "btnSetRegADR"
        Me.btnSetRegADR.Size = New System.Drawing.Size(90, 25)
        Me.btnSetRegADR.TabIndex = 461
        Me.btnSetRegADR.Text = "Set Reg ADR"
        Me.btnSetRegADR.UseVisualStyleBackColor = True
        '
        'btnSetVid
        '
        Me.btnSetVid.BackColor = System.Drawing.Color.White
        Me.btnSetVid.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSetVid.Location = New System.Drawing.Point(80, 96)
        Me.btnSetVid.Name = "btnSetVid"
        Me.btnSetVid.Size = New System.Drawing.Size(90, 24)
        Me.btnSetVid.TabIndex = 456
        Me.btnSetVid.Text = "Set VID"
        Me.btnSetVid.UseVisualStyleBackColor = False
        '
        'Label456
        '
        Me.Label456.AutoSize = True
        Me.Label456.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label456.ForeColor = System.Drawing.Color.Black
        Me.Label456.Location = New System.Drawing.Point(13, 192)
        Me.Label456.Name = "Label456"
        Me.Label456.Size = New System.Drawing.Size(21, 16)
        Me.Label456.TabIndex = 466
        Me.Label456.Text = "0x"
        Me.Label456.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnSetPS
        '
        Me.btnSetPS.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSetPS.Location = New System.Drawing.Point(80, 125)
        Me.btnSetPS.Name = "btnSetPS"
        Me.btnSetPS.Size = New System.Drawing.Size(90, 25)
        Me.btnSetPS.TabIndex = 459
        Me.btnSetPS.Text = "Set PS"
        Me.btnSetPS.UseVisualStyleBackColor = True
        '
        'nudSvidPS
        '
        Me.nudSvidPS.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudSvidPS.Location = New System.Drawing.Point(37, 126)
        Me.nudSvidPS.Maximum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.nudSvidPS.Name = "nudSvidPS"
        Me.nudSvidPS.Size = New System.Drawing.Size(37, 22)
        Me.nudSvidPS.TabIndex = 460
        Me.nudSvidPS.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtSvidDAT
        '
        Me.txtSvidDAT.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSvidDAT.Location = New System.Drawing.Point(36, 189)
        Me.txtSvidDAT.Name = "txtSvidDAT"
        Me.txtSvidDAT.Size = New System.Drawing.Size(38, 22)
        Me.txtSvidDAT.TabIndex = 465
        Me.txtSvidDAT.Text = "10"
        Me.txtSvidDAT.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtSvidADR
        '
        Me.txtSvidADR.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSvidADR.Location = New System.Drawing.Point(36, 158)
        Me.txtSvidADR.Name = "txtSvidADR"
        Me.txtSvidADR.Size = New System.Drawing.Size(38, 22)
        Me.txtSvidADR.TabIndex = 462
        Me.txtSvidADR.Text = "10"
        Me.txtSvidADR.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label478
        '
        Me.Label478.AutoSize = True
        Me.Label478.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label478.ForeColor = System.Drawing.Color.Black
        Me.Label478.Location = New System.Drawing.Point(13, 161)
        Me.Label478.Name = "Label478"
        Me.Label478.Size = New System.Drawing.Size(21, 16)
        Me.Label478.TabIndex = 463
        Me.Label478.Text = "0x"
        Me.Label478.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnSetRegDAT
        '
        Me.btnSetRegDAT.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSetRegDAT.Location = New System.Drawing.Point(80, 187)
        Me.btnSetRegDAT.Name = "btnSetRegDAT"
        Me.btnSetRegDAT.Size = New System.Drawing.Size(90, 25)
        Me.btnSetRegDAT.TabIndex = 464
        Me.btnSetRegDAT.Text = "Set Reg DAT"
        Me.btnSetRegDAT.UseVisualStyleBackColor = True
        '
        'SvidDFEmulator
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(923, 610)
        Me.Controls.Add(Me.btnScanSvidBus)
        Me.Controls.Add(Me.txtScanSvidBus)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.btnReadSvidRegister)
        Me.Controls.Add(Me.lvwSvid)
        Me.Controls.Add(Me.pnlSvidFrame)
        Me.Controls.Add(Me.pnlDvidCommand)
        Me.Controls.Add(Me.grpDvidCommand2)
        Me.Controls.Add(Me.grpDvidCommand1)
        Me.Controls.Add(Me.grpSvidCommand)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SvidDFEmulator"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "SvidDFEmulator"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.pnlSvidFrame.ResumeLayout(False)
        Me.pnlSvidFrame.PerformLayout()
        CType(Me.nudSvidPayload, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSvidEnd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSvidStart, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSvidAddress, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSvidCommand, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlDvidCommand.ResumeLayout(False)
        Me.pnlDvidCommand.PerformLayout()
        Me.grpDvidCommand2.ResumeLayout(False)
        Me.grpDvidCommand2.PerformLayout()
        CType(Me.nudDvidPS2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudDvidVid2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudDvidAddress2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpDvidCommand1.ResumeLayout(False)
        Me.grpDvidCommand1.PerformLayout()
        CType(Me.nudDvidPS1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudDvidVid1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudDvidAddress1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpSvidCommand.ResumeLayout(False)
        Me.grpSvidCommand.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.Panel10.ResumeLayout(False)
        Me.Panel10.PerformLayout()
        CType(Me.nudLoop2Vid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoop2SvidAddress, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoop1Vid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoop1SvidAddress, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSvidPS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
