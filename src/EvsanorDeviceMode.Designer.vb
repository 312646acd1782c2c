<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EvsanorDeviceMode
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
        Me.radMPOL = New System.Windows.Forms.RadioButton()
        Me.radIntel = New System.Windows.Forms.RadioButton()
        Me.StatusStrip1.SuspendLayout()
        Me.grpVRSVIMode.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'StatusStrip1
        '
        Me.StatusStrip1.BackColor = System.Drawing.Color.White
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tssMessage})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 194)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(273, 22)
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
        Me.btnApply.Location = New System.Drawing.Point(195, 151)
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
        Me.btnCancel.Location = New System.Drawing.Point(104, 150)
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
        Me.btnOK.Location = New System.Drawing.Point(12, 149)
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
        Me.grpVRSVIMode.Location = New System.Drawing.Point(149, 12)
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
        Me.radVR125.Size = New System.Drawing.Size(97, 17)
        Me.radVR125.TabIndex = 564
        Me.radVR125.TabStop = True
        Me.radVR125.Text = "VR12.5 (10mV)"
        Me.radVR125.UseVisualStyleBackColor = True
        '
        'radVR12
        '
        Me.radVR12.AutoSize = True
        Me.radVR12.Location = New System.Drawing.Point(8, 19)
        Me.radVR12.Name = "radVR12"
        Me.radVR12.Size = New System.Drawing.Size(82, 17)
        Me.radVR12.TabIndex = 563
        Me.radVR12.Text = "VR12 (5mV)"
        Me.radVR12.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.White
        Me.GroupBox1.Controls.Add(Me.radMPOL)
        Me.GroupBox1.Controls.Add(Me.radIntel)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(120, 119)
        Me.GroupBox1.TabIndex = 891
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Device Mode"
        '
        'radMPOL
        '
        Me.radMPOL.AutoSize = True
        Me.radMPOL.Location = New System.Drawing.Point(21, 66)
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
        Me.radIntel.Location = New System.Drawing.Point(21, 39)
        Me.radIntel.Name = "radIntel"
        Me.radIntel.Size = New System.Drawing.Size(70, 17)
        Me.radIntel.TabIndex = 480
        Me.radIntel.TabStop = True
        Me.radIntel.Text = "Intel CPU"
        Me.radIntel.UseVisualStyleBackColor = True
        '
        'AcadiaDeviceMode
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(273, 216)
        Me.Controls.Add(Me.grpVRSVIMode)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.btnApply)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.StatusStrip1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "AcadiaDeviceMode"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Acadia Device Mode"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.grpVRSVIMode.ResumeLayout(False)
        Me.grpVRSVIMode.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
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
    Friend WithEvents radMPOL As System.Windows.Forms.RadioButton
    Friend WithEvents radIntel As System.Windows.Forms.RadioButton
    Friend WithEvents radIMVP8 As System.Windows.Forms.RadioButton
    Friend WithEvents radVR13 As System.Windows.Forms.RadioButton
End Class
