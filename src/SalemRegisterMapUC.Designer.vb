Partial Class SalemRegisterMapUC
    Inherits System.Windows.Forms.UserControl

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SalemRegisterMapUC))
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
        Me.txtRegisterData = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.btnWriteRegister = New System.Windows.Forms.Button()
        Me.btnReadRegister = New System.Windows.Forms.Button()
        Me.txtRegisterAddress = New System.Windows.Forms.TextBox()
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
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.cmsStandardDesign = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tsmIR35201AMD6Plus2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmIR35201IMVP83Plus2SLine95W = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmASP1405IIMVP87Plus1BRIVERIA = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsbEditTextAddress = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmIR35203VR136Plus1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmIR35204IMVP83Plus1Greenlow = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmIR35204IMVP83Plus1VDDVPP = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmIR35204IMVP8MPOL3Plus1VDDVTT = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmIR35204PMBUS3Plus1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tssSync = New System.Windows.Forms.Label()
        Me.ErrorProviderRegMap = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.Panel1.SuspendLayout()
        CType(Me.nudTreeValue, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.pnlSvidRW.SuspendLayout()
        CType(Me.nudSvidAddress, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmsStandardDesign.SuspendLayout()
        CType(Me.ErrorProviderRegMap, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.lblTreeAddress.Location = New System.Drawing.Point(3, 22)
        Me.lblTreeAddress.Name = "lblTreeAddress"
        Me.lblTreeAddress.Size = New System.Drawing.Size(107, 16)
        Me.lblTreeAddress.TabIndex = 278
        Me.lblTreeAddress.Text = "0x70-71[8:0]"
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
        Me.nudTreeValue.Location = New System.Drawing.Point(116, 22)
        Me.nudTreeValue.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.nudTreeValue.Name = "nudTreeValue"
        Me.nudTreeValue.Size = New System.Drawing.Size(52, 20)
        Me.nudTreeValue.TabIndex = 279
        Me.nudTreeValue.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtRegisterData
        '
        Me.txtRegisterData.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRegisterData.Location = New System.Drawing.Point(500, 410)
        Me.txtRegisterData.MaxLength = 2
        Me.txtRegisterData.Name = "txtRegisterData"
        Me.txtRegisterData.Size = New System.Drawing.Size(29, 22)
        Me.txtRegisterData.TabIndex = 220
        Me.txtRegisterData.Text = "10"
        Me.txtRegisterData.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.Black
        Me.Label23.Location = New System.Drawing.Point(484, 413)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(14, 16)
        Me.Label23.TabIndex = 219
        Me.Label23.Text = "x"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.Black
        Me.Label22.Location = New System.Drawing.Point(434, 413)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(14, 16)
        Me.Label22.TabIndex = 218
        Me.Label22.Text = "x"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnWriteRegister
        '
        Me.btnWriteRegister.BackColor = System.Drawing.SystemColors.Control
        Me.btnWriteRegister.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnWriteRegister.Location = New System.Drawing.Point(536, 408)
        Me.btnWriteRegister.Name = "btnWriteRegister"
        Me.btnWriteRegister.Size = New System.Drawing.Size(25, 25)
        Me.btnWriteRegister.TabIndex = 210
        Me.btnWriteRegister.Text = "W"
        Me.btnWriteRegister.UseVisualStyleBackColor = False
        '
        'btnReadRegister
        '
        Me.btnReadRegister.BackColor = System.Drawing.SystemColors.Control
        Me.btnReadRegister.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnReadRegister.Location = New System.Drawing.Point(567, 408)
        Me.btnReadRegister.Name = "btnReadRegister"
        Me.btnReadRegister.Size = New System.Drawing.Size(25, 25)
        Me.btnReadRegister.TabIndex = 209
        Me.btnReadRegister.Text = "R"
        Me.btnReadRegister.UseVisualStyleBackColor = False
        '
        'txtRegisterAddress
        '
        Me.txtRegisterAddress.BackColor = System.Drawing.Color.White
        Me.txtRegisterAddress.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRegisterAddress.Location = New System.Drawing.Point(450, 410)
        Me.txtRegisterAddress.MaxLength = 2
        Me.txtRegisterAddress.Name = "txtRegisterAddress"
        Me.txtRegisterAddress.Size = New System.Drawing.Size(29, 22)
        Me.txtRegisterAddress.TabIndex = 216
        Me.txtRegisterAddress.Text = "10"
        Me.txtRegisterAddress.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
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
        Me.btnLoadStandard.TabIndex = 768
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
        Me.tssMessage.Location = New System.Drawing.Point(426, 509)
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
        Me.btnIscale.Location = New System.Drawing.Point(426, 482)
        Me.btnIscale.Name = "btnIscale"
        Me.btnIscale.Size = New System.Drawing.Size(80, 22)
        Me.btnIscale.TabIndex = 767
        Me.btnIscale.Text = "Iscale && Igain"
        Me.btnIscale.UseVisualStyleBackColor = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(446, 392)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(37, 16)
        Me.Label9.TabIndex = 214
        Me.Label9.Text = "Addr"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.ForeColor = System.Drawing.Color.Black
        Me.Label34.Location = New System.Drawing.Point(496, 392)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(37, 16)
        Me.Label34.TabIndex = 211
        Me.Label34.Text = "Data"
        '
        'cmsStandardDesign
        '
        Me.cmsStandardDesign.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmIR35201AMD6Plus2, Me.ToolStripSeparator1, Me.tsmIR35201IMVP83Plus2SLine95W, Me.tsmASP1405IIMVP87Plus1BRIVERIA, Me.tsbEditTextAddress, Me.tsmIR35203VR136Plus1, Me.tsmIR35204IMVP83Plus1Greenlow, Me.tsmIR35204IMVP83Plus1VDDVPP, Me.tsmIR35204IMVP8MPOL3Plus1VDDVTT, Me.tsmIR35204PMBUS3Plus1})
        Me.cmsStandardDesign.Name = "ContextMenuStrip1"
        Me.cmsStandardDesign.Size = New System.Drawing.Size(271, 192)
        '
        'tsmIR35201AMD6Plus2
        '
        Me.tsmIR35201AMD6Plus2.Image = My.Resources.Resources.folder
        Me.tsmIR35201AMD6Plus2.Name = "tsmIR35201AMD6Plus2"
        Me.tsmIR35201AMD6Plus2.Size = New System.Drawing.Size(270, 22)
        Me.tsmIR35201AMD6Plus2.Text = "IR35201_AMD_6+2"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(267, 6)
        '
        'tsmIR35201IMVP83Plus2SLine95W
        '
        Me.tsmIR35201IMVP83Plus2SLine95W.Image = CType(resources.GetObject("tsmIR35201IMVP83Plus2SLine95W.Image"), System.Drawing.Image)
        Me.tsmIR35201IMVP83Plus2SLine95W.Name = "tsmIR35201IMVP83Plus2SLine95W"
        Me.tsmIR35201IMVP83Plus2SLine95W.Size = New System.Drawing.Size(270, 22)
        Me.tsmIR35201IMVP83Plus2SLine95W.Text = "IR35201_IMVP8_3+2_S-Line_95W"
        '
        'tsmASP1405IIMVP87Plus1BRIVERIA
        '
        Me.tsmASP1405IIMVP87Plus1BRIVERIA.Image = CType(resources.GetObject("tsmASP1405IIMVP87Plus1BRIVERIA.Image"), System.Drawing.Image)
        Me.tsmASP1405IIMVP87Plus1BRIVERIA.Name = "tsmASP1405IIMVP87Plus1BRIVERIA"
        Me.tsmASP1405IIMVP87Plus1BRIVERIA.Size = New System.Drawing.Size(270, 22)
        Me.tsmASP1405IIMVP87Plus1BRIVERIA.Text = "ASP1405I_IMVP8_7+1_BRIVERIA"
        Me.tsmASP1405IIMVP87Plus1BRIVERIA.Visible = False
        '
        'tsbEditTextAddress
        '
        Me.tsbEditTextAddress.Name = "tsbEditTextAddress"
        Me.tsbEditTextAddress.Size = New System.Drawing.Size(267, 6)
        '
        'tsmIR35203VR136Plus1
        '
        Me.tsmIR35203VR136Plus1.Image = My.Resources.Resources.folder
        Me.tsmIR35203VR136Plus1.Name = "tsmIR35203VR136Plus1"
        Me.tsmIR35203VR136Plus1.Size = New System.Drawing.Size(270, 22)
        Me.tsmIR35203VR136Plus1.Text = "IR35203_VR13_6+1"
        '
        'tsmIR35204IMVP83Plus1Greenlow
        '
        Me.tsmIR35204IMVP83Plus1Greenlow.Image = CType(resources.GetObject("tsmIR35204IMVP83Plus1Greenlow.Image"), System.Drawing.Image)
        Me.tsmIR35204IMVP83Plus1Greenlow.Name = "tsmIR35204IMVP83Plus1Greenlow"
        Me.tsmIR35204IMVP83Plus1Greenlow.Size = New System.Drawing.Size(270, 22)
        Me.tsmIR35204IMVP83Plus1Greenlow.Text = "IR35204_IMVP8_3+1_Greenlow"
        '
        'tsmIR35204IMVP83Plus1VDDVPP
        '
        Me.tsmIR35204IMVP83Plus1VDDVPP.Image = CType(resources.GetObject("tsmIR35204IMVP83Plus1VDDVPP.Image"), System.Drawing.Image)
        Me.tsmIR35204IMVP83Plus1VDDVPP.Name = "tsmIR35204IMVP83Plus1VDDVPP"
        Me.tsmIR35204IMVP83Plus1VDDVPP.Size = New System.Drawing.Size(270, 22)
        Me.tsmIR35204IMVP83Plus1VDDVPP.Text = "IR35204_IMVP8_3+1_VDD_VPP"
        '
        'tsmIR35204IMVP8MPOL3Plus1VDDVTT
        '
        Me.tsmIR35204IMVP8MPOL3Plus1VDDVTT.Image = CType(resources.GetObject("tsmIR35204IMVP8MPOL3Plus1VDDVTT.Image"), System.Drawing.Image)
        Me.tsmIR35204IMVP8MPOL3Plus1VDDVTT.Name = "tsmIR35204IMVP8MPOL3Plus1VDDVTT"
        Me.tsmIR35204IMVP8MPOL3Plus1VDDVTT.Size = New System.Drawing.Size(270, 22)
        Me.tsmIR35204IMVP8MPOL3Plus1VDDVTT.Text = "IR35204_IMVP8_MPOL_3+1_VDD_VTT"
        '
        'tsmIR35204PMBUS3Plus1
        '
        Me.tsmIR35204PMBUS3Plus1.Image = My.Resources.Resources.folder
        Me.tsmIR35204PMBUS3Plus1.Name = "tsmIR35204PMBUS3Plus1"
        Me.tsmIR35204PMBUS3Plus1.Size = New System.Drawing.Size(270, 22)
        Me.tsmIR35204PMBUS3Plus1.Text = "IR35204_PMBUS_3+1"
        '
        'tssSync
        '
        Me.tssSync.BackColor = System.Drawing.Color.Yellow
        Me.tssSync.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tssSync.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tssSync.ForeColor = System.Drawing.Color.Black
        Me.tssSync.Location = New System.Drawing.Point(514, 484)
        Me.tssSync.Name = "tssSync"
        Me.tssSync.Size = New System.Drawing.Size(83, 20)
        Me.tssSync.TabIndex = 769
        Me.tssSync.Text = "Off Sync"
        Me.tssSync.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'ErrorProviderRegMap
        '
        Me.ErrorProviderRegMap.BlinkStyle = System.Windows.Forms.ErrorBlinkStyle.NeverBlink
        Me.ErrorProviderRegMap.ContainerControl = Me
        Me.ErrorProviderRegMap.Icon = CType(resources.GetObject("ErrorProviderRegMap.Icon"), System.Drawing.Icon)
        '
        'SalemRegisterMapUC
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Controls.Add(Me.tssSync)
        Me.Controls.Add(Me.txtRegisterData)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.btnLoadStandard)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.btnIscale)
        Me.Controls.Add(Me.btnWriteRegister)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label34)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.tssMessage)
        Me.Controls.Add(Me.btnReadRegister)
        Me.Controls.Add(Me.pnlSvidRW)
        Me.Controls.Add(Me.txtRegisterAddress)
        Me.Controls.Add(Me.btnLoadConfigFile)
        Me.Controls.Add(Me.btnWriteAllRegister)
        Me.Controls.Add(Me.btnSaveConfigFile)
        Me.Controls.Add(Me.btnReadAllRegister)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.chkExpandAll)
        Me.Controls.Add(Me.trvRegister)
        Me.Controls.Add(Me.txtTreeDescription)
        Me.Name = "SalemRegisterMapUC"
        Me.Size = New System.Drawing.Size(708, 533)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.nudTreeValue, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.pnlSvidRW.ResumeLayout(False)
        Me.pnlSvidRW.PerformLayout()
        CType(Me.nudSvidAddress, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmsStandardDesign.ResumeLayout(False)
        CType(Me.ErrorProviderRegMap, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
