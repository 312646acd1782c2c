<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RockyR2LDOOutput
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
        Me.btnApply = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.tssMessage = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lblLDOTargetVout = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.nudLDOTargetVout = New System.Windows.Forms.NumericUpDown()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.chkTrackingMode = New System.Windows.Forms.CheckBox()
        Me.chkDisableLDO = New System.Windows.Forms.CheckBox()
        Me.chkDisableIReporting = New System.Windows.Forms.CheckBox()
        Me.StatusStrip1.SuspendLayout()
        CType(Me.nudLDOTargetVout, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnApply
        '
        Me.btnApply.Location = New System.Drawing.Point(257, 159)
        Me.btnApply.Name = "btnApply"
        Me.btnApply.Size = New System.Drawing.Size(76, 27)
        Me.btnApply.TabIndex = 896
        Me.btnApply.Text = "Apply"
        Me.btnApply.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.SystemColors.Control
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancel.Location = New System.Drawing.Point(150, 158)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(76, 28)
        Me.btnCancel.TabIndex = 895
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        'btnOK
        '
        Me.btnOK.BackColor = System.Drawing.SystemColors.Control
        Me.btnOK.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnOK.Location = New System.Drawing.Point(43, 157)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(76, 28)
        Me.btnOK.TabIndex = 894
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = False
        '
        'StatusStrip1
        '
        Me.StatusStrip1.BackColor = System.Drawing.Color.White
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tssMessage})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 202)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Padding = New System.Windows.Forms.Padding(1, 0, 16, 0)
        Me.StatusStrip1.Size = New System.Drawing.Size(376, 25)
        Me.StatusStrip1.SizingGrip = False
        Me.StatusStrip1.TabIndex = 893
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'tssMessage
        '
        Me.tssMessage.AutoSize = False
        Me.tssMessage.Name = "tssMessage"
        Me.tssMessage.Size = New System.Drawing.Size(175, 20)
        Me.tssMessage.Text = "Ready"
        Me.tssMessage.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblLDOTargetVout
        '
        Me.lblLDOTargetVout.AutoSize = True
        Me.lblLDOTargetVout.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLDOTargetVout.Location = New System.Drawing.Point(166, 22)
        Me.lblLDOTargetVout.Name = "lblLDOTargetVout"
        Me.lblLDOTargetVout.Size = New System.Drawing.Size(60, 16)
        Me.lblLDOTargetVout.TabIndex = 6
        Me.lblLDOTargetVout.Text = "0.000000"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(232, 22)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(17, 16)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "V"
        '
        'nudLDOTargetVout
        '
        Me.nudLDOTargetVout.DecimalPlaces = 3
        Me.nudLDOTargetVout.Location = New System.Drawing.Point(141, 19)
        Me.nudLDOTargetVout.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudLDOTargetVout.Name = "nudLDOTargetVout"
        Me.nudLDOTargetVout.Size = New System.Drawing.Size(18, 22)
        Me.nudLDOTargetVout.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(25, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(108, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "LDO Target Vout"
        '
        'chkTrackingMode
        '
        Me.chkTrackingMode.AutoSize = True
        Me.chkTrackingMode.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkTrackingMode.Location = New System.Drawing.Point(28, 59)
        Me.chkTrackingMode.Name = "chkTrackingMode"
        Me.chkTrackingMode.Size = New System.Drawing.Size(118, 20)
        Me.chkTrackingMode.TabIndex = 897
        Me.chkTrackingMode.Text = "Tracking Mode"
        Me.chkTrackingMode.UseVisualStyleBackColor = True
        '
        'chkDisableLDO
        '
        Me.chkDisableLDO.AutoSize = True
        Me.chkDisableLDO.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkDisableLDO.Location = New System.Drawing.Point(28, 85)
        Me.chkDisableLDO.Name = "chkDisableLDO"
        Me.chkDisableLDO.Size = New System.Drawing.Size(104, 20)
        Me.chkDisableLDO.TabIndex = 898
        Me.chkDisableLDO.Text = "Disable LDO"
        Me.chkDisableLDO.UseVisualStyleBackColor = True
        '
        'chkDisableIReporting
        '
        Me.chkDisableIReporting.AutoSize = True
        Me.chkDisableIReporting.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkDisableIReporting.Location = New System.Drawing.Point(28, 111)
        Me.chkDisableIReporting.Name = "chkDisableIReporting"
        Me.chkDisableIReporting.Size = New System.Drawing.Size(234, 20)
        Me.chkDisableIReporting.TabIndex = 899
        Me.chkDisableIReporting.Text = "Disable Current Reporting Function"
        Me.chkDisableIReporting.UseVisualStyleBackColor = True
        '
        'RockyR2LDOOutput
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(376, 227)
        Me.Controls.Add(Me.chkDisableIReporting)
        Me.Controls.Add(Me.chkDisableLDO)
        Me.Controls.Add(Me.chkTrackingMode)
        Me.Controls.Add(Me.lblLDOTargetVout)
        Me.Controls.Add(Me.btnApply)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.nudLDOTargetVout)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "RockyR2LDOOutput"
        Me.Text = "RockyR2 LDO Output"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        CType(Me.nudLDOTargetVout, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnApply As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents tssMessage As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents nudLDOTargetVout As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblLDOTargetVout As System.Windows.Forms.Label
    Friend WithEvents chkTrackingMode As System.Windows.Forms.CheckBox
    Friend WithEvents chkDisableLDO As System.Windows.Forms.CheckBox
    Friend WithEvents chkDisableIReporting As System.Windows.Forms.CheckBox
End Class
