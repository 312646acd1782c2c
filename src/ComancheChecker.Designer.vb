<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ComancheChecker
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
        Me.MarkX = New System.Windows.Forms.ColumnHeader()
        Me.NewValue = New System.Windows.Forms.ColumnHeader()
        Me.CurrentValue = New System.Windows.Forms.ColumnHeader()
        Me.Address = New System.Windows.Forms.ColumnHeader()
        Me.Register = New System.Windows.Forms.ColumnHeader()
        Me.No = New System.Windows.Forms.ColumnHeader()
        Me.Explained = New System.Windows.Forms.ColumnHeader()
        Me.tssMessage = New System.Windows.Forms.ToolStripStatusLabel()
        Me.radAmdGPU = New System.Windows.Forms.RadioButton()
        Me.radAmdSvi1 = New System.Windows.Forms.RadioButton()
        Me.radAmdSvi2 = New System.Windows.Forms.RadioButton()
        Me.radIntelMpol = New System.Windows.Forms.RadioButton()
        Me.radIntelVR125 = New System.Windows.Forms.RadioButton()
        Me.radIntelVR12 = New System.Windows.Forms.RadioButton()
        Me.btnCheck = New System.Windows.Forms.Button()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.btnFixX = New System.Windows.Forms.Button()
        Me.btnFixAll = New System.Windows.Forms.Button()
        Me.lvwChecker = New System.Windows.Forms.ListView()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.nudKVrefMaximumLoadEfficiency = New System.Windows.Forms.NumericUpDown()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.StatusStrip1.SuspendLayout
        CType(Me.nudKVrefMaximumLoadEfficiency,System.ComponentModel.ISupportInitialize).BeginInit
        Me.SuspendLayout
        '
        'MarkX
        '
        Me.MarkX.Text = "X"
        Me.MarkX.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.MarkX.Width = 20
        '
        'NewValue
        '
        Me.NewValue.Text = "New"
        Me.NewValue.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NewValue.Width = 35
        '
        'CurrentValue
        '
        Me.CurrentValue.Text = "Val"
        Me.CurrentValue.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.CurrentValue.Width = 32
        '
        'Address
        '
        Me.Address.Text = "Address"
        Me.Address.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Address.Width = 71
        '
        'Register
        '
        Me.Register.Text = "Register"
        Me.Register.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Register.Width = 190
        '
        'No
        '
        Me.No.Text = "No."
        Me.No.Width = 29
        '
        'Explained
        '
        Me.Explained.Text = "Explained"
        Me.Explained.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Explained.Width = 293
        '
        'tssMessage
        '
        Me.tssMessage.AutoSize = false
        Me.tssMessage.BackColor = System.Drawing.Color.White
        Me.tssMessage.Name = "tssMessage"
        Me.tssMessage.Size = New System.Drawing.Size(900, 17)
        Me.tssMessage.Text = "Ready"
        Me.tssMessage.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'radAmdGPU
        '
        Me.radAmdGPU.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.radAmdGPU.AutoSize = true
        Me.radAmdGPU.Location = New System.Drawing.Point(765, 160)
        Me.radAmdGPU.Name = "radAmdGPU"
        Me.radAmdGPU.Size = New System.Drawing.Size(75, 17)
        Me.radAmdGPU.TabIndex = 926
        Me.radAmdGPU.Text = "AMD GPU"
        Me.radAmdGPU.UseVisualStyleBackColor = true
        '
        'radAmdSvi1
        '
        Me.radAmdSvi1.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.radAmdSvi1.AutoSize = true
        Me.radAmdSvi1.Location = New System.Drawing.Point(765, 137)
        Me.radAmdSvi1.Name = "radAmdSvi1"
        Me.radAmdSvi1.Size = New System.Drawing.Size(75, 17)
        Me.radAmdSvi1.TabIndex = 925
        Me.radAmdSvi1.Text = "AMD SVI1"
        Me.radAmdSvi1.UseVisualStyleBackColor = true
        '
        'radAmdSvi2
        '
        Me.radAmdSvi2.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.radAmdSvi2.AutoSize = true
        Me.radAmdSvi2.Location = New System.Drawing.Point(765, 114)
        Me.radAmdSvi2.Name = "radAmdSvi2"
        Me.radAmdSvi2.Size = New System.Drawing.Size(75, 17)
        Me.radAmdSvi2.TabIndex = 924
        Me.radAmdSvi2.Text = "AMD SVI2"
        Me.radAmdSvi2.UseVisualStyleBackColor = true
        '
        'radIntelMpol
        '
        Me.radIntelMpol.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.radIntelMpol.AutoSize = true
        Me.radIntelMpol.Location = New System.Drawing.Point(765, 91)
        Me.radIntelMpol.Name = "radIntelMpol"
        Me.radIntelMpol.Size = New System.Drawing.Size(78, 17)
        Me.radIntelMpol.TabIndex = 923
        Me.radIntelMpol.Text = "Intel MPOL"
        Me.radIntelMpol.UseVisualStyleBackColor = true
        '
        'radIntelVR125
        '
        Me.radIntelVR125.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.radIntelVR125.AutoSize = true
        Me.radIntelVR125.Location = New System.Drawing.Point(765, 68)
        Me.radIntelVR125.Name = "radIntelVR125"
        Me.radIntelVR125.Size = New System.Drawing.Size(61, 17)
        Me.radIntelVR125.TabIndex = 922
        Me.radIntelVR125.Text = "VR12.5"
        Me.radIntelVR125.UseVisualStyleBackColor = true
        '
        'radIntelVR12
        '
        Me.radIntelVR12.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.radIntelVR12.AutoSize = true
        Me.radIntelVR12.Checked = true
        Me.radIntelVR12.Location = New System.Drawing.Point(765, 45)
        Me.radIntelVR12.Name = "radIntelVR12"
        Me.radIntelVR12.Size = New System.Drawing.Size(52, 17)
        Me.radIntelVR12.TabIndex = 921
        Me.radIntelVR12.TabStop = true
        Me.radIntelVR12.Text = "VR12"
        Me.radIntelVR12.UseVisualStyleBackColor = true
        '
        'btnCheck
        '
        Me.btnCheck.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnCheck.Location = New System.Drawing.Point(765, 235)
        Me.btnCheck.Name = "btnCheck"
        Me.btnCheck.Size = New System.Drawing.Size(75, 23)
        Me.btnCheck.TabIndex = 920
        Me.btnCheck.Text = "Check"
        Me.btnCheck.UseVisualStyleBackColor = true
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tssMessage})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 362)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(902, 22)
        Me.StatusStrip1.SizingGrip = false
        Me.StatusStrip1.TabIndex = 919
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'btnFixX
        '
        Me.btnFixX.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnFixX.Location = New System.Drawing.Point(765, 275)
        Me.btnFixX.Name = "btnFixX"
        Me.btnFixX.Size = New System.Drawing.Size(75, 23)
        Me.btnFixX.TabIndex = 918
        Me.btnFixX.Text = "Fix X"
        Me.btnFixX.UseVisualStyleBackColor = true
        '
        'btnFixAll
        '
        Me.btnFixAll.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnFixAll.BackColor = System.Drawing.SystemColors.Control
        Me.btnFixAll.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnFixAll.Location = New System.Drawing.Point(765, 315)
        Me.btnFixAll.Name = "btnFixAll"
        Me.btnFixAll.Size = New System.Drawing.Size(75, 24)
        Me.btnFixAll.TabIndex = 917
        Me.btnFixAll.Text = "Fix All"
        Me.btnFixAll.UseVisualStyleBackColor = false
        '
        'lvwChecker
        '
        Me.lvwChecker.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.lvwChecker.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.No, Me.Register, Me.Address, Me.CurrentValue, Me.NewValue, Me.Explained, Me.MarkX})
        Me.lvwChecker.FullRowSelect = true
        Me.lvwChecker.GridLines = true
        Me.lvwChecker.Location = New System.Drawing.Point(1, 1)
        Me.lvwChecker.Name = "lvwChecker"
        Me.lvwChecker.Size = New System.Drawing.Size(699, 358)
        Me.lvwChecker.TabIndex = 916
        Me.lvwChecker.UseCompatibleStateImageBehavior = false
        Me.lvwChecker.View = System.Windows.Forms.View.Details
        '
        'Label1
        '
        Me.Label1.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label1.Location = New System.Drawing.Point(737, 188)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(70, 30)
        Me.Label1.TabIndex = 927
        Me.Label1.Text = "Efficiency at Max Load:"
        '
        'nudKVrefMaximumLoadEfficiency
        '
        Me.nudKVrefMaximumLoadEfficiency.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.nudKVrefMaximumLoadEfficiency.Location = New System.Drawing.Point(806, 192)
        Me.nudKVrefMaximumLoadEfficiency.Name = "nudKVrefMaximumLoadEfficiency"
        Me.nudKVrefMaximumLoadEfficiency.Size = New System.Drawing.Size(34, 20)
        Me.nudKVrefMaximumLoadEfficiency.TabIndex = 928
        Me.nudKVrefMaximumLoadEfficiency.Value = New Decimal(New Integer() {90, 0, 0, 0})
        '
        'Label2
        '
        Me.Label2.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label2.AutoSize = true
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label2.Location = New System.Drawing.Point(838, 194)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(20, 16)
        Me.Label2.TabIndex = 929
        Me.Label2.Text = "%"
        '
        'ComancheChecker
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(902, 384)
        Me.Controls.Add(Me.nudKVrefMaximumLoadEfficiency)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.radAmdGPU)
        Me.Controls.Add(Me.radAmdSvi1)
        Me.Controls.Add(Me.radAmdSvi2)
        Me.Controls.Add(Me.radIntelMpol)
        Me.Controls.Add(Me.radIntelVR125)
        Me.Controls.Add(Me.radIntelVR12)
        Me.Controls.Add(Me.btnCheck)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.btnFixX)
        Me.Controls.Add(Me.btnFixAll)
        Me.Controls.Add(Me.lvwChecker)
        Me.Controls.Add(Me.Label2)
        Me.MaximizeBox = false
        Me.MinimizeBox = false
        Me.Name = "ComancheChecker"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Comanche Configuration Checker"
        Me.StatusStrip1.ResumeLayout(false)
        Me.StatusStrip1.PerformLayout
        CType(Me.nudKVrefMaximumLoadEfficiency,System.ComponentModel.ISupportInitialize).EndInit
        Me.ResumeLayout(false)
        Me.PerformLayout

End Sub
    Friend WithEvents MarkX As System.Windows.Forms.ColumnHeader
    Friend WithEvents NewValue As System.Windows.Forms.ColumnHeader
    Friend WithEvents CurrentValue As System.Windows.Forms.ColumnHeader
    Friend WithEvents Address As System.Windows.Forms.ColumnHeader
    Friend WithEvents Register As System.Windows.Forms.ColumnHeader
    Friend WithEvents No As System.Windows.Forms.ColumnHeader
    Friend WithEvents Explained As System.Windows.Forms.ColumnHeader
    Friend WithEvents tssMessage As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents radAmdGPU As System.Windows.Forms.RadioButton
    Friend WithEvents radAmdSvi1 As System.Windows.Forms.RadioButton
    Friend WithEvents radAmdSvi2 As System.Windows.Forms.RadioButton
    Friend WithEvents radIntelMpol As System.Windows.Forms.RadioButton
    Friend WithEvents radIntelVR125 As System.Windows.Forms.RadioButton
    Friend WithEvents radIntelVR12 As System.Windows.Forms.RadioButton
    Friend WithEvents btnCheck As System.Windows.Forms.Button
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents btnFixX As System.Windows.Forms.Button
    Friend WithEvents btnFixAll As System.Windows.Forms.Button
    Friend WithEvents lvwChecker As System.Windows.Forms.ListView
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents nudKVrefMaximumLoadEfficiency As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
