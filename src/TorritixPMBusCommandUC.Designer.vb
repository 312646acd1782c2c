<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TorritixPMBusCommandUC
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.btnSortCommand = New System.Windows.Forms.Button()
        Me.cboPMBcommand = New System.Windows.Forms.ComboBox()
        Me.txtPMBcode = New System.Windows.Forms.TextBox()
        Me.Label624 = New System.Windows.Forms.Label()
        Me.Label569 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'btnSortCommand
        '
        Me.btnSortCommand.BackColor = System.Drawing.Color.Yellow
        Me.btnSortCommand.Font = New System.Drawing.Font("Arial Black", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSortCommand.Location = New System.Drawing.Point(42, 22)
        Me.btnSortCommand.Name = "btnSortCommand"
        Me.btnSortCommand.Size = New System.Drawing.Size(36, 23)
        Me.btnSortCommand.TabIndex = 852
        Me.btnSortCommand.Text = "123"
        Me.btnSortCommand.UseVisualStyleBackColor = False
        '
        'cboPMBcommand
        '
        Me.cboPMBcommand.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPMBcommand.FormattingEnabled = True
        Me.cboPMBcommand.Location = New System.Drawing.Point(80, 23)
        Me.cboPMBcommand.Name = "cboPMBcommand"
        Me.cboPMBcommand.Size = New System.Drawing.Size(196, 21)
        Me.cboPMBcommand.TabIndex = 848
        '
        'txtPMBcode
        '
        Me.txtPMBcode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPMBcode.Location = New System.Drawing.Point(10, 24)
        Me.txtPMBcode.Name = "txtPMBcode"
        Me.txtPMBcode.ReadOnly = True
        Me.txtPMBcode.Size = New System.Drawing.Size(30, 20)
        Me.txtPMBcode.TabIndex = 849
        Me.txtPMBcode.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label624
        '
        Me.Label624.AutoSize = True
        Me.Label624.Location = New System.Drawing.Point(9, 9)
        Me.Label624.Name = "Label624"
        Me.Label624.Size = New System.Drawing.Size(32, 13)
        Me.Label624.TabIndex = 850
        Me.Label624.Text = "Code"
        '
        'Label569
        '
        Me.Label569.AutoSize = True
        Me.Label569.Location = New System.Drawing.Point(145, 8)
        Me.Label569.Name = "Label569"
        Me.Label569.Size = New System.Drawing.Size(54, 13)
        Me.Label569.TabIndex = 851
        Me.Label569.Text = "Command"
        '
        'TorritixPMBusCommandUC
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.btnSortCommand)
        Me.Controls.Add(Me.cboPMBcommand)
        Me.Controls.Add(Me.txtPMBcode)
        Me.Controls.Add(Me.Label624)
        Me.Controls.Add(Me.Label569)
        Me.Name = "TorritixPMBusCommandUC"
        Me.Size = New System.Drawing.Size(282, 520)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnSortCommand As Button
    Friend WithEvents cboPMBcommand As ComboBox
    Friend WithEvents txtPMBcode As TextBox
    Friend WithEvents Label624 As Label
    Friend WithEvents Label569 As Label
End Class
