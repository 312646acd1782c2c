Partial Class AcadieR0RegisterMapUC
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AcadieR0RegisterMapUC))
        Me.trvRegisterLoop1 = New System.Windows.Forms.TreeView()
        Me.tabLoop1 = New System.Windows.Forms.TabPage()
        Me.trvRegisterLoop0 = New System.Windows.Forms.TreeView()
        Me.tabLoop0 = New System.Windows.Forms.TabPage()
        Me.trvRegisterCommon = New System.Windows.Forms.TreeView()
        Me.tabCommon = New System.Windows.Forms.TabPage()
        Me.tbcRegisterTree = New System.Windows.Forms.TabControl()
        Me.lblSelectedLoop = New System.Windows.Forms.Label()
        Me.dgvRegisterMap = New System.Windows.Forms.DataGridView()
        Me.tssMessage = New System.Windows.Forms.Label()
        Me.btnLoadConfigFile = New System.Windows.Forms.Button()
        Me.btnWriteAllRegister = New System.Windows.Forms.Button()
        Me.btnSaveRegisters = New System.Windows.Forms.Button()
        Me.btnReadAllRegister = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnPackageConfig = New System.Windows.Forms.Button()
        Me.txtRegisterDecoder = New System.Windows.Forms.TextBox()
        Me.lblRegName = New System.Windows.Forms.Label()
        Me.lblValueHex = New System.Windows.Forms.Label()
        Me.btnTreeRead = New System.Windows.Forms.Button()
        Me.lblTreeAddress = New System.Windows.Forms.Label()
        Me.btnTreeWrite = New System.Windows.Forms.Button()
        Me.nudTreeValue = New System.Windows.Forms.NumericUpDown()
        Me.txtWordAddress = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btnWordRead = New System.Windows.Forms.Button()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.chkExpandAll = New System.Windows.Forms.CheckBox()
        Me.btnWordWrite = New System.Windows.Forms.Button()
        Me.txtWordData = New System.Windows.Forms.TextBox()
        Me.txtTreeDescription = New System.Windows.Forms.TextBox()
        Me.btnIscale = New System.Windows.Forms.Button()
        Me.btnLoadStandard = New System.Windows.Forms.Button()
        Me.cmsStandardDesign = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tsmIR35207Std31VDDQVPP = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmIR35212Std61VCOREVSA = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmIR35215Std61VCOREVSA = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmIR35215Traveller61165WVR13Server = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsHelp = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tssSync = New System.Windows.Forms.Label()
        Me.btnWriteFT2 = New System.Windows.Forms.Button()
        Me.btnSaveHexFile = New System.Windows.Forms.Button()
        Me.tabLoop1.SuspendLayout()
        Me.tabLoop0.SuspendLayout()
        Me.tabCommon.SuspendLayout()
        Me.tbcRegisterTree.SuspendLayout()
        CType(Me.dgvRegisterMap, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.nudTreeValue, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmsStandardDesign.SuspendLayout()
        Me.cmsHelp.SuspendLayout()
        Me.SuspendLayout()
        '
        'trvRegisterLoop1
        '
        Me.trvRegisterLoop1.BackColor = System.Drawing.Color.Gainsboro
        Me.trvRegisterLoop1.HideSelection = False
        Me.trvRegisterLoop1.Location = New System.Drawing.Point(0, 0)
        Me.trvRegisterLoop1.Name = "trvRegisterLoop1"
        Me.trvRegisterLoop1.Size = New System.Drawing.Size(258, 328)
        Me.trvRegisterLoop1.TabIndex = 3
        Me.trvRegisterLoop1.Tag = "2"
        '
        'tabLoop1
        '
        Me.tabLoop1.Controls.Add(Me.trvRegisterLoop1)
        Me.tabLoop1.Location = New System.Drawing.Point(4, 22)
        Me.tabLoop1.Name = "tabLoop1"
        Me.tabLoop1.Size = New System.Drawing.Size(258, 328)
        Me.tabLoop1.TabIndex = 2
        Me.tabLoop1.Tag = "2"
        Me.tabLoop1.Text = "Loop 2"
        Me.tabLoop1.UseVisualStyleBackColor = True
        '
        'trvRegisterLoop0
        '
        Me.trvRegisterLoop0.BackColor = System.Drawing.Color.Gainsboro
        Me.trvRegisterLoop0.HideSelection = False
        Me.trvRegisterLoop0.Location = New System.Drawing.Point(0, 0)
        Me.trvRegisterLoop0.Name = "trvRegisterLoop0"
        Me.trvRegisterLoop0.Size = New System.Drawing.Size(258, 328)
        Me.trvRegisterLoop0.TabIndex = 2
        Me.trvRegisterLoop0.Tag = "1"
        '
        'tabLoop0
        '
        Me.tabLoop0.Controls.Add(Me.trvRegisterLoop0)
        Me.tabLoop0.Location = New System.Drawing.Point(4, 22)
        Me.tabLoop0.Name = "tabLoop0"
        Me.tabLoop0.Padding = New System.Windows.Forms.Padding(3)
        Me.tabLoop0.Size = New System.Drawing.Size(258, 328)
        Me.tabLoop0.TabIndex = 1
        Me.tabLoop0.Tag = "1"
        Me.tabLoop0.Text = "Loop 1"
        Me.tabLoop0.UseVisualStyleBackColor = True
        '
        'trvRegisterCommon
        '
        Me.trvRegisterCommon.BackColor = System.Drawing.Color.Gainsboro
        Me.trvRegisterCommon.HideSelection = False
        Me.trvRegisterCommon.Location = New System.Drawing.Point(0, 0)
        Me.trvRegisterCommon.Name = "trvRegisterCommon"
        Me.trvRegisterCommon.Size = New System.Drawing.Size(258, 328)
        Me.trvRegisterCommon.TabIndex = 1
        Me.trvRegisterCommon.Tag = "0"
        '
        'tabCommon
        '
        Me.tabCommon.Controls.Add(Me.trvRegisterCommon)
        Me.tabCommon.Location = New System.Drawing.Point(4, 22)
        Me.tabCommon.Name = "tabCommon"
        Me.tabCommon.Padding = New System.Windows.Forms.Padding(3)
        Me.tabCommon.Size = New System.Drawing.Size(258, 328)
        Me.tabCommon.TabIndex = 0
        Me.tabCommon.Tag = "0"
        Me.tabCommon.Text = "Common"
        Me.tabCommon.UseVisualStyleBackColor = True
        '
        'tbcRegisterTree
        '
        Me.tbcRegisterTree.Controls.Add(Me.tabCommon)
        Me.tbcRegisterTree.Controls.Add(Me.tabLoop0)
        Me.tbcRegisterTree.Controls.Add(Me.tabLoop1)
        Me.tbcRegisterTree.Location = New System.Drawing.Point(4, 34)
        Me.tbcRegisterTree.Name = "tbcRegisterTree"
        Me.tbcRegisterTree.SelectedIndex = 0
        Me.tbcRegisterTree.Size = New System.Drawing.Size(266, 354)
        Me.tbcRegisterTree.TabIndex = 916
        '
        'lblSelectedLoop
        '
        Me.lblSelectedLoop.BackColor = System.Drawing.Color.DimGray
        Me.lblSelectedLoop.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblSelectedLoop.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSelectedLoop.ForeColor = System.Drawing.Color.Gold
        Me.lblSelectedLoop.Location = New System.Drawing.Point(273, 3)
        Me.lblSelectedLoop.Name = "lblSelectedLoop"
        Me.lblSelectedLoop.Size = New System.Drawing.Size(431, 28)
        Me.lblSelectedLoop.TabIndex = 915
        Me.lblSelectedLoop.Text = "Loop 1"
        Me.lblSelectedLoop.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'dgvRegisterMap
        '
        Me.dgvRegisterMap.AllowUserToResizeColumns = False
        Me.dgvRegisterMap.AllowUserToResizeRows = False
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.Navy
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.GradientActiveCaption
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvRegisterMap.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.dgvRegisterMap.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvRegisterMap.DefaultCellStyle = DataGridViewCellStyle5
        Me.dgvRegisterMap.Location = New System.Drawing.Point(273, 34)
        Me.dgvRegisterMap.Name = "dgvRegisterMap"
        Me.dgvRegisterMap.ReadOnly = True
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvRegisterMap.RowHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me.dgvRegisterMap.RowHeadersVisible = False
        Me.dgvRegisterMap.Size = New System.Drawing.Size(431, 351)
        Me.dgvRegisterMap.TabIndex = 914
        '
        'tssMessage
        '
        Me.tssMessage.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tssMessage.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tssMessage.ForeColor = System.Drawing.Color.Black
        Me.tssMessage.Location = New System.Drawing.Point(432, 509)
        Me.tssMessage.Name = "tssMessage"
        Me.tssMessage.Size = New System.Drawing.Size(175, 20)
        Me.tssMessage.TabIndex = 900
        Me.tssMessage.Text = "Ready"
        Me.tssMessage.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'btnLoadConfigFile
        '
        Me.btnLoadConfigFile.BackColor = System.Drawing.SystemColors.Control
        Me.btnLoadConfigFile.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLoadConfigFile.Location = New System.Drawing.Point(613, 448)
        Me.btnLoadConfigFile.Name = "btnLoadConfigFile"
        Me.btnLoadConfigFile.Size = New System.Drawing.Size(92, 25)
        Me.btnLoadConfigFile.TabIndex = 899
        Me.btnLoadConfigFile.Text = "Load Config File"
        Me.btnLoadConfigFile.UseVisualStyleBackColor = False
        '
        'btnWriteAllRegister
        '
        Me.btnWriteAllRegister.BackColor = System.Drawing.SystemColors.Control
        Me.btnWriteAllRegister.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnWriteAllRegister.Location = New System.Drawing.Point(613, 421)
        Me.btnWriteAllRegister.Name = "btnWriteAllRegister"
        Me.btnWriteAllRegister.Size = New System.Drawing.Size(92, 25)
        Me.btnWriteAllRegister.TabIndex = 898
        Me.btnWriteAllRegister.Text = "Write All Reg"
        Me.btnWriteAllRegister.UseVisualStyleBackColor = False
        '
        'btnSaveRegisters
        '
        Me.btnSaveRegisters.BackColor = System.Drawing.SystemColors.Control
        Me.btnSaveRegisters.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSaveRegisters.Location = New System.Drawing.Point(613, 475)
        Me.btnSaveRegisters.Name = "btnSaveRegisters"
        Me.btnSaveRegisters.Size = New System.Drawing.Size(92, 25)
        Me.btnSaveRegisters.TabIndex = 897
        Me.btnSaveRegisters.Text = "Save Config File"
        Me.btnSaveRegisters.UseVisualStyleBackColor = False
        '
        'btnReadAllRegister
        '
        Me.btnReadAllRegister.BackColor = System.Drawing.SystemColors.Control
        Me.btnReadAllRegister.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnReadAllRegister.Location = New System.Drawing.Point(613, 394)
        Me.btnReadAllRegister.Name = "btnReadAllRegister"
        Me.btnReadAllRegister.Size = New System.Drawing.Size(92, 25)
        Me.btnReadAllRegister.TabIndex = 896
        Me.btnReadAllRegister.Text = "Read All Reg"
        Me.btnReadAllRegister.UseVisualStyleBackColor = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.btnPackageConfig)
        Me.Panel1.Controls.Add(Me.txtRegisterDecoder)
        Me.Panel1.Controls.Add(Me.lblRegName)
        Me.Panel1.Controls.Add(Me.lblValueHex)
        Me.Panel1.Controls.Add(Me.btnTreeRead)
        Me.Panel1.Controls.Add(Me.lblTreeAddress)
        Me.Panel1.Controls.Add(Me.btnTreeWrite)
        Me.Panel1.Controls.Add(Me.nudTreeValue)
        Me.Panel1.Location = New System.Drawing.Point(207, 394)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(216, 135)
        Me.Panel1.TabIndex = 895
        '
        'btnPackageConfig
        '
        Me.btnPackageConfig.BackColor = System.Drawing.SystemColors.Control
        Me.btnPackageConfig.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPackageConfig.Location = New System.Drawing.Point(39, 59)
        Me.btnPackageConfig.Name = "btnPackageConfig"
        Me.btnPackageConfig.Size = New System.Drawing.Size(136, 21)
        Me.btnPackageConfig.TabIndex = 367
        Me.btnPackageConfig.Text = "Package Config Settings"
        Me.btnPackageConfig.UseVisualStyleBackColor = False
        Me.btnPackageConfig.Visible = False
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
        Me.lblValueHex.Location = New System.Drawing.Point(170, 22)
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
        Me.lblTreeAddress.Location = New System.Drawing.Point(0, 22)
        Me.lblTreeAddress.Name = "lblTreeAddress"
        Me.lblTreeAddress.Size = New System.Drawing.Size(111, 15)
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
        Me.nudTreeValue.Location = New System.Drawing.Point(114, 21)
        Me.nudTreeValue.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.nudTreeValue.Name = "nudTreeValue"
        Me.nudTreeValue.Size = New System.Drawing.Size(52, 20)
        Me.nudTreeValue.TabIndex = 279
        Me.nudTreeValue.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtWordAddress
        '
        Me.txtWordAddress.BackColor = System.Drawing.Color.LemonChiffon
        Me.txtWordAddress.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWordAddress.Location = New System.Drawing.Point(452, 407)
        Me.txtWordAddress.MaxLength = 4
        Me.txtWordAddress.Name = "txtWordAddress"
        Me.txtWordAddress.Size = New System.Drawing.Size(42, 22)
        Me.txtWordAddress.TabIndex = 906
        Me.txtWordAddress.Text = "0000"
        Me.txtWordAddress.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(432, 410)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(22, 16)
        Me.Label3.TabIndex = 912
        Me.Label3.Text = "W"
        '
        'btnWordRead
        '
        Me.btnWordRead.BackColor = System.Drawing.Color.LemonChiffon
        Me.btnWordRead.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnWordRead.Location = New System.Drawing.Point(579, 405)
        Me.btnWordRead.Name = "btnWordRead"
        Me.btnWordRead.Size = New System.Drawing.Size(25, 25)
        Me.btnWordRead.TabIndex = 902
        Me.btnWordRead.Text = "R"
        Me.btnWordRead.UseVisualStyleBackColor = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(454, 389)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(37, 16)
        Me.Label9.TabIndex = 905
        Me.Label9.Text = "Addr"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.ForeColor = System.Drawing.Color.Black
        Me.Label34.Location = New System.Drawing.Point(502, 389)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(37, 16)
        Me.Label34.TabIndex = 904
        Me.Label34.Text = "Data"
        '
        'chkExpandAll
        '
        Me.chkExpandAll.AutoSize = True
        Me.chkExpandAll.Location = New System.Drawing.Point(97, 11)
        Me.chkExpandAll.Name = "chkExpandAll"
        Me.chkExpandAll.Size = New System.Drawing.Size(76, 17)
        Me.chkExpandAll.TabIndex = 894
        Me.chkExpandAll.Text = "Expand All"
        Me.chkExpandAll.UseVisualStyleBackColor = True
        '
        'btnWordWrite
        '
        Me.btnWordWrite.BackColor = System.Drawing.Color.LemonChiffon
        Me.btnWordWrite.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnWordWrite.Location = New System.Drawing.Point(548, 405)
        Me.btnWordWrite.Name = "btnWordWrite"
        Me.btnWordWrite.Size = New System.Drawing.Size(25, 25)
        Me.btnWordWrite.TabIndex = 903
        Me.btnWordWrite.Text = "W"
        Me.btnWordWrite.UseVisualStyleBackColor = False
        '
        'txtWordData
        '
        Me.txtWordData.BackColor = System.Drawing.Color.LemonChiffon
        Me.txtWordData.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWordData.Location = New System.Drawing.Point(500, 407)
        Me.txtWordData.MaxLength = 4
        Me.txtWordData.Name = "txtWordData"
        Me.txtWordData.Size = New System.Drawing.Size(42, 22)
        Me.txtWordData.TabIndex = 907
        Me.txtWordData.Text = "0000"
        Me.txtWordData.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtTreeDescription
        '
        Me.txtTreeDescription.BackColor = System.Drawing.Color.Wheat
        Me.txtTreeDescription.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTreeDescription.Location = New System.Drawing.Point(6, 394)
        Me.txtTreeDescription.Multiline = True
        Me.txtTreeDescription.Name = "txtTreeDescription"
        Me.txtTreeDescription.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtTreeDescription.Size = New System.Drawing.Size(195, 135)
        Me.txtTreeDescription.TabIndex = 893
        '
        'btnIscale
        '
        Me.btnIscale.BackColor = System.Drawing.SystemColors.Control
        Me.btnIscale.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnIscale.Location = New System.Drawing.Point(432, 481)
        Me.btnIscale.Name = "btnIscale"
        Me.btnIscale.Size = New System.Drawing.Size(78, 22)
        Me.btnIscale.TabIndex = 917
        Me.btnIscale.Text = "Iscale && Igain"
        Me.btnIscale.UseVisualStyleBackColor = False
        '
        'btnLoadStandard
        '
        Me.btnLoadStandard.BackColor = System.Drawing.SystemColors.Control
        Me.btnLoadStandard.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLoadStandard.Location = New System.Drawing.Point(613, 504)
        Me.btnLoadStandard.Name = "btnLoadStandard"
        Me.btnLoadStandard.Size = New System.Drawing.Size(91, 25)
        Me.btnLoadStandard.TabIndex = 919
        Me.btnLoadStandard.Text = "Load Standard"
        Me.btnLoadStandard.UseVisualStyleBackColor = False
        Me.btnLoadStandard.Visible = False
        '
        'cmsStandardDesign
        '
        Me.cmsStandardDesign.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmIR35207Std31VDDQVPP, Me.tsmIR35212Std61VCOREVSA, Me.tsmIR35215Std61VCOREVSA, Me.tsmIR35215Traveller61165WVR13Server})
        Me.cmsStandardDesign.Name = "ContextMenuStrip1"
        Me.cmsStandardDesign.Size = New System.Drawing.Size(292, 92)
        '
        'tsmIR35207Std31VDDQVPP
        '
        Me.tsmIR35207Std31VDDQVPP.Image = My.Resources.Resources.folder
        Me.tsmIR35207Std31VDDQVPP.Name = "tsmIR35207Std31VDDQVPP"
        Me.tsmIR35207Std31VDDQVPP.Size = New System.Drawing.Size(291, 22)
        Me.tsmIR35207Std31VDDQVPP.Text = "IR35207_std_3+1_VDDQ-VPP"
        '
        'tsmIR35212Std61VCOREVSA
        '
        Me.tsmIR35212Std61VCOREVSA.Image = CType(resources.GetObject("tsmIR35212Std61VCOREVSA.Image"), System.Drawing.Image)
        Me.tsmIR35212Std61VCOREVSA.Name = "tsmIR35212Std61VCOREVSA"
        Me.tsmIR35212Std61VCOREVSA.Size = New System.Drawing.Size(291, 22)
        Me.tsmIR35212Std61VCOREVSA.Text = "IR35212_std_6+1_VCORE-VSA"
        '
        'tsmIR35215Std61VCOREVSA
        '
        Me.tsmIR35215Std61VCOREVSA.Image = CType(resources.GetObject("tsmIR35215Std61VCOREVSA.Image"), System.Drawing.Image)
        Me.tsmIR35215Std61VCOREVSA.Name = "tsmIR35215Std61VCOREVSA"
        Me.tsmIR35215Std61VCOREVSA.Size = New System.Drawing.Size(291, 22)
        Me.tsmIR35215Std61VCOREVSA.Text = "IR35215_std_6+1_VCORE-VSA"
        '
        'tsmIR35215Traveller61165WVR13Server
        '
        Me.tsmIR35215Traveller61165WVR13Server.Image = My.Resources.Resources.folder
        Me.tsmIR35215Traveller61165WVR13Server.Name = "tsmIR35215Traveller61165WVR13Server"
        Me.tsmIR35215Traveller61165WVR13Server.Size = New System.Drawing.Size(291, 22)
        Me.tsmIR35215Traveller61165WVR13Server.Text = "IR35215_Traveller_6+1_165W_VR13_Server"
        '
        'cmsHelp
        '
        Me.cmsHelp.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HelpToolStripMenuItem})
        Me.cmsHelp.Name = "cmsHelpMTP"
        Me.cmsHelp.Size = New System.Drawing.Size(100, 26)
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(99, 22)
        Me.HelpToolStripMenuItem.Text = "Help"
        '
        'tssSync
        '
        Me.tssSync.BackColor = System.Drawing.Color.Yellow
        Me.tssSync.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tssSync.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tssSync.ForeColor = System.Drawing.Color.Black
        Me.tssSync.Location = New System.Drawing.Point(516, 483)
        Me.tssSync.Name = "tssSync"
        Me.tssSync.Size = New System.Drawing.Size(90, 20)
        Me.tssSync.TabIndex = 920
        Me.tssSync.Text = "Off Sync"
        Me.tssSync.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'btnWriteFT2
        '
        Me.btnWriteFT2.Location = New System.Drawing.Point(435, 440)
        Me.btnWriteFT2.Name = "btnWriteFT2"
        Me.btnWriteFT2.Size = New System.Drawing.Size(65, 25)
        Me.btnWriteFT2.TabIndex = 921
        Me.btnWriteFT2.Text = "Write FT2"
        Me.btnWriteFT2.UseVisualStyleBackColor = True
        Me.btnWriteFT2.Visible = False
        '
        'btnSaveHexFile
        '
        Me.btnSaveHexFile.BackColor = System.Drawing.SystemColors.Control
        Me.btnSaveHexFile.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSaveHexFile.Location = New System.Drawing.Point(516, 448)
        Me.btnSaveHexFile.Name = "btnSaveHexFile"
        Me.btnSaveHexFile.Size = New System.Drawing.Size(92, 25)
        Me.btnSaveHexFile.TabIndex = 922
        Me.btnSaveHexFile.Text = "Save Hex File"
        Me.btnSaveHexFile.UseVisualStyleBackColor = False
        '
        'AcadiaR2RegisterMapUC
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.btnSaveHexFile)
        Me.Controls.Add(Me.btnWriteFT2)
        Me.Controls.Add(Me.tssSync)
        Me.Controls.Add(Me.btnLoadStandard)
        Me.Controls.Add(Me.btnIscale)
        Me.Controls.Add(Me.tbcRegisterTree)
        Me.Controls.Add(Me.lblSelectedLoop)
        Me.Controls.Add(Me.dgvRegisterMap)
        Me.Controls.Add(Me.tssMessage)
        Me.Controls.Add(Me.btnLoadConfigFile)
        Me.Controls.Add(Me.btnWriteAllRegister)
        Me.Controls.Add(Me.btnSaveRegisters)
        Me.Controls.Add(Me.btnReadAllRegister)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.txtWordAddress)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.btnWordRead)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label34)
        Me.Controls.Add(Me.chkExpandAll)
        Me.Controls.Add(Me.btnWordWrite)
        Me.Controls.Add(Me.txtWordData)
        Me.Controls.Add(Me.txtTreeDescription)
        Me.Name = "AcadiaR2RegisterMapUC"
        Me.Size = New System.Drawing.Size(708, 533)
        Me.tabLoop1.ResumeLayout(False)
        Me.tabLoop0.ResumeLayout(False)
        Me.tabCommon.ResumeLayout(False)
        Me.tbcRegisterTree.ResumeLayout(False)
        CType(Me.dgvRegisterMap, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.nudTreeValue, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmsStandardDesign.ResumeLayout(False)
        Me.cmsHelp.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents trvRegisterLoop1 As System.Windows.Forms.TreeView
    Friend WithEvents tabLoop1 As System.Windows.Forms.TabPage
    Friend WithEvents trvRegisterLoop0 As System.Windows.Forms.TreeView
    Friend WithEvents tabLoop0 As System.Windows.Forms.TabPage
    Friend WithEvents trvRegisterCommon As System.Windows.Forms.TreeView
    Friend WithEvents tabCommon As System.Windows.Forms.TabPage
    Friend WithEvents tbcRegisterTree As System.Windows.Forms.TabControl
    Friend WithEvents lblSelectedLoop As System.Windows.Forms.Label
    Friend WithEvents dgvRegisterMap As System.Windows.Forms.DataGridView
    Friend WithEvents tssMessage As System.Windows.Forms.Label
    Friend WithEvents btnLoadConfigFile As System.Windows.Forms.Button
    Friend WithEvents btnWriteAllRegister As System.Windows.Forms.Button
    Friend WithEvents btnSaveRegisters As System.Windows.Forms.Button
    Friend WithEvents btnReadAllRegister As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnPackageConfig As System.Windows.Forms.Button
    Friend WithEvents txtRegisterDecoder As System.Windows.Forms.TextBox
    Friend WithEvents lblRegName As System.Windows.Forms.Label
    Friend WithEvents lblValueHex As System.Windows.Forms.Label
    Friend WithEvents btnTreeRead As System.Windows.Forms.Button
    Friend WithEvents lblTreeAddress As System.Windows.Forms.Label
    Friend WithEvents btnTreeWrite As System.Windows.Forms.Button
    Friend WithEvents nudTreeValue As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtWordAddress As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnWordRead As System.Windows.Forms.Button
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents chkExpandAll As System.Windows.Forms.CheckBox
    Friend WithEvents btnWordWrite As System.Windows.Forms.Button
    Friend WithEvents txtWordData As System.Windows.Forms.TextBox
    Friend WithEvents txtTreeDescription As System.Windows.Forms.TextBox
    Friend WithEvents btnIscale As System.Windows.Forms.Button
    Friend WithEvents btnLoadStandard As System.Windows.Forms.Button
    Friend WithEvents cmsStandardDesign As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents tsmIR35207Std31VDDQVPP As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmIR35212Std61VCOREVSA As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmIR35215Std61VCOREVSA As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmIR35215Traveller61165WVR13Server As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmsHelp As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tssSync As System.Windows.Forms.Label
    Friend WithEvents btnWriteFT2 As System.Windows.Forms.Button
    Friend WithEvents btnSaveHexFile As System.Windows.Forms.Button

End Class
