<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class KatahdinATA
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
        Me.btnRestoreDefault = New System.Windows.Forms.Button()
        Me.chkRealTimeTuning = New System.Windows.Forms.CheckBox()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblFcSlopeTh = New System.Windows.Forms.Label()
        Me.picOvershootThreshold = New System.Windows.Forms.PictureBox()
        Me.picDroop = New System.Windows.Forms.PictureBox()
        Me.picUndershootSlope = New System.Windows.Forms.PictureBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.picUndershootThreshold = New System.Windows.Forms.PictureBox()
        Me.chkTruncEn = New System.Windows.Forms.CheckBox()
        Me.chkEnableDiodeBrake = New System.Windows.Forms.CheckBox()
        Me.nudFcSlopeTh = New System.Windows.Forms.NumericUpDown()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.nudPboost = New System.Windows.Forms.NumericUpDown()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.nudDboost = New System.Windows.Forms.NumericUpDown()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.nudFcShape = New System.Windows.Forms.NumericUpDown()
        Me.lblFcShape = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.nudFcHth = New System.Windows.Forms.NumericUpDown()
        Me.lblFcHth = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.nudErrLth = New System.Windows.Forms.NumericUpDown()
        Me.lblErrLth = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel1.SuspendLayout()
        CType(Me.picOvershootThreshold, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picDroop, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picUndershootSlope, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picUndershootThreshold, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudFcSlopeTh, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPboost, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudDboost, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudFcShape, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudFcHth, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudErrLth, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnRestoreDefault
        '
        Me.btnRestoreDefault.BackColor = System.Drawing.Color.Gainsboro
        Me.btnRestoreDefault.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRestoreDefault.Location = New System.Drawing.Point(413, 352)
        Me.btnRestoreDefault.Name = "btnRestoreDefault"
        Me.btnRestoreDefault.Size = New System.Drawing.Size(99, 27)
        Me.btnRestoreDefault.TabIndex = 875
        Me.btnRestoreDefault.Text = "Restore Default"
        Me.btnRestoreDefault.UseVisualStyleBackColor = False
        '
        'chkRealTimeTuning
        '
        Me.chkRealTimeTuning.AutoSize = True
        Me.chkRealTimeTuning.Location = New System.Drawing.Point(428, 316)
        Me.chkRealTimeTuning.Name = "chkRealTimeTuning"
        Me.chkRealTimeTuning.Size = New System.Drawing.Size(110, 17)
        Me.chkRealTimeTuning.TabIndex = 874
        Me.chkRealTimeTuning.Text = "Real Time Tuning"
        Me.chkRealTimeTuning.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(283, 354)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 873
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(165, 354)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 872
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BackgroundImage = My.Resources.Resources.ATAUC
        Me.Panel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Panel1.Controls.Add(Me.lblFcSlopeTh)
        Me.Panel1.Controls.Add(Me.picOvershootThreshold)
        Me.Panel1.Controls.Add(Me.chkRealTimeTuning)
        Me.Panel1.Controls.Add(Me.picDroop)
        Me.Panel1.Controls.Add(Me.picUndershootSlope)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.picUndershootThreshold)
        Me.Panel1.Controls.Add(Me.chkTruncEn)
        Me.Panel1.Controls.Add(Me.chkEnableDiodeBrake)
        Me.Panel1.Controls.Add(Me.nudFcSlopeTh)
        Me.Panel1.Controls.Add(Me.Label15)
        Me.Panel1.Controls.Add(Me.nudPboost)
        Me.Panel1.Controls.Add(Me.Label13)
        Me.Panel1.Controls.Add(Me.nudDboost)
        Me.Panel1.Controls.Add(Me.Label11)
        Me.Panel1.Controls.Add(Me.nudFcShape)
        Me.Panel1.Controls.Add(Me.lblFcShape)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.nudFcHth)
        Me.Panel1.Controls.Add(Me.lblFcHth)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.nudErrLth)
        Me.Panel1.Controls.Add(Me.lblErrLth)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Location = New System.Drawing.Point(2, 1)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(548, 344)
        Me.Panel1.TabIndex = 876
        '
        'lblFcSlopeTh
        '
        Me.lblFcSlopeTh.AutoSize = True
        Me.lblFcSlopeTh.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFcSlopeTh.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFcSlopeTh.Location = New System.Drawing.Point(169, 180)
        Me.lblFcSlopeTh.Name = "lblFcSlopeTh"
        Me.lblFcSlopeTh.Size = New System.Drawing.Size(58, 15)
        Me.lblFcSlopeTh.TabIndex = 894
        Me.lblFcSlopeTh.Text = "24 mV/us"
        Me.lblFcSlopeTh.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'picOvershootThreshold
        '
        Me.picOvershootThreshold.BackColor = System.Drawing.Color.Transparent
        Me.picOvershootThreshold.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picOvershootThreshold.Location = New System.Drawing.Point(296, 185)
        Me.picOvershootThreshold.Name = "picOvershootThreshold"
        Me.picOvershootThreshold.Size = New System.Drawing.Size(45, 77)
        Me.picOvershootThreshold.TabIndex = 893
        Me.picOvershootThreshold.TabStop = False
        '
        'picDroop
        '
        Me.picDroop.BackColor = System.Drawing.Color.Transparent
        Me.picDroop.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picDroop.Location = New System.Drawing.Point(25, 229)
        Me.picDroop.Name = "picDroop"
        Me.picDroop.Size = New System.Drawing.Size(105, 108)
        Me.picDroop.TabIndex = 892
        Me.picDroop.TabStop = False
        '
        'picUndershootSlope
        '
        Me.picUndershootSlope.BackColor = System.Drawing.Color.Transparent
        Me.picUndershootSlope.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picUndershootSlope.Location = New System.Drawing.Point(25, 146)
        Me.picUndershootSlope.Name = "picUndershootSlope"
        Me.picUndershootSlope.Size = New System.Drawing.Size(45, 77)
        Me.picUndershootSlope.TabIndex = 891
        Me.picUndershootSlope.TabStop = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(84, 186)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(62, 15)
        Me.Label3.TabIndex = 890
        Me.Label3.Text = "Threshold"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(84, 108)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(62, 15)
        Me.Label2.TabIndex = 889
        Me.Label2.Text = "Threshold"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'picUndershootThreshold
        '
        Me.picUndershootThreshold.BackColor = System.Drawing.Color.Transparent
        Me.picUndershootThreshold.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picUndershootThreshold.Location = New System.Drawing.Point(25, 65)
        Me.picUndershootThreshold.Name = "picUndershootThreshold"
        Me.picUndershootThreshold.Size = New System.Drawing.Size(45, 77)
        Me.picUndershootThreshold.TabIndex = 888
        Me.picUndershootThreshold.TabStop = False
        '
        'chkTruncEn
        '
        Me.chkTruncEn.AutoSize = True
        Me.chkTruncEn.Location = New System.Drawing.Point(318, 268)
        Me.chkTruncEn.Name = "chkTruncEn"
        Me.chkTruncEn.Size = New System.Drawing.Size(159, 17)
        Me.chkTruncEn.TabIndex = 886
        Me.chkTruncEn.Text = "Enable Truncation of Pulses"
        Me.chkTruncEn.UseVisualStyleBackColor = True
        '
        'chkEnableDiodeBrake
        '
        Me.chkEnableDiodeBrake.AutoSize = True
        Me.chkEnableDiodeBrake.Location = New System.Drawing.Point(356, 22)
        Me.chkEnableDiodeBrake.Name = "chkEnableDiodeBrake"
        Me.chkEnableDiodeBrake.Size = New System.Drawing.Size(121, 17)
        Me.chkEnableDiodeBrake.TabIndex = 885
        Me.chkEnableDiodeBrake.Text = "Enable Diode Brake"
        Me.chkEnableDiodeBrake.UseVisualStyleBackColor = True
        '
        'nudFcSlopeTh
        '
        Me.nudFcSlopeTh.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudFcSlopeTh.Location = New System.Drawing.Point(148, 176)
        Me.nudFcSlopeTh.Maximum = New Decimal(New Integer() {7, 0, 0, 0})
        Me.nudFcSlopeTh.Name = "nudFcSlopeTh"
        Me.nudFcSlopeTh.Size = New System.Drawing.Size(18, 22)
        Me.nudFcSlopeTh.TabIndex = 884
        Me.nudFcSlopeTh.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudFcSlopeTh.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(77, 171)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(69, 15)
        Me.Label15.TabIndex = 883
        Me.Label15.Text = "Error Slope"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudPboost
        '
        Me.nudPboost.Location = New System.Drawing.Point(135, 291)
        Me.nudPboost.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.nudPboost.Name = "nudPboost"
        Me.nudPboost.Size = New System.Drawing.Size(43, 20)
        Me.nudPboost.TabIndex = 882
        Me.nudPboost.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(180, 293)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(97, 15)
        Me.Label13.TabIndex = 881
        Me.Label13.Text = "Increase P Term"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudDboost
        '
        Me.nudDboost.Location = New System.Drawing.Point(135, 313)
        Me.nudDboost.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.nudDboost.Name = "nudDboost"
        Me.nudDboost.Size = New System.Drawing.Size(43, 20)
        Me.nudDboost.TabIndex = 880
        Me.nudDboost.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(179, 315)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(98, 15)
        Me.Label11.TabIndex = 879
        Me.Label11.Text = "Increase D Term"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudFcShape
        '
        Me.nudFcShape.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudFcShape.Location = New System.Drawing.Point(138, 243)
        Me.nudFcShape.Maximum = New Decimal(New Integer() {7, 0, 0, 0})
        Me.nudFcShape.Name = "nudFcShape"
        Me.nudFcShape.Size = New System.Drawing.Size(18, 22)
        Me.nudFcShape.TabIndex = 875
        Me.nudFcShape.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudFcShape.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'lblFcShape
        '
        Me.lblFcShape.AutoSize = True
        Me.lblFcShape.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFcShape.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFcShape.Location = New System.Drawing.Point(159, 247)
        Me.lblFcShape.Name = "lblFcShape"
        Me.lblFcShape.Size = New System.Drawing.Size(28, 15)
        Me.lblFcShape.TabIndex = 873
        Me.lblFcShape.Text = "9 %"
        Me.lblFcShape.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(135, 226)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(53, 15)
        Me.Label5.TabIndex = 874
        Me.Label5.Text = "Shaping"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudFcHth
        '
        Me.nudFcHth.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudFcHth.Location = New System.Drawing.Point(147, 100)
        Me.nudFcHth.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.nudFcHth.Name = "nudFcHth"
        Me.nudFcHth.Size = New System.Drawing.Size(18, 22)
        Me.nudFcHth.TabIndex = 878
        Me.nudFcHth.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblFcHth
        '
        Me.lblFcHth.AutoSize = True
        Me.lblFcHth.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFcHth.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFcHth.Location = New System.Drawing.Point(168, 104)
        Me.lblFcHth.Name = "lblFcHth"
        Me.lblFcHth.Size = New System.Drawing.Size(35, 15)
        Me.lblFcHth.TabIndex = 876
        Me.lblFcHth.Text = "0 mV"
        Me.lblFcHth.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(75, 93)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(71, 15)
        Me.Label7.TabIndex = 877
        Me.Label7.Text = "Undershoot"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudErrLth
        '
        Me.nudErrLth.Location = New System.Drawing.Point(347, 227)
        Me.nudErrLth.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.nudErrLth.Name = "nudErrLth"
        Me.nudErrLth.Size = New System.Drawing.Size(18, 20)
        Me.nudErrLth.TabIndex = 872
        Me.nudErrLth.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblErrLth
        '
        Me.lblErrLth.AutoSize = True
        Me.lblErrLth.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblErrLth.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblErrLth.Location = New System.Drawing.Point(368, 229)
        Me.lblErrLth.Name = "lblErrLth"
        Me.lblErrLth.Size = New System.Drawing.Size(49, 15)
        Me.lblErrLth.TabIndex = 870
        Me.lblErrLth.Text = "Disable"
        Me.lblErrLth.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(344, 208)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(120, 15)
        Me.Label1.TabIndex = 871
        Me.Label1.Text = "Overshoot Threshold"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'KatahdinATA
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.ClientSize = New System.Drawing.Size(552, 389)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.btnRestoreDefault)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.DoubleBuffered = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "KatahdinATA"
        Me.Text = "Katahdin ATA"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.picOvershootThreshold, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picDroop, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picUndershootSlope, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picUndershootThreshold, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudFcSlopeTh, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPboost, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudDboost, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudFcShape, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudFcHth, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudErrLth, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnRestoreDefault As System.Windows.Forms.Button
    Friend WithEvents chkRealTimeTuning As System.Windows.Forms.CheckBox
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblFcSlopeTh As System.Windows.Forms.Label
    Friend WithEvents picOvershootThreshold As System.Windows.Forms.PictureBox
    Friend WithEvents picDroop As System.Windows.Forms.PictureBox
    Friend WithEvents picUndershootSlope As System.Windows.Forms.PictureBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents picUndershootThreshold As System.Windows.Forms.PictureBox
    Friend WithEvents chkTruncEn As System.Windows.Forms.CheckBox
    Friend WithEvents chkEnableDiodeBrake As System.Windows.Forms.CheckBox
    Friend WithEvents nudFcSlopeTh As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents nudPboost As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents nudDboost As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents nudFcShape As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblFcShape As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents nudFcHth As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblFcHth As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents nudErrLth As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblErrLth As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
