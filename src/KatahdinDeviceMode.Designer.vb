<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class KatahdinDeviceMode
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.radVR126 = New System.Windows.Forms.RadioButton()
        Me.radVR12 = New System.Windows.Forms.RadioButton()
        Me.radVR125 = New System.Windows.Forms.RadioButton()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.lblLoop1Vboot = New System.Windows.Forms.Label()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.nudLoop1Vboot = New System.Windows.Forms.NumericUpDown()
        Me.lblVidOffset = New System.Windows.Forms.Label()
        Me.Label546 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.nudVidOffset = New System.Windows.Forms.NumericUpDown()
        Me.GroupBox1.SuspendLayout()
        CType(Me.nudLoop1Vboot, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudVidOffset, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.White
        Me.GroupBox1.Controls.Add(Me.radVR126)
        Me.GroupBox1.Controls.Add(Me.radVR12)
        Me.GroupBox1.Controls.Add(Me.radVR125)
        Me.GroupBox1.Location = New System.Drawing.Point(17, 18)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(263, 62)
        Me.GroupBox1.TabIndex = 886
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "VR Mode"
        '
        'radVR126
        '
        Me.radVR126.AutoSize = True
        Me.radVR126.Checked = True
        Me.radVR126.Location = New System.Drawing.Point(179, 29)
        Me.radVR126.Name = "radVR126"
        Me.radVR126.Size = New System.Drawing.Size(61, 17)
        Me.radVR126.TabIndex = 2
        Me.radVR126.TabStop = True
        Me.radVR126.Text = "VR12.6"
        Me.radVR126.UseVisualStyleBackColor = True
        '
        'radVR12
        '
        Me.radVR12.AutoSize = True
        Me.radVR12.Location = New System.Drawing.Point(16, 29)
        Me.radVR12.Name = "radVR12"
        Me.radVR12.Size = New System.Drawing.Size(52, 17)
        Me.radVR12.TabIndex = 0
        Me.radVR12.Text = "VR12"
        Me.radVR12.UseVisualStyleBackColor = True
        '
        'radVR125
        '
        Me.radVR125.AutoSize = True
        Me.radVR125.Location = New System.Drawing.Point(93, 29)
        Me.radVR125.Name = "radVR125"
        Me.radVR125.Size = New System.Drawing.Size(61, 17)
        Me.radVR125.TabIndex = 1
        Me.radVR125.Text = "VR12.5"
        Me.radVR125.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(172, 155)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(57, 23)
        Me.btnCancel.TabIndex = 881
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'lblLoop1Vboot
        '
        Me.lblLoop1Vboot.AutoSize = True
        Me.lblLoop1Vboot.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoop1Vboot.ForeColor = System.Drawing.Color.Black
        Me.lblLoop1Vboot.Location = New System.Drawing.Point(236, 110)
        Me.lblLoop1Vboot.Name = "lblLoop1Vboot"
        Me.lblLoop1Vboot.Size = New System.Drawing.Size(51, 16)
        Me.lblLoop1Vboot.TabIndex = 883
        Me.lblLoop1Vboot.Text = "1.000 V"
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(80, 155)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(57, 23)
        Me.btnOK.TabIndex = 880
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'nudLoop1Vboot
        '
        Me.nudLoop1Vboot.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudLoop1Vboot.Location = New System.Drawing.Point(214, 104)
        Me.nudLoop1Vboot.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudLoop1Vboot.Name = "nudLoop1Vboot"
        Me.nudLoop1Vboot.Size = New System.Drawing.Size(18, 26)
        Me.nudLoop1Vboot.TabIndex = 882
        Me.nudLoop1Vboot.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoop1Vboot.Value = New Decimal(New Integer() {51, 0, 0, 0})
        '
        'lblVidOffset
        '
        Me.lblVidOffset.AutoSize = True
        Me.lblVidOffset.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblVidOffset.Location = New System.Drawing.Point(105, 111)
        Me.lblVidOffset.Name = "lblVidOffset"
        Me.lblVidOffset.Size = New System.Drawing.Size(31, 13)
        Me.lblVidOffset.TabIndex = 879
        Me.lblVidOffset.Text = "0 mV"
        Me.lblVidOffset.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label546
        '
        Me.Label546.AutoSize = True
        Me.Label546.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label546.ForeColor = System.Drawing.Color.Black
        Me.Label546.Location = New System.Drawing.Point(167, 109)
        Me.Label546.Name = "Label546"
        Me.Label546.Size = New System.Drawing.Size(44, 16)
        Me.Label546.TabIndex = 884
        Me.Label546.Text = "Vboot"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(21, 109)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(60, 15)
        Me.Label1.TabIndex = 877
        Me.Label1.Text = "VID Offset"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudVidOffset
        '
        Me.nudVidOffset.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudVidOffset.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudVidOffset.Location = New System.Drawing.Point(84, 104)
        Me.nudVidOffset.Maximum = New Decimal(New Integer() {40, 0, 0, 0})
        Me.nudVidOffset.Minimum = New Decimal(New Integer() {35, 0, 0, -2147483648})
        Me.nudVidOffset.Name = "nudVidOffset"
        Me.nudVidOffset.Size = New System.Drawing.Size(18, 26)
        Me.nudVidOffset.TabIndex = 878
        Me.nudVidOffset.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'KatahdinDeviceMode
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(296, 196)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.lblLoop1Vboot)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.nudLoop1Vboot)
        Me.Controls.Add(Me.lblVidOffset)
        Me.Controls.Add(Me.Label546)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.nudVidOffset)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "KatahdinDeviceMode"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Katahdin Device Mode"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.nudLoop1Vboot, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudVidOffset, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents radVR126 As System.Windows.Forms.RadioButton
    Friend WithEvents radVR12 As System.Windows.Forms.RadioButton
    Friend WithEvents radVR125 As System.Windows.Forms.RadioButton
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents lblLoop1Vboot As System.Windows.Forms.Label
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents nudLoop1Vboot As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblVidOffset As System.Windows.Forms.Label
    Friend WithEvents Label546 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents nudVidOffset As System.Windows.Forms.NumericUpDown
End Class
