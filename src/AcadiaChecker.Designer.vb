<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AcadiaChecker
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
        Me.radIntelMpol = New System.Windows.Forms.RadioButton()
        Me.radIntelIMVP8 = New System.Windows.Forms.RadioButton()
        Me.radIntelVR13 = New System.Windows.Forms.RadioButton()
        Me.btnCheck = New System.Windows.Forms.Button()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.tssMessage = New System.Windows.Forms.ToolStripStatusLabel()
        Me.btnFixX = New System.Windows.Forms.Button()
        Me.btnFixAll = New System.Windows.Forms.Button()
        Me.lvwChecker = New System.Windows.Forms.ListView()
        Me.No = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Register = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Address = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CurrentValue = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.NewValue = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Explained = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.MarkX = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'radIntelMpol
        '
        Me.radIntelMpol.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.radIntelMpol.AutoSize = True
        Me.radIntelMpol.Location = New System.Drawing.Point(765, 139)
        Me.radIntelMpol.Name = "radIntelMpol"
        Me.radIntelMpol.Size = New System.Drawing.Size(78, 17)
        Me.radIntelMpol.TabIndex = 912
        Me.radIntelMpol.Text = "Intel MPOL"
        Me.radIntelMpol.UseVisualStyleBackColor = True
        '
        'radIntelIMVP8
        '
        Me.radIntelIMVP8.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.radIntelIMVP8.AutoSize = True
        Me.radIntelIMVP8.Location = New System.Drawing.Point(765, 116)
        Me.radIntelIMVP8.Name = "radIntelIMVP8"
        Me.radIntelIMVP8.Size = New System.Drawing.Size(57, 17)
        Me.radIntelIMVP8.TabIndex = 911
        Me.radIntelIMVP8.Text = "IMVP8"
        Me.radIntelIMVP8.UseVisualStyleBackColor = True
        '
        'radIntelVR13
        '
        Me.radIntelVR13.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.radIntelVR13.AutoSize = True
        Me.radIntelVR13.Checked = True
        Me.radIntelVR13.Location = New System.Drawing.Point(765, 93)
        Me.radIntelVR13.Name = "radIntelVR13"
        Me.radIntelVR13.Size = New System.Drawing.Size(52, 17)
        Me.radIntelVR13.TabIndex = 910
        Me.radIntelVR13.TabStop = True
        Me.radIntelVR13.Text = "VR13"
        Me.radIntelVR13.UseVisualStyleBackColor = True
        '
        'btnCheck
        '
        Me.btnCheck.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnCheck.Location = New System.Drawing.Point(765, 236)
        Me.btnCheck.Name = "btnCheck"
        Me.btnCheck.Size = New System.Drawing.Size(75, 23)
        Me.btnCheck.TabIndex = 909
        Me.btnCheck.Text = "Check"
        Me.btnCheck.UseVisualStyleBackColor = True
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tssMessage})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 362)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(902, 22)
        Me.StatusStrip1.SizingGrip = False
        Me.StatusStrip1.TabIndex = 908
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'tssMessage
        '
        Me.tssMessage.AutoSize = False
        Me.tssMessage.BackColor = System.Drawing.Color.White
        Me.tssMessage.Name = "tssMessage"
        Me.tssMessage.Size = New System.Drawing.Size(900, 17)
        Me.tssMessage.Text = "Ready"
        Me.tssMessage.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnFixX
        '
        Me.btnFixX.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnFixX.Location = New System.Drawing.Point(765, 276)
        Me.btnFixX.Name = "btnFixX"
        Me.btnFixX.Size = New System.Drawing.Size(75, 23)
        Me.btnFixX.TabIndex = 907
        Me.btnFixX.Text = "Fix X"
        Me.btnFixX.UseVisualStyleBackColor = True
        '
        'btnFixAll
        '
        Me.btnFixAll.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnFixAll.BackColor = System.Drawing.SystemColors.Control
        Me.btnFixAll.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnFixAll.Location = New System.Drawing.Point(765, 316)
        Me.btnFixAll.Name = "btnFixAll"
        Me.btnFixAll.Size = New System.Drawing.Size(75, 24)
        Me.btnFixAll.TabIndex = 906
        Me.btnFixAll.Text = "Fix All"
        Me.btnFixAll.UseVisualStyleBackColor = False
        '
        'lvwChecker
        '
        Me.lvwChecker.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvwChecker.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.No, Me.Register, Me.Address, Me.CurrentValue, Me.NewValue, Me.Explained, Me.MarkX})
        Me.lvwChecker.FullRowSelect = True
        Me.lvwChecker.GridLines = True
        Me.lvwChecker.Location = New System.Drawing.Point(1, 2)
        Me.lvwChecker.Name = "lvwChecker"
        Me.lvwChecker.Size = New System.Drawing.Size(699, 358)
        Me.lvwChecker.TabIndex = 905
        Me.lvwChecker.UseCompatibleStateImageBehavior = False
        Me.lvwChecker.View = System.Windows.Forms.View.Details
        '
        'No
        '
        Me.No.Text = "No."
        Me.No.Width = 29
        '
        'Register
        '
        Me.Register.Text = "Register"
        Me.Register.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Register.Width = 190
        '
        'Address
        '
        Me.Address.Text = "Address"
        Me.Address.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Address.Width = 71
        '
        'CurrentValue
        '
        Me.CurrentValue.Text = "Val"
        Me.CurrentValue.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.CurrentValue.Width = 32
        '
        'NewValue
        '
        Me.NewValue.Text = "New"
        Me.NewValue.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NewValue.Width = 35
        '
        'Explained
        '
        Me.Explained.Text = "Explained"
        Me.Explained.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Explained.Width = 293
        '
        'MarkX
        '
        Me.MarkX.Text = "X"
        Me.MarkX.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.MarkX.Width = 20
        '
        'AcadiaChecker
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(902, 384)
        Me.Controls.Add(Me.radIntelMpol)
        Me.Controls.Add(Me.radIntelIMVP8)
        Me.Controls.Add(Me.radIntelVR13)
        Me.Controls.Add(Me.btnCheck)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.btnFixX)
        Me.Controls.Add(Me.btnFixAll)
        Me.Controls.Add(Me.lvwChecker)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "AcadiaChecker"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Acadia Configuration Checker"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents radIntelMpol As System.Windows.Forms.RadioButton
    Friend WithEvents radIntelIMVP8 As System.Windows.Forms.RadioButton
    Friend WithEvents radIntelVR13 As System.Windows.Forms.RadioButton
    Friend WithEvents btnCheck As System.Windows.Forms.Button
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents tssMessage As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents btnFixX As System.Windows.Forms.Button
    Friend WithEvents btnFixAll As System.Windows.Forms.Button
    Friend WithEvents lvwChecker As System.Windows.Forms.ListView
    Friend WithEvents No As System.Windows.Forms.ColumnHeader
    Friend WithEvents Register As System.Windows.Forms.ColumnHeader
    Friend WithEvents Address As System.Windows.Forms.ColumnHeader
    Friend WithEvents CurrentValue As System.Windows.Forms.ColumnHeader
    Friend WithEvents NewValue As System.Windows.Forms.ColumnHeader
    Friend WithEvents Explained As System.Windows.Forms.ColumnHeader
    Friend WithEvents MarkX As System.Windows.Forms.ColumnHeader
End Class
