<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SalemDeviceMode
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
        Me.radVRMode4 = New System.Windows.Forms.RadioButton()
        Me.radVRMode3 = New System.Windows.Forms.RadioButton()
        Me.radVRMode2 = New System.Windows.Forms.RadioButton()
        Me.radVRMode1 = New System.Windows.Forms.RadioButton()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.radPMBus = New System.Windows.Forms.RadioButton()
        Me.radAMD = New System.Windows.Forms.RadioButton()
        Me.radMPOL = New System.Windows.Forms.RadioButton()
        Me.radIntel = New System.Windows.Forms.RadioButton()
        Me.grpLoop1VIDStep = New System.Windows.Forms.GroupBox()
        Me.radLoop1VIDStep2 = New System.Windows.Forms.RadioButton()
        Me.radLoop1VIDStep1 = New System.Windows.Forms.RadioButton()
        Me.grpLoop2VIDStep = New System.Windows.Forms.GroupBox()
        Me.radLoop2VIDStep2 = New System.Windows.Forms.RadioButton()
        Me.radLoop2VIDStep1 = New System.Windows.Forms.RadioButton()
        Me.StatusStrip1.SuspendLayout()
        Me.grpVRSVIMode.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.grpLoop1VIDStep.SuspendLayout()
        Me.grpLoop2VIDStep.SuspendLayout()
        Me.SuspendLayout()
        '
        'StatusStrip1
        '
        Me.StatusStrip1.BackColor = System.Drawing.Color.White
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tssMessage})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 197)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(580, 22)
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
        Me.btnApply.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnApply.Location = New System.Drawing.Point(348, 155)
        Me.btnApply.Name = "btnApply"
        Me.btnApply.Size = New System.Drawing.Size(65, 23)
        Me.btnApply.TabIndex = 890
        Me.btnApply.Text = "Apply"
        Me.btnApply.UseVisualStyleBackColor = False
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnCancel.BackColor = System.Drawing.SystemColors.Control
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancel.Location = New System.Drawing.Point(257, 154)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(65, 24)
        Me.btnCancel.TabIndex = 889
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        'btnOK
        '
        Me.btnOK.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnOK.BackColor = System.Drawing.SystemColors.Control
        Me.btnOK.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnOK.Location = New System.Drawing.Point(165, 153)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(65, 24)
        Me.btnOK.TabIndex = 888
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = False
        '
        'grpVRSVIMode
        '
        Me.grpVRSVIMode.BackColor = System.Drawing.Color.White
        Me.grpVRSVIMode.Controls.Add(Me.radVRMode4)
        Me.grpVRSVIMode.Controls.Add(Me.radVRMode3)
        Me.grpVRSVIMode.Controls.Add(Me.radVRMode2)
        Me.grpVRSVIMode.Controls.Add(Me.radVRMode1)
        Me.grpVRSVIMode.Location = New System.Drawing.Point(149, 12)
        Me.grpVRSVIMode.Name = "grpVRSVIMode"
        Me.grpVRSVIMode.Size = New System.Drawing.Size(125, 120)
        Me.grpVRSVIMode.TabIndex = 892
        Me.grpVRSVIMode.TabStop = False
        Me.grpVRSVIMode.Text = "VR Mode"
        '
        'radVRMode4
        '
        Me.radVRMode4.AutoSize = True
        Me.radVRMode4.Location = New System.Drawing.Point(10, 92)
        Me.radVRMode4.Name = "radVRMode4"
        Me.radVRMode4.Size = New System.Drawing.Size(104, 17)
        Me.radVRMode4.TabIndex = 568
        Me.radVRMode4.Text = "IMVP8 (10/5mV)"
        Me.radVRMode4.UseVisualStyleBackColor = True
        '
        'radVRMode3
        '
        Me.radVRMode3.AutoSize = True
        Me.radVRMode3.Checked = True
        Me.radVRMode3.Location = New System.Drawing.Point(10, 69)
        Me.radVRMode3.Name = "radVRMode3"
        Me.radVRMode3.Size = New System.Drawing.Size(108, 17)
        Me.radVRMode3.TabIndex = 567
        Me.radVRMode3.TabStop = True
        Me.radVRMode3.Text = "VR13.0 (10/5mV)"
        Me.radVRMode3.UseVisualStyleBackColor = True
        '
        'radVRMode2
        '
        Me.radVRMode2.AutoSize = True
        Me.radVRMode2.Location = New System.Drawing.Point(10, 46)
        Me.radVRMode2.Name = "radVRMode2"
        Me.radVRMode2.Size = New System.Drawing.Size(97, 17)
        Me.radVRMode2.TabIndex = 564
        Me.radVRMode2.Text = "VR12.5 (10mV)"
        Me.radVRMode2.UseVisualStyleBackColor = True
        '
        'radVRMode1
        '
        Me.radVRMode1.AutoSize = True
        Me.radVRMode1.Location = New System.Drawing.Point(10, 23)
        Me.radVRMode1.Name = "radVRMode1"
        Me.radVRMode1.Size = New System.Drawing.Size(91, 17)
        Me.radVRMode1.TabIndex = 563
        Me.radVRMode1.Text = "VR12.0 (5mV)"
        Me.radVRMode1.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.White
        Me.GroupBox1.Controls.Add(Me.radPMBus)
        Me.GroupBox1.Controls.Add(Me.radAMD)
        Me.GroupBox1.Controls.Add(Me.radMPOL)
        Me.GroupBox1.Controls.Add(Me.radIntel)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(120, 120)
        Me.GroupBox1.TabIndex = 891
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Device Mode"
        '
        'radPMBus
        '
        Me.radPMBus.AutoSize = True
        Me.radPMBus.Location = New System.Drawing.Point(27, 92)
        Me.radPMBus.Name = "radPMBus"
        Me.radPMBus.Size = New System.Drawing.Size(59, 17)
        Me.radPMBus.TabIndex = 483
        Me.radPMBus.TabStop = True
        Me.radPMBus.Text = "PMBus"
        Me.radPMBus.UseVisualStyleBackColor = True
        '
        'radAMD
        '
        Me.radAMD.AutoSize = True
        Me.radAMD.Location = New System.Drawing.Point(27, 69)
        Me.radAMD.Name = "radAMD"
        Me.radAMD.Size = New System.Drawing.Size(49, 17)
        Me.radAMD.TabIndex = 482
        Me.radAMD.Text = "AMD"
        Me.radAMD.UseVisualStyleBackColor = True
        '
        'radMPOL
        '
        Me.radMPOL.AutoSize = True
        Me.radMPOL.Location = New System.Drawing.Point(27, 46)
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
        Me.radIntel.Location = New System.Drawing.Point(27, 23)
        Me.radIntel.Name = "radIntel"
        Me.radIntel.Size = New System.Drawing.Size(70, 17)
        Me.radIntel.TabIndex = 480
        Me.radIntel.TabStop = True
        Me.radIntel.Text = "Intel CPU"
        Me.radIntel.UseVisualStyleBackColor = True
        '
        'grpLoop1VIDStep
        '
        Me.grpLoop1VIDStep.BackColor = System.Drawing.Color.White
        Me.grpLoop1VIDStep.Controls.Add(Me.radLoop1VIDStep2)
        Me.grpLoop1VIDStep.Controls.Add(Me.radLoop1VIDStep1)
        Me.grpLoop1VIDStep.Location = New System.Drawing.Point(294, 12)
        Me.grpLoop1VIDStep.Name = "grpLoop1VIDStep"
        Me.grpLoop1VIDStep.Size = New System.Drawing.Size(127, 120)
        Me.grpLoop1VIDStep.TabIndex = 893
        Me.grpLoop1VIDStep.TabStop = False
        Me.grpLoop1VIDStep.Text = "Loop 1 VID Step Size"
        '
        'radLoop1VIDStep2
        '
        Me.radLoop1VIDStep2.AutoSize = True
        Me.radLoop1VIDStep2.Location = New System.Drawing.Point(36, 69)
        Me.radLoop1VIDStep2.Name = "radLoop1VIDStep2"
        Me.radLoop1VIDStep2.Size = New System.Drawing.Size(52, 17)
        Me.radLoop1VIDStep2.TabIndex = 564
        Me.radLoop1VIDStep2.Text = "10mV"
        Me.radLoop1VIDStep2.UseVisualStyleBackColor = True
        '
        'radLoop1VIDStep1
        '
        Me.radLoop1VIDStep1.AutoSize = True
        Me.radLoop1VIDStep1.Checked = True
        Me.radLoop1VIDStep1.Location = New System.Drawing.Point(36, 46)
        Me.radLoop1VIDStep1.Name = "radLoop1VIDStep1"
        Me.radLoop1VIDStep1.Size = New System.Drawing.Size(46, 17)
        Me.radLoop1VIDStep1.TabIndex = 563
        Me.radLoop1VIDStep1.TabStop = True
        Me.radLoop1VIDStep1.Text = "5mV"
        Me.radLoop1VIDStep1.UseVisualStyleBackColor = True
        '
        'grpLoop2VIDStep
        '
        Me.grpLoop2VIDStep.BackColor = System.Drawing.Color.White
        Me.grpLoop2VIDStep.Controls.Add(Me.radLoop2VIDStep2)
        Me.grpLoop2VIDStep.Controls.Add(Me.radLoop2VIDStep1)
        Me.grpLoop2VIDStep.Location = New System.Drawing.Point(440, 12)
        Me.grpLoop2VIDStep.Name = "grpLoop2VIDStep"
        Me.grpLoop2VIDStep.Size = New System.Drawing.Size(127, 120)
        Me.grpLoop2VIDStep.TabIndex = 894
        Me.grpLoop2VIDStep.TabStop = False
        Me.grpLoop2VIDStep.Text = "Loop 2 VID Step Size"
        '
        'radLoop2VIDStep2
        '
        Me.radLoop2VIDStep2.AutoSize = True
        Me.radLoop2VIDStep2.Location = New System.Drawing.Point(40, 69)
        Me.radLoop2VIDStep2.Name = "radLoop2VIDStep2"
        Me.radLoop2VIDStep2.Size = New System.Drawing.Size(52, 17)
        Me.radLoop2VIDStep2.TabIndex = 564
        Me.radLoop2VIDStep2.Text = "10mV"
        Me.radLoop2VIDStep2.UseVisualStyleBackColor = True
        '
        'radLoop2VIDStep1
        '
        Me.radLoop2VIDStep1.AutoSize = True
        Me.radLoop2VIDStep1.Checked = True
        Me.radLoop2VIDStep1.Location = New System.Drawing.Point(40, 46)
        Me.radLoop2VIDStep1.Name = "radLoop2VIDStep1"
        Me.radLoop2VIDStep1.Size = New System.Drawing.Size(46, 17)
        Me.radLoop2VIDStep1.TabIndex = 563
        Me.radLoop2VIDStep1.TabStop = True
        Me.radLoop2VIDStep1.Text = "5mV"
        Me.radLoop2VIDStep1.UseVisualStyleBackColor = True
        '
        'SalemDeviceMode
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(580, 219)
        Me.Controls.Add(Me.grpLoop2VIDStep)
        Me.Controls.Add(Me.grpLoop1VIDStep)
        Me.Controls.Add(Me.grpVRSVIMode)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.btnApply)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.StatusStrip1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SalemDeviceMode"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Salem Device Mode"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.grpVRSVIMode.ResumeLayout(False)
        Me.grpVRSVIMode.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.grpLoop1VIDStep.ResumeLayout(False)
        Me.grpLoop1VIDStep.PerformLayout()
        Me.grpLoop2VIDStep.ResumeLayout(False)
        Me.grpLoop2VIDStep.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents tssMessage As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents btnApply As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents grpVRSVIMode As System.Windows.Forms.GroupBox
    Friend WithEvents radVRMode2 As System.Windows.Forms.RadioButton
    Friend WithEvents radVRMode1 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents radMPOL As System.Windows.Forms.RadioButton
    Friend WithEvents radIntel As System.Windows.Forms.RadioButton
    Friend WithEvents radVRMode4 As System.Windows.Forms.RadioButton
    Friend WithEvents radVRMode3 As System.Windows.Forms.RadioButton
    Friend WithEvents radAMD As System.Windows.Forms.RadioButton
    Friend WithEvents grpLoop1VIDStep As System.Windows.Forms.GroupBox
    Friend WithEvents radLoop1VIDStep2 As System.Windows.Forms.RadioButton
    Friend WithEvents radLoop1VIDStep1 As System.Windows.Forms.RadioButton
    Friend WithEvents grpLoop2VIDStep As System.Windows.Forms.GroupBox
    Friend WithEvents radLoop2VIDStep2 As System.Windows.Forms.RadioButton
    Friend WithEvents radLoop2VIDStep1 As System.Windows.Forms.RadioButton
    Friend WithEvents radPMBus As System.Windows.Forms.RadioButton
End Class
