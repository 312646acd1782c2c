<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AcadiaR1PISenseNetwork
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
        Me.picPISense = New System.Windows.Forms.PictureBox()
        Me.lbl3 = New System.Windows.Forms.Label()
        Me.lblR1 = New System.Windows.Forms.Label()
        Me.lblR2 = New System.Windows.Forms.Label()
        Me.lblR3 = New System.Windows.Forms.Label()
        Me.lbl1 = New System.Windows.Forms.Label()
        Me.lbl2 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cboRshunt = New System.Windows.Forms.ComboBox()
        Me.lblIinAdjustGain = New System.Windows.Forms.Label()
        Me.lblIinOutputAmpGain = New System.Windows.Forms.Label()
        Me.lblIinScale = New System.Windows.Forms.Label()
        Me.nudRdson = New System.Windows.Forms.NumericUpDown()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.chkEnPiCalCorrection = New System.Windows.Forms.CheckBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cboIinConfig = New System.Windows.Forms.ComboBox()
        Me.btnOk = New System.Windows.Forms.Button()
        Me.btnApply = New System.Windows.Forms.Button()
        Me.btncancel = New System.Windows.Forms.Button()
        CType(Me.picPISense, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudRdson, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'picPISense
        '
        Me.picPISense.BackColor = System.Drawing.SystemColors.Info
        Me.picPISense.Image = My.Resources.Resources.PISENSE
        Me.picPISense.Location = New System.Drawing.Point(12, 134)
        Me.picPISense.Name = "picPISense"
        Me.picPISense.Size = New System.Drawing.Size(345, 306)
        Me.picPISense.TabIndex = 0
        Me.picPISense.TabStop = False
        '
        'lbl3
        '
        Me.lbl3.AutoSize = True
        Me.lbl3.Location = New System.Drawing.Point(12, 108)
        Me.lbl3.Name = "lbl3"
        Me.lbl3.Size = New System.Drawing.Size(183, 13)
        Me.lbl3.TabIndex = 2
        Me.lbl3.Text = "Measured Input Power Scale Factor :"
        '
        'lblR1
        '
        Me.lblR1.AutoSize = True
        Me.lblR1.BackColor = System.Drawing.Color.Khaki
        Me.lblR1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblR1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblR1.Location = New System.Drawing.Point(32, 366)
        Me.lblR1.Name = "lblR1"
        Me.lblR1.Size = New System.Drawing.Size(40, 15)
        Me.lblR1.TabIndex = 860
        Me.lblR1.Text = "14 KΩ"
        Me.lblR1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblR2
        '
        Me.lblR2.AutoSize = True
        Me.lblR2.BackColor = System.Drawing.Color.Khaki
        Me.lblR2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblR2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblR2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblR2.Location = New System.Drawing.Point(146, 366)
        Me.lblR2.Name = "lblR2"
        Me.lblR2.Size = New System.Drawing.Size(40, 15)
        Me.lblR2.TabIndex = 861
        Me.lblR2.Text = "14 KΩ"
        Me.lblR2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblR3
        '
        Me.lblR3.AutoSize = True
        Me.lblR3.BackColor = System.Drawing.Color.Khaki
        Me.lblR3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblR3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblR3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblR3.Location = New System.Drawing.Point(119, 299)
        Me.lblR3.Name = "lblR3"
        Me.lblR3.Size = New System.Drawing.Size(42, 15)
        Me.lblR3.TabIndex = 862
        Me.lblR3.Text = "4.02 Ω"
        Me.lblR3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl1
        '
        Me.lbl1.AutoSize = True
        Me.lbl1.Location = New System.Drawing.Point(12, 61)
        Me.lbl1.Name = "lbl1"
        Me.lbl1.Size = New System.Drawing.Size(119, 13)
        Me.lbl1.TabIndex = 863
        Me.lbl1.Text = "Iin Adjust Gain (In hex) :"
        '
        'lbl2
        '
        Me.lbl2.AutoSize = True
        Me.lbl2.Location = New System.Drawing.Point(12, 84)
        Me.lbl2.Name = "lbl2"
        Me.lbl2.Size = New System.Drawing.Size(126, 13)
        Me.lbl2.TabIndex = 864
        Me.lbl2.Text = "Iin Output Amplifier Gain :"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(138, 211)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(24, 13)
        Me.Label4.TabIndex = 865
        Me.Label4.Text = "mΩ"
        '
        'cboRshunt
        '
        Me.cboRshunt.BackColor = System.Drawing.SystemColors.Window
        Me.cboRshunt.FormattingEnabled = True
        Me.cboRshunt.Items.AddRange(New Object() {"1", "2", "4", "5"})
        Me.cboRshunt.Location = New System.Drawing.Point(97, 208)
        Me.cboRshunt.Name = "cboRshunt"
        Me.cboRshunt.Size = New System.Drawing.Size(41, 21)
        Me.cboRshunt.TabIndex = 866
        '
        'lblIinAdjustGain
        '
        Me.lblIinAdjustGain.AutoSize = True
        Me.lblIinAdjustGain.BackColor = System.Drawing.Color.Khaki
        Me.lblIinAdjustGain.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblIinAdjustGain.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIinAdjustGain.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblIinAdjustGain.Location = New System.Drawing.Point(194, 61)
        Me.lblIinAdjustGain.Name = "lblIinAdjustGain"
        Me.lblIinAdjustGain.Size = New System.Drawing.Size(16, 15)
        Me.lblIinAdjustGain.TabIndex = 867
        Me.lblIinAdjustGain.Text = "E"
        Me.lblIinAdjustGain.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblIinOutputAmpGain
        '
        Me.lblIinOutputAmpGain.AutoSize = True
        Me.lblIinOutputAmpGain.BackColor = System.Drawing.Color.Khaki
        Me.lblIinOutputAmpGain.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblIinOutputAmpGain.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIinOutputAmpGain.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblIinOutputAmpGain.Location = New System.Drawing.Point(194, 84)
        Me.lblIinOutputAmpGain.Name = "lblIinOutputAmpGain"
        Me.lblIinOutputAmpGain.Size = New System.Drawing.Size(46, 15)
        Me.lblIinOutputAmpGain.TabIndex = 868
        Me.lblIinOutputAmpGain.Text = "Av = 20"
        Me.lblIinOutputAmpGain.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblIinScale
        '
        Me.lblIinScale.AutoSize = True
        Me.lblIinScale.BackColor = System.Drawing.Color.Khaki
        Me.lblIinScale.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblIinScale.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIinScale.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblIinScale.Location = New System.Drawing.Point(194, 108)
        Me.lblIinScale.Name = "lblIinScale"
        Me.lblIinScale.Size = New System.Drawing.Size(48, 15)
        Me.lblIinScale.TabIndex = 869
        Me.lblIinScale.Text = "20mV/A"
        Me.lblIinScale.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudRdson
        '
        Me.nudRdson.BackColor = System.Drawing.SystemColors.Window
        Me.nudRdson.Location = New System.Drawing.Point(159, 241)
        Me.nudRdson.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nudRdson.Name = "nudRdson"
        Me.nudRdson.Size = New System.Drawing.Size(40, 20)
        Me.nudRdson.TabIndex = 870
        Me.nudRdson.Value = New Decimal(New Integer() {500, 0, 0, 0})
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(201, 244)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(24, 13)
        Me.Label1.TabIndex = 871
        Me.Label1.Text = "mΩ"
        '
        'chkEnPiCalCorrection
        '
        Me.chkEnPiCalCorrection.AutoSize = True
        Me.chkEnPiCalCorrection.BackColor = System.Drawing.SystemColors.Control
        Me.chkEnPiCalCorrection.Location = New System.Drawing.Point(58, 12)
        Me.chkEnPiCalCorrection.Name = "chkEnPiCalCorrection"
        Me.chkEnPiCalCorrection.Size = New System.Drawing.Size(248, 17)
        Me.chkEnPiCalCorrection.TabIndex = 873
        Me.chkEnPiCalCorrection.Text = "Enable Pi Calibration Correction for single comp"
        Me.chkEnPiCalCorrection.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 37)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(122, 13)
        Me.Label3.TabIndex = 874
        Me.Label3.Text = "Select Iin Configuration: "
        '
        'cboIinConfig
        '
        Me.cboIinConfig.BackColor = System.Drawing.SystemColors.Window
        Me.cboIinConfig.FormattingEnabled = True
        Me.cboIinConfig.Items.AddRange(New Object() {"No IINSEN", "IINSEN with external amp", "IINSEN based on internal calc.", "IINSEN based on internal calc. + external comp", "IINSEN based on pi-network", "IINSEN based on internal calc. + pi-network"})
        Me.cboIinConfig.Location = New System.Drawing.Point(130, 35)
        Me.cboIinConfig.Name = "cboIinConfig"
        Me.cboIinConfig.Size = New System.Drawing.Size(236, 21)
        Me.cboIinConfig.TabIndex = 875
        '
        'btnOk
        '
        Me.btnOk.Location = New System.Drawing.Point(37, 450)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(75, 23)
        Me.btnOk.TabIndex = 876
        Me.btnOk.Text = "OK"
        Me.btnOk.UseVisualStyleBackColor = True
        '
        'btnApply
        '
        Me.btnApply.Location = New System.Drawing.Point(147, 450)
        Me.btnApply.Name = "btnApply"
        Me.btnApply.Size = New System.Drawing.Size(75, 23)
        Me.btnApply.TabIndex = 877
        Me.btnApply.Text = "Apply"
        Me.btnApply.UseVisualStyleBackColor = True
        '
        'btncancel
        '
        Me.btncancel.Location = New System.Drawing.Point(257, 450)
        Me.btncancel.Name = "btncancel"
        Me.btncancel.Size = New System.Drawing.Size(75, 23)
        Me.btncancel.TabIndex = 878
        Me.btncancel.Text = "Cancel"
        Me.btncancel.UseVisualStyleBackColor = True
        '
        'AcadiaR1PISenseNetwork
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(369, 485)
        Me.Controls.Add(Me.btncancel)
        Me.Controls.Add(Me.btnApply)
        Me.Controls.Add(Me.btnOk)
        Me.Controls.Add(Me.cboIinConfig)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.chkEnPiCalCorrection)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.nudRdson)
        Me.Controls.Add(Me.lblIinScale)
        Me.Controls.Add(Me.lblIinOutputAmpGain)
        Me.Controls.Add(Me.lblIinAdjustGain)
        Me.Controls.Add(Me.cboRshunt)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.lbl2)
        Me.Controls.Add(Me.lbl1)
        Me.Controls.Add(Me.lblR3)
        Me.Controls.Add(Me.lblR2)
        Me.Controls.Add(Me.lblR1)
        Me.Controls.Add(Me.lbl3)
        Me.Controls.Add(Me.picPISense)
        Me.Name = "AcadiaR1PISenseNetwork"
        Me.Text = "AcadiaR1PISenseNetwork"
        CType(Me.picPISense, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudRdson, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents picPISense As System.Windows.Forms.PictureBox
    Friend WithEvents lbl3 As System.Windows.Forms.Label
    Friend WithEvents lblR1 As System.Windows.Forms.Label
    Friend WithEvents lblR2 As System.Windows.Forms.Label
    Friend WithEvents lblR3 As System.Windows.Forms.Label
    Friend WithEvents lbl1 As System.Windows.Forms.Label
    Friend WithEvents lbl2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cboRshunt As System.Windows.Forms.ComboBox
    Friend WithEvents lblIinAdjustGain As System.Windows.Forms.Label
    Friend WithEvents lblIinOutputAmpGain As System.Windows.Forms.Label
    Friend WithEvents lblIinScale As System.Windows.Forms.Label
    Friend WithEvents nudRdson As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents chkEnPiCalCorrection As System.Windows.Forms.CheckBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cboIinConfig As System.Windows.Forms.ComboBox
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents btnApply As System.Windows.Forms.Button
    Friend WithEvents btncancel As System.Windows.Forms.Button
End Class
