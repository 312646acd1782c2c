<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ComancheSecurity
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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
        Me.lblLockForever = New System.Windows.Forms.Label()
        Me.radReadNoProtection = New System.Windows.Forms.RadioButton()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.radReadPinPassword = New System.Windows.Forms.RadioButton()
        Me.radReadPinOnly = New System.Windows.Forms.RadioButton()
        Me.radReadLockForever = New System.Windows.Forms.RadioButton()
        Me.radReadPasswordOnly = New System.Windows.Forms.RadioButton()
        Me.chkOverwrite = New System.Windows.Forms.CheckBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.radWriteConfiguration = New System.Windows.Forms.RadioButton()
        Me.radWriteAllRegisters = New System.Windows.Forms.RadioButton()
        Me.radWriteNoProtection = New System.Windows.Forms.RadioButton()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.radReadAllButTelemetry = New System.Windows.Forms.RadioButton()
        Me.radReadConfiguration = New System.Windows.Forms.RadioButton()
        Me.radReadAllRegisters = New System.Windows.Forms.RadioButton()
        Me.picProtection = New System.Windows.Forms.PictureBox()
        Me.radWritePinPassword = New System.Windows.Forms.RadioButton()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.tssMessage = New System.Windows.Forms.ToolStripStatusLabel()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.btnEnter = New System.Windows.Forms.Button()
        Me.txtTryPasswordMSB = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtTryPasswordLSB = New System.Windows.Forms.TextBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.txtPasswordMSB = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtPasswordLSB = New System.Windows.Forms.TextBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.radWritePinOnly = New System.Windows.Forms.RadioButton()
        Me.radWriteLockForever = New System.Windows.Forms.RadioButton()
        Me.radWritePasswordOnly = New System.Windows.Forms.RadioButton()
        Me.btnApply = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.picProtection, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip1.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblLockForever
        '
        Me.lblLockForever.BackColor = System.Drawing.Color.Gold
        Me.lblLockForever.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLockForever.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLockForever.ForeColor = System.Drawing.Color.Black
        Me.lblLockForever.Location = New System.Drawing.Point(8, 105)
        Me.lblLockForever.Name = "lblLockForever"
        Me.lblLockForever.Size = New System.Drawing.Size(152, 42)
        Me.lblLockForever.TabIndex = 885
        Me.lblLockForever.Text = "Check Lock Forever Override below to allow MTP programming"
        Me.lblLockForever.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblLockForever.Visible = False
        '
        'radReadNoProtection
        '
        Me.radReadNoProtection.AutoSize = True
        Me.radReadNoProtection.Checked = True
        Me.radReadNoProtection.Location = New System.Drawing.Point(8, 22)
        Me.radReadNoProtection.Name = "radReadNoProtection"
        Me.radReadNoProtection.Size = New System.Drawing.Size(90, 17)
        Me.radReadNoProtection.TabIndex = 479
        Me.radReadNoProtection.TabStop = True
        Me.radReadNoProtection.Text = "No Protection"
        Me.radReadNoProtection.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox3.Controls.Add(Me.radReadPinPassword)
        Me.GroupBox3.Controls.Add(Me.radReadPinOnly)
        Me.GroupBox3.Controls.Add(Me.radReadLockForever)
        Me.GroupBox3.Controls.Add(Me.radReadPasswordOnly)
        Me.GroupBox3.Location = New System.Drawing.Point(182, 4)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(166, 119)
        Me.GroupBox3.TabIndex = 905
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Read Protection Mode"
        '
        'radReadPinPassword
        '
        Me.radReadPinPassword.AutoSize = True
        Me.radReadPinPassword.Location = New System.Drawing.Point(28, 68)
        Me.radReadPinPassword.Name = "radReadPinPassword"
        Me.radReadPinPassword.Size = New System.Drawing.Size(110, 17)
        Me.radReadPinPassword.TabIndex = 484
        Me.radReadPinPassword.Text = "Pin and Password"
        Me.radReadPinPassword.UseVisualStyleBackColor = True
        '
        'radReadPinOnly
        '
        Me.radReadPinOnly.AutoSize = True
        Me.radReadPinOnly.Location = New System.Drawing.Point(28, 45)
        Me.radReadPinOnly.Name = "radReadPinOnly"
        Me.radReadPinOnly.Size = New System.Drawing.Size(64, 17)
        Me.radReadPinOnly.TabIndex = 483
        Me.radReadPinOnly.Text = "Pin Only"
        Me.radReadPinOnly.UseVisualStyleBackColor = True
        '
        'radReadLockForever
        '
        Me.radReadLockForever.AutoSize = True
        Me.radReadLockForever.Location = New System.Drawing.Point(28, 91)
        Me.radReadLockForever.Name = "radReadLockForever"
        Me.radReadLockForever.Size = New System.Drawing.Size(88, 17)
        Me.radReadLockForever.TabIndex = 482
        Me.radReadLockForever.Text = "Lock Forever"
        Me.radReadLockForever.UseVisualStyleBackColor = True
        '
        'radReadPasswordOnly
        '
        Me.radReadPasswordOnly.AutoSize = True
        Me.radReadPasswordOnly.Checked = True
        Me.radReadPasswordOnly.Location = New System.Drawing.Point(28, 22)
        Me.radReadPasswordOnly.Name = "radReadPasswordOnly"
        Me.radReadPasswordOnly.Size = New System.Drawing.Size(95, 17)
        Me.radReadPasswordOnly.TabIndex = 479
        Me.radReadPasswordOnly.TabStop = True
        Me.radReadPasswordOnly.Text = "Password Only"
        Me.radReadPasswordOnly.UseVisualStyleBackColor = True
        '
        'chkOverwrite
        '
        Me.chkOverwrite.AutoSize = True
        Me.chkOverwrite.BackColor = System.Drawing.Color.WhiteSmoke
        Me.chkOverwrite.Location = New System.Drawing.Point(17, 150)
        Me.chkOverwrite.Name = "chkOverwrite"
        Me.chkOverwrite.Size = New System.Drawing.Size(132, 17)
        Me.chkOverwrite.TabIndex = 789
        Me.chkOverwrite.Text = "Lock Forever Override"
        Me.chkOverwrite.UseVisualStyleBackColor = False
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox1.Controls.Add(Me.radWriteConfiguration)
        Me.GroupBox1.Controls.Add(Me.radWriteAllRegisters)
        Me.GroupBox1.Controls.Add(Me.radWriteNoProtection)
        Me.GroupBox1.Location = New System.Drawing.Point(17, 132)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(150, 95)
        Me.GroupBox1.TabIndex = 904
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Write Protection Section"
        '
        'radWriteConfiguration
        '
        Me.radWriteConfiguration.AutoSize = True
        Me.radWriteConfiguration.Location = New System.Drawing.Point(8, 45)
        Me.radWriteConfiguration.Name = "radWriteConfiguration"
        Me.radWriteConfiguration.Size = New System.Drawing.Size(134, 17)
        Me.radWriteConfiguration.TabIndex = 483
        Me.radWriteConfiguration.Text = "Configuration Registers"
        Me.radWriteConfiguration.UseVisualStyleBackColor = True
        '
        'radWriteAllRegisters
        '
        Me.radWriteAllRegisters.AutoSize = True
        Me.radWriteAllRegisters.Location = New System.Drawing.Point(8, 68)
        Me.radWriteAllRegisters.Name = "radWriteAllRegisters"
        Me.radWriteAllRegisters.Size = New System.Drawing.Size(83, 17)
        Me.radWriteAllRegisters.TabIndex = 482
        Me.radWriteAllRegisters.Text = "All Registers"
        Me.radWriteAllRegisters.UseVisualStyleBackColor = True
        '
        'radWriteNoProtection
        '
        Me.radWriteNoProtection.AutoSize = True
        Me.radWriteNoProtection.Checked = True
        Me.radWriteNoProtection.Location = New System.Drawing.Point(8, 22)
        Me.radWriteNoProtection.Name = "radWriteNoProtection"
        Me.radWriteNoProtection.Size = New System.Drawing.Size(90, 17)
        Me.radWriteNoProtection.TabIndex = 479
        Me.radWriteNoProtection.TabStop = True
        Me.radWriteNoProtection.Text = "No Protection"
        Me.radWriteNoProtection.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox2.Controls.Add(Me.radReadAllButTelemetry)
        Me.GroupBox2.Controls.Add(Me.radReadConfiguration)
        Me.GroupBox2.Controls.Add(Me.radReadAllRegisters)
        Me.GroupBox2.Controls.Add(Me.radReadNoProtection)
        Me.GroupBox2.Location = New System.Drawing.Point(17, 4)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(150, 119)
        Me.GroupBox2.TabIndex = 903
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Read Protection Section"
        '
        'radReadAllButTelemetry
        '
        Me.radReadAllButTelemetry.AutoSize = True
        Me.radReadAllButTelemetry.Location = New System.Drawing.Point(8, 68)
        Me.radReadAllButTelemetry.Name = "radReadAllButTelemetry"
        Me.radReadAllButTelemetry.Size = New System.Drawing.Size(104, 17)
        Me.radReadAllButTelemetry.TabIndex = 484
        Me.radReadAllButTelemetry.Text = "All But Telemetry"
        Me.radReadAllButTelemetry.UseVisualStyleBackColor = True
        '
        'radReadConfiguration
        '
        Me.radReadConfiguration.AutoSize = True
        Me.radReadConfiguration.Location = New System.Drawing.Point(8, 45)
        Me.radReadConfiguration.Name = "radReadConfiguration"
        Me.radReadConfiguration.Size = New System.Drawing.Size(134, 17)
        Me.radReadConfiguration.TabIndex = 483
        Me.radReadConfiguration.Text = "Configuration Registers"
        Me.radReadConfiguration.UseVisualStyleBackColor = True
        '
        'radReadAllRegisters
        '
        Me.radReadAllRegisters.AutoSize = True
        Me.radReadAllRegisters.Location = New System.Drawing.Point(8, 91)
        Me.radReadAllRegisters.Name = "radReadAllRegisters"
        Me.radReadAllRegisters.Size = New System.Drawing.Size(83, 17)
        Me.radReadAllRegisters.TabIndex = 482
        Me.radReadAllRegisters.Text = "All Registers"
        Me.radReadAllRegisters.UseVisualStyleBackColor = True
        '
        'picProtection
        '
        Me.picProtection.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picProtection.Location = New System.Drawing.Point(365, 17)
        Me.picProtection.Name = "picProtection"
        Me.picProtection.Size = New System.Drawing.Size(506, 337)
        Me.picProtection.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picProtection.TabIndex = 902
        Me.picProtection.TabStop = False
        '
        'radWritePinPassword
        '
        Me.radWritePinPassword.AutoSize = True
        Me.radWritePinPassword.Location = New System.Drawing.Point(28, 64)
        Me.radWritePinPassword.Name = "radWritePinPassword"
        Me.radWritePinPassword.Size = New System.Drawing.Size(110, 17)
        Me.radWritePinPassword.TabIndex = 484
        Me.radWritePinPassword.Text = "Pin and Password"
        Me.radWritePinPassword.UseVisualStyleBackColor = True
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tssMessage})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 444)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(874, 22)
        Me.StatusStrip1.SizingGrip = False
        Me.StatusStrip1.TabIndex = 912
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'tssMessage
        '
        Me.tssMessage.AutoSize = False
        Me.tssMessage.Name = "tssMessage"
        Me.tssMessage.Size = New System.Drawing.Size(872, 17)
        Me.tssMessage.Text = "Ready"
        Me.tssMessage.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox6
        '
        Me.GroupBox6.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox6.Controls.Add(Me.btnEnter)
        Me.GroupBox6.Controls.Add(Me.txtTryPasswordMSB)
        Me.GroupBox6.Controls.Add(Me.Label3)
        Me.GroupBox6.Controls.Add(Me.txtTryPasswordLSB)
        Me.GroupBox6.Location = New System.Drawing.Point(17, 361)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(331, 61)
        Me.GroupBox6.TabIndex = 911
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Enter Password to Unlock"
        '
        'btnEnter
        '
        Me.btnEnter.Location = New System.Drawing.Point(251, 24)
        Me.btnEnter.Name = "btnEnter"
        Me.btnEnter.Size = New System.Drawing.Size(52, 23)
        Me.btnEnter.TabIndex = 888
        Me.btnEnter.Text = "Enter"
        Me.btnEnter.UseVisualStyleBackColor = True
        '
        'txtTryPasswordMSB
        '
        Me.txtTryPasswordMSB.BackColor = System.Drawing.Color.White
        Me.txtTryPasswordMSB.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTryPasswordMSB.Location = New System.Drawing.Point(141, 27)
        Me.txtTryPasswordMSB.Name = "txtTryPasswordMSB"
        Me.txtTryPasswordMSB.Size = New System.Drawing.Size(29, 20)
        Me.txtTryPasswordMSB.TabIndex = 885
        Me.txtTryPasswordMSB.Text = "FF"
        Me.txtTryPasswordMSB.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(19, 30)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(119, 13)
        Me.Label3.TabIndex = 884
        Me.Label3.Text = "Password MSB + LSB x"
        '
        'txtTryPasswordLSB
        '
        Me.txtTryPasswordLSB.BackColor = System.Drawing.Color.White
        Me.txtTryPasswordLSB.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTryPasswordLSB.Location = New System.Drawing.Point(176, 27)
        Me.txtTryPasswordLSB.Name = "txtTryPasswordLSB"
        Me.txtTryPasswordLSB.Size = New System.Drawing.Size(29, 20)
        Me.txtTryPasswordLSB.TabIndex = 887
        Me.txtTryPasswordLSB.Text = "FF"
        Me.txtTryPasswordLSB.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GroupBox5
        '
        Me.GroupBox5.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox5.Controls.Add(Me.txtPasswordMSB)
        Me.GroupBox5.Controls.Add(Me.Label1)
        Me.GroupBox5.Controls.Add(Me.Label9)
        Me.GroupBox5.Controls.Add(Me.txtPasswordLSB)
        Me.GroupBox5.Location = New System.Drawing.Point(17, 236)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(150, 69)
        Me.GroupBox5.TabIndex = 910
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Set Password"
        '
        'txtPasswordMSB
        '
        Me.txtPasswordMSB.BackColor = System.Drawing.Color.White
        Me.txtPasswordMSB.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPasswordMSB.Location = New System.Drawing.Point(104, 16)
        Me.txtPasswordMSB.Name = "txtPasswordMSB"
        Me.txtPasswordMSB.Size = New System.Drawing.Size(29, 20)
        Me.txtPasswordMSB.TabIndex = 885
        Me.txtPasswordMSB.Text = "FF"
        Me.txtPasswordMSB.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(17, 44)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(84, 13)
        Me.Label1.TabIndex = 886
        Me.Label1.Text = "Password LSB x"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(15, 19)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(87, 13)
        Me.Label9.TabIndex = 884
        Me.Label9.Text = "Password MSB x"
        '
        'txtPasswordLSB
        '
        Me.txtPasswordLSB.BackColor = System.Drawing.Color.White
        Me.txtPasswordLSB.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPasswordLSB.Location = New System.Drawing.Point(104, 41)
        Me.txtPasswordLSB.Name = "txtPasswordLSB"
        Me.txtPasswordLSB.Size = New System.Drawing.Size(29, 20)
        Me.txtPasswordLSB.TabIndex = 887
        Me.txtPasswordLSB.Text = "FF"
        Me.txtPasswordLSB.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox4.Controls.Add(Me.lblLockForever)
        Me.GroupBox4.Controls.Add(Me.chkOverwrite)
        Me.GroupBox4.Controls.Add(Me.radWritePinPassword)
        Me.GroupBox4.Controls.Add(Me.radWritePinOnly)
        Me.GroupBox4.Controls.Add(Me.radWriteLockForever)
        Me.GroupBox4.Controls.Add(Me.radWritePasswordOnly)
        Me.GroupBox4.Location = New System.Drawing.Point(182, 132)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(166, 173)
        Me.GroupBox4.TabIndex = 906
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Write Protection Mode"
        '
        'radWritePinOnly
        '
        Me.radWritePinOnly.AutoSize = True
        Me.radWritePinOnly.Location = New System.Drawing.Point(28, 43)
        Me.radWritePinOnly.Name = "radWritePinOnly"
        Me.radWritePinOnly.Size = New System.Drawing.Size(64, 17)
        Me.radWritePinOnly.TabIndex = 483
        Me.radWritePinOnly.Text = "Pin Only"
        Me.radWritePinOnly.UseVisualStyleBackColor = True
        '
        'radWriteLockForever
        '
        Me.radWriteLockForever.AutoSize = True
        Me.radWriteLockForever.Location = New System.Drawing.Point(28, 85)
        Me.radWriteLockForever.Name = "radWriteLockForever"
        Me.radWriteLockForever.Size = New System.Drawing.Size(88, 17)
        Me.radWriteLockForever.TabIndex = 482
        Me.radWriteLockForever.Text = "Lock Forever"
        Me.radWriteLockForever.UseVisualStyleBackColor = True
        '
        'radWritePasswordOnly
        '
        Me.radWritePasswordOnly.AutoSize = True
        Me.radWritePasswordOnly.Checked = True
        Me.radWritePasswordOnly.Location = New System.Drawing.Point(28, 22)
        Me.radWritePasswordOnly.Name = "radWritePasswordOnly"
        Me.radWritePasswordOnly.Size = New System.Drawing.Size(95, 17)
        Me.radWritePasswordOnly.TabIndex = 479
        Me.radWritePasswordOnly.TabStop = True
        Me.radWritePasswordOnly.Text = "Password Only"
        Me.radWritePasswordOnly.UseVisualStyleBackColor = True
        '
        'btnApply
        '
        Me.btnApply.Location = New System.Drawing.Point(268, 324)
        Me.btnApply.Name = "btnApply"
        Me.btnApply.Size = New System.Drawing.Size(52, 23)
        Me.btnApply.TabIndex = 909
        Me.btnApply.Text = "Apply"
        Me.btnApply.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(154, 324)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(52, 23)
        Me.btnCancel.TabIndex = 908
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(39, 324)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(52, 23)
        Me.btnOK.TabIndex = 907
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'ComancheSecurity
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(874, 466)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.picProtection)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.btnApply)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Name = "ComancheSecurity"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Comanche Security"
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.picProtection, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblLockForever As System.Windows.Forms.Label
    Friend WithEvents radReadNoProtection As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents radReadPinPassword As System.Windows.Forms.RadioButton
    Friend WithEvents radReadPinOnly As System.Windows.Forms.RadioButton
    Friend WithEvents radReadLockForever As System.Windows.Forms.RadioButton
    Friend WithEvents radReadPasswordOnly As System.Windows.Forms.RadioButton
    Friend WithEvents chkOverwrite As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents radWriteConfiguration As System.Windows.Forms.RadioButton
    Friend WithEvents radWriteAllRegisters As System.Windows.Forms.RadioButton
    Friend WithEvents radWriteNoProtection As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents radReadAllButTelemetry As System.Windows.Forms.RadioButton
    Friend WithEvents radReadConfiguration As System.Windows.Forms.RadioButton
    Friend WithEvents radReadAllRegisters As System.Windows.Forms.RadioButton
    Friend WithEvents picProtection As System.Windows.Forms.PictureBox
    Friend WithEvents radWritePinPassword As System.Windows.Forms.RadioButton
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents tssMessage As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents btnEnter As System.Windows.Forms.Button
    Friend WithEvents txtTryPasswordMSB As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtTryPasswordLSB As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents txtPasswordMSB As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtPasswordLSB As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents radWritePinOnly As System.Windows.Forms.RadioButton
    Friend WithEvents radWriteLockForever As System.Windows.Forms.RadioButton
    Friend WithEvents radWritePasswordOnly As System.Windows.Forms.RadioButton
    Friend WithEvents btnApply As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
End Class
