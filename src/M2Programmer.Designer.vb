<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class M2Programmer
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

    Private components As System.ComponentModel.IContainer

    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.tssMessage = New System.Windows.Forms.ToolStripStatusLabel()
        Me.radPopulatedCheck1 = New System.Windows.Forms.RadioButton()
        Me.radPopulatedCheck0 = New System.Windows.Forms.RadioButton()
        Me.btnWriteNVM = New System.Windows.Forms.Button()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tssMessage})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 140)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(184, 22)
        Me.StatusStrip1.TabIndex = 747
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'tssMessage
        '
        Me.tssMessage.AutoSize = False
        Me.tssMessage.Name = "tssMessage"
        Me.tssMessage.Size = New System.Drawing.Size(169, 17)
        Me.tssMessage.Text = "Ready"
        Me.tssMessage.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'radPopulatedCheck1
        '
        Me.radPopulatedCheck1.AutoSize = True
        Me.radPopulatedCheck1.Location = New System.Drawing.Point(6, 43)
        Me.radPopulatedCheck1.Name = "radPopulatedCheck1"
        Me.radPopulatedCheck1.Size = New System.Drawing.Size(167, 17)
        Me.radPopulatedCheck1.TabIndex = 810
        Me.radPopulatedCheck1.Text = "Populated Check = 1 (Enable)"
        Me.radPopulatedCheck1.UseVisualStyleBackColor = True
        '
        'radPopulatedCheck0
        '
        Me.radPopulatedCheck0.AutoSize = True
        Me.radPopulatedCheck0.Checked = True
        Me.radPopulatedCheck0.Location = New System.Drawing.Point(6, 21)
        Me.radPopulatedCheck0.Name = "radPopulatedCheck0"
        Me.radPopulatedCheck0.Size = New System.Drawing.Size(169, 17)
        Me.radPopulatedCheck0.TabIndex = 809
        Me.radPopulatedCheck0.TabStop = True
        Me.radPopulatedCheck0.Text = "Populated Check = 0 (Disable)"
        Me.radPopulatedCheck0.UseVisualStyleBackColor = True
        '
        'btnWriteNVM
        '
        Me.btnWriteNVM.BackColor = System.Drawing.Color.White
        Me.btnWriteNVM.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnWriteNVM.Location = New System.Drawing.Point(48, 89)
        Me.btnWriteNVM.Name = "btnWriteNVM"
        Me.btnWriteNVM.Size = New System.Drawing.Size(80, 25)
        Me.btnWriteNVM.TabIndex = 808
        Me.btnWriteNVM.Text = "Write NVM"
        Me.btnWriteNVM.UseVisualStyleBackColor = False
        '
        'M2Programmer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(184, 162)
        Me.Controls.Add(Me.radPopulatedCheck1)
        Me.Controls.Add(Me.radPopulatedCheck0)
        Me.Controls.Add(Me.btnWriteNVM)
        Me.Controls.Add(Me.StatusStrip1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "M2Programmer"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "M2Programmer"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents StatusStrip1 As StatusStrip
    Friend WithEvents tssMessage As ToolStripStatusLabel
    Friend WithEvents radPopulatedCheck1 As RadioButton
    Friend WithEvents radPopulatedCheck0 As RadioButton
    Friend WithEvents btnWriteNVM As Button
End Class
