<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RockyR2LoopGain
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
        Me.components = New System.ComponentModel.Container()
        Me.btnApply = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.tssMessage = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.tabSwitchers = New System.Windows.Forms.TabControl()
        Me.tabSWA = New System.Windows.Forms.TabPage()
        Me.tabSWB = New System.Windows.Forms.TabPage()
        Me.tabSWC = New System.Windows.Forms.TabPage()
        Me.tabSWD = New System.Windows.Forms.TabPage()
        Me.StatusStrip1.SuspendLayout()
        Me.tabSwitchers.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnApply
        '
        Me.btnApply.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.btnApply.Location = New System.Drawing.Point(342, 671)
        Me.btnApply.Name = "btnApply"
        Me.btnApply.Size = New System.Drawing.Size(76, 27)
        Me.btnApply.TabIndex = 900
        Me.btnApply.Text = "Apply"
        Me.btnApply.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.btnCancel.BackColor = System.Drawing.SystemColors.Control
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancel.Location = New System.Drawing.Point(246, 671)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(76, 28)
        Me.btnCancel.TabIndex = 899
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.btnOK.BackColor = System.Drawing.SystemColors.Control
        Me.btnOK.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnOK.Location = New System.Drawing.Point(144, 671)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(76, 28)
        Me.btnOK.TabIndex = 898
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = False
        '
        'StatusStrip1
        '
        Me.StatusStrip1.BackColor = System.Drawing.Color.White
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tssMessage})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 707)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Padding = New System.Windows.Forms.Padding(1, 0, 16, 0)
        Me.StatusStrip1.Size = New System.Drawing.Size(593, 26)
        Me.StatusStrip1.SizingGrip = False
        Me.StatusStrip1.TabIndex = 901
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'tssMessage
        '
        Me.tssMessage.AutoSize = False
        Me.tssMessage.Name = "tssMessage"
        Me.tssMessage.Size = New System.Drawing.Size(175, 21)
        Me.tssMessage.Text = "Ready"
        Me.tssMessage.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tabSwitchers
        '
        Me.tabSwitchers.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.tabSwitchers.Controls.Add(Me.tabSWA)
        Me.tabSwitchers.Controls.Add(Me.tabSWB)
        Me.tabSwitchers.Controls.Add(Me.tabSWC)
        Me.tabSwitchers.Controls.Add(Me.tabSWD)
        Me.tabSwitchers.Location = New System.Drawing.Point(4, 4)
        Me.tabSwitchers.Name = "tabSwitchers"
        Me.tabSwitchers.SelectedIndex = 0
        Me.tabSwitchers.Size = New System.Drawing.Size(588, 661)
        Me.tabSwitchers.TabIndex = 902
        '
        'tabSWA
        '
        Me.tabSWA.BackColor = System.Drawing.Color.AliceBlue
        Me.tabSWA.Location = New System.Drawing.Point(4, 24)
        Me.tabSWA.Name = "tabSWA"
        Me.tabSWA.Padding = New System.Windows.Forms.Padding(3)
        Me.tabSWA.Size = New System.Drawing.Size(580, 633)
        Me.tabSWA.TabIndex = 0
        Me.tabSWA.Text = "Switcher A"
        '
        'tabSWB
        '
        Me.tabSWB.BackColor = System.Drawing.Color.AliceBlue
        Me.tabSWB.Location = New System.Drawing.Point(4, 24)
        Me.tabSWB.Name = "tabSWB"
        Me.tabSWB.Padding = New System.Windows.Forms.Padding(3)
        Me.tabSWB.Size = New System.Drawing.Size(580, 633)
        Me.tabSWB.TabIndex = 1
        Me.tabSWB.Text = "Switcher B"
        '
        'tabSWC
        '
        Me.tabSWC.BackColor = System.Drawing.Color.AliceBlue
        Me.tabSWC.Location = New System.Drawing.Point(4, 24)
        Me.tabSWC.Name = "tabSWC"
        Me.tabSWC.Size = New System.Drawing.Size(580, 633)
        Me.tabSWC.TabIndex = 2
        Me.tabSWC.Text = "Switcher C"
        '
        'tabSWD
        '
        Me.tabSWD.BackColor = System.Drawing.Color.AliceBlue
        Me.tabSWD.Location = New System.Drawing.Point(4, 24)
        Me.tabSWD.Name = "tabSWD"
        Me.tabSWD.Size = New System.Drawing.Size(580, 633)
        Me.tabSWD.TabIndex = 3
        Me.tabSWD.Text = "Switcher D"
        '
        'RockyR2LoopGain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(593, 733)
        Me.Controls.Add(Me.tabSwitchers)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.btnApply)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "RockyR2LoopGain"
        Me.Text = "Rocky R2 Loop Gain"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.tabSwitchers.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnApply As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents tssMessage As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents tabSwitchers As System.Windows.Forms.TabControl
    Friend WithEvents tabSWA As System.Windows.Forms.TabPage
    Friend WithEvents tabSWB As System.Windows.Forms.TabPage
    Friend WithEvents tabSWC As System.Windows.Forms.TabPage
    Friend WithEvents tabSWD As System.Windows.Forms.TabPage
End Class
