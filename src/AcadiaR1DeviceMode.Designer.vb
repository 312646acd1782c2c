<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AcadiaR1DeviceMode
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
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.tssMessage = New System.Windows.Forms.ToolStripStatusLabel()
        Me.btnApply = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.grpVRSVIMode = New System.Windows.Forms.GroupBox()
        Me.radIMVP8 = New System.Windows.Forms.RadioButton()
        Me.radVR13 = New System.Windows.Forms.RadioButton()
        Me.radVR125 = New System.Windows.Forms.RadioButton()
        Me.radVR12 = New System.Windows.Forms.RadioButton()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.radIntel = New System.Windows.Forms.RadioButton()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.radPMBusLoop2 = New System.Windows.Forms.RadioButton()
        Me.radSVIDLoop2 = New System.Windows.Forms.RadioButton()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.radPMBusLoop1 = New System.Windows.Forms.RadioButton()
        Me.radSVIDLoop1 = New System.Windows.Forms.RadioButton()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.radLoop2VID10 = New System.Windows.Forms.RadioButton()
        Me.radLoop2VID5 = New System.Windows.Forms.RadioButton()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.radLoop1VID10 = New System.Windows.Forms.RadioButton()
        Me.radLoop1VID5 = New System.Windows.Forms.RadioButton()
        Me.StatusStrip1.SuspendLayout()
        Me.grpVRSVIMode.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'StatusStrip1
        '
        Me.StatusStrip1.BackColor = System.Drawing.Color.White
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tssMessage})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 185)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(486, 22)
        Me.StatusStrip1.SizingGrip = False
        Me.StatusStrip1.TabIndex = 887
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
        'btnApply
        '
        Me.btnApply.Location = New System.Drawing.Point(330, 150)
        Me.btnApply.Name = "btnApply"
        Me.btnApply.Size = New System.Drawing.Size(65, 23)
        Me.btnApply.TabIndex = 890
        Me.btnApply.Text = "Apply"
        Me.btnApply.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.SystemColors.Control
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancel.Location = New System.Drawing.Point(209, 149)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(65, 24)
        Me.btnCancel.TabIndex = 889
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        'btnOK
        '
        Me.btnOK.BackColor = System.Drawing.SystemColors.Control
        Me.btnOK.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnOK.Location = New System.Drawing.Point(88, 149)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(65, 24)
        Me.btnOK.TabIndex = 888
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = False
        '
        'grpVRSVIMode
        '
        Me.grpVRSVIMode.BackColor = System.Drawing.Color.White
        Me.grpVRSVIMode.Controls.Add(Me.radIMVP8)
        Me.grpVRSVIMode.Controls.Add(Me.radVR13)
        Me.grpVRSVIMode.Controls.Add(Me.radVR125)
        Me.grpVRSVIMode.Controls.Add(Me.radVR12)
        Me.grpVRSVIMode.Location = New System.Drawing.Point(125, 12)
        Me.grpVRSVIMode.Name = "grpVRSVIMode"
        Me.grpVRSVIMode.Size = New System.Drawing.Size(111, 119)
        Me.grpVRSVIMode.TabIndex = 892
        Me.grpVRSVIMode.TabStop = False
        Me.grpVRSVIMode.Text = "VR Mode"
        '
        'radIMVP8
        '
        Me.radIMVP8.AutoSize = True
        Me.radIMVP8.Checked = True
        Me.radIMVP8.Location = New System.Drawing.Point(8, 88)
        Me.radIMVP8.Name = "radIMVP8"
        Me.radIMVP8.Size = New System.Drawing.Size(57, 17)
        Me.radIMVP8.TabIndex = 566
        Me.radIMVP8.TabStop = True
        Me.radIMVP8.Text = "IMVP8"
        Me.radIMVP8.UseVisualStyleBackColor = True
        '
        'radVR13
        '
        Me.radVR13.AutoSize = True
        Me.radVR13.Checked = True
        Me.radVR13.Location = New System.Drawing.Point(8, 65)
        Me.radVR13.Name = "radVR13"
        Me.radVR13.Size = New System.Drawing.Size(55, 17)
        Me.radVR13.TabIndex = 565
        Me.radVR13.TabStop = True
        Me.radVR13.Text = "VR13 "
        Me.radVR13.UseVisualStyleBackColor = True
        '
        'radVR125
        '
        Me.radVR125.AutoSize = True
        Me.radVR125.Checked = True
        Me.radVR125.Location = New System.Drawing.Point(8, 42)
        Me.radVR125.Name = "radVR125"
        Me.radVR125.Size = New System.Drawing.Size(61, 17)
        Me.radVR125.TabIndex = 564
        Me.radVR125.TabStop = True
        Me.radVR125.Text = "VR12.5"
        Me.radVR125.UseVisualStyleBackColor = True
        '
        'radVR12
        '
        Me.radVR12.AutoSize = True
        Me.radVR12.Location = New System.Drawing.Point(8, 19)
        Me.radVR12.Name = "radVR12"
        Me.radVR12.Size = New System.Drawing.Size(52, 17)
        Me.radVR12.TabIndex = 563
        Me.radVR12.Text = "VR12"
        Me.radVR12.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.White
        Me.GroupBox1.Controls.Add(Me.radIntel)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(107, 119)
        Me.GroupBox1.TabIndex = 891
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Device Mode"
        '
        'radIntel
        '
        Me.radIntel.AutoSize = True
        Me.radIntel.Checked = True
        Me.radIntel.Location = New System.Drawing.Point(18, 55)
        Me.radIntel.Name = "radIntel"
        Me.radIntel.Size = New System.Drawing.Size(70, 17)
        Me.radIntel.TabIndex = 480
        Me.radIntel.TabStop = True
        Me.radIntel.Text = "Intel CPU"
        Me.radIntel.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.BackColor = System.Drawing.Color.White
        Me.GroupBox5.Controls.Add(Me.radPMBusLoop2)
        Me.GroupBox5.Controls.Add(Me.radSVIDLoop2)
        Me.GroupBox5.Location = New System.Drawing.Point(359, 74)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(111, 59)
        Me.GroupBox5.TabIndex = 899
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "VOUT Loop 2"
        '
        'radPMBusLoop2
        '
        Me.radPMBusLoop2.AutoSize = True
        Me.radPMBusLoop2.Checked = True
        Me.radPMBusLoop2.Location = New System.Drawing.Point(28, 39)
        Me.radPMBusLoop2.Name = "radPMBusLoop2"
        Me.radPMBusLoop2.Size = New System.Drawing.Size(59, 17)
        Me.radPMBusLoop2.TabIndex = 564
        Me.radPMBusLoop2.TabStop = True
        Me.radPMBusLoop2.Text = "PMBus"
        Me.radPMBusLoop2.UseVisualStyleBackColor = True
        '
        'radSVIDLoop2
        '
        Me.radSVIDLoop2.AutoSize = True
        Me.radSVIDLoop2.Location = New System.Drawing.Point(28, 19)
        Me.radSVIDLoop2.Name = "radSVIDLoop2"
        Me.radSVIDLoop2.Size = New System.Drawing.Size(50, 17)
        Me.radSVIDLoop2.TabIndex = 563
        Me.radSVIDLoop2.Text = "SVID"
        Me.radSVIDLoop2.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.Color.White
        Me.GroupBox4.Controls.Add(Me.radPMBusLoop1)
        Me.GroupBox4.Controls.Add(Me.radSVIDLoop1)
        Me.GroupBox4.Location = New System.Drawing.Point(359, 12)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(111, 59)
        Me.GroupBox4.TabIndex = 897
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "VOUT Loop 1"
        '
        'radPMBusLoop1
        '
        Me.radPMBusLoop1.AutoSize = True
        Me.radPMBusLoop1.Checked = True
        Me.radPMBusLoop1.Location = New System.Drawing.Point(28, 39)
        Me.radPMBusLoop1.Name = "radPMBusLoop1"
        Me.radPMBusLoop1.Size = New System.Drawing.Size(59, 17)
        Me.radPMBusLoop1.TabIndex = 564
        Me.radPMBusLoop1.TabStop = True
        Me.radPMBusLoop1.Text = "PMBus"
        Me.radPMBusLoop1.UseVisualStyleBackColor = True
        '
        'radSVIDLoop1
        '
        Me.radSVIDLoop1.AutoSize = True
        Me.radSVIDLoop1.Location = New System.Drawing.Point(28, 19)
        Me.radSVIDLoop1.Name = "radSVIDLoop1"
        Me.radSVIDLoop1.Size = New System.Drawing.Size(50, 17)
        Me.radSVIDLoop1.TabIndex = 563
        Me.radSVIDLoop1.Text = "SVID"
        Me.radSVIDLoop1.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.White
        Me.GroupBox3.Controls.Add(Me.radLoop2VID10)
        Me.GroupBox3.Controls.Add(Me.radLoop2VID5)
        Me.GroupBox3.Location = New System.Drawing.Point(242, 74)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(111, 59)
        Me.GroupBox3.TabIndex = 898
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "VID Step Loop 2"
        '
        'radLoop2VID10
        '
        Me.radLoop2VID10.AutoSize = True
        Me.radLoop2VID10.Checked = True
        Me.radLoop2VID10.Location = New System.Drawing.Point(28, 39)
        Me.radLoop2VID10.Name = "radLoop2VID10"
        Me.radLoop2VID10.Size = New System.Drawing.Size(55, 17)
        Me.radLoop2VID10.TabIndex = 564
        Me.radLoop2VID10.TabStop = True
        Me.radLoop2VID10.Text = "10 mV"
        Me.radLoop2VID10.UseVisualStyleBackColor = True
        '
        'radLoop2VID5
        '
        Me.radLoop2VID5.AutoSize = True
        Me.radLoop2VID5.Location = New System.Drawing.Point(28, 19)
        Me.radLoop2VID5.Name = "radLoop2VID5"
        Me.radLoop2VID5.Size = New System.Drawing.Size(49, 17)
        Me.radLoop2VID5.TabIndex = 563
        Me.radLoop2VID5.Text = "5 mV"
        Me.radLoop2VID5.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.White
        Me.GroupBox2.Controls.Add(Me.radLoop1VID10)
        Me.GroupBox2.Controls.Add(Me.radLoop1VID5)
        Me.GroupBox2.Location = New System.Drawing.Point(242, 12)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(111, 59)
        Me.GroupBox2.TabIndex = 896
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "VID Step Loop 1"
        '
        'radLoop1VID10
        '
        Me.radLoop1VID10.AutoSize = True
        Me.radLoop1VID10.Checked = True
        Me.radLoop1VID10.Location = New System.Drawing.Point(28, 39)
        Me.radLoop1VID10.Name = "radLoop1VID10"
        Me.radLoop1VID10.Size = New System.Drawing.Size(55, 17)
        Me.radLoop1VID10.TabIndex = 564
        Me.radLoop1VID10.TabStop = True
        Me.radLoop1VID10.Text = "10 mV"
        Me.radLoop1VID10.UseVisualStyleBackColor = True
        '
        'radLoop1VID5
        '
        Me.radLoop1VID5.AutoSize = True
        Me.radLoop1VID5.Location = New System.Drawing.Point(28, 19)
        Me.radLoop1VID5.Name = "radLoop1VID5"
        Me.radLoop1VID5.Size = New System.Drawing.Size(49, 17)
        Me.radLoop1VID5.TabIndex = 563
        Me.radLoop1VID5.Text = "5 mV"
        Me.radLoop1VID5.UseVisualStyleBackColor = True
        '
        'AcadiaR1DeviceMode
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(486, 207)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.grpVRSVIMode)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.btnApply)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.StatusStrip1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "AcadiaR1DeviceMode"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "AcadiaR1 Device Mode"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.grpVRSVIMode.ResumeLayout(False)
        Me.grpVRSVIMode.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents tssMessage As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents btnApply As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents grpVRSVIMode As System.Windows.Forms.GroupBox
    Friend WithEvents radVR125 As System.Windows.Forms.RadioButton
    Friend WithEvents radVR12 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents radIntel As System.Windows.Forms.RadioButton
    Friend WithEvents radIMVP8 As System.Windows.Forms.RadioButton
    Friend WithEvents radVR13 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents radPMBusLoop2 As System.Windows.Forms.RadioButton
    Friend WithEvents radSVIDLoop2 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents radPMBusLoop1 As System.Windows.Forms.RadioButton
    Friend WithEvents radSVIDLoop1 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents radLoop2VID10 As System.Windows.Forms.RadioButton
    Friend WithEvents radLoop2VID5 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents radLoop1VID10 As System.Windows.Forms.RadioButton
    Friend WithEvents radLoop1VID5 As System.Windows.Forms.RadioButton
End Class
