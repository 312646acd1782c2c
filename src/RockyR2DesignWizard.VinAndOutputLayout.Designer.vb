Partial Class RockyR2DesignWizard
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        Me.Label3.Location = New System.Drawing.Point(4, 55)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(127, 15)
        Me.Label3.TabIndex = 1100
        Me.Label3.Text = "PMBus Base Address"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'nudPMBusAddress
        Me.nudPMBusAddress.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudPMBusAddress.Hexadecimal = True
        Me.nudPMBusAddress.Location = New System.Drawing.Point(157, 54)
        Me.nudPMBusAddress.Maximum = New Decimal(New Integer() {127, 0, 0, 0})
        Me.nudPMBusAddress.Name = "nudPMBusAddress"
        Me.nudPMBusAddress.Size = New System.Drawing.Size(41, 22)
        Me.nudPMBusAddress.TabIndex = 1098
        Me.nudPMBusAddress.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudPMBusAddress.Value = New Decimal(New Integer() {64, 0, 0, 0})
        'Label13
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(127, 28)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(26, 15)
        Me.Label13.TabIndex = 1101
        Me.Label13.Text = "0 x"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label14
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(127, 56)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(26, 15)
        Me.Label14.TabIndex = 1102
        Me.Label14.Text = "0 x"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'chkEnAddrOffset
        Me.chkEnAddrOffset.AutoSize = True
        Me.chkEnAddrOffset.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkEnAddrOffset.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkEnAddrOffset.Location = New System.Drawing.Point(7, 113)
        Me.chkEnAddrOffset.Name = "chkEnAddrOffset"
        Me.chkEnAddrOffset.Size = New System.Drawing.Size(155, 19)
        Me.chkEnAddrOffset.TabIndex = 1103
        Me.chkEnAddrOffset.Text = "Enable Address Offset"
        Me.chkEnAddrOffset.UseVisualStyleBackColor = True
        'nudFsw
        Me.nudFsw.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudFsw.Location = New System.Drawing.Point(144, 54)
        Me.nudFsw.Maximum = New Decimal(New Integer() {3000, 0, 0, 0})
        Me.nudFsw.Name = "nudFsw"
        Me.nudFsw.Size = New System.Drawing.Size(65, 22)
        Me.nudFsw.TabIndex = 1107
        Me.nudFsw.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudFsw.Value = New Decimal(New Integer() {800, 0, 0, 0})
        'lblLoop1Fsw
        Me.lblLoop1Fsw.AutoSize = True
        Me.lblLoop1Fsw.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoop1Fsw.Location = New System.Drawing.Point(215, 58)
        Me.lblLoop1Fsw.Name = "lblLoop1Fsw"
        Me.lblLoop1Fsw.Size = New System.Drawing.Size(31, 15)
        Me.lblLoop1Fsw.TabIndex = 1106
        Me.lblLoop1Fsw.Text = "KHz"
        'Label9
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(26, 56)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(112, 15)
        Me.Label9.TabIndex = 1105
        Me.Label9.Text = "Switch Frequency"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'chkCDCombined
        Me.chkCDCombined.AutoSize = True
        Me.chkCDCombined.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkCDCombined.Location = New System.Drawing.Point(445, 31)
        Me.chkCDCombined.Name = "chkCDCombined"
        Me.chkCDCombined.Size = New System.Drawing.Size(195, 19)
        Me.chkCDCombined.TabIndex = 1108
        Me.chkCDCombined.Text = "Combined Switcher C+D Mode"
        Me.chkCDCombined.UseVisualStyleBackColor = True
        'chkEnableInternal5VLDO
        Me.chkEnableInternal5VLDO.AutoSize = True
        Me.chkEnableInternal5VLDO.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkEnableInternal5VLDO.Location = New System.Drawing.Point(445, 76)
        Me.chkEnableInternal5VLDO.Name = "chkEnableInternal5VLDO"
        Me.chkEnableInternal5VLDO.Size = New System.Drawing.Size(157, 19)
        Me.chkEnableInternal5VLDO.TabIndex = 1116
        Me.chkEnableInternal5VLDO.Text = "Enable internal 5V LDO "
        Me.chkEnableInternal5VLDO.UseVisualStyleBackColor = True
        'tabVinSettings
        Me.tabVinSettings.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(237, Byte), Integer))
        Me.tabVinSettings.Controls.Add(Me.Label110)
        Me.tabVinSettings.Controls.Add(Me.Label64)
        Me.tabVinSettings.Controls.Add(Me.tabVinSettingsLoops)
        Me.tabVinSettings.Location = New System.Drawing.Point(4, 40)
        Me.tabVinSettings.Name = "tabVinSettings"
        Me.tabVinSettings.Size = New System.Drawing.Size(674, 365)
        Me.tabVinSettings.TabIndex = 7
        Me.tabVinSettings.Text = "Vin Settings"
        'Label110
        Me.Label110.AutoSize = True
        Me.Label110.BackColor = System.Drawing.Color.CadetBlue
        Me.Label110.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label110.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label110.ForeColor = System.Drawing.Color.White
        Me.Label110.Location = New System.Drawing.Point(461, 244)
        Me.Label110.Name = "Label110"
        Me.Label110.Size = New System.Drawing.Size(206, 93)
        Me.Label110.TabIndex = 411
        Me.Label110.Text = "1. Select Vin" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "2. Select Vin Over Voltage " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "    Fault Response" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "3." & _
            " All Vin related settings will" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "    be automatically generated"
        'Label64
        Me.Label64.AutoSize = True
        Me.Label64.Font = New System.Drawing.Font("Lucida Sans", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label64.ForeColor = System.Drawing.Color.Teal
        Me.Label64.Location = New System.Drawing.Point(282, 11)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(105, 18)
        Me.Label64.TabIndex = 1133
        Me.Label64.Text = "Vin Settings"
        Me.Label64.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'tabVinSettingsLoops
        Me.tabVinSettingsLoops.Controls.Add(Me.tabSWAVinSettings)
        Me.tabVinSettingsLoops.Controls.Add(Me.tabSWBVinSettings)
        Me.tabVinSettingsLoops.Controls.Add(Me.tabSWCVinSettings)
        Me.tabVinSettingsLoops.Controls.Add(Me.tabSWDVinSettings)
        Me.tabVinSettingsLoops.Controls.Add(Me.tabLDOVinSettings)
        Me.tabVinSettingsLoops.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabVinSettingsLoops.Location = New System.Drawing.Point(44, 47)
        Me.tabVinSettingsLoops.Multiline = True
        Me.tabVinSettingsLoops.Name = "tabVinSettingsLoops"
        Me.tabVinSettingsLoops.SelectedIndex = 0
        Me.tabVinSettingsLoops.Size = New System.Drawing.Size(411, 290)
        Me.tabVinSettingsLoops.TabIndex = 3
        'tabSWAVinSettings
        Me.tabSWAVinSettings.BackColor = System.Drawing.Color.Azure
        Me.tabSWAVinSettings.Controls.Add(Me.picVinSettingsCopyAToOthers)
        Me.tabSWAVinSettings.Controls.Add(Me.btnVinSettingCopyAToOthers)
        Me.tabSWAVinSettings.Controls.Add(Me.Label35)
        Me.tabSWAVinSettings.Controls.Add(Me.lvwSWAVinSettings)
        Me.tabSWAVinSettings.Controls.Add(Me.cboSWAVin)
        Me.tabSWAVinSettings.Controls.Add(Me.Label15)
        Me.tabSWAVinSettings.Controls.Add(Me.cboSWAVinOVFaultResponse)
        Me.tabSWAVinSettings.Controls.Add(Me.Label115)
        Me.tabSWAVinSettings.ForeColor = System.Drawing.SystemColors.ControlText
        Me.tabSWAVinSettings.Location = New System.Drawing.Point(4, 24)
        Me.tabSWAVinSettings.Name = "tabSWAVinSettings"
        Me.tabSWAVinSettings.Padding = New System.Windows.Forms.Padding(3)
        Me.tabSWAVinSettings.Size = New System.Drawing.Size(403, 262)
        Me.tabSWAVinSettings.TabIndex = 0
        Me.tabSWAVinSettings.Text = "Switcher A"
        'picVinSettingsCopyAToOthers
        Me.picVinSettingsCopyAToOthers.BackgroundImage = My.Resources.Resources.Ok
        Me.picVinSettingsCopyAToOthers.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picVinSettingsCopyAToOthers.Location = New System.Drawing.Point(289, 235)
        Me.picVinSettingsCopyAToOthers.Name = "picVinSettingsCopyAToOthers"
        Me.picVinSettingsCopyAToOthers.Size = New System.Drawing.Size(24, 24)
        Me.picVinSettingsCopyAToOthers.TabIndex = 412
        Me.picVinSettingsCopyAToOthers.TabStop = False
        Me.picVinSettingsCopyAToOthers.Visible = False
        'btnVinSettingCopyAToOthers
        Me.btnVinSettingCopyAToOthers.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnVinSettingCopyAToOthers.Location = New System.Drawing.Point(53, 235)
        Me.btnVinSettingCopyAToOthers.Name = "btnVinSettingCopyAToOthers"
        Me.btnVinSettingCopyAToOthers.Size = New System.Drawing.Size(233, 24)
        Me.btnVinSettingCopyAToOthers.TabIndex = 411
        Me.btnVinSettingCopyAToOthers.Text = "Copy Settings to Other Switchers"
        Me.btnVinSettingCopyAToOthers.UseVisualStyleBackColor = True
        'Label35
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label35.Location = New System.Drawing.Point(140, 20)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(16, 15)
        Me.Label35.TabIndex = 410
        Me.Label35.Text = "V"
        'lvwSWAVinSettings
        Me.lvwSWAVinSettings.Alignment = System.Windows.Forms.ListViewAlignment.Left
        Me.lvwSWAVinSettings.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lvwSWAVinSettings.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader7, Me.ColumnHeader8})
        Me.lvwSWAVinSettings.GridLines = True
        Me.lvwSWAVinSettings.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvwSWAVinSettings.Location = New System.Drawing.Point(54, 70)
        Me.lvwSWAVinSettings.Name = "lvwSWAVinSettings"
        Me.lvwSWAVinSettings.Size = New System.Drawing.Size(296, 163)
        Me.lvwSWAVinSettings.TabIndex = 409
        Me.lvwSWAVinSettings.UseCompatibleStateImageBehavior = False
        Me.lvwSWAVinSettings.View = System.Windows.Forms.View.Details
        'ColumnHeader7
        Me.ColumnHeader7.Text = "Vin Settings"
        Me.ColumnHeader7.Width = 200
        'ColumnHeader8
        Me.ColumnHeader8.Text = "Value"
        Me.ColumnHeader8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader8.Width = 90
        'cboSWAVin
        Me.cboSWAVin.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cboSWAVin.FormattingEnabled = True
        Me.cboSWAVin.Items.AddRange(New Object() {"12", "9", "5", "5-12"})
        Me.cboSWAVin.Location = New System.Drawing.Point(70, 17)
        Me.cboSWAVin.Name = "cboSWAVin"
        Me.cboSWAVin.Size = New System.Drawing.Size(64, 23)
        Me.cboSWAVin.TabIndex = 408
        'Label15
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(37, 20)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(28, 15)
        Me.Label15.TabIndex = 407
        Me.Label15.Text = "Vin"
        'cboSWAVinOVFaultResponse
        Me.cboSWAVinOVFaultResponse.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cboSWAVinOVFaultResponse.FormattingEnabled = True
        Me.cboSWAVinOVFaultResponse.Items.AddRange(New Object() {"Ignore", "Shutdown"})
        Me.cboSWAVinOVFaultResponse.Location = New System.Drawing.Point(225, 40)
        Me.cboSWAVinOVFaultResponse.Name = "cboSWAVinOVFaultResponse"
        Me.cboSWAVinOVFaultResponse.Size = New System.Drawing.Size(171, 23)
        Me.cboSWAVinOVFaultResponse.TabIndex = 374
        'Label115
        Me.Label115.AutoSize = True
        Me.Label115.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label115.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label115.Location = New System.Drawing.Point(3, 43)
        Me.Label115.Name = "Label115"
        Me.Label115.Size = New System.Drawing.Size(216, 15)
        Me.Label115.TabIndex = 371
        Me.Label115.Text = "Vin Over Voltage Fault Response"
        'tabSWBVinSettings
        Me.tabSWBVinSettings.BackColor = System.Drawing.Color.Azure
        Me.tabSWBVinSettings.Controls.Add(Me.Label36)
        Me.tabSWBVinSettings.Controls.Add(Me.lvwSWBVinSettings)
        Me.tabSWBVinSettings.Controls.Add(Me.cboSWBVin)
        Me.tabSWBVinSettings.Controls.Add(Me.Label16)
        Me.tabSWBVinSettings.Controls.Add(Me.cboSWBVinOVFaultResponse)
        Me.tabSWBVinSettings.Controls.Add(Me.Label116)
        Me.tabSWBVinSettings.ForeColor = System.Drawing.SystemColors.ControlText
        Me.tabSWBVinSettings.Location = New System.Drawing.Point(4, 24)
        Me.tabSWBVinSettings.Name = "tabSWBVinSettings"
        Me.tabSWBVinSettings.Padding = New System.Windows.Forms.Padding(3)
        Me.tabSWBVinSettings.Size = New System.Drawing.Size(403, 262)
        Me.tabSWBVinSettings.TabIndex = 1
        Me.tabSWBVinSettings.Text = "Switcher B"
        'Label36
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label36.Location = New System.Drawing.Point(140, 20)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(16, 15)
        Me.Label36.TabIndex = 411
        Me.Label36.Text = "V"
        'lvwSWBVinSettings
        Me.lvwSWBVinSettings.Alignment = System.Windows.Forms.ListViewAlignment.Left
        Me.lvwSWBVinSettings.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lvwSWBVinSettings.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader9, Me.ColumnHeader10})
        Me.lvwSWBVinSettings.GridLines = True
        Me.lvwSWBVinSettings.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvwSWBVinSettings.Location = New System.Drawing.Point(54, 70)
        Me.lvwSWBVinSettings.Name = "lvwSWBVinSettings"
        Me.lvwSWBVinSettings.Size = New System.Drawing.Size(296, 162)
        Me.lvwSWBVinSettings.TabIndex = 410
        Me.lvwSWBVinSettings.UseCompatibleStateImageBehavior = False
        Me.lvwSWBVinSettings.View = System.Windows.Forms.View.Details
        'ColumnHeader9
        Me.ColumnHeader9.Text = "Vin Settings"
        Me.ColumnHeader9.Width = 200
        'ColumnHeader10
        Me.ColumnHeader10.Text = "Value"
        Me.ColumnHeader10.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader10.Width = 90
        'cboSWBVin
        Me.cboSWBVin.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cboSWBVin.FormattingEnabled = True
        Me.cboSWBVin.Items.AddRange(New Object() {"12", "9", "5", "5-12"})
        Me.cboSWBVin.Location = New System.Drawing.Point(70, 17)
        Me.cboSWBVin.Name = "cboSWBVin"
        Me.cboSWBVin.Size = New System.Drawing.Size(64, 23)
        Me.cboSWBVin.TabIndex = 408
        'Label16
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(37, 20)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(28, 15)
        Me.Label16.TabIndex = 407
        Me.Label16.Text = "Vin"
        'cboSWBVinOVFaultResponse
        Me.cboSWBVinOVFaultResponse.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cboSWBVinOVFaultResponse.FormattingEnabled = True
        Me.cboSWBVinOVFaultResponse.Items.AddRange(New Object() {"Ignore", "Shutdown"})
        Me.cboSWBVinOVFaultResponse.Location = New System.Drawing.Point(225, 40)
        Me.cboSWBVinOVFaultResponse.Name = "cboSWBVinOVFaultResponse"
        Me.cboSWBVinOVFaultResponse.Size = New System.Drawing.Size(171, 23)
        Me.cboSWBVinOVFaultResponse.TabIndex = 402
        'Label116
        Me.Label116.AutoSize = True
        Me.Label116.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label116.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label116.Location = New System.Drawing.Point(3, 43)
        Me.Label116.Name = "Label116"
        Me.Label116.Size = New System.Drawing.Size(216, 15)
        Me.Label116.TabIndex = 399
        Me.Label116.Text = "Vin Over Voltage Fault Response"
        'tabSWCVinSettings
        Me.tabSWCVinSettings.BackColor = System.Drawing.Color.Azure
        Me.tabSWCVinSettings.Controls.Add(Me.Label37)
        Me.tabSWCVinSettings.Controls.Add(Me.lvwSWCVinSettings)
        Me.tabSWCVinSettings.Controls.Add(Me.cboSWCVin)
        Me.tabSWCVinSettings.Controls.Add(Me.Label17)
        Me.tabSWCVinSettings.Controls.Add(Me.cboSWCVinOVFaultResponse)
        Me.tabSWCVinSettings.Controls.Add(Me.Label117)
        Me.tabSWCVinSettings.Location = New System.Drawing.Point(4, 24)
        Me.tabSWCVinSettings.Name = "tabSWCVinSettings"
        Me.tabSWCVinSettings.Size = New System.Drawing.Size(403, 262)
        Me.tabSWCVinSettings.TabIndex = 2
        Me.tabSWCVinSettings.Text = "Switcher C"
        'Label37
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label37.Location = New System.Drawing.Point(140, 20)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(16, 15)
        Me.Label37.TabIndex = 418
        Me.Label37.Text = "V"
        'lvwSWCVinSettings
        Me.lvwSWCVinSettings.Alignment = System.Windows.Forms.ListViewAlignment.Left
        Me.lvwSWCVinSettings.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lvwSWCVinSettings.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader11, Me.ColumnHeader12})
        Me.lvwSWCVinSettings.GridLines = True
        Me.lvwSWCVinSettings.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvwSWCVinSettings.Location = New System.Drawing.Point(54, 70)
        Me.lvwSWCVinSettings.Name = "lvwSWCVinSettings"
        Me.lvwSWCVinSettings.Size = New System.Drawing.Size(296, 162)
        Me.lvwSWCVinSettings.TabIndex = 417
        Me.lvwSWCVinSettings.UseCompatibleStateImageBehavior = False
        Me.lvwSWCVinSettings.View = System.Windows.Forms.View.Details
        'ColumnHeader11
        Me.ColumnHeader11.Text = "Vin Settings"
        Me.ColumnHeader11.Width = 200
        'ColumnHeader12
        Me.ColumnHeader12.Text = "Value"
        Me.ColumnHeader12.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader12.Width = 90
        'cboSWCVin
        Me.cboSWCVin.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cboSWCVin.FormattingEnabled = True
        Me.cboSWCVin.Items.AddRange(New Object() {"12", "9", "5", "5-12"})
        Me.cboSWCVin.Location = New System.Drawing.Point(70, 17)
        Me.cboSWCVin.Name = "cboSWCVin"
        Me.cboSWCVin.Size = New System.Drawing.Size(64, 23)
        Me.cboSWCVin.TabIndex = 416
        'Label17
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label17.Location = New System.Drawing.Point(37, 20)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(28, 15)
        Me.Label17.TabIndex = 415
        Me.Label17.Text = "Vin"
        'cboSWCVinOVFaultResponse
        Me.cboSWCVinOVFaultResponse.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cboSWCVinOVFaultResponse.FormattingEnabled = True
        Me.cboSWCVinOVFaultResponse.Items.AddRange(New Object() {"Ignore", "Shutdown"})
        Me.cboSWCVinOVFaultResponse.Location = New System.Drawing.Point(225, 40)
        Me.cboSWCVinOVFaultResponse.Name = "cboSWCVinOVFaultResponse"
        Me.cboSWCVinOVFaultResponse.Size = New System.Drawing.Size(171, 23)
        Me.cboSWCVinOVFaultResponse.TabIndex = 414
        'Label117
        Me.Label117.AutoSize = True
        Me.Label117.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label117.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label117.Location = New System.Drawing.Point(3, 43)
        Me.Label117.Name = "Label117"
        Me.Label117.Size = New System.Drawing.Size(216, 15)
        Me.Label117.TabIndex = 413
        Me.Label117.Text = "Vin Over Voltage Fault Response"
        'tabSWDVinSettings
        Me.tabSWDVinSettings.BackColor = System.Drawing.Color.Azure
        Me.tabSWDVinSettings.Controls.Add(Me.lblSWDWarning)
        Me.tabSWDVinSettings.Controls.Add(Me.Label38)
        Me.tabSWDVinSettings.Controls.Add(Me.lvwSWDVinSettings)
        Me.tabSWDVinSettings.Controls.Add(Me.cboSWDVin)
        Me.tabSWDVinSettings.Controls.Add(Me.Label31)
        Me.tabSWDVinSettings.Controls.Add(Me.cboSWDVinOVFaultResponse)
        Me.tabSWDVinSettings.Controls.Add(Me.Label118)
        Me.tabSWDVinSettings.Location = New System.Drawing.Point(4, 24)
        Me.tabSWDVinSettings.Name = "tabSWDVinSettings"
        Me.tabSWDVinSettings.Size = New System.Drawing.Size(403, 262)
        Me.tabSWDVinSettings.TabIndex = 3
        Me.tabSWDVinSettings.Text = "Switcher D"
        'lblSWDWarning
        Me.lblSWDWarning.AutoSize = True
        Me.lblSWDWarning.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSWDWarning.ForeColor = System.Drawing.Color.Red
        Me.lblSWDWarning.Location = New System.Drawing.Point(110, 92)
        Me.lblSWDWarning.Name = "lblSWDWarning"
        Me.lblSWDWarning.Size = New System.Drawing.Size(179, 30)
        Me.lblSWDWarning.TabIndex = 427
        Me.lblSWDWarning.Text = "In C+D Mode, please use " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "settings on Swticher C tab."
        Me.lblSWDWarning.Visible = False
        'Label38
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label38.Location = New System.Drawing.Point(140, 20)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(16, 15)
        Me.Label38.TabIndex = 426
        Me.Label38.Text = "V"
        'lvwSWDVinSettings
        Me.lvwSWDVinSettings.Alignment = System.Windows.Forms.ListViewAlignment.Left
        Me.lvwSWDVinSettings.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lvwSWDVinSettings.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader13, Me.ColumnHeader14})
        Me.lvwSWDVinSettings.GridLines = True
        Me.lvwSWDVinSettings.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvwSWDVinSettings.Location = New System.Drawing.Point(54, 70)
        Me.lvwSWDVinSettings.Name = "lvwSWDVinSettings"
        Me.lvwSWDVinSettings.Size = New System.Drawing.Size(296, 162)
        Me.lvwSWDVinSettings.TabIndex = 425
        Me.lvwSWDVinSettings.UseCompatibleStateImageBehavior = False
        Me.lvwSWDVinSettings.View = System.Windows.Forms.View.Details
        'ColumnHeader13
        Me.ColumnHeader13.Text = "Vin Settings"
        Me.ColumnHeader13.Width = 200
        'ColumnHeader14
        Me.ColumnHeader14.Text = "Value"
        Me.ColumnHeader14.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader14.Width = 90
        'cboSWDVin
        Me.cboSWDVin.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cboSWDVin.FormattingEnabled = True
        Me.cboSWDVin.Items.AddRange(New Object() {"12", "9", "5", "5-12"})
        Me.cboSWDVin.Location = New System.Drawing.Point(70, 17)
        Me.cboSWDVin.Name = "cboSWDVin"
        Me.cboSWDVin.Size = New System.Drawing.Size(64, 23)
        Me.cboSWDVin.TabIndex = 424
        'Label31
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label31.Location = New System.Drawing.Point(37, 20)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(28, 15)
        Me.Label31.TabIndex = 423
        Me.Label31.Text = "Vin"
        'cboSWDVinOVFaultResponse
        Me.cboSWDVinOVFaultResponse.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cboSWDVinOVFaultResponse.FormattingEnabled = True
        Me.cboSWDVinOVFaultResponse.Items.AddRange(New Object() {"Ignore", "Shutdown"})
        Me.cboSWDVinOVFaultResponse.Location = New System.Drawing.Point(225, 40)
        Me.cboSWDVinOVFaultResponse.Name = "cboSWDVinOVFaultResponse"
        Me.cboSWDVinOVFaultResponse.Size = New System.Drawing.Size(171, 23)
        Me.cboSWDVinOVFaultResponse.TabIndex = 422
        'Label118
        Me.Label118.AutoSize = True
        Me.Label118.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label118.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label118.Location = New System.Drawing.Point(3, 43)
        Me.Label118.Name = "Label118"
        Me.Label118.Size = New System.Drawing.Size(216, 15)
        Me.Label118.TabIndex = 421
        Me.Label118.Text = "Vin Over Voltage Fault Response"
        'tabLDOVinSettings
        Me.tabLDOVinSettings.BackColor = System.Drawing.Color.Azure
        Me.tabLDOVinSettings.Controls.Add(Me.nudLDOVin)
        Me.tabLDOVinSettings.Controls.Add(Me.Label97)
        Me.tabLDOVinSettings.Controls.Add(Me.lvwLDOVinSettings)
        Me.tabLDOVinSettings.Controls.Add(Me.Label98)
        Me.tabLDOVinSettings.Location = New System.Drawing.Point(4, 24)
        Me.tabLDOVinSettings.Name = "tabLDOVinSettings"
        Me.tabLDOVinSettings.Size = New System.Drawing.Size(403, 262)
        Me.tabLDOVinSettings.TabIndex = 4
        Me.tabLDOVinSettings.Text = "LDO"
        'nudLDOVin
        Me.nudLDOVin.DecimalPlaces = 3
        Me.nudLDOVin.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudLDOVin.Increment = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.nudLDOVin.Location = New System.Drawing.Point(70, 17)
        Me.nudLDOVin.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.nudLDOVin.Name = "nudLDOVin"
        Me.nudLDOVin.Size = New System.Drawing.Size(76, 23)
        Me.nudLDOVin.TabIndex = 434
        Me.nudLDOVin.Value = New Decimal(New Integer() {1, 0, 0, 0})
        'Label97
        Me.Label97.AutoSize = True
        Me.Label97.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label97.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label97.Location = New System.Drawing.Point(152, 20)
        Me.Label97.Name = "Label97"
        Me.Label97.Size = New System.Drawing.Size(16, 15)
        Me.Label97.TabIndex = 432
        Me.Label97.Text = "V"
        'lvwLDOVinSettings
        Me.lvwLDOVinSettings.Alignment = System.Windows.Forms.ListViewAlignment.Left
        Me.lvwLDOVinSettings.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lvwLDOVinSettings.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader15, Me.ColumnHeader16})
        Me.lvwLDOVinSettings.GridLines = True
        Me.lvwLDOVinSettings.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvwLDOVinSettings.Location = New System.Drawing.Point(40, 70)
        Me.lvwLDOVinSettings.Name = "lvwLDOVinSettings"
        Me.lvwLDOVinSettings.Size = New System.Drawing.Size(311, 162)
        Me.lvwLDOVinSettings.TabIndex = 431
        Me.lvwLDOVinSettings.UseCompatibleStateImageBehavior = False
        Me.lvwLDOVinSettings.View = System.Windows.Forms.View.Details
        'ColumnHeader15
        Me.ColumnHeader15.Text = "Vin Settings"
        Me.ColumnHeader15.Width = 220
        'ColumnHeader16
        Me.ColumnHeader16.Text = "Value"
        Me.ColumnHeader16.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader16.Width = 90
        'Label98
        Me.Label98.AutoSize = True
        Me.Label98.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label98.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label98.Location = New System.Drawing.Point(37, 20)
        Me.Label98.Name = "Label98"
        Me.Label98.Size = New System.Drawing.Size(28, 15)
        Me.Label98.TabIndex = 429
        Me.Label98.Text = "Vin"
        'tabExtPSOnSWA
        Me.tabExtPSOnSWA.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(237, Byte), Integer))
        Me.tabExtPSOnSWA.Controls.Add(Me.lblSWAExtWarning)
        Me.tabExtPSOnSWA.Controls.Add(Me.Label60)
        Me.tabExtPSOnSWA.Controls.Add(Me.grpIoutSenseSettings)
        Me.tabExtPSOnSWA.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabExtPSOnSWA.Location = New System.Drawing.Point(4, 40)
        Me.tabExtPSOnSWA.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.tabExtPSOnSWA.Name = "tabExtPSOnSWA"
        Me.tabExtPSOnSWA.Size = New System.Drawing.Size(674, 365)
        Me.tabExtPSOnSWA.TabIndex = 2
        Me.tabExtPSOnSWA.Text = "External Power Stage on Switcher A"
        'lblSWAExtWarning
        Me.lblSWAExtWarning.AutoSize = True
        Me.lblSWAExtWarning.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSWAExtWarning.ForeColor = System.Drawing.Color.Red
        Me.lblSWAExtWarning.Location = New System.Drawing.Point(153, 346)
        Me.lblSWAExtWarning.Name = "lblSWAExtWarning"
        Me.lblSWAExtWarning.Size = New System.Drawing.Size(361, 30)
        Me.lblSWAExtWarning.TabIndex = 1000
        Me.lblSWAExtWarning.Text = "Settings only available for using external driver for SWA." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Please click on Next to continue."
        Me.lblSWAExtWarning.Visible = False
        'Label60
        Me.Label60.AutoSize = True
        Me.Label60.Font = New System.Drawing.Font("Lucida Sans", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label60.ForeColor = System.Drawing.Color.Teal
        Me.Label60.Location = New System.Drawing.Point(188, 4)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(298, 18)
        Me.Label60.TabIndex = 1130
        Me.Label60.Text = "External Power Stage on Switcher A"
        Me.Label60.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'grpIoutSenseSettings
        Me.grpIoutSenseSettings.Controls.Add(Me.cboEXTSWAMaxIout)
        Me.grpIoutSenseSettings.Controls.Add(Me.lblRdson1V8)
        Me.grpIoutSenseSettings.Controls.Add(Me.lblSWAExtCsenUnit)
        Me.grpIoutSenseSettings.Controls.Add(Me.cboSWAExtCsen)
        Me.grpIoutSenseSettings.Controls.Add(Me.lblSWAExtRsen)
        Me.grpIoutSenseSettings.Controls.Add(Me.lblSWAExtLUnit)
        Me.grpIoutSenseSettings.Controls.Add(Me.nudSWAExtInductor)
        Me.grpIoutSenseSettings.Controls.Add(Me.lblSWAExtDCRUnit)
        Me.grpIoutSenseSettings.Controls.Add(Me.nudSWAExtDCR)
        Me.grpIoutSenseSettings.Controls.Add(Me.lblRecommandedPS)
        Me.grpIoutSenseSettings.Controls.Add(Me.Label4)
        Me.grpIoutSenseSettings.Controls.Add(Me.lblPowerStages)
        Me.grpIoutSenseSettings.Controls.Add(Me.picSenseMode)
        Me.grpIoutSenseSettings.Controls.Add(Me.Label132)
        Me.grpIoutSenseSettings.Controls.Add(Me.radRdson)
        Me.grpIoutSenseSettings.Controls.Add(Me.radDCR)
        Me.grpIoutSenseSettings.Controls.Add(Me.Label130)
        Me.grpIoutSenseSettings.Controls.Add(Me.Label131)
        Me.grpIoutSenseSettings.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpIoutSenseSettings.ForeColor = System.Drawing.Color.Teal
        Me.grpIoutSenseSettings.Location = New System.Drawing.Point(22, 24)
        Me.grpIoutSenseSettings.Name = "grpIoutSenseSettings"
        Me.grpIoutSenseSettings.Size = New System.Drawing.Size(631, 319)
        Me.grpIoutSenseSettings.TabIndex = 1124
        Me.grpIoutSenseSettings.TabStop = False
        Me.grpIoutSenseSettings.Text = "Iout Sense"
        'cboEXTSWAMaxIout
        Me.cboEXTSWAMaxIout.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboEXTSWAMaxIout.FormattingEnabled = True
        Me.cboEXTSWAMaxIout.Items.AddRange(New Object() {"10", "15", "20", "25", "30", "35", "40", "45", "50"})
        Me.cboEXTSWAMaxIout.Location = New System.Drawing.Point(508, 27)
        Me.cboEXTSWAMaxIout.Name = "cboEXTSWAMaxIout"
        Me.cboEXTSWAMaxIout.Size = New System.Drawing.Size(47, 23)
        Me.cboEXTSWAMaxIout.TabIndex = 1001
        Me.cboEXTSWAMaxIout.Text = "10"
        'lblRdson1V8
        Me.lblRdson1V8.AutoSize = True
        Me.lblRdson1V8.BackColor = System.Drawing.Color.CadetBlue
        Me.lblRdson1V8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblRdson1V8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRdson1V8.ForeColor = System.Drawing.Color.White
        Me.lblRdson1V8.Location = New System.Drawing.Point(251, 285)
        Me.lblRdson1V8.Name = "lblRdson1V8"
        Me.lblRdson1V8.Size = New System.Drawing.Size(108, 15)
        Me.lblRdson1V8.TabIndex = 1000
        Me.lblRdson1V8.Text = "Linked to Pin 21 1V8"
        'lblSWAExtCsenUnit
        Me.lblSWAExtCsenUnit.AutoSize = True
        Me.lblSWAExtCsenUnit.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSWAExtCsenUnit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSWAExtCsenUnit.Location = New System.Drawing.Point(355, 144)
        Me.lblSWAExtCsenUnit.Name = "lblSWAExtCsenUnit"
        Me.lblSWAExtCsenUnit.Size = New System.Drawing.Size(20, 14)
        Me.lblSWAExtCsenUnit.TabIndex = 999
        Me.lblSWAExtCsenUnit.Text = "uF"
        'cboSWAExtCsen
        Me.cboSWAExtCsen.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboSWAExtCsen.FormattingEnabled = True
        Me.cboSWAExtCsen.Location = New System.Drawing.Point(304, 140)
        Me.cboSWAExtCsen.Name = "cboSWAExtCsen"
        Me.cboSWAExtCsen.Size = New System.Drawing.Size(50, 22)
        Me.cboSWAExtCsen.TabIndex = 998
        'lblSWAExtRsen
        Me.lblSWAExtRsen.AutoSize = True
        Me.lblSWAExtRsen.BackColor = System.Drawing.Color.LightSkyBlue
        Me.lblSWAExtRsen.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSWAExtRsen.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSWAExtRsen.Location = New System.Drawing.Point(246, 136)
        Me.lblSWAExtRsen.Name = "lblSWAExtRsen"
        Me.lblSWAExtRsen.Size = New System.Drawing.Size(48, 14)
        Me.lblSWAExtRsen.TabIndex = 997
        Me.lblSWAExtRsen.Text = "1.29 kΩ"
        'lblSWAExtLUnit
        Me.lblSWAExtLUnit.AutoSize = True
        Me.lblSWAExtLUnit.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSWAExtLUnit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSWAExtLUnit.Location = New System.Drawing.Point(291, 44)
        Me.lblSWAExtLUnit.Name = "lblSWAExtLUnit"
        Me.lblSWAExtLUnit.Size = New System.Drawing.Size(22, 14)
        Me.lblSWAExtLUnit.TabIndex = 996
        Me.lblSWAExtLUnit.Text = "uH"
        'nudSWAExtInductor
        Me.nudSWAExtInductor.DecimalPlaces = 2
        Me.nudSWAExtInductor.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudSWAExtInductor.Location = New System.Drawing.Point(232, 41)
        Me.nudSWAExtInductor.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.nudSWAExtInductor.Name = "nudSWAExtInductor"
        Me.nudSWAExtInductor.Size = New System.Drawing.Size(58, 20)
        Me.nudSWAExtInductor.TabIndex = 995
        Me.nudSWAExtInductor.Value = New Decimal(New Integer() {13, 0, 0, 0})
        'lblSWAExtDCRUnit
        Me.lblSWAExtDCRUnit.AutoSize = True
        Me.lblSWAExtDCRUnit.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSWAExtDCRUnit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSWAExtDCRUnit.Location = New System.Drawing.Point(389, 53)
        Me.lblSWAExtDCRUnit.Name = "lblSWAExtDCRUnit"
        Me.lblSWAExtDCRUnit.Size = New System.Drawing.Size(24, 14)
        Me.lblSWAExtDCRUnit.TabIndex = 994
        Me.lblSWAExtDCRUnit.Text = "mΩ"
        'nudSWAExtDCR
        Me.nudSWAExtDCR.DecimalPlaces = 1
        Me.nudSWAExtDCR.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudSWAExtDCR.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudSWAExtDCR.Location = New System.Drawing.Point(335, 50)
        Me.nudSWAExtDCR.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.nudSWAExtDCR.Minimum = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudSWAExtDCR.Name = "nudSWAExtDCR"
        Me.nudSWAExtDCR.Size = New System.Drawing.Size(53, 20)
        Me.nudSWAExtDCR.TabIndex = 395
        Me.nudSWAExtDCR.Value = New Decimal(New Integer() {13, 0, 0, 0})
        'lblRecommandedPS
        Me.lblRecommandedPS.AutoSize = True
        Me.lblRecommandedPS.BackColor = System.Drawing.Color.LightSkyBlue
        Me.lblRecommandedPS.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRecommandedPS.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblRecommandedPS.Location = New System.Drawing.Point(443, 142)
        Me.lblRecommandedPS.Name = "lblRecommandedPS"
        Me.lblRecommandedPS.Size = New System.Drawing.Size(51, 15)
        Me.lblRecommandedPS.TabIndex = 394
        Me.lblRecommandedPS.Text = "IR3550"
        'Label4
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(440, 123)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(186, 15)
        Me.Label4.TabIndex = 393
        Me.Label4.Text = "Recommended Power Stage"
        'lblPowerStages
        Me.lblPowerStages.AutoSize = True
        Me.lblPowerStages.BackColor = System.Drawing.Color.LightSkyBlue
        Me.lblPowerStages.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPowerStages.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPowerStages.Location = New System.Drawing.Point(226, 159)
        Me.lblPowerStages.Name = "lblPowerStages"
        Me.lblPowerStages.Size = New System.Drawing.Size(51, 15)
        Me.lblPowerStages.TabIndex = 392
        Me.lblPowerStages.Text = "IR3550"
        'picSenseMode
        Me.picSenseMode.BackColor = System.Drawing.Color.Azure
        Me.picSenseMode.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picSenseMode.InitialImage = Nothing
        Me.picSenseMode.Location = New System.Drawing.Point(9, 23)
        Me.picSenseMode.Name = "picSenseMode"
        Me.picSenseMode.Size = New System.Drawing.Size(424, 282)
        Me.picSenseMode.TabIndex = 391
        Me.picSenseMode.TabStop = False
        'Label132
        Me.Label132.AutoSize = True
        Me.Label132.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label132.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label132.Location = New System.Drawing.Point(444, 74)
        Me.Label132.Name = "Label132"
        Me.Label132.Size = New System.Drawing.Size(90, 15)
        Me.Label132.TabIndex = 390
        Me.Label132.Text = "Sensing Mode"
        'radRdson
        Me.radRdson.AutoSize = True
        Me.radRdson.Checked = True
        Me.radRdson.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radRdson.ForeColor = System.Drawing.Color.Black
        Me.radRdson.Location = New System.Drawing.Point(540, 93)
        Me.radRdson.Name = "radRdson"
        Me.radRdson.Size = New System.Drawing.Size(62, 19)
        Me.radRdson.TabIndex = 389
        Me.radRdson.TabStop = True
        Me.radRdson.Text = "Rdson"
        Me.radRdson.UseVisualStyleBackColor = True
        'radDCR
        Me.radDCR.AutoSize = True
        Me.radDCR.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radDCR.ForeColor = System.Drawing.Color.Black
        Me.radDCR.Location = New System.Drawing.Point(540, 72)
        Me.radDCR.Name = "radDCR"
        Me.radDCR.Size = New System.Drawing.Size(50, 19)
        Me.radDCR.TabIndex = 388
        Me.radDCR.Text = "DCR"
        Me.radDCR.UseVisualStyleBackColor = True
        'Label130
        Me.Label130.AutoSize = True
        Me.Label130.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label130.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label130.Location = New System.Drawing.Point(561, 30)
        Me.Label130.Name = "Label130"
        Me.Label130.Size = New System.Drawing.Size(16, 15)
        Me.Label130.TabIndex = 387
        Me.Label130.Text = "A"
        'Label131
        Me.Label131.AutoSize = True
        Me.Label131.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label131.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label131.Location = New System.Drawing.Point(443, 29)
        Me.Label131.Name = "Label131"
        Me.Label131.Size = New System.Drawing.Size(59, 15)
        Me.Label131.TabIndex = 385
        Me.Label131.Text = "Max Iout"
        'tabOutputSettings
        Me.tabOutputSettings.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(237, Byte), Integer))
        Me.tabOutputSettings.Controls.Add(Me.Label61)
        Me.tabOutputSettings.Controls.Add(Me.tabVoutLoops)
        Me.tabOutputSettings.Location = New System.Drawing.Point(4, 40)
        Me.tabOutputSettings.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.tabOutputSettings.Name = "tabOutputSettings"
        Me.tabOutputSettings.Size = New System.Drawing.Size(674, 365)
        Me.tabOutputSettings.TabIndex = 3
        Me.tabOutputSettings.Text = "Output Settings"
        'Label61
        Me.Label61.AutoSize = True
        Me.Label61.Font = New System.Drawing.Font("Lucida Sans", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label61.ForeColor = System.Drawing.Color.Teal
        Me.Label61.Location = New System.Drawing.Point(269, 7)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(137, 18)
        Me.Label61.TabIndex = 1131
        Me.Label61.Text = "Output Settings" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.Label61.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'tabVoutLoops
        Me.tabVoutLoops.Controls.Add(Me.tabSWAOutput)
        Me.tabVoutLoops.Controls.Add(Me.TabSWBOutput)
        Me.tabVoutLoops.Controls.Add(Me.TabSWCOutput)
        Me.tabVoutLoops.Controls.Add(Me.TabSWDOutput)
        Me.tabVoutLoops.Controls.Add(Me.tabLDOOutput)
        Me.tabVoutLoops.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabVoutLoops.Location = New System.Drawing.Point(66, 37)
        Me.tabVoutLoops.Multiline = True
        Me.tabVoutLoops.Name = "tabVoutLoops"
        Me.tabVoutLoops.SelectedIndex = 0
        Me.tabVoutLoops.Size = New System.Drawing.Size(539, 325)
        Me.tabVoutLoops.TabIndex = 0
        'tabSWAOutput
        Me.tabSWAOutput.BackColor = System.Drawing.Color.Azure
        Me.tabSWAOutput.Controls.Add(Me.picSWAVoutDivider)
        Me.tabSWAOutput.Controls.Add(Me.lblSWAExtMaxIoutMsg)
        Me.tabSWAOutput.Controls.Add(Me.Label23)
        Me.tabSWAOutput.Controls.Add(Me.nudSWAMaxIout)
        Me.tabSWAOutput.Controls.Add(Me.Label24)
        Me.tabSWAOutput.Controls.Add(Me.radSWAScaleLoop0p5)
        Me.tabSWAOutput.Controls.Add(Me.radSWAScaleLoop1)
        Me.tabSWAOutput.Controls.Add(Me.Label129)
        Me.tabSWAOutput.Controls.Add(Me.lvwSWAOutputSettings)
        Me.tabSWAOutput.Controls.Add(Me.lblSWAVoutCommandUnit)
        Me.tabSWAOutput.Controls.Add(Me.nudSWAVoutCommand)
        Me.tabSWAOutput.Controls.Add(Me.lblSWAVout)
        Me.tabSWAOutput.ForeColor = System.Drawing.SystemColors.ControlText
        Me.tabSWAOutput.Location = New System.Drawing.Point(4, 24)
        Me.tabSWAOutput.Name = "tabSWAOutput"
        Me.tabSWAOutput.Padding = New System.Windows.Forms.Padding(3)
        Me.tabSWAOutput.Size = New System.Drawing.Size(531, 297)
        Me.tabSWAOutput.TabIndex = 0
        Me.tabSWAOutput.Text = "Switcher A"
        'picSWAVoutDivider
        Me.picSWAVoutDivider.BackColor = System.Drawing.Color.White
        Me.picSWAVoutDivider.BackgroundImage = My.Resources.Resources.RockyVoutDivider
        Me.picSWAVoutDivider.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.picSWAVoutDivider.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picSWAVoutDivider.Location = New System.Drawing.Point(23, 144)
        Me.picSWAVoutDivider.Name = "picSWAVoutDivider"
        Me.picSWAVoutDivider.Size = New System.Drawing.Size(169, 147)
        Me.picSWAVoutDivider.TabIndex = 1139
        Me.picSWAVoutDivider.TabStop = False
        Me.picSWAVoutDivider.Visible = False
        'lblSWAExtMaxIoutMsg
        Me.lblSWAExtMaxIoutMsg.AutoSize = True
        Me.lblSWAExtMaxIoutMsg.BackColor = System.Drawing.Color.CadetBlue
        Me.lblSWAExtMaxIoutMsg.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblSWAExtMaxIoutMsg.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSWAExtMaxIoutMsg.ForeColor = System.Drawing.Color.White
        Me.lblSWAExtMaxIoutMsg.Location = New System.Drawing.Point(23, 100)
        Me.lblSWAExtMaxIoutMsg.Name = "lblSWAExtMaxIoutMsg"
        Me.lblSWAExtMaxIoutMsg.Size = New System.Drawing.Size(169, 41)
        Me.lblSWAExtMaxIoutMsg.TabIndex = 1138
        Me.lblSWAExtMaxIoutMsg.Text = "Max Iout for Switcher A " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "with external driver is " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "set at previous step."
        Me.lblSWAExtMaxIoutMsg.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblSWAExtMaxIoutMsg.Visible = False
        'Label23
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(178, 77)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(16, 15)
        Me.Label23.TabIndex = 337
        Me.Label23.Text = "A"
        'nudSWAMaxIout
        Me.nudSWAMaxIout.DecimalPlaces = 2
        Me.nudSWAMaxIout.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudSWAMaxIout.Location = New System.Drawing.Point(88, 74)
        Me.nudSWAMaxIout.Maximum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nudSWAMaxIout.Name = "nudSWAMaxIout"
        Me.nudSWAMaxIout.Size = New System.Drawing.Size(86, 23)
        Me.nudSWAMaxIout.TabIndex = 336
        'Label24
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(20, 77)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(62, 15)
        Me.Label24.TabIndex = 335
        Me.Label24.Text = "Max Iout"
        'radSWAScaleLoop0p5
        Me.radSWAScaleLoop0p5.AutoSize = True
        Me.radSWAScaleLoop0p5.Enabled = False
        Me.radSWAScaleLoop0p5.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radSWAScaleLoop0p5.Location = New System.Drawing.Point(176, 16)
        Me.radSWAScaleLoop0p5.Name = "radSWAScaleLoop0p5"
        Me.radSWAScaleLoop0p5.Size = New System.Drawing.Size(45, 19)
        Me.radSWAScaleLoop0p5.TabIndex = 67
        Me.radSWAScaleLoop0p5.TabStop = True
        Me.radSWAScaleLoop0p5.Text = "0.5"
        Me.radSWAScaleLoop0p5.UseVisualStyleBackColor = True
        'radSWAScaleLoop1
        Me.radSWAScaleLoop1.AutoSize = True
        Me.radSWAScaleLoop1.Enabled = False
        Me.radSWAScaleLoop1.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radSWAScaleLoop1.Location = New System.Drawing.Point(133, 16)
        Me.radSWAScaleLoop1.Name = "radSWAScaleLoop1"
        Me.radSWAScaleLoop1.Size = New System.Drawing.Size(33, 19)
        Me.radSWAScaleLoop1.TabIndex = 66
        Me.radSWAScaleLoop1.TabStop = True
        Me.radSWAScaleLoop1.Text = "1"
        Me.radSWAScaleLoop1.UseVisualStyleBackColor = True
        'Label129
        Me.Label129.AutoSize = True
        Me.Label129.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label129.Location = New System.Drawing.Point(6, 18)
        Me.Label129.Name = "Label129"
        Me.Label129.Size = New System.Drawing.Size(123, 15)
        Me.Label129.TabIndex = 334
        Me.Label129.Text = "Vout Divider Ratio"
        'lvwSWAOutputSettings
        Me.lvwSWAOutputSettings.Alignment = System.Windows.Forms.ListViewAlignment.Left
        Me.lvwSWAOutputSettings.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lvwSWAOutputSettings.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.clnOutputSettings, Me.clnValue})
        Me.lvwSWAOutputSettings.GridLines = True
        Me.lvwSWAOutputSettings.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvwSWAOutputSettings.Location = New System.Drawing.Point(231, 18)
        Me.lvwSWAOutputSettings.Name = "lvwSWAOutputSettings"
        Me.lvwSWAOutputSettings.Size = New System.Drawing.Size(296, 273)
        Me.lvwSWAOutputSettings.TabIndex = 56
        Me.lvwSWAOutputSettings.UseCompatibleStateImageBehavior = False
        Me.lvwSWAOutputSettings.View = System.Windows.Forms.View.Details
        'clnOutputSettings
        Me.clnOutputSettings.Text = "Output Settings"
        Me.clnOutputSettings.Width = 200
        'clnValue
        Me.clnValue.Text = "Value"
        Me.clnValue.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.clnValue.Width = 90
        'lblSWAVoutCommandUnit
        Me.lblSWAVoutCommandUnit.AutoSize = True
        Me.lblSWAVoutCommandUnit.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSWAVoutCommandUnit.Location = New System.Drawing.Point(178, 48)
        Me.lblSWAVoutCommandUnit.Name = "lblSWAVoutCommandUnit"
        Me.lblSWAVoutCommandUnit.Size = New System.Drawing.Size(16, 15)
        Me.lblSWAVoutCommandUnit.TabIndex = 55
        Me.lblSWAVoutCommandUnit.Text = "V"
        'nudSWAVoutCommand
        Me.nudSWAVoutCommand.DecimalPlaces = 3
        Me.nudSWAVoutCommand.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudSWAVoutCommand.Location = New System.Drawing.Point(88, 45)
        Me.nudSWAVoutCommand.Maximum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudSWAVoutCommand.Name = "nudSWAVoutCommand"
        Me.nudSWAVoutCommand.Size = New System.Drawing.Size(86, 23)
        Me.nudSWAVoutCommand.TabIndex = 54
        'lblSWAVout
        Me.lblSWAVout.AutoSize = True
        Me.lblSWAVout.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSWAVout.Location = New System.Drawing.Point(44, 48)
        Me.lblSWAVout.Name = "lblSWAVout"
        Me.lblSWAVout.Size = New System.Drawing.Size(38, 15)
        Me.lblSWAVout.TabIndex = 53
        Me.lblSWAVout.Text = "Vout"
        'TabSWBOutput
        Me.TabSWBOutput.BackColor = System.Drawing.Color.Azure
        Me.TabSWBOutput.Controls.Add(Me.picSWBVoutDivider)
        Me.TabSWBOutput.Controls.Add(Me.Label25)
        Me.TabSWBOutput.Controls.Add(Me.nudSWBMaxIout)
        Me.TabSWBOutput.Controls.Add(Me.Label26)
        Me.TabSWBOutput.Controls.Add(Me.radSWBScaleLoop0p5)
        Me.TabSWBOutput.Controls.Add(Me.radSWBScaleLoop1)
        Me.TabSWBOutput.Controls.Add(Me.Label128)
        Me.TabSWBOutput.Controls.Add(Me.lvwSWBOutputSettings)
        Me.TabSWBOutput.Controls.Add(Me.Label11)
        Me.TabSWBOutput.Controls.Add(Me.nudSWBVoutCommand)
        Me.TabSWBOutput.Controls.Add(Me.Label18)
        Me.TabSWBOutput.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TabSWBOutput.Location = New System.Drawing.Point(4, 24)
        Me.TabSWBOutput.Name = "TabSWBOutput"
        Me.TabSWBOutput.Padding = New System.Windows.Forms.Padding(3)
        Me.TabSWBOutput.Size = New System.Drawing.Size(531, 297)
        Me.TabSWBOutput.TabIndex = 1
        Me.TabSWBOutput.Text = "Switcher B"
        'picSWBVoutDivider
        Me.picSWBVoutDivider.BackColor = System.Drawing.Color.White
        Me.picSWBVoutDivider.BackgroundImage = My.Resources.Resources.RockyVoutDivider
        Me.picSWBVoutDivider.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.picSWBVoutDivider.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picSWBVoutDivider.Location = New System.Drawing.Point(23, 103)
        Me.picSWBVoutDivider.Name = "picSWBVoutDivider"
        Me.picSWBVoutDivider.Size = New System.Drawing.Size(169, 188)
        Me.picSWBVoutDivider.TabIndex = 1140
        Me.picSWBVoutDivider.TabStop = False
        Me.picSWBVoutDivider.Visible = False
        'Label25
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(178, 77)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(16, 15)
        Me.Label25.TabIndex = 337
        Me.Label25.Text = "A"
        'nudSWBMaxIout
        Me.nudSWBMaxIout.DecimalPlaces = 2
        Me.nudSWBMaxIout.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudSWBMaxIout.Location = New System.Drawing.Point(88, 74)
        Me.nudSWBMaxIout.Maximum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nudSWBMaxIout.Name = "nudSWBMaxIout"
        Me.nudSWBMaxIout.Size = New System.Drawing.Size(86, 23)
    End Sub

End Class
