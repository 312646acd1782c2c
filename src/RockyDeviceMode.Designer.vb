<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RockyDeviceMode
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
    Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
    Me.tssMessage = New System.Windows.Forms.ToolStripStatusLabel
    Me.btnApply = New System.Windows.Forms.Button
    Me.btnCancel = New System.Windows.Forms.Button
    Me.btnOK = New System.Windows.Forms.Button
    Me.chkCombineCD = New System.Windows.Forms.CheckBox
    Me.chkExternalDriver = New System.Windows.Forms.CheckBox
    Me.StatusStrip1.SuspendLayout()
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
    'chkCombineCD
    '
    Me.chkCombineCD.AutoSize = True
    Me.chkCombineCD.Location = New System.Drawing.Point(80, 49)
    Me.chkCombineCD.Name = "chkCombineCD"
    Me.chkCombineCD.Size = New System.Drawing.Size(113, 17)
    Me.chkCombineCD.TabIndex = 891
    Me.chkCombineCD.Text = "Enable C+D Mode"
    Me.chkCombineCD.UseVisualStyleBackColor = True
    '
    'chkExternalDriver
    '
    Me.chkExternalDriver.AutoSize = True
    Me.chkExternalDriver.Location = New System.Drawing.Point(43, 91)
    Me.chkExternalDriver.Name = "chkExternalDriver"
    Me.chkExternalDriver.Size = New System.Drawing.Size(186, 17)
    Me.chkExternalDriver.TabIndex = 892
    Me.chkExternalDriver.Text = "Use External Driver for Switcher A"
    Me.chkExternalDriver.UseVisualStyleBackColor = True
    '
    'RockyDeviceMode
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.ClientSize = New System.Drawing.Size(273, 216)
    Me.Controls.Add(Me.chkExternalDriver)
    Me.Controls.Add(Me.chkCombineCD)
    Me.Controls.Add(Me.btnApply)
    Me.Controls.Add(Me.btnCancel)
    Me.Controls.Add(Me.btnOK)
    Me.Controls.Add(Me.StatusStrip1)
    Me.MaximizeBox = False
    Me.MinimizeBox = False
    Me.Name = "RockyDeviceMode"
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
    Me.Text = "Rocky Device Mode"
    Me.StatusStrip1.ResumeLayout(False)
    Me.StatusStrip1.PerformLayout()
    Me.ResumeLayout(False)
    Me.PerformLayout()

  End Sub
  Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
  Friend WithEvents tssMessage As System.Windows.Forms.ToolStripStatusLabel
  Friend WithEvents btnApply As System.Windows.Forms.Button
  Friend WithEvents btnCancel As System.Windows.Forms.Button
  Friend WithEvents btnOK As System.Windows.Forms.Button
  Friend WithEvents chkCombineCD As System.Windows.Forms.CheckBox
  Friend WithEvents chkExternalDriver As System.Windows.Forms.CheckBox
End Class
