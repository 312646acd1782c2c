Partial Class BaxterRegisterMapUC
    Inherits System.Windows.Forms.UserControl

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(BaxterRegisterMapUC))
        Me.chkExpandAll = New System.Windows.Forms.CheckBox()
        Me.trvRegister = New System.Windows.Forms.TreeView()
        Me.txtTreeDescription = New System.Windows.Forms.TextBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.txtRegisterDecoder = New System.Windows.Forms.TextBox()
        Me.lblRegName = New System.Windows.Forms.Label()
        Me.lblValueHex = New System.Windows.Forms.Label()
        Me.btnTreeRead = New System.Windows.Forms.Button()
        Me.lblTreeAddress = New System.Windows.Forms.Label()
        Me.btnTreeWrite = New System.Windows.Forms.Button()
        Me.nudTreeValue = New System.Windows.Forms.NumericUpDown()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtRegisterAddress = New System.Windows.Forms.TextBox()
        Me.btnReadRegister = New System.Windows.Forms.Button()
        Me.txtRegisterData = New System.Windows.Forms.TextBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.btnWriteRegister = New System.Windows.Forms.Button()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnSaveConfigFile = New System.Windows.Forms.Button()
        Me.btnReadAllRegister = New System.Windows.Forms.Button()
        Me.btnWriteAllRegister = New System.Windows.Forms.Button()
        Me.btnLoadConfigFile = New System.Windows.Forms.Button()
        Me.btnLoadStandard = New System.Windows.Forms.Button()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmsHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.pnlSvidRW = New System.Windows.Forms.Panel()
        Me.lblSvidAddress = New System.Windows.Forms.Label()
        Me.btnSvidWrite = New System.Windows.Forms.Button()
        Me.nudSvidAddress = New System.Windows.Forms.NumericUpDown()
        Me.btnSvidRead = New System.Windows.Forms.Button()
        Me.tssMessage = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnIscale = New System.Windows.Forms.Button()
        Me.cmsStandardDesign = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tsmIR3580VR12580Grantley145WSKUIR3550 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmIR3581VR1256Plus0Brickland165WHASIR3555 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmIR3581VR1256Plus0Grantley145WSKUIR3555 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmIR3581VR126Plus1Brickland155WIVBIR3555 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmIR3584GPU3Plus1IR3550 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmIR3584VR1253Plus0Denlow95WSKUIR3550 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmIR3584VR1253Plus1DDR4PlusVPPIR3550 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmIR3584VR12MPOL3Plus1DDRPlusVTTIR3550 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmIR3591PMBUSSYNC4Plus1IR3555 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tssSync = New System.Windows.Forms.Label()
        Me.Panel1.SuspendLayout()
        CType(Me.nudTreeValue, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.pnlSvidRW.SuspendLayout()
        CType(Me.nudSvidAddress, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmsStandardDesign.SuspendLayout()
        Me.SuspendLayout()
        '
        'chkExpandAll
        '
        Me.chkExpandAll.AutoSize = True
        Me.chkExpandAll.Location = New System.Drawing.Point(83, 9)
        Me.chkExpandAll.Name = "chkExpandAll"
        Me.chkExpandAll.Size = New System.Drawing.Size(76, 17)
        Me.chkExpandAll.TabIndex = 753
        Me.chkExpandAll.Text = "Expand All"
        Me.chkExpandAll.UseVisualStyleBackColor = True
        '
        'trvRegister
        '
        Me.trvRegister.BackColor = System.Drawing.Color.Gainsboro
        Me.trvRegister.Location = New System.Drawing.Point(3, 34)
        Me.trvRegister.Name = "trvRegister"
        Me.trvRegister.Size = New System.Drawing.Size(195, 403)
        Me.trvRegister.TabIndex = 751
        '
        'txtTreeDescription
        '
        Me.txtTreeDescription.BackColor = System.Drawing.Color.Wheat
        Me.txtTreeDescription.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTreeDescription.Location = New System.Drawing.Point(3, 443)
        Me.txtTreeDescription.Multiline = True
        Me.txtTreeDescription.Name = "txtTreeDescription"
        Me.txtTreeDescription.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtTreeDescription.Size = New System.Drawing.Size(195, 86)
        Me.txtTreeDescription.TabIndex = 752
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.txtRegisterDecoder)
        Me.Panel1.Controls.Add(Me.lblRegName)
        Me.Panel1.Controls.Add(Me.lblValueHex)
        Me.Panel1.Controls.Add(Me.btnTreeRead)
        Me.Panel1.Controls.Add(Me.lblTreeAddress)
        Me.Panel1.Controls.Add(Me.btnTreeWrite)
        Me.Panel1.Controls.Add(Me.nudTreeValue)
        Me.Panel1.Location = New System.Drawing.Point(204, 394)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(216, 135)
        Me.Panel1.TabIndex = 754
        '
        'txtRegisterDecoder
        '
        Me.txtRegisterDecoder.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.txtRegisterDecoder.Font = New System.Drawing.Font("MS Reference Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRegisterDecoder.Location = New System.Drawing.Point(-1, 45)
        Me.txtRegisterDecoder.Multiline = True
        Me.txtRegisterDecoder.Name = "txtRegisterDecoder"
        Me.txtRegisterDecoder.ReadOnly = True
        Me.txtRegisterDecoder.Size = New System.Drawing.Size(216, 45)
        Me.txtRegisterDecoder.TabIndex = 365
        Me.txtRegisterDecoder.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblRegName
        '
        Me.lblRegName.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRegName.ForeColor = System.Drawing.Color.Blue
        Me.lblRegName.Location = New System.Drawing.Point(0, 2)
        Me.lblRegName.Name = "lblRegName"
        Me.lblRegName.Size = New System.Drawing.Size(215, 15)
        Me.lblRegName.TabIndex = 364
        Me.lblRegName.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblValueHex
        '
        Me.lblValueHex.AutoSize = True
        Me.lblValueHex.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblValueHex.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblValueHex.Location = New System.Drawing.Point(170, 23)
        Me.lblValueHex.Name = "lblValueHex"
        Me.lblValueHex.Size = New System.Drawing.Size(41, 15)
        Me.lblValueHex.TabIndex = 363
        Me.lblValueHex.Text = "x0000"
        Me.lblValueHex.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnTreeRead
        '
        Me.btnTreeRead.BackColor = System.Drawing.SystemColors.Control
        Me.btnTreeRead.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTreeRead.Location = New System.Drawing.Point(39, 98)
        Me.btnTreeRead.Name = "btnTreeRead"
        Me.btnTreeRead.Size = New System.Drawing.Size(59, 27)
        Me.btnTreeRead.TabIndex = 354
        Me.btnTreeRead.Text = "Read"
        Me.btnTreeRead.UseVisualStyleBackColor = False
        '
        'lblTreeAddress
        '
        Me.lblTreeAddress.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTreeAddress.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTreeAddress.Location = New System.Drawing.Point(0, 23)
        Me.lblTreeAddress.Name = "lblTreeAddress"
        Me.lblTreeAddress.Size = New System.Drawing.Size(111, 15)
        Me.lblTreeAddress.TabIndex = 278
        Me.lblTreeAddress.Text = "0x00[0:0]"
        Me.lblTreeAddress.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnTreeWrite
        '
        Me.btnTreeWrite.BackColor = System.Drawing.SystemColors.Control
        Me.btnTreeWrite.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTreeWrite.Location = New System.Drawing.Point(116, 98)
        Me.btnTreeWrite.Name = "btnTreeWrite"
        Me.btnTreeWrite.Size = New System.Drawing.Size(59, 27)
        Me.btnTreeWrite.TabIndex = 353
        Me.btnTreeWrite.Text = "Write"
        Me.btnTreeWrite.UseVisualStyleBackColor = False
        '
        'nudTreeValue
        '
        Me.nudTreeValue.Location = New System.Drawing.Point(114, 21)
        Me.nudTreeValue.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.nudTreeValue.Name = "nudTreeValue"
        Me.nudTreeValue.Size = New System.Drawing.Size(52, 20)
        Me.nudTreeValue.TabIndex = 279
        Me.nudTreeValue.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(448, 395)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(37, 16)
        Me.Label9.TabIndex = 214
        Me.Label9.Text = "Addr"
        '
        'txtRegisterAddress
        '
        Me.txtRegisterAddress.BackColor = System.Drawing.Color.White
        Me.txtRegisterAddress.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRegisterAddress.Location = New System.Drawing.Point(452, 413)
        Me.txtRegisterAddress.MaxLength = 2
        Me.txtRegisterAddress.Name = "txtRegisterAddress"
        Me.txtRegisterAddress.Size = New System.Drawing.Size(29, 22)
        Me.txtRegisterAddress.TabIndex = 216
        Me.txtRegisterAddress.Text = "10"
        Me.txtRegisterAddress.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnReadRegister
        '
        Me.btnReadRegister.BackColor = System.Drawing.SystemColors.Control
        Me.btnReadRegister.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnReadRegister.Location = New System.Drawing.Point(569, 411)
        Me.btnReadRegister.Name = "btnReadRegister"
        Me.btnReadRegister.Size = New System.Drawing.Size(25, 25)
        Me.btnReadRegister.TabIndex = 209
        Me.btnReadRegister.Text = "R"
        Me.btnReadRegister.UseVisualStyleBackColor = False
        '
        'txtRegisterData
        '
        Me.txtRegisterData.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRegisterData.Location = New System.Drawing.Point(502, 413)
        Me.txtRegisterData.MaxLength = 2
        Me.txtRegisterData.Name = "txtRegisterData"
        Me.txtRegisterData.Size = New System.Drawing.Size(29, 22)
        Me.txtRegisterData.TabIndex = 220
        Me.txtRegisterData.Text = "10"
        Me.txtRegisterData.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.ForeColor = System.Drawing.Color.Black
        Me.Label34.Location = New System.Drawing.Point(498, 395)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(37, 16)
        Me.Label34.TabIndex = 211
        Me.Label34.Text = "Data"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.Black
        Me.Label23.Location = New System.Drawing.Point(486, 416)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(14, 16)
        Me.Label23.TabIndex = 219
        Me.Label23.Text = "x"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnWriteRegister
        '
        Me.btnWriteRegister.BackColor = System.Drawing.SystemColors.Control
        Me.btnWriteRegister.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnWriteRegister.Location = New System.Drawing.Point(538, 411)
        Me.btnWriteRegister.Name = "btnWriteRegister"
        Me.btnWriteRegister.Size = New System.Drawing.Size(25, 25)
        Me.btnWriteRegister.TabIndex = 210
        Me.btnWriteRegister.Text = "W"
        Me.btnWriteRegister.UseVisualStyleBackColor = False
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.Black
        Me.Label22.Location = New System.Drawing.Point(436, 416)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(14, 16)
        Me.Label22.TabIndex = 218
        Me.Label22.Text = "x"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnSaveConfigFile
        '
        Me.btnSaveConfigFile.BackColor = System.Drawing.SystemColors.Control
        Me.btnSaveConfigFile.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSaveConfigFile.Location = New System.Drawing.Point(610, 475)
        Me.btnSaveConfigFile.Name = "btnSaveConfigFile"
        Me.btnSaveConfigFile.Size = New System.Drawing.Size(92, 25)
        Me.btnSaveConfigFile.TabIndex = 758
        Me.btnSaveConfigFile.Text = "Save Config File"
        Me.ToolTip1.SetToolTip(Me.btnSaveConfigFile, "Save registers to configuration File")
        Me.btnSaveConfigFile.UseVisualStyleBackColor = False
        '
        'btnReadAllRegister
        '
        Me.btnReadAllRegister.BackColor = System.Drawing.SystemColors.Control
        Me.btnReadAllRegister.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnReadAllRegister.Location = New System.Drawing.Point(610, 394)
        Me.btnReadAllRegister.Name = "btnReadAllRegister"
        Me.btnReadAllRegister.Size = New System.Drawing.Size(92, 25)
        Me.btnReadAllRegister.TabIndex = 757
        Me.btnReadAllRegister.Text = "Read All Reg"
        Me.ToolTip1.SetToolTip(Me.btnReadAllRegister, "Read all registers from device")
        Me.btnReadAllRegister.UseVisualStyleBackColor = False
        '
        'btnWriteAllRegister
        '
        Me.btnWriteAllRegister.BackColor = System.Drawing.SystemColors.Control
        Me.btnWriteAllRegister.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnWriteAllRegister.Location = New System.Drawing.Point(610, 421)
        Me.btnWriteAllRegister.Name = "btnWriteAllRegister"
        Me.btnWriteAllRegister.Size = New System.Drawing.Size(92, 25)
        Me.btnWriteAllRegister.TabIndex = 759
        Me.btnWriteAllRegister.Text = "Write All Reg"
        Me.ToolTip1.SetToolTip(Me.btnWriteAllRegister, "Write all registers to device")
        Me.btnWriteAllRegister.UseVisualStyleBackColor = False
        '
        'btnLoadConfigFile
        '
        Me.btnLoadConfigFile.BackColor = System.Drawing.SystemColors.Control
        Me.btnLoadConfigFile.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLoadConfigFile.Location = New System.Drawing.Point(610, 448)
        Me.btnLoadConfigFile.Name = "btnLoadConfigFile"
        Me.btnLoadConfigFile.Size = New System.Drawing.Size(92, 25)
        Me.btnLoadConfigFile.TabIndex = 760
        Me.btnLoadConfigFile.Text = "Load Config File"
        Me.ToolTip1.SetToolTip(Me.btnLoadConfigFile, "Load configuration file to registers")
        Me.btnLoadConfigFile.UseVisualStyleBackColor = False
        '
        'btnLoadStandard
        '
        Me.btnLoadStandard.BackColor = System.Drawing.SystemColors.Control
        Me.btnLoadStandard.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLoadStandard.Location = New System.Drawing.Point(610, 502)
        Me.btnLoadStandard.Name = "btnLoadStandard"
        Me.btnLoadStandard.Size = New System.Drawing.Size(92, 25)
        Me.btnLoadStandard.TabIndex = 769
        Me.btnLoadStandard.Text = "Load Standard"
        Me.ToolTip1.SetToolTip(Me.btnLoadStandard, "Load  to registers")
        Me.btnLoadStandard.UseVisualStyleBackColor = False
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmsHelp})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(100, 26)
        '
        'cmsHelp
        '
        Me.cmsHelp.Name = "cmsHelp"
        Me.cmsHelp.Size = New System.Drawing.Size(99, 22)
        Me.cmsHelp.Text = "Help"
        '
        'pnlSvidRW
        '
        Me.pnlSvidRW.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlSvidRW.Controls.Add(Me.lblSvidAddress)
        Me.pnlSvidRW.Controls.Add(Me.btnSvidWrite)
        Me.pnlSvidRW.Controls.Add(Me.nudSvidAddress)
        Me.pnlSvidRW.Controls.Add(Me.btnSvidRead)
        Me.pnlSvidRW.Location = New System.Drawing.Point(426, 436)
        Me.pnlSvidRW.Name = "pnlSvidRW"
        Me.pnlSvidRW.Size = New System.Drawing.Size(171, 44)
        Me.pnlSvidRW.TabIndex = 762
        Me.pnlSvidRW.Visible = False
        '
        'lblSvidAddress
        '
        Me.lblSvidAddress.AutoSize = True
        Me.lblSvidAddress.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSvidAddress.ForeColor = System.Drawing.Color.Black
        Me.lblSvidAddress.Location = New System.Drawing.Point(3, 1)
        Me.lblSvidAddress.Name = "lblSvidAddress"
        Me.lblSvidAddress.Size = New System.Drawing.Size(39, 16)
        Me.lblSvidAddress.TabIndex = 756
        Me.lblSvidAddress.Text = "Loop"
        '
        'btnSvidWrite
        '
        Me.btnSvidWrite.BackColor = System.Drawing.SystemColors.Control
        Me.btnSvidWrite.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSvidWrite.Location = New System.Drawing.Point(107, 8)
        Me.btnSvidWrite.Name = "btnSvidWrite"
        Me.btnSvidWrite.Size = New System.Drawing.Size(58, 27)
        Me.btnSvidWrite.TabIndex = 753
        Me.btnSvidWrite.Text = "SVID Wr"
        Me.btnSvidWrite.UseVisualStyleBackColor = False
        '
        'nudSvidAddress
        '
        Me.nudSvidAddress.Location = New System.Drawing.Point(3, 19)
        Me.nudSvidAddress.Maximum = New Decimal(New Integer() {13, 0, 0, 0})
        Me.nudSvidAddress.Name = "nudSvidAddress"
        Me.nudSvidAddress.Size = New System.Drawing.Size(38, 20)
        Me.nudSvidAddress.TabIndex = 755
        Me.nudSvidAddress.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnSvidRead
        '
        Me.btnSvidRead.BackColor = System.Drawing.SystemColors.Control
        Me.btnSvidRead.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSvidRead.Location = New System.Drawing.Point(46, 8)
        Me.btnSvidRead.Name = "btnSvidRead"
        Me.btnSvidRead.Size = New System.Drawing.Size(58, 27)
        Me.btnSvidRead.TabIndex = 754
        Me.btnSvidRead.Text = "SVID Rd"
        Me.btnSvidRead.UseVisualStyleBackColor = False
        '
        'tssMessage
        '
        Me.tssMessage.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tssMessage.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tssMessage.ForeColor = System.Drawing.Color.Black
        Me.tssMessage.Location = New System.Drawing.Point(426, 508)
        Me.tssMessage.Name = "tssMessage"
        Me.tssMessage.Size = New System.Drawing.Size(171, 20)
        Me.tssMessage.TabIndex = 763
        Me.tssMessage.Text = "Ready"
        Me.tssMessage.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Blue
        Me.Label1.Location = New System.Drawing.Point(408, 336)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(105, 15)
        Me.Label1.TabIndex = 765
        Me.Label1.Text = "Muxed Read Only"
        '
        'btnIscale
        '
        Me.btnIscale.BackColor = System.Drawing.SystemColors.Control
        Me.btnIscale.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnIscale.Location = New System.Drawing.Point(426, 483)
        Me.btnIscale.Name = "btnIscale"
        Me.btnIscale.Size = New System.Drawing.Size(80, 22)
        Me.btnIscale.TabIndex = 766
        Me.btnIscale.Text = "Iscale && Igain"
        Me.btnIscale.UseVisualStyleBackColor = False
        '
        'cmsStandardDesign
        '
        Me.cmsStandardDesign.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmIR3580VR12580Grantley145WSKUIR3550, Me.tsmIR3581VR1256Plus0Brickland165WHASIR3555, Me.tsmIR3581VR1256Plus0Grantley145WSKUIR3555, Me.tsmIR3581VR126Plus1Brickland155WIVBIR3555, Me.tsmIR3584GPU3Plus1IR3550, Me.tsmIR3584VR1253Plus0Denlow95WSKUIR3550, Me.tsmIR3584VR1253Plus1DDR4PlusVPPIR3550, Me.tsmIR3584VR12MPOL3Plus1DDRPlusVTTIR3550, Me.tsmIR3591PMBUSSYNC4Plus1IR3555})
        Me.cmsStandardDesign.Name = "ContextMenuStrip1"
        Me.cmsStandardDesign.Size = New System.Drawing.Size(329, 202)
        '
        'tsmIR3580VR12580Grantley145WSKUIR3550
        '
        Me.tsmIR3580VR12580Grantley145WSKUIR3550.Image = My.Resources.Resources.folder
        Me.tsmIR3580VR12580Grantley145WSKUIR3550.Name = "tsmIR3580VR12580Grantley145WSKUIR3550"
        Me.tsmIR3580VR12580Grantley145WSKUIR3550.Size = New System.Drawing.Size(328, 22)
        Me.tsmIR3580VR12580Grantley145WSKUIR3550.Text = "IR3580_VR12.5_8+0_Grantley_145W_SKU_IR3550"
        '
        'tsmIR3581VR1256Plus0Brickland165WHASIR3555
        '
        Me.tsmIR3581VR1256Plus0Brickland165WHASIR3555.Image = CType(resources.GetObject("tsmIR3581VR1256Plus0Brickland165WHASIR3555.Image"), System.Drawing.Image)
        Me.tsmIR3581VR1256Plus0Brickland165WHASIR3555.Name = "tsmIR3581VR1256Plus0Brickland165WHASIR3555"
        Me.tsmIR3581VR1256Plus0Brickland165WHASIR3555.Size = New System.Drawing.Size(328, 22)
        Me.tsmIR3581VR1256Plus0Brickland165WHASIR3555.Text = "IR3581_VR12.5_6+0_Brickland_165W_HAS_IR3555"
        '
        'tsmIR3581VR1256Plus0Grantley145WSKUIR3555
        '
        Me.tsmIR3581VR1256Plus0Grantley145WSKUIR3555.Image = My.Resources.Resources.folder
        Me.tsmIR3581VR1256Plus0Grantley145WSKUIR3555.Name = "tsmIR3581VR1256Plus0Grantley145WSKUIR3555"
        Me.tsmIR3581VR1256Plus0Grantley145WSKUIR3555.Size = New System.Drawing.Size(328, 22)
        Me.tsmIR3581VR1256Plus0Grantley145WSKUIR3555.Text = "IR3581_VR12.5_6+0_Grantley_145W_SKU_IR3555"
        '
        'tsmIR3581VR126Plus1Brickland155WIVBIR3555
        '
        Me.tsmIR3581VR126Plus1Brickland155WIVBIR3555.Image = My.Resources.Resources.folder
        Me.tsmIR3581VR126Plus1Brickland155WIVBIR3555.Name = "tsmIR3581VR126Plus1Brickland155WIVBIR3555"
        Me.tsmIR3581VR126Plus1Brickland155WIVBIR3555.Size = New System.Drawing.Size(328, 22)
        Me.tsmIR3581VR126Plus1Brickland155WIVBIR3555.Text = "IR3581_VR12_6+1_Brickland_155W_IVB_IR3555"
        '
        'tsmIR3584GPU3Plus1IR3550
        '
        Me.tsmIR3584GPU3Plus1IR3550.Image = CType(resources.GetObject("tsmIR3584GPU3Plus1IR3550.Image"), System.Drawing.Image)
        Me.tsmIR3584GPU3Plus1IR3550.Name = "tsmIR3584GPU3Plus1IR3550"
        Me.tsmIR3584GPU3Plus1IR3550.Size = New System.Drawing.Size(328, 22)
        Me.tsmIR3584GPU3Plus1IR3550.Text = "IR3584_GPU_3+1_IR3550"
        '
        'tsmIR3584VR1253Plus0Denlow95WSKUIR3550
        '
        Me.tsmIR3584VR1253Plus0Denlow95WSKUIR3550.Image = CType(resources.GetObject("tsmIR3584VR1253Plus0Denlow95WSKUIR3550.Image"), System.Drawing.Image)
        Me.tsmIR3584VR1253Plus0Denlow95WSKUIR3550.Name = "tsmIR3584VR1253Plus0Denlow95WSKUIR3550"
        Me.tsmIR3584VR1253Plus0Denlow95WSKUIR3550.Size = New System.Drawing.Size(328, 22)
        Me.tsmIR3584VR1253Plus0Denlow95WSKUIR3550.Text = "IR3584_VR12.5_3+0_Denlow_95W_SKU_IR3550"
        '
        'tsmIR3584VR1253Plus1DDR4PlusVPPIR3550
        '
        Me.tsmIR3584VR1253Plus1DDR4PlusVPPIR3550.Image = CType(resources.GetObject("tsmIR3584VR1253Plus1DDR4PlusVPPIR3550.Image"), System.Drawing.Image)
        Me.tsmIR3584VR1253Plus1DDR4PlusVPPIR3550.Name = "tsmIR3584VR1253Plus1DDR4PlusVPPIR3550"
        Me.tsmIR3584VR1253Plus1DDR4PlusVPPIR3550.Size = New System.Drawing.Size(328, 22)
        Me.tsmIR3584VR1253Plus1DDR4PlusVPPIR3550.Text = "IR3584_VR12.5_3+1_DDR4+VPP_IR3550"
        '
        'tsmIR3584VR12MPOL3Plus1DDRPlusVTTIR3550
        '
        Me.tsmIR3584VR12MPOL3Plus1DDRPlusVTTIR3550.Image = My.Resources.Resources.folder
        Me.tsmIR3584VR12MPOL3Plus1DDRPlusVTTIR3550.Name = "tsmIR3584VR12MPOL3Plus1DDRPlusVTTIR3550"
        Me.tsmIR3584VR12MPOL3Plus1DDRPlusVTTIR3550.Size = New System.Drawing.Size(328, 22)
        Me.tsmIR3584VR12MPOL3Plus1DDRPlusVTTIR3550.Text = "IR3584_VR12_MPOL_3+1_DDR+VTT_IR3550"
        '
        'tsmIR3591PMBUSSYNC4Plus1IR3555
        '
        Me.tsmIR3591PMBUSSYNC4Plus1IR3555.Image = My.Resources.Resources.folder
        Me.tsmIR3591PMBUSSYNC4Plus1IR3555.Name = "tsmIR3591PMBUSSYNC4Plus1IR3555"
        Me.tsmIR3591PMBUSSYNC4Plus1IR3555.Size = New System.Drawing.Size(328, 22)
        Me.tsmIR3591PMBUSSYNC4Plus1IR3555.Text = "IR3591_PMBUS_SYNC_4+1_IR3555"
        '
        'tssSync
        '
        Me.tssSync.BackColor = System.Drawing.Color.Yellow
        Me.tssSync.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tssSync.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tssSync.ForeColor = System.Drawing.Color.Black
        Me.tssSync.Location = New System.Drawing.Point(514, 485)
        Me.tssSync.Name = "tssSync"
        Me.tssSync.Size = New System.Drawing.Size(83, 20)
        Me.tssSync.TabIndex = 770
        Me.tssSync.Text = "Off Sync"
        Me.tssSync.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'BaxterRegisterMapUC
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Controls.Add(Me.tssSync)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.btnReadRegister)
        Me.Controls.Add(Me.txtRegisterAddress)
        Me.Controls.Add(Me.txtRegisterData)
        Me.Controls.Add(Me.Label34)
        Me.Controls.Add(Me.btnLoadStandard)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.btnIscale)
        Me.Controls.Add(Me.btnWriteRegister)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.tssMessage)
        Me.Controls.Add(Me.pnlSvidRW)
        Me.Controls.Add(Me.btnLoadConfigFile)
        Me.Controls.Add(Me.btnWriteAllRegister)
        Me.Controls.Add(Me.btnSaveConfigFile)
        Me.Controls.Add(Me.btnReadAllRegister)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.chkExpandAll)
        Me.Controls.Add(Me.trvRegister)
        Me.Controls.Add(Me.txtTreeDescription)
        Me.Name = "BaxterRegisterMapUC"
        Me.Size = New System.Drawing.Size(708, 533)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.nudTreeValue, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.pnlSvidRW.ResumeLayout(False)
        Me.pnlSvidRW.PerformLayout()
        CType(Me.nudSvidAddress, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmsStandardDesign.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
