''' <summary>
''' Layout of the Meldara register map; the fields are declared in MeldaraRegisterMapUC.vb.
''' </summary>
Partial Public Class MeldaraRegisterMapUC

    'NOTE: The following procedure is required by the Windows Form Designer
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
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
        Me.btnSaveConfigFile = New System.Windows.Forms.Button()
        Me.btnReadAllRegister = New System.Windows.Forms.Button()
        Me.btnWriteAllRegister = New System.Windows.Forms.Button()
        Me.btnLoadConfigFile = New System.Windows.Forms.Button()
        Me.tssMessage = New System.Windows.Forms.Label()
        Me.tssSync = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.pnlRegisterRW = New System.Windows.Forms.Panel()
        Me.btnLoadStandard = New System.Windows.Forms.Button()
        Me.btnIscale = New System.Windows.Forms.Button()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmsHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsStandardDesign = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tsmIR3590A1phase3p3V30ANoLLTOUTTsense = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmIR3590A3phase1p35V100ANoLLTOUTTsense = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmIR3590A6phase200A0p5mLLTOUTTsense = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsbEditTextAddress = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmIR3595A6Plus21V200A0p5mLL1p35V60ANoLL = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmIR3595AGPU2bitPVID6Plus21V200A0p5mLL1p35V60ANoLL = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmIR3595AGPUPWMInterface6Plus21V200A0p5mLL1p35V60ANoLL = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmIR3595AMEM2bitPVID4Plus0132ANoLL = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmIR3595B6phase200A0p5mLLTOUTTsenseVboottoPVID = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmIR3595B6phase200A0p5mLLTOUTTsenseVRRDYonPVID = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmIR3595B8phase280A0p5mLLTOUTTsenseVRRDYonPVID = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel1.SuspendLayout()
        CType(Me.nudTreeValue, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'chkExpandAll
        '
        Me.chkExpandAll.AutoSize = True
        Me.chkExpandAll.Location = New System.Drawing.Point(83, 9)
        Me.chkExpandAll.Name = "chkExpandAll"
        Me.chkExpandAll.Size = New System.Drawing.Size(76, 17)
        Me.chkExpandAll.Text = "Expand All"
        '
        'trvRegister
        '
        Me.trvRegister.HideSelection = False
        Me.trvRegister.Location = New System.Drawing.Point(3, 34)
        Me.trvRegister.Name = "trvRegister"
        Me.trvRegister.Size = New System.Drawing.Size(195, 403)
        '
        'txtTreeDescription
        '
        Me.txtTreeDescription.BackColor = System.Drawing.Color.White
        Me.txtTreeDescription.Location = New System.Drawing.Point(3, 443)
        Me.txtTreeDescription.Multiline = True
        Me.txtTreeDescription.Name = "txtTreeDescription"
        Me.txtTreeDescription.ReadOnly = True
        Me.txtTreeDescription.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtTreeDescription.Size = New System.Drawing.Size(195, 86)
        '
        'Panel1
        '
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
        '
        'txtRegisterDecoder
        '
        Me.txtRegisterDecoder.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtRegisterDecoder.Location = New System.Drawing.Point(-1, 45)
        Me.txtRegisterDecoder.Multiline = True
        Me.txtRegisterDecoder.Name = "txtRegisterDecoder"
        Me.txtRegisterDecoder.ReadOnly = True
        Me.txtRegisterDecoder.Size = New System.Drawing.Size(216, 45)
        '
        'lblRegName
        '
        Me.lblRegName.Location = New System.Drawing.Point(0, 2)
        Me.lblRegName.Name = "lblRegName"
        Me.lblRegName.Size = New System.Drawing.Size(215, 15)
        Me.lblRegName.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblValueHex
        '
        Me.lblValueHex.Location = New System.Drawing.Point(170, 23)
        Me.lblValueHex.Name = "lblValueHex"
        Me.lblValueHex.Size = New System.Drawing.Size(41, 15)
        Me.lblValueHex.Text = "x0000"
        '
        'btnTreeRead
        '
        Me.btnTreeRead.Enabled = False
        Me.btnTreeRead.Location = New System.Drawing.Point(39, 98)
        Me.btnTreeRead.Name = "btnTreeRead"
        Me.btnTreeRead.Size = New System.Drawing.Size(59, 27)
        Me.btnTreeRead.Text = "Read"
        '
        'lblTreeAddress
        '
        Me.lblTreeAddress.Location = New System.Drawing.Point(3, 22)
        Me.lblTreeAddress.Name = "lblTreeAddress"
        Me.lblTreeAddress.Size = New System.Drawing.Size(107, 16)
        '
        'btnTreeWrite
        '
        Me.btnTreeWrite.Enabled = False
        Me.btnTreeWrite.Location = New System.Drawing.Point(116, 98)
        Me.btnTreeWrite.Name = "btnTreeWrite"
        Me.btnTreeWrite.Size = New System.Drawing.Size(59, 27)
        Me.btnTreeWrite.Text = "Write"
        '
        'nudTreeValue
        '
        Me.nudTreeValue.Location = New System.Drawing.Point(116, 22)
        Me.nudTreeValue.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudTreeValue.Name = "nudTreeValue"
        Me.nudTreeValue.Size = New System.Drawing.Size(52, 20)
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(20, 2)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(37, 16)
        Me.Label9.Text = "Addr"
        '
        'Label34
        '
        Me.Label34.Location = New System.Drawing.Point(70, 2)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(37, 16)
        Me.Label34.Text = "Data"
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(8, 23)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(14, 16)
        Me.Label22.Text = "x"
        '
        'txtRegisterAddress
        '
        Me.txtRegisterAddress.Location = New System.Drawing.Point(24, 20)
        Me.txtRegisterAddress.MaxLength = 2
        Me.txtRegisterAddress.Name = "txtRegisterAddress"
        Me.txtRegisterAddress.Size = New System.Drawing.Size(29, 22)
        Me.txtRegisterAddress.Text = "10"
        '
        'Label23
        '
        Me.Label23.Location = New System.Drawing.Point(58, 23)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(14, 16)
        Me.Label23.Text = "x"
        '
        'txtRegisterData
        '
        Me.txtRegisterData.Location = New System.Drawing.Point(74, 20)
        Me.txtRegisterData.MaxLength = 2
        Me.txtRegisterData.Name = "txtRegisterData"
        Me.txtRegisterData.Size = New System.Drawing.Size(29, 22)
        Me.txtRegisterData.Text = "10"
        '
        'btnWriteRegister
        '
        Me.btnWriteRegister.Location = New System.Drawing.Point(110, 18)
        Me.btnWriteRegister.Name = "btnWriteRegister"
        Me.btnWriteRegister.Size = New System.Drawing.Size(25, 25)
        Me.btnWriteRegister.Text = "W"
        '
        'btnReadRegister
        '
        Me.btnReadRegister.Location = New System.Drawing.Point(141, 18)
        Me.btnReadRegister.Name = "btnReadRegister"
        Me.btnReadRegister.Size = New System.Drawing.Size(25, 25)
        Me.btnReadRegister.Text = "R"
        '
        'btnReadAllRegister
        '
        Me.btnReadAllRegister.Location = New System.Drawing.Point(610, 394)
        Me.btnReadAllRegister.Name = "btnReadAllRegister"
        Me.btnReadAllRegister.Size = New System.Drawing.Size(92, 25)
        Me.btnReadAllRegister.Text = "Read All Reg"
        '
        'btnWriteAllRegister
        '
        Me.btnWriteAllRegister.Location = New System.Drawing.Point(610, 421)
        Me.btnWriteAllRegister.Name = "btnWriteAllRegister"
        Me.btnWriteAllRegister.Size = New System.Drawing.Size(92, 25)
        Me.btnWriteAllRegister.Text = "Write All Reg"
        '
        'btnLoadConfigFile
        '
        Me.btnLoadConfigFile.Location = New System.Drawing.Point(610, 448)
        Me.btnLoadConfigFile.Name = "btnLoadConfigFile"
        Me.btnLoadConfigFile.Size = New System.Drawing.Size(92, 25)
        Me.btnLoadConfigFile.Text = "Load Config File"
        '
        'btnSaveConfigFile
        '
        Me.btnSaveConfigFile.Location = New System.Drawing.Point(610, 475)
        Me.btnSaveConfigFile.Name = "btnSaveConfigFile"
        Me.btnSaveConfigFile.Size = New System.Drawing.Size(92, 25)
        Me.btnSaveConfigFile.Text = "Save Config File"
        '
        'tssSync
        '
        Me.tssSync.BackColor = System.Drawing.Color.Yellow
        Me.tssSync.Location = New System.Drawing.Point(514, 484)
        Me.tssSync.Name = "tssSync"
        Me.tssSync.Size = New System.Drawing.Size(83, 20)
        Me.tssSync.Text = "Off Sync"
        Me.tssSync.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tssMessage
        '
        Me.tssMessage.BackColor = System.Drawing.Color.White
        Me.tssMessage.Location = New System.Drawing.Point(426, 509)
        Me.tssMessage.Name = "tssMessage"
        Me.tssMessage.Size = New System.Drawing.Size(171, 20)
        Me.tssMessage.Text = "Ready"
        '
        'pnlRegisterRW
        '
        Me.pnlRegisterRW.Controls.Add(Me.Label9)
        Me.pnlRegisterRW.Controls.Add(Me.Label34)
        Me.pnlRegisterRW.Controls.Add(Me.Label22)
        Me.pnlRegisterRW.Controls.Add(Me.txtRegisterAddress)
        Me.pnlRegisterRW.Controls.Add(Me.Label23)
        Me.pnlRegisterRW.Controls.Add(Me.txtRegisterData)
        Me.pnlRegisterRW.Controls.Add(Me.btnWriteRegister)
        Me.pnlRegisterRW.Controls.Add(Me.btnReadRegister)
        Me.pnlRegisterRW.Location = New System.Drawing.Point(426, 390)
        Me.pnlRegisterRW.Name = "pnlRegisterRW"
        Me.pnlRegisterRW.Size = New System.Drawing.Size(171, 45)
        '
        'btnIscale
        '
        Me.btnIscale.Location = New System.Drawing.Point(426, 446)
        Me.btnIscale.Name = "btnIscale"
        Me.btnIscale.Size = New System.Drawing.Size(80, 22)
        Me.btnIscale.Text = "Iscale && Igain"
        '
        'btnLoadStandard
        '
        Me.btnLoadStandard.Location = New System.Drawing.Point(610, 502)
        Me.btnLoadStandard.Name = "btnLoadStandard"
        Me.btnLoadStandard.Size = New System.Drawing.Size(92, 25)
        Me.btnLoadStandard.Text = "Load Standard"
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmsHelp})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        '
        'cmsHelp
        '
        Me.cmsHelp.Name = "cmsHelp"
        Me.cmsHelp.Text = "Help"
        '
        'cmsStandardDesign
        '
        Me.cmsStandardDesign.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmIR3590A1phase3p3V30ANoLLTOUTTsense, Me.tsmIR3590A3phase1p35V100ANoLLTOUTTsense, Me.tsmIR3590A6phase200A0p5mLLTOUTTsense, Me.tsbEditTextAddress, Me.tsmIR3595A6Plus21V200A0p5mLL1p35V60ANoLL, Me.tsmIR3595AGPU2bitPVID6Plus21V200A0p5mLL1p35V60ANoLL, Me.tsmIR3595AGPUPWMInterface6Plus21V200A0p5mLL1p35V60ANoLL, Me.tsmIR3595AMEM2bitPVID4Plus0132ANoLL, Me.tsmIR3595B6phase200A0p5mLLTOUTTsenseVboottoPVID, Me.tsmIR3595B6phase200A0p5mLLTOUTTsenseVRRDYonPVID, Me.tsmIR3595B8phase280A0p5mLLTOUTTsenseVRRDYonPVID})
        Me.cmsStandardDesign.Name = "cmsStandardDesign"
        Me.tsmIR3590A1phase3p3V30ANoLLTOUTTsense.Text = "IR3590A_1phase_3.3V_30A_NoLL_TOUT_Tsense"
        Me.tsmIR3590A3phase1p35V100ANoLLTOUTTsense.Text = "IR3590A_3phase_1.35V_100A_NoLL_TOUT_Tsense"
        Me.tsmIR3590A6phase200A0p5mLLTOUTTsense.Text = "IR3590A_6phase_200A_0.5mLL_TOUT_Tsense"
        Me.tsmIR3595A6Plus21V200A0p5mLL1p35V60ANoLL.Text = "IR3595A_6+2_1V_200A_0.5mLL_1.35V_60A_NoLL"
        Me.tsmIR3595AGPU2bitPVID6Plus21V200A0p5mLL1p35V60ANoLL.Text = "IR3595A_GPU_2bit_PVID_6+2_1V_200A_0.5mLL_1.35V_60A_NoLL"
        Me.tsmIR3595AGPUPWMInterface6Plus21V200A0p5mLL1p35V60ANoLL.Text = "IR3595A_GPU_PWM_Interface_6+2_1V_200A_0.5mLL_1.35V_60A_NoLL"
        Me.tsmIR3595AMEM2bitPVID4Plus0132ANoLL.Text = "IR3595A_MEM_2bit_PVID_4+0_132A_NoLL"
        Me.tsmIR3595B6phase200A0p5mLLTOUTTsenseVboottoPVID.Text = "IR3595B_6phase_200A_0.5mLL_TOUT_Tsense_Vboot_to_PVID"
        Me.tsmIR3595B6phase200A0p5mLLTOUTTsenseVRRDYonPVID.Text = "IR3595B_6phase_200A_0.5mLL_TOUT_Tsense_VRRDY_on_PVID"
        Me.tsmIR3595B8phase280A0p5mLLTOUTTsenseVRRDYonPVID.Text = "IR3595B_8phase_280A_0.5mLL_TOUT_Tsense_VRRDY_on_PVID"
        '
        'MeldaraRegisterMapUC
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.tssSync)
        Me.Controls.Add(Me.pnlRegisterRW)
        Me.Controls.Add(Me.btnIscale)
        Me.Controls.Add(Me.btnLoadStandard)
        Me.Controls.Add(Me.tssMessage)
        Me.Controls.Add(Me.btnLoadConfigFile)
        Me.Controls.Add(Me.btnWriteAllRegister)
        Me.Controls.Add(Me.btnSaveConfigFile)
        Me.Controls.Add(Me.btnReadAllRegister)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.chkExpandAll)
        Me.Controls.Add(Me.trvRegister)
        Me.Controls.Add(Me.txtTreeDescription)
        Me.Name = "MeldaraRegisterMapUC"
        Me.Size = New System.Drawing.Size(707, 532)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.nudTreeValue, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
