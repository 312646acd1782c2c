<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AcadieR0MicFileSelector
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
        Me.cboConfigSelector = New System.Windows.Forms.ComboBox()
        Me.Label569 = New System.Windows.Forms.Label()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'cboConfigSelector
        '
        Me.cboConfigSelector.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboConfigSelector.FormattingEnabled = True
        Me.cboConfigSelector.Location = New System.Drawing.Point(11, 32)
        Me.cboConfigSelector.Name = "cboConfigSelector"
        Me.cboConfigSelector.Size = New System.Drawing.Size(286, 21)
        Me.cboConfigSelector.TabIndex = 547
        '
        'Label569
        '
        Me.Label569.AutoSize = True
        Me.Label569.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label569.Location = New System.Drawing.Point(94, 14)
        Me.Label569.Name = "Label569"
        Me.Label569.Size = New System.Drawing.Size(118, 13)
        Me.Label569.TabIndex = 548
        Me.Label569.Text = "Select a Config File"
        '
        'btnOK
        '
        Me.btnOK.BackColor = System.Drawing.SystemColors.Control
        Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnOK.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOK.Location = New System.Drawing.Point(100, 77)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(107, 27)
        Me.btnOK.TabIndex = 742
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = False
        '
        'AcadieR0MicFileSelector
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(307, 120)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.cboConfigSelector)
        Me.Controls.Add(Me.Label569)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "AcadieR0MicFileSelector"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "AcadieR0 Mic File Selector"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cboConfigSelector As System.Windows.Forms.ComboBox
    Friend WithEvents Label569 As System.Windows.Forms.Label
    Friend WithEvents btnOK As System.Windows.Forms.Button
End Class
