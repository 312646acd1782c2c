<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ComancheDeviceMode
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
		Me.grpVRSVIMode = New System.Windows.Forms.GroupBox()
		Me.radDeviceMode2 = New System.Windows.Forms.RadioButton()
		Me.radDeviceMode1 = New System.Windows.Forms.RadioButton()
		Me.GroupBox1 = New System.Windows.Forms.GroupBox()
		Me.radAMD = New System.Windows.Forms.RadioButton()
		Me.radGPU = New System.Windows.Forms.RadioButton()
		Me.radMPOL = New System.Windows.Forms.RadioButton()
		Me.radIntel = New System.Windows.Forms.RadioButton()
		Me.btnApply = New System.Windows.Forms.Button()
		Me.btnCancel = New System.Windows.Forms.Button()
		Me.btnOK = New System.Windows.Forms.Button()
		Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
		Me.tssMessage = New System.Windows.Forms.ToolStripStatusLabel()
		Me.grpVRSVIMode.SuspendLayout()
		Me.GroupBox1.SuspendLayout()
		Me.StatusStrip1.SuspendLayout()
		Me.SuspendLayout()
		'
		'grpVRSVIMode
		'
		Me.grpVRSVIMode.BackColor = System.Drawing.Color.White
		Me.grpVRSVIMode.Controls.Add(Me.radDeviceMode2)
		Me.grpVRSVIMode.Controls.Add(Me.radDeviceMode1)
		Me.grpVRSVIMode.Location = New System.Drawing.Point(150, 6)
		Me.grpVRSVIMode.Name = "grpVRSVIMode"
		Me.grpVRSVIMode.Size = New System.Drawing.Size(122, 155)
		Me.grpVRSVIMode.TabIndex = 899
		Me.grpVRSVIMode.TabStop = False
		Me.grpVRSVIMode.Text = "VR Mode"
		'
		'radDeviceMode2
		'
		Me.radDeviceMode2.AutoSize = True
		Me.radDeviceMode2.Checked = True
		Me.radDeviceMode2.Location = New System.Drawing.Point(16, 89)
		Me.radDeviceMode2.Name = "radDeviceMode2"
		Me.radDeviceMode2.Size = New System.Drawing.Size(97, 17)
		Me.radDeviceMode2.TabIndex = 564
		Me.radDeviceMode2.TabStop = True
		Me.radDeviceMode2.Text = "VR12.5 (10mV)"
		Me.radDeviceMode2.UseVisualStyleBackColor = True
		'
		'radDeviceMode1
		'
		Me.radDeviceMode1.AutoSize = True
		Me.radDeviceMode1.Location = New System.Drawing.Point(16, 66)
		Me.radDeviceMode1.Name = "radDeviceMode1"
		Me.radDeviceMode1.Size = New System.Drawing.Size(82, 17)
		Me.radDeviceMode1.TabIndex = 563
		Me.radDeviceMode1.Text = "VR12 (5mV)"
		Me.radDeviceMode1.UseVisualStyleBackColor = True
		'
		'GroupBox1
		'
		Me.GroupBox1.BackColor = System.Drawing.Color.White
		Me.GroupBox1.Controls.Add(Me.radAMD)
		Me.GroupBox1.Controls.Add(Me.radGPU)
		Me.GroupBox1.Controls.Add(Me.radMPOL)
		Me.GroupBox1.Controls.Add(Me.radIntel)
		Me.GroupBox1.Location = New System.Drawing.Point(12, 6)
		Me.GroupBox1.Name = "GroupBox1"
		Me.GroupBox1.Size = New System.Drawing.Size(120, 155)
		Me.GroupBox1.TabIndex = 898
		Me.GroupBox1.TabStop = False
		Me.GroupBox1.Text = "Device Mode"
		'
		'radAMD
		'
		Me.radAMD.AutoSize = True
		Me.radAMD.Location = New System.Drawing.Point(21, 66)
		Me.radAMD.Name = "radAMD"
		Me.radAMD.Size = New System.Drawing.Size(49, 17)
		Me.radAMD.TabIndex = 483
		Me.radAMD.Text = "AMD"
		Me.radAMD.UseVisualStyleBackColor = True
		'
		'radGPU
		'
		Me.radGPU.AutoSize = True
		Me.radGPU.Location = New System.Drawing.Point(21, 112)
		Me.radGPU.Name = "radGPU"
		Me.radGPU.Size = New System.Drawing.Size(48, 17)
		Me.radGPU.TabIndex = 482
		Me.radGPU.Text = "GPU"
		Me.radGPU.UseVisualStyleBackColor = True
		'
		'radMPOL
		'
		Me.radMPOL.AutoSize = True
		Me.radMPOL.Location = New System.Drawing.Point(21, 89)
		Me.radMPOL.Name = "radMPOL"
		Me.radMPOL.Size = New System.Drawing.Size(55, 17)
		Me.radMPOL.TabIndex = 481
		Me.radMPOL.Text = "MPOL"
		Me.radMPOL.UseVisualStyleBackColor = True
		'
		'radIntel
		'
		Me.radIntel.AutoSize = True
		Me.radIntel.Checked = True
		Me.radIntel.Location = New System.Drawing.Point(21, 43)
		Me.radIntel.Name = "radIntel"
		Me.radIntel.Size = New System.Drawing.Size(70, 17)
		Me.radIntel.TabIndex = 480
		Me.radIntel.TabStop = True
		Me.radIntel.Text = "Intel CPU"
		Me.radIntel.UseVisualStyleBackColor = True
		'
		'btnApply
		'
		Me.btnApply.Anchor = System.Windows.Forms.AnchorStyles.Bottom
		Me.btnApply.Location = New System.Drawing.Point(196, 182)
		Me.btnApply.Name = "btnApply"
		Me.btnApply.Size = New System.Drawing.Size(65, 23)
		Me.btnApply.TabIndex = 897
		Me.btnApply.Text = "Apply"
		Me.btnApply.UseVisualStyleBackColor = True
		'
		'btnCancel
		'
		Me.btnCancel.Anchor = System.Windows.Forms.AnchorStyles.Bottom
		Me.btnCancel.BackColor = System.Drawing.SystemColors.Control
		Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.btnCancel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.btnCancel.Location = New System.Drawing.Point(105, 181)
		Me.btnCancel.Name = "btnCancel"
		Me.btnCancel.Size = New System.Drawing.Size(65, 24)
		Me.btnCancel.TabIndex = 896
		Me.btnCancel.Text = "Cancel"
		Me.btnCancel.UseVisualStyleBackColor = False
		'
		'btnOK
		'
		Me.btnOK.Anchor = System.Windows.Forms.AnchorStyles.Bottom
		Me.btnOK.BackColor = System.Drawing.SystemColors.Control
		Me.btnOK.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.btnOK.Location = New System.Drawing.Point(13, 180)
		Me.btnOK.Name = "btnOK"
		Me.btnOK.Size = New System.Drawing.Size(65, 24)
		Me.btnOK.TabIndex = 895
		Me.btnOK.Text = "OK"
		Me.btnOK.UseVisualStyleBackColor = False
		'
		'StatusStrip1
		'
		Me.StatusStrip1.BackColor = System.Drawing.Color.White
		Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tssMessage})
		Me.StatusStrip1.Location = New System.Drawing.Point(0, 240)
		Me.StatusStrip1.Name = "StatusStrip1"
		Me.StatusStrip1.Size = New System.Drawing.Size(284, 22)
		Me.StatusStrip1.SizingGrip = False
		Me.StatusStrip1.TabIndex = 894
		Me.StatusStrip1.Text = "StatusStrip1"
		'
		'tssMessage
		'
		Me.tssMessage.AutoSize = False
		Me.tssMessage.Name = "tssMessage"
		Me.tssMessage.Size = New System.Drawing.Size(175, 17)
		Me.tssMessage.Text = "Ready"
		Me.tssMessage.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'ComancheDeviceMode
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.ClientSize = New System.Drawing.Size(284, 262)
		Me.Controls.Add(Me.grpVRSVIMode)
		Me.Controls.Add(Me.GroupBox1)
		Me.Controls.Add(Me.btnApply)
		Me.Controls.Add(Me.btnCancel)
		Me.Controls.Add(Me.btnOK)
		Me.Controls.Add(Me.StatusStrip1)
		Me.Name = "ComancheDeviceMode"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Comanche Device Mode"
		Me.grpVRSVIMode.ResumeLayout(False)
		Me.grpVRSVIMode.PerformLayout()
		Me.GroupBox1.ResumeLayout(False)
		Me.GroupBox1.PerformLayout()
		Me.StatusStrip1.ResumeLayout(False)
		Me.StatusStrip1.PerformLayout()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
	Friend WithEvents grpVRSVIMode As System.Windows.Forms.GroupBox
    Friend WithEvents radDeviceMode2 As System.Windows.Forms.RadioButton
    Friend WithEvents radDeviceMode1 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents radGPU As System.Windows.Forms.RadioButton
    Friend WithEvents radMPOL As System.Windows.Forms.RadioButton
    Friend WithEvents radIntel As System.Windows.Forms.RadioButton
    Friend WithEvents btnApply As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents tssMessage As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents radAMD As System.Windows.Forms.RadioButton
End Class
