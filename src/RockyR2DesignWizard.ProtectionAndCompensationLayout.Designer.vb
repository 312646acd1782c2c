Partial Public Class RockyR2DesignWizard
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart4()
        tabOTProtection.Controls.Add(cboSWDOTFaultResponse)
        tabOTProtection.Controls.Add(nudSWCOTFault)
        tabOTProtection.Controls.Add(cboSWCOTFaultResponse)
        tabOTProtection.Controls.Add(nudSWDOTWarn)
        tabOTProtection.Controls.Add(nudSWAOTFault)
        tabOTProtection.Controls.Add(cboSWBOTFaultResponse)
        tabOTProtection.Controls.Add(nudSWCOTWarn)
        tabOTProtection.Controls.Add(nudSWBOTFault)
        tabOTProtection.Controls.Add(cboSWAOTFaultResponse)
        tabOTProtection.Controls.Add(nudSWBOTWarn)
        tabOTProtection.Controls.Add(Label74)
        tabOTProtection.Controls.Add(Label77)
        tabOTProtection.Controls.Add(nudSWAOTWarn)
        tabOTProtection.Controls.Add(Label78)
        tabOTProtection.Location = New System.Drawing.Point(4, 40)
        tabOTProtection.Name = "tabOTProtection"
        tabOTProtection.Size = New System.Drawing.Size(674, 365)
        tabOTProtection.TabIndex = 6
        tabOTProtection.Text = "Over Temperature Protection"
        'lblEXTAOTProtectionWarning
        lblEXTAOTProtectionWarning.AutoSize = True
        lblEXTAOTProtectionWarning.BackColor = System.Drawing.Color.CadetBlue
        lblEXTAOTProtectionWarning.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        lblEXTAOTProtectionWarning.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lblEXTAOTProtectionWarning.ForeColor = System.Drawing.Color.White
        lblEXTAOTProtectionWarning.Location = New System.Drawing.Point(114, 229)
        lblEXTAOTProtectionWarning.Name = "lblEXTAOTProtectionWarning"
        lblEXTAOTProtectionWarning.Size = New System.Drawing.Size(446, 41)
        lblEXTAOTProtectionWarning.TabIndex = 1137
        lblEXTAOTProtectionWarning.Text = "There is no temperature feedback from the external power stage. " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Recommended that swi" &
    "tcher A OT Fault and OT Warn set to the " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "same value as switc" &
    "her B."
        lblEXTAOTProtectionWarning.Visible = False
        'Label63
        Label63.AutoSize = True
        Label63.Font = New System.Drawing.Font("Lucida Sans", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label63.ForeColor = System.Drawing.Color.Teal
        Label63.Location = New System.Drawing.Point(208, 17)
        Label63.Name = "Label63"
        Label63.Size = New System.Drawing.Size(279, 18)
        Label63.TabIndex = 1132
        Label63.Text = "Over Temperature(OT) Protection"
        Label63.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'lblOTSWD
        lblOTSWD.BackColor = System.Drawing.Color.Transparent
        lblOTSWD.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        lblOTSWD.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lblOTSWD.Location = New System.Drawing.Point(114, 185)
        lblOTSWD.Name = "lblOTSWD"
        lblOTSWD.Size = New System.Drawing.Size(79, 21)
        lblOTSWD.TabIndex = 381
        lblOTSWD.Text = "Switcher D"
        lblOTSWD.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        'lblOTSWC
        lblOTSWC.BackColor = System.Drawing.Color.Transparent
        lblOTSWC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        lblOTSWC.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lblOTSWC.Location = New System.Drawing.Point(114, 160)
        lblOTSWC.Name = "lblOTSWC"
        lblOTSWC.Size = New System.Drawing.Size(79, 21)
        lblOTSWC.TabIndex = 380
        lblOTSWC.Text = "Switcher C"
        lblOTSWC.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        'lblOTSWB
        lblOTSWB.BackColor = System.Drawing.Color.Transparent
        lblOTSWB.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        lblOTSWB.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lblOTSWB.Location = New System.Drawing.Point(114, 136)
        lblOTSWB.Name = "lblOTSWB"
        lblOTSWB.Size = New System.Drawing.Size(79, 21)
        lblOTSWB.TabIndex = 379
        lblOTSWB.Text = "Switcher B"
        lblOTSWB.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        'lblOTSWA
        lblOTSWA.BackColor = System.Drawing.Color.Transparent
        lblOTSWA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        lblOTSWA.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lblOTSWA.Location = New System.Drawing.Point(114, 112)
        lblOTSWA.Name = "lblOTSWA"
        lblOTSWA.Size = New System.Drawing.Size(79, 21)
        lblOTSWA.TabIndex = 378
        lblOTSWA.Text = "Switcher A"
        lblOTSWA.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        'nudSWDOTFault
        nudSWDOTFault.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        nudSWDOTFault.Location = New System.Drawing.Point(316, 186)
        nudSWDOTFault.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        nudSWDOTFault.Name = "nudSWDOTFault"
        nudSWDOTFault.Size = New System.Drawing.Size(110, 22)
        nudSWDOTFault.TabIndex = 375
        'cboSWDOTFaultResponse
        cboSWDOTFaultResponse.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        cboSWDOTFaultResponse.ForeColor = System.Drawing.SystemColors.ControlText
        cboSWDOTFaultResponse.FormattingEnabled = True
        cboSWDOTFaultResponse.Items.AddRange(New Object() {"Ignore", "Shutdown", "Inhibit"})
        cboSWDOTFaultResponse.Location = New System.Drawing.Point(432, 186)
        cboSWDOTFaultResponse.Name = "cboSWDOTFaultResponse"
        cboSWDOTFaultResponse.Size = New System.Drawing.Size(128, 23)
        cboSWDOTFaultResponse.TabIndex = 372
        'nudSWCOTFault
        nudSWCOTFault.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        nudSWCOTFault.Location = New System.Drawing.Point(316, 161)
        nudSWCOTFault.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        nudSWCOTFault.Name = "nudSWCOTFault"
        nudSWCOTFault.Size = New System.Drawing.Size(110, 22)
        nudSWCOTFault.TabIndex = 375
        'cboSWCOTFaultResponse
        cboSWCOTFaultResponse.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        cboSWCOTFaultResponse.ForeColor = System.Drawing.SystemColors.ControlText
        cboSWCOTFaultResponse.FormattingEnabled = True
        cboSWCOTFaultResponse.Items.AddRange(New Object() {"Ignore", "Shutdown", "Inhibit"})
        cboSWCOTFaultResponse.Location = New System.Drawing.Point(432, 161)
        cboSWCOTFaultResponse.Name = "cboSWCOTFaultResponse"
        cboSWCOTFaultResponse.Size = New System.Drawing.Size(128, 23)
        cboSWCOTFaultResponse.TabIndex = 372
        'nudSWDOTWarn
        nudSWDOTWarn.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        nudSWDOTWarn.Location = New System.Drawing.Point(199, 186)
        nudSWDOTWarn.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        nudSWDOTWarn.Name = "nudSWDOTWarn"
        nudSWDOTWarn.Size = New System.Drawing.Size(111, 22)
        nudSWDOTWarn.TabIndex = 373
        'nudSWAOTFault
        nudSWAOTFault.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        nudSWAOTFault.Location = New System.Drawing.Point(316, 111)
        nudSWAOTFault.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        nudSWAOTFault.Name = "nudSWAOTFault"
        nudSWAOTFault.Size = New System.Drawing.Size(110, 22)
        nudSWAOTFault.TabIndex = 377
        'cboSWBOTFaultResponse
        cboSWBOTFaultResponse.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        cboSWBOTFaultResponse.ForeColor = System.Drawing.SystemColors.ControlText
        cboSWBOTFaultResponse.FormattingEnabled = True
        cboSWBOTFaultResponse.Items.AddRange(New Object() {"Ignore", "Shutdown", "Inhibit"})
        cboSWBOTFaultResponse.Location = New System.Drawing.Point(432, 136)
        cboSWBOTFaultResponse.Name = "cboSWBOTFaultResponse"
        cboSWBOTFaultResponse.Size = New System.Drawing.Size(128, 23)
        cboSWBOTFaultResponse.TabIndex = 371
        'nudSWCOTWarn
        nudSWCOTWarn.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        nudSWCOTWarn.Location = New System.Drawing.Point(199, 161)
        nudSWCOTWarn.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        nudSWCOTWarn.Name = "nudSWCOTWarn"
        nudSWCOTWarn.Size = New System.Drawing.Size(111, 22)
        nudSWCOTWarn.TabIndex = 373
        'nudSWBOTFault
        nudSWBOTFault.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        nudSWBOTFault.Location = New System.Drawing.Point(316, 136)
        nudSWBOTFault.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        nudSWBOTFault.Name = "nudSWBOTFault"
        nudSWBOTFault.Size = New System.Drawing.Size(110, 22)
        nudSWBOTFault.TabIndex = 373
        'cboSWAOTFaultResponse
        cboSWAOTFaultResponse.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        cboSWAOTFaultResponse.ForeColor = System.Drawing.SystemColors.ControlText
        cboSWAOTFaultResponse.FormattingEnabled = True
        cboSWAOTFaultResponse.Items.AddRange(New Object() {"Ignore", "Shutdown", "Inhibit"})
        cboSWAOTFaultResponse.Location = New System.Drawing.Point(432, 111)
        cboSWAOTFaultResponse.Name = "cboSWAOTFaultResponse"
        cboSWAOTFaultResponse.Size = New System.Drawing.Size(128, 23)
        cboSWAOTFaultResponse.TabIndex = 372
        'nudSWBOTWarn
        nudSWBOTWarn.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        nudSWBOTWarn.Location = New System.Drawing.Point(199, 136)
        nudSWBOTWarn.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        nudSWBOTWarn.Name = "nudSWBOTWarn"
        nudSWBOTWarn.Size = New System.Drawing.Size(111, 22)
        nudSWBOTWarn.TabIndex = 372
        'Label74
        Label74.AutoSize = True
        Label74.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Label74.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label74.ForeColor = System.Drawing.SystemColors.ControlText
        Label74.Location = New System.Drawing.Point(200, 91)
        Label74.Name = "Label74"
        Label74.Size = New System.Drawing.Size(104, 17)
        Label74.TabIndex = 374
        Label74.Text = "OT Warn Limit(C)"
        'Label77
        Label77.AutoSize = True
        Label77.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Label77.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label77.ForeColor = System.Drawing.SystemColors.ControlText
        Label77.Location = New System.Drawing.Point(317, 91)
        Label77.Name = "Label77"
        Label77.Size = New System.Drawing.Size(104, 17)
        Label77.TabIndex = 373
        Label77.Text = "OT Fault Limit(C)"
        'nudSWAOTWarn
        nudSWAOTWarn.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        nudSWAOTWarn.Location = New System.Drawing.Point(199, 111)
        nudSWAOTWarn.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        nudSWAOTWarn.Name = "nudSWAOTWarn"
        nudSWAOTWarn.Size = New System.Drawing.Size(111, 22)
        nudSWAOTWarn.TabIndex = 375
        'Label78
        Label78.AutoSize = True
        Label78.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Label78.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label78.ForeColor = System.Drawing.SystemColors.ControlText
        Label78.Location = New System.Drawing.Point(433, 91)
        Label78.Name = "Label78"
        Label78.Size = New System.Drawing.Size(119, 17)
        Label78.TabIndex = 371
        Label78.Text = "OT Fault Response"
        'tabLoopCompensation
        tabLoopCompensation.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(237, Byte), Integer))
        tabLoopCompensation.Controls.Add(btnRecomLCINT)
        tabLoopCompensation.Controls.Add(tabLC)
        tabLoopCompensation.Controls.Add(Label65)
        tabLoopCompensation.Location = New System.Drawing.Point(4, 40)
        tabLoopCompensation.Name = "tabLoopCompensation"
        tabLoopCompensation.Size = New System.Drawing.Size(674, 365)
        tabLoopCompensation.TabIndex = 8
        tabLoopCompensation.Text = "Loop Compensation"
        'btnRecomLCINT
        btnRecomLCINT.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        btnRecomLCINT.Location = New System.Drawing.Point(522, 5)
        btnRecomLCINT.Name = "btnRecomLCINT"
        btnRecomLCINT.Size = New System.Drawing.Size(147, 37)
        btnRecomLCINT.TabIndex = 1138
        btnRecomLCINT.Text = "Recommended LC Table" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "For Internal Driver"
        btnRecomLCINT.UseVisualStyleBackColor = True
        'tabLC
        tabLC.Controls.Add(tabSWALC)
        tabLC.Controls.Add(tabSWBLC)
        tabLC.Controls.Add(tabSWCLC)
        tabLC.Controls.Add(tabSWDLC)
        tabLC.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        tabLC.Location = New System.Drawing.Point(6, 24)
        tabLC.Name = "tabLC"
        tabLC.SelectedIndex = 0
        tabLC.Size = New System.Drawing.Size(663, 333)
        tabLC.TabIndex = 1137
        'tabSWALC
        tabSWALC.BackColor = System.Drawing.Color.Azure
        tabSWALC.Controls.Add(btnExtSWARecomLC)
        tabSWALC.Controls.Add(Label108)
        tabSWALC.Controls.Add(txtSWAKi)
        tabSWALC.Controls.Add(Label89)
        tabSWALC.Controls.Add(txtSWAKp)
        tabSWALC.Controls.Add(Label88)
        tabSWALC.Controls.Add(Label81)
        tabSWALC.Controls.Add(txtSWALCVout)
        tabSWALC.Controls.Add(Label80)
        tabSWALC.Controls.Add(txtSWALCVin)
        tabSWALC.Controls.Add(lblSWALCVout)
        tabSWALC.Controls.Add(lblSWALCVin)
        tabSWALC.Controls.Add(picSWALCSchematics)
        tabSWALC.Controls.Add(Label54)
        tabSWALC.Controls.Add(nudSWALCCap)
        tabSWALC.Controls.Add(Label55)
        tabSWALC.Controls.Add(Label56)
        tabSWALC.Controls.Add(nudSWALCInductor)
        tabSWALC.Controls.Add(Label57)
        tabSWALC.Location = New System.Drawing.Point(4, 24)
        tabSWALC.Name = "tabSWALC"
        tabSWALC.Padding = New System.Windows.Forms.Padding(3)
        tabSWALC.Size = New System.Drawing.Size(655, 305)
        tabSWALC.TabIndex = 0
        tabSWALC.Text = "Switcher A"
        'btnExtSWARecomLC
        btnExtSWARecomLC.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        btnExtSWARecomLC.Location = New System.Drawing.Point(485, 170)
        btnExtSWARecomLC.Name = "btnExtSWARecomLC"
        btnExtSWARecomLC.Size = New System.Drawing.Size(157, 41)
        btnExtSWARecomLC.TabIndex = 1139
        btnExtSWARecomLC.Text = "Recommended LC Table" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "For External Driver"
        btnExtSWARecomLC.UseVisualStyleBackColor = True
        btnExtSWARecomLC.Visible = False
        'Label108
        Label108.AutoSize = True
        Label108.BackColor = System.Drawing.Color.CadetBlue
        Label108.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Label108.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label108.ForeColor = System.Drawing.Color.White
        Label108.Location = New System.Drawing.Point(495, 110)
        Label108.Name = "Label108"
        Label108.Size = New System.Drawing.Size(133, 28)
        Label108.TabIndex = 1137
        Label108.Text = "All Cout Combined" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "at VR and at Load"
        Label108.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'txtSWAKi
        txtSWAKi.Enabled = False
        txtSWAKi.Location = New System.Drawing.Point(536, 268)
        txtSWAKi.Name = "txtSWAKi"
        txtSWAKi.Size = New System.Drawing.Size(86, 22)
        txtSWAKi.TabIndex = 354
        ToolTip1.SetToolTip(txtSWAKi, "Vin value set in Step 7 - Vin Settings")
        'Label89
        Label89.AutoSize = True
        Label89.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label89.Location = New System.Drawing.Point(512, 271)
        Label89.Name = "Label89"
        Label89.Size = New System.Drawing.Size(18, 15)
        Label89.TabIndex = 353
        Label89.Text = "Ki"
        'txtSWAKp
        txtSWAKp.Enabled = False
        txtSWAKp.Location = New System.Drawing.Point(536, 240)
        txtSWAKp.Name = "txtSWAKp"
        txtSWAKp.Size = New System.Drawing.Size(86, 22)
        txtSWAKp.TabIndex = 352
        ToolTip1.SetToolTip(txtSWAKp, "Vin value set in Step 7 - Vin Settings")
        'Label88
        Label88.AutoSize = True
        Label88.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label88.Location = New System.Drawing.Point(507, 243)
        Label88.Name = "Label88"
        Label88.Size = New System.Drawing.Size(23, 15)
        Label88.TabIndex = 351
        Label88.Text = "Kp"
        'Label81
        Label81.AutoSize = True
        Label81.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label81.Location = New System.Drawing.Point(626, 47)
        Label81.Name = "Label81"
        Label81.Size = New System.Drawing.Size(16, 15)
        Label81.TabIndex = 350
        Label81.Text = "V"
        'txtSWALCVout
        txtSWALCVout.Enabled = False
        txtSWALCVout.Location = New System.Drawing.Point(536, 44)
        txtSWALCVout.Name = "txtSWALCVout"
        txtSWALCVout.Size = New System.Drawing.Size(86, 22)
        txtSWALCVout.TabIndex = 349
        ToolTip1.SetToolTip(txtSWALCVout, "Vout value set in Step 4 - Output Settings")
        'Label80
        Label80.AutoSize = True
        Label80.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label80.Location = New System.Drawing.Point(626, 18)
        Label80.Name = "Label80"
        Label80.Size = New System.Drawing.Size(16, 15)
        Label80.TabIndex = 348
        Label80.Text = "V"
        'txtSWALCVin
        txtSWALCVin.Enabled = False
        txtSWALCVin.Location = New System.Drawing.Point(536, 15)
        txtSWALCVin.Name = "txtSWALCVin"
        txtSWALCVin.Size = New System.Drawing.Size(86, 22)
        txtSWALCVin.TabIndex = 347
        ToolTip1.SetToolTip(txtSWALCVin, "Vin value set in Step 7 - Vin Settings")
        'lblSWALCVout
        lblSWALCVout.AutoSize = True
        lblSWALCVout.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lblSWALCVout.Location = New System.Drawing.Point(492, 47)
        lblSWALCVout.Name = "lblSWALCVout"
        lblSWALCVout.Size = New System.Drawing.Size(38, 15)
        lblSWALCVout.TabIndex = 346
        lblSWALCVout.Text = "Vout"
        'lblSWALCVin
        lblSWALCVin.AutoSize = True
        lblSWALCVin.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lblSWALCVin.Location = New System.Drawing.Point(503, 18)
        lblSWALCVin.Name = "lblSWALCVin"
        lblSWALCVin.Size = New System.Drawing.Size(27, 15)
        lblSWALCVin.TabIndex = 345
        lblSWALCVin.Text = "Vin"
        'picSWALCSchematics
        picSWALCSchematics.BackgroundImage = My.Resources.Resources.RockyR2LoopGain
        picSWALCSchematics.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        picSWALCSchematics.Location = New System.Drawing.Point(5, 18)
        picSWALCSchematics.Name = "picSWALCSchematics"
        picSWALCSchematics.Size = New System.Drawing.Size(452, 272)
        picSWALCSchematics.TabIndex = 344
        picSWALCSchematics.TabStop = False
        'Label54
        Label54.AutoSize = True
        Label54.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label54.Location = New System.Drawing.Point(626, 144)
        Label54.Name = "Label54"
        Label54.Size = New System.Drawing.Size(22, 15)
        Label54.TabIndex = 343
        Label54.Text = "uF"
        'nudSWALCCap
        nudSWALCCap.DecimalPlaces = 1
        nudSWALCCap.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        nudSWALCCap.Location = New System.Drawing.Point(536, 141)
        nudSWALCCap.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        nudSWALCCap.Name = "nudSWALCCap"
        nudSWALCCap.Size = New System.Drawing.Size(86, 23)
        nudSWALCCap.TabIndex = 342
        nudSWALCCap.Value = New Decimal(New Integer() {92, 0, 0, 0})
        'Label55
        Label55.AutoSize = True
        Label55.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label55.Location = New System.Drawing.Point(494, 144)
        Label55.Name = "Label55"
        Label55.Size = New System.Drawing.Size(38, 15)
        Label55.TabIndex = 341
        Label55.Text = "Cout"
        'Label56
        Label56.AutoSize = True
        Label56.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label56.Location = New System.Drawing.Point(626, 79)
        Label56.Name = "Label56"
        Label56.Size = New System.Drawing.Size(24, 15)
        Label56.TabIndex = 340
        Label56.Text = "uH"
        'nudSWALCInductor
        nudSWALCInductor.DecimalPlaces = 3
        nudSWALCInductor.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        nudSWALCInductor.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        nudSWALCInductor.Location = New System.Drawing.Point(536, 76)
        nudSWALCInductor.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        nudSWALCInductor.Name = "nudSWALCInductor"
        nudSWALCInductor.Size = New System.Drawing.Size(86, 23)
        nudSWALCInductor.TabIndex = 339
        nudSWALCInductor.Value = New Decimal(New Integer() {1, 0, 0, 0})
        'Label57
        Label57.AutoSize = True
        Label57.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label57.Location = New System.Drawing.Point(494, 79)
        Label57.Name = "Label57"
        Label57.Size = New System.Drawing.Size(36, 15)
        Label57.TabIndex = 338
        Label57.Text = "Lout"
        'tabSWBLC
        tabSWBLC.BackColor = System.Drawing.Color.Azure
        tabSWBLC.Controls.Add(Label96)
        tabSWBLC.Controls.Add(txtSWBKi)
        tabSWBLC.Controls.Add(Label90)
        tabSWBLC.Controls.Add(txtSWBKp)
        tabSWBLC.Controls.Add(Label91)
        tabSWBLC.Controls.Add(Label82)
        tabSWBLC.Controls.Add(txtSWBLCVout)
        tabSWBLC.Controls.Add(Label83)
        tabSWBLC.Controls.Add(txtSWBLCVin)
        tabSWBLC.Controls.Add(lblSWBLCVout)
        tabSWBLC.Controls.Add(lblSWBLCVin)
        tabSWBLC.Controls.Add(picSWBLCSchematics)
        tabSWBLC.Controls.Add(Label84)
        tabSWBLC.Controls.Add(nudSWBLCCap)
        tabSWBLC.Controls.Add(Label85)
        tabSWBLC.Controls.Add(Label86)
        tabSWBLC.Controls.Add(nudSWBLCInductor)
        tabSWBLC.Controls.Add(Label87)
        tabSWBLC.Location = New System.Drawing.Point(4, 24)
        tabSWBLC.Name = "tabSWBLC"
        tabSWBLC.Padding = New System.Windows.Forms.Padding(3)
        tabSWBLC.Size = New System.Drawing.Size(655, 305)
        tabSWBLC.TabIndex = 1
        tabSWBLC.Text = "Switcher B"
        'Label96
        Label96.AutoSize = True
        Label96.BackColor = System.Drawing.Color.CadetBlue
        Label96.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Label96.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label96.ForeColor = System.Drawing.Color.White
        Label96.Location = New System.Drawing.Point(495, 110)
        Label96.Name = "Label96"
        Label96.Size = New System.Drawing.Size(133, 28)
        Label96.TabIndex = 1139
        Label96.Text = "All Cout Combined" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "at VR and at Load"
        Label96.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'txtSWBKi
        txtSWBKi.Enabled = False
        txtSWBKi.Location = New System.Drawing.Point(536, 268)
        txtSWBKi.Name = "txtSWBKi"
        txtSWBKi.Size = New System.Drawing.Size(86, 22)
        txtSWBKi.TabIndex = 380
        ToolTip1.SetToolTip(txtSWBKi, "Vin value set in Step 7 - Vin Settings")
        'Label90
        Label90.AutoSize = True
        Label90.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label90.Location = New System.Drawing.Point(512, 271)
        Label90.Name = "Label90"
        Label90.Size = New System.Drawing.Size(18, 15)
        Label90.TabIndex = 379
        Label90.Text = "Ki"
        'txtSWBKp
        txtSWBKp.Enabled = False
        txtSWBKp.Location = New System.Drawing.Point(536, 240)
        txtSWBKp.Name = "txtSWBKp"
        txtSWBKp.Size = New System.Drawing.Size(86, 22)
        txtSWBKp.TabIndex = 378
        ToolTip1.SetToolTip(txtSWBKp, "Vin value set in Step 7 - Vin Settings")
        'Label91
        Label91.AutoSize = True
        Label91.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label91.Location = New System.Drawing.Point(507, 243)
        Label91.Name = "Label91"
        Label91.Size = New System.Drawing.Size(23, 15)
        Label91.TabIndex = 377
        Label91.Text = "Kp"
        'Label82
        Label82.AutoSize = True
        Label82.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label82.Location = New System.Drawing.Point(626, 47)
        Label82.Name = "Label82"
        Label82.Size = New System.Drawing.Size(16, 15)
        Label82.TabIndex = 376
        Label82.Text = "V"
        'txtSWBLCVout
        txtSWBLCVout.Enabled = False
        txtSWBLCVout.Location = New System.Drawing.Point(536, 44)
        txtSWBLCVout.Name = "txtSWBLCVout"
        txtSWBLCVout.Size = New System.Drawing.Size(86, 22)
        txtSWBLCVout.TabIndex = 375
        'Label83
        Label83.AutoSize = True
        Label83.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label83.Location = New System.Drawing.Point(626, 18)
        Label83.Name = "Label83"
        Label83.Size = New System.Drawing.Size(16, 15)
        Label83.TabIndex = 374
        Label83.Text = "V"
        'txtSWBLCVin
        txtSWBLCVin.Enabled = False
        txtSWBLCVin.Location = New System.Drawing.Point(536, 15)
        txtSWBLCVin.Name = "txtSWBLCVin"
        txtSWBLCVin.Size = New System.Drawing.Size(86, 22)
        txtSWBLCVin.TabIndex = 373
        'lblSWBLCVout
        lblSWBLCVout.AutoSize = True
        lblSWBLCVout.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lblSWBLCVout.Location = New System.Drawing.Point(492, 47)
        lblSWBLCVout.Name = "lblSWBLCVout"
        lblSWBLCVout.Size = New System.Drawing.Size(38, 15)
        lblSWBLCVout.TabIndex = 372
        lblSWBLCVout.Text = "Vout"
        'lblSWBLCVin
        lblSWBLCVin.AutoSize = True
        lblSWBLCVin.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lblSWBLCVin.Location = New System.Drawing.Point(503, 18)
        lblSWBLCVin.Name = "lblSWBLCVin"
        lblSWBLCVin.Size = New System.Drawing.Size(27, 15)
        lblSWBLCVin.TabIndex = 371
        lblSWBLCVin.Text = "Vin"
        'picSWBLCSchematics
        picSWBLCSchematics.BackgroundImage = My.Resources.Resources.RockyR2LoopGain
        picSWBLCSchematics.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        picSWBLCSchematics.Location = New System.Drawing.Point(5, 18)
        picSWBLCSchematics.Name = "picSWBLCSchematics"
        picSWBLCSchematics.Size = New System.Drawing.Size(452, 272)
        picSWBLCSchematics.TabIndex = 370
        picSWBLCSchematics.TabStop = False
        'Label84
        Label84.AutoSize = True
        Label84.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label84.Location = New System.Drawing.Point(626, 144)
        Label84.Name = "Label84"
        Label84.Size = New System.Drawing.Size(22, 15)
        Label84.TabIndex = 369
        Label84.Text = "uF"
        'nudSWBLCCap
        nudSWBLCCap.DecimalPlaces = 1
        nudSWBLCCap.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        nudSWBLCCap.Location = New System.Drawing.Point(536, 141)
        nudSWBLCCap.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        nudSWBLCCap.Name = "nudSWBLCCap"
        nudSWBLCCap.Size = New System.Drawing.Size(86, 23)
        nudSWBLCCap.TabIndex = 368
        nudSWBLCCap.Value = New Decimal(New Integer() {92, 0, 0, 0})
        'Label85
        Label85.AutoSize = True
        Label85.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label85.Location = New System.Drawing.Point(494, 144)
        Label85.Name = "Label85"
        Label85.Size = New System.Drawing.Size(38, 15)
        Label85.TabIndex = 367
        Label85.Text = "Cout"
        'Label86
        Label86.AutoSize = True
        Label86.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label86.Location = New System.Drawing.Point(626, 79)
        Label86.Name = "Label86"
        Label86.Size = New System.Drawing.Size(24, 15)
        Label86.TabIndex = 366
        Label86.Text = "uH"
        'nudSWBLCInductor
        nudSWBLCInductor.DecimalPlaces = 3
        nudSWBLCInductor.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        nudSWBLCInductor.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        nudSWBLCInductor.Location = New System.Drawing.Point(536, 76)
        nudSWBLCInductor.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        nudSWBLCInductor.Name = "nudSWBLCInductor"
        nudSWBLCInductor.Size = New System.Drawing.Size(86, 23)
        nudSWBLCInductor.TabIndex = 365
        nudSWBLCInductor.Value = New Decimal(New Integer() {1, 0, 0, 0})
        'Label87
        Label87.AutoSize = True
        Label87.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label87.Location = New System.Drawing.Point(494, 79)
        Label87.Name = "Label87"
        Label87.Size = New System.Drawing.Size(36, 15)
        Label87.TabIndex = 364
        Label87.Text = "Lout"
        'tabSWCLC
        tabSWCLC.BackColor = System.Drawing.Color.Azure
        tabSWCLC.Controls.Add(Label68)
        tabSWCLC.Controls.Add(Label107)
        tabSWCLC.Controls.Add(txtSWCKi)
        tabSWCLC.Controls.Add(Label92)
        tabSWCLC.Controls.Add(txtSWCKp)
        tabSWCLC.Controls.Add(Label93)
        tabSWCLC.Controls.Add(Label58)
        tabSWCLC.Controls.Add(txtSWCLCVout)
        tabSWCLC.Controls.Add(Label66)
        tabSWCLC.Controls.Add(txtSWCLCVin)
        tabSWCLC.Controls.Add(lblSWCLCVout)
        tabSWCLC.Controls.Add(lblSWCLCVin)
        tabSWCLC.Controls.Add(picSWCLCSchematics)
        tabSWCLC.Controls.Add(Label67)
        tabSWCLC.Controls.Add(nudSWCLCCap)
        tabSWCLC.Controls.Add(Label69)
        tabSWCLC.Controls.Add(nudSWCLCInductor)
        tabSWCLC.Controls.Add(Label70)
        tabSWCLC.Location = New System.Drawing.Point(4, 24)
        tabSWCLC.Name = "tabSWCLC"
        tabSWCLC.Size = New System.Drawing.Size(655, 305)
        tabSWCLC.TabIndex = 2
        tabSWCLC.Text = "Switcher C"
        'Label68
        Label68.AutoSize = True
        Label68.BackColor = System.Drawing.Color.CadetBlue
        Label68.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Label68.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label68.ForeColor = System.Drawing.Color.White
        Label68.Location = New System.Drawing.Point(495, 110)
        Label68.Name = "Label68"
        Label68.Size = New System.Drawing.Size(133, 28)
        Label68.TabIndex = 1142
        Label68.Text = "All Cout Combined" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "at VR and at Load"
        Label68.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label107
        Label107.AutoSize = True
        Label107.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label107.Location = New System.Drawing.Point(494, 144)
        Label107.Name = "Label107"
        Label107.Size = New System.Drawing.Size(38, 15)
        Label107.TabIndex = 1141
        Label107.Text = "Cout"
        'txtSWCKi
        txtSWCKi.Enabled = False
        txtSWCKi.Location = New System.Drawing.Point(536, 268)
        txtSWCKi.Name = "txtSWCKi"
        txtSWCKi.Size = New System.Drawing.Size(86, 22)
        txtSWCKi.TabIndex = 380
        ToolTip1.SetToolTip(txtSWCKi, "Vin value set in Step 7 - Vin Settings")
        'Label92
        Label92.AutoSize = True
        Label92.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label92.Location = New System.Drawing.Point(512, 271)
        Label92.Name = "Label92"
        Label92.Size = New System.Drawing.Size(18, 15)
        Label92.TabIndex = 379
        Label92.Text = "Ki"
        'txtSWCKp
        txtSWCKp.Enabled = False
        txtSWCKp.Location = New System.Drawing.Point(536, 240)
        txtSWCKp.Name = "txtSWCKp"
        txtSWCKp.Size = New System.Drawing.Size(86, 22)
        txtSWCKp.TabIndex = 378
        ToolTip1.SetToolTip(txtSWCKp, "Vin value set in Step 7 - Vin Settings")
        'Label93
        Label93.AutoSize = True
        Label93.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label93.Location = New System.Drawing.Point(507, 243)
        Label93.Name = "Label93"
        Label93.Size = New System.Drawing.Size(23, 15)
        Label93.TabIndex = 377
        Label93.Text = "Kp"
        'Label58
        Label58.AutoSize = True
        Label58.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label58.Location = New System.Drawing.Point(626, 47)
        Label58.Name = "Label58"
        Label58.Size = New System.Drawing.Size(16, 15)
        Label58.TabIndex = 376
        Label58.Text = "V"
        'txtSWCLCVout
        txtSWCLCVout.Enabled = False
        txtSWCLCVout.Location = New System.Drawing.Point(536, 44)
        txtSWCLCVout.Name = "txtSWCLCVout"
        txtSWCLCVout.Size = New System.Drawing.Size(86, 22)
        txtSWCLCVout.TabIndex = 375
        'Label66
        Label66.AutoSize = True
        Label66.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label66.Location = New System.Drawing.Point(626, 18)
        Label66.Name = "Label66"
        Label66.Size = New System.Drawing.Size(16, 15)
        Label66.TabIndex = 374
        Label66.Text = "V"
        'txtSWCLCVin
        txtSWCLCVin.Enabled = False
        txtSWCLCVin.Location = New System.Drawing.Point(536, 15)
        txtSWCLCVin.Name = "txtSWCLCVin"
        txtSWCLCVin.Size = New System.Drawing.Size(86, 22)
        txtSWCLCVin.TabIndex = 373
        'lblSWCLCVout
        lblSWCLCVout.AutoSize = True
        lblSWCLCVout.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lblSWCLCVout.Location = New System.Drawing.Point(492, 47)
        lblSWCLCVout.Name = "lblSWCLCVout"
        lblSWCLCVout.Size = New System.Drawing.Size(38, 15)
        lblSWCLCVout.TabIndex = 372
        lblSWCLCVout.Text = "Vout"
        'lblSWCLCVin
        lblSWCLCVin.AutoSize = True
        lblSWCLCVin.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lblSWCLCVin.Location = New System.Drawing.Point(503, 18)
        lblSWCLCVin.Name = "lblSWCLCVin"
        lblSWCLCVin.Size = New System.Drawing.Size(27, 15)
        lblSWCLCVin.TabIndex = 371
        lblSWCLCVin.Text = "Vin"
        'picSWCLCSchematics
        picSWCLCSchematics.BackgroundImage = My.Resources.Resources.RockyR2LoopGain
        picSWCLCSchematics.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        picSWCLCSchematics.Location = New System.Drawing.Point(5, 18)
        picSWCLCSchematics.Name = "picSWCLCSchematics"
        picSWCLCSchematics.Size = New System.Drawing.Size(452, 272)
        picSWCLCSchematics.TabIndex = 370
        picSWCLCSchematics.TabStop = False
        'Label67
        Label67.AutoSize = True
        Label67.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label67.Location = New System.Drawing.Point(626, 144)
        Label67.Name = "Label67"
        Label67.Size = New System.Drawing.Size(22, 15)
        Label67.TabIndex = 369
        Label67.Text = "uF"
        'nudSWCLCCap
        nudSWCLCCap.DecimalPlaces = 1
        nudSWCLCCap.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        nudSWCLCCap.Location = New System.Drawing.Point(536, 141)
        nudSWCLCCap.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        nudSWCLCCap.Name = "nudSWCLCCap"
        nudSWCLCCap.Size = New System.Drawing.Size(86, 23)
        nudSWCLCCap.TabIndex = 368
        nudSWCLCCap.Value = New Decimal(New Integer() {92, 0, 0, 0})
        'Label69
        Label69.AutoSize = True
        Label69.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label69.Location = New System.Drawing.Point(626, 79)
        Label69.Name = "Label69"
        Label69.Size = New System.Drawing.Size(24, 15)
        Label69.TabIndex = 366
        Label69.Text = "uH"
        'nudSWCLCInductor
        nudSWCLCInductor.DecimalPlaces = 3
        nudSWCLCInductor.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        nudSWCLCInductor.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        nudSWCLCInductor.Location = New System.Drawing.Point(536, 76)
        nudSWCLCInductor.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        nudSWCLCInductor.Name = "nudSWCLCInductor"
        nudSWCLCInductor.Size = New System.Drawing.Size(86, 23)
        nudSWCLCInductor.TabIndex = 365
        nudSWCLCInductor.Value = New Decimal(New Integer() {1, 0, 0, 0})
        'Label70
        Label70.AutoSize = True
        Label70.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label70.Location = New System.Drawing.Point(494, 79)
        Label70.Name = "Label70"
        Label70.Size = New System.Drawing.Size(36, 15)
        Label70.TabIndex = 364
        Label70.Text = "Lout"
        'tabSWDLC
        tabSWDLC.BackColor = System.Drawing.Color.Azure
        tabSWDLC.Controls.Add(Label75)
        tabSWDLC.Controls.Add(Label79)
        tabSWDLC.Controls.Add(Label109)
        tabSWDLC.Controls.Add(lblSWDLCCDWarning)
        tabSWDLC.Controls.Add(txtSWDKi)
        tabSWDLC.Controls.Add(Label94)
        tabSWDLC.Controls.Add(txtSWDKp)
        tabSWDLC.Controls.Add(Label95)
        tabSWDLC.Controls.Add(Label71)
        tabSWDLC.Controls.Add(txtSWDLCVout)
        tabSWDLC.Controls.Add(Label72)
        tabSWDLC.Controls.Add(txtSWDLCVin)
        tabSWDLC.Controls.Add(lblSWDLCVout)
        tabSWDLC.Controls.Add(lblSWDLCVin)
        tabSWDLC.Controls.Add(picSWDLCSchematics)
        tabSWDLC.Controls.Add(Label73)
        tabSWDLC.Controls.Add(nudSWDLCCap)
        tabSWDLC.Controls.Add(Label76)
        tabSWDLC.Controls.Add(nudSWDLCInductor)
        tabSWDLC.Location = New System.Drawing.Point(4, 24)
        tabSWDLC.Name = "tabSWDLC"
        tabSWDLC.Size = New System.Drawing.Size(655, 305)
        tabSWDLC.TabIndex = 3
        tabSWDLC.Text = "Switcher D"
        'Label75
        Label75.AutoSize = True
        Label75.BackColor = System.Drawing.Color.CadetBlue
        Label75.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Label75.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label75.ForeColor = System.Drawing.Color.White
        Label75.Location = New System.Drawing.Point(495, 110)
        Label75.Name = "Label75"
        Label75.Size = New System.Drawing.Size(133, 28)
        Label75.TabIndex = 1145
        Label75.Text = "All Cout Combined" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "at VR and at Load"
        Label75.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label79
        Label79.AutoSize = True
        Label79.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label79.Location = New System.Drawing.Point(494, 144)
        Label79.Name = "Label79"
        Label79.Size = New System.Drawing.Size(38, 15)
        Label79.TabIndex = 1144
        Label79.Text = "Cout"
        'Label109
        Label109.AutoSize = True
        Label109.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label109.Location = New System.Drawing.Point(494, 79)
        Label109.Name = "Label109"
        Label109.Size = New System.Drawing.Size(36, 15)
        Label109.TabIndex = 1143
        Label109.Text = "Lout"
        'lblSWDLCCDWarning
        lblSWDLCCDWarning.AutoSize = True
        lblSWDLCCDWarning.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lblSWDLCCDWarning.ForeColor = System.Drawing.Color.Red
        lblSWDLCCDWarning.Location = New System.Drawing.Point(463, 256)
        lblSWDLCCDWarning.Name = "lblSWDLCCDWarning"
        lblSWDLCCDWarning.Size = New System.Drawing.Size(179, 30)
        lblSWDLCCDWarning.TabIndex = 381
        lblSWDLCCDWarning.Text = "In C+D Mode, please use " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "settings on Swticher C tab."
        lblSWDLCCDWarning.Visible = False
        'txtSWDKi
        txtSWDKi.Enabled = False
        txtSWDKi.Location = New System.Drawing.Point(536, 268)
        txtSWDKi.Name = "txtSWDKi"
        txtSWDKi.Size = New System.Drawing.Size(86, 22)
        txtSWDKi.TabIndex = 380
        ToolTip1.SetToolTip(txtSWDKi, "Vin value set in Step 7 - Vin Settings")
        'Label94
        Label94.AutoSize = True
        Label94.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label94.Location = New System.Drawing.Point(512, 271)
        Label94.Name = "Label94"
        Label94.Size = New System.Drawing.Size(18, 15)
        Label94.TabIndex = 379
        Label94.Text = "Ki"
        'txtSWDKp
        txtSWDKp.Enabled = False
        txtSWDKp.Location = New System.Drawing.Point(536, 240)
        txtSWDKp.Name = "txtSWDKp"
        txtSWDKp.Size = New System.Drawing.Size(86, 22)
        txtSWDKp.TabIndex = 378
        ToolTip1.SetToolTip(txtSWDKp, "Vin value set in Step 7 - Vin Settings")
        'Label95
        Label95.AutoSize = True
        Label95.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label95.Location = New System.Drawing.Point(507, 243)
        Label95.Name = "Label95"
        Label95.Size = New System.Drawing.Size(23, 15)
        Label95.TabIndex = 377
        Label95.Text = "Kp"
        'Label71
        Label71.AutoSize = True
        Label71.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label71.Location = New System.Drawing.Point(626, 47)
        Label71.Name = "Label71"
        Label71.Size = New System.Drawing.Size(16, 15)
        Label71.TabIndex = 376
        Label71.Text = "V"
        'txtSWDLCVout
        txtSWDLCVout.Enabled = False
        txtSWDLCVout.Location = New System.Drawing.Point(536, 44)
        txtSWDLCVout.Name = "txtSWDLCVout"
        txtSWDLCVout.Size = New System.Drawing.Size(86, 22)
        txtSWDLCVout.TabIndex = 375
        'Label72
        Label72.AutoSize = True
        Label72.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label72.Location = New System.Drawing.Point(626, 18)
        Label72.Name = "Label72"
        Label72.Size = New System.Drawing.Size(16, 15)
        Label72.TabIndex = 374
        Label72.Text = "V"
        'txtSWDLCVin
        txtSWDLCVin.Enabled = False
        txtSWDLCVin.Location = New System.Drawing.Point(536, 15)
        txtSWDLCVin.Name = "txtSWDLCVin"
        txtSWDLCVin.Size = New System.Drawing.Size(86, 22)
        txtSWDLCVin.TabIndex = 373
        'lblSWDLCVout
        lblSWDLCVout.AutoSize = True
        lblSWDLCVout.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lblSWDLCVout.Location = New System.Drawing.Point(492, 47)
        lblSWDLCVout.Name = "lblSWDLCVout"
        lblSWDLCVout.Size = New System.Drawing.Size(38, 15)
        lblSWDLCVout.TabIndex = 372
        lblSWDLCVout.Text = "Vout"
        'lblSWDLCVin
        lblSWDLCVin.AutoSize = True
        lblSWDLCVin.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lblSWDLCVin.Location = New System.Drawing.Point(503, 18)
        lblSWDLCVin.Name = "lblSWDLCVin"
        lblSWDLCVin.Size = New System.Drawing.Size(27, 15)
        lblSWDLCVin.TabIndex = 371
        lblSWDLCVin.Text = "Vin"
        'picSWDLCSchematics
        picSWDLCSchematics.BackgroundImage = My.Resources.Resources.RockyR2LoopGain
        picSWDLCSchematics.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        picSWDLCSchematics.Location = New System.Drawing.Point(5, 18)
        picSWDLCSchematics.Name = "picSWDLCSchematics"
        picSWDLCSchematics.Size = New System.Drawing.Size(452, 272)
        picSWDLCSchematics.TabIndex = 370
        picSWDLCSchematics.TabStop = False
        'Label73
        Label73.AutoSize = True
        Label73.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label73.Location = New System.Drawing.Point(626, 144)
        Label73.Name = "Label73"
        Label73.Size = New System.Drawing.Size(22, 15)
        Label73.TabIndex = 369
        Label73.Text = "uF"
        'nudSWDLCCap
        nudSWDLCCap.DecimalPlaces = 1
        nudSWDLCCap.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        nudSWDLCCap.Location = New System.Drawing.Point(536, 141)
        nudSWDLCCap.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        nudSWDLCCap.Name = "nudSWDLCCap"
        nudSWDLCCap.Size = New System.Drawing.Size(86, 23)
        nudSWDLCCap.TabIndex = 368
        nudSWDLCCap.Value = New Decimal(New Integer() {92, 0, 0, 0})
        'Label76
        Label76.AutoSize = True
        Label76.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label76.Location = New System.Drawing.Point(626, 79)
        Label76.Name = "Label76"
        Label76.Size = New System.Drawing.Size(24, 15)
        Label76.TabIndex = 366
        Label76.Text = "uH"
        'nudSWDLCInductor
        nudSWDLCInductor.DecimalPlaces = 3
        nudSWDLCInductor.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        nudSWDLCInductor.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        nudSWDLCInductor.Location = New System.Drawing.Point(536, 76)
        nudSWDLCInductor.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        nudSWDLCInductor.Name = "nudSWDLCInductor"
        nudSWDLCInductor.Size = New System.Drawing.Size(86, 23)
        nudSWDLCInductor.TabIndex = 365
        nudSWDLCInductor.Value = New Decimal(New Integer() {1, 0, 0, 0})
        'Label65
        Label65.AutoSize = True
        Label65.Font = New System.Drawing.Font("Lucida Sans", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label65.ForeColor = System.Drawing.Color.Teal
        Label65.Location = New System.Drawing.Point(251, 5)
        Label65.Name = "Label65"
        Label65.Size = New System.Drawing.Size(172, 18)
        Label65.TabIndex = 1134
        Label65.Tag = ""
        Label65.Text = "Loop Compensation"
        Label65.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'tabSaveSettings
        tabSaveSettings.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(237, Byte), Integer))
        tabSaveSettings.Controls.Add(picProgramToDevice)
        tabSaveSettings.Controls.Add(picWriteToDevice)
        tabSaveSettings.Controls.Add(picSaveToFile)
        tabSaveSettings.Controls.Add(btnProgramToDevice)
        tabSaveSettings.Controls.Add(btnWriteToDevice)
        tabSaveSettings.Controls.Add(Label41)
        tabSaveSettings.Controls.Add(Label40)
        tabSaveSettings.Controls.Add(btnSaveToFile)
        tabSaveSettings.Location = New System.Drawing.Point(4, 40)
        tabSaveSettings.Name = "tabSaveSettings"
        tabSaveSettings.Size = New System.Drawing.Size(674, 365)
        tabSaveSettings.TabIndex = 12
        tabSaveSettings.Text = "Save Settings"
        'picProgramToDevice
        picProgramToDevice.Location = New System.Drawing.Point(457, 265)
        picProgramToDevice.Name = "picProgramToDevice"
        picProgramToDevice.Size = New System.Drawing.Size(50, 49)
        picProgramToDevice.TabIndex = 346
        picProgramToDevice.TabStop = False
        'picWriteToDevice
        picWriteToDevice.Location = New System.Drawing.Point(457, 200)
        picWriteToDevice.Name = "picWriteToDevice"
        picWriteToDevice.Size = New System.Drawing.Size(50, 49)
        picWriteToDevice.TabIndex = 345
        picWriteToDevice.TabStop = False
        'picSaveToFile
        picSaveToFile.Location = New System.Drawing.Point(457, 135)
        picSaveToFile.Name = "picSaveToFile"
        picSaveToFile.Size = New System.Drawing.Size(50, 49)
        picSaveToFile.TabIndex = 344
        picSaveToFile.TabStop = False
        'btnProgramToDevice
        btnProgramToDevice.Enabled = False
        btnProgramToDevice.Font = New System.Drawing.Font("Lucida Sans", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        btnProgramToDevice.Location = New System.Drawing.Point(228, 265)
        btnProgramToDevice.Name = "btnProgramToDevice"
        btnProgramToDevice.Size = New System.Drawing.Size(221, 49)
        btnProgramToDevice.TabIndex = 343
        btnProgramToDevice.Text = "Program to Device"
        ToolTip1.SetToolTip(btnProgramToDevice, "Burn register settings to OTP memory.")
        btnProgramToDevice.UseVisualStyleBackColor = True
        'btnWriteToDevice
        btnWriteToDevice.Enabled = False
        btnWriteToDevice.Font = New System.Drawing.Font("Lucida Sans", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        btnWriteToDevice.Location = New System.Drawing.Point(228, 200)
        btnWriteToDevice.Name = "btnWriteToDevice"
        btnWriteToDevice.Size = New System.Drawing.Size(221, 49)
        btnWriteToDevice.TabIndex = 342
        btnWriteToDevice.Text = "Write to IRPS5401"
        ToolTip1.SetToolTip(btnWriteToDevice, "Save settings to device registers and device properties in the GUI. The settings w" &
    "ill disappear when the deice is power cycled.")
        btnWriteToDevice.UseVisualStyleBackColor = True
        'Label41
        Label41.AutoSize = True
        Label41.Font = New System.Drawing.Font("Lucida Sans", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label41.ForeColor = System.Drawing.Color.FromArgb(CType(CType(58, Byte), Integer), CType(CType(99, Byte), Integer), CType(CType(87, Byte), Integer))
        Label41.Location = New System.Drawing.Point(104, 90)
        Label41.Name = "Label41"
        Label41.Size = New System.Drawing.Size(466, 27)
        Label41.TabIndex = 341
        Label41.Text = "Please go ahead and save your design"
        'Label40
        Label40.AutoSize = True
    End Sub
End Class
