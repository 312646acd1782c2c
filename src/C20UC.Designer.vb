<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class C20UC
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
        Me.btnWrite = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtHelp = New System.Windows.Forms.RichTextBox()
        Me.btnRead = New System.Windows.Forms.Button()
        Me.radMinus9 = New System.Windows.Forms.RadioButton()
        Me.radMinus8 = New System.Windows.Forms.RadioButton()
        Me.picWrite = New System.Windows.Forms.PictureBox()
        Me.picRead = New System.Windows.Forms.PictureBox()
        Me.radMinus12 = New System.Windows.Forms.RadioButton()
        Me.radMinus11 = New System.Windows.Forms.RadioButton()
        Me.radMinus10 = New System.Windows.Forms.RadioButton()
        CType(Me.picWrite, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picRead, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnWrite
        '
        Me.btnWrite.BackColor = System.Drawing.SystemColors.Control
        Me.btnWrite.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnWrite.Location = New System.Drawing.Point(156, 416)
        Me.btnWrite.Name = "btnWrite"
        Me.btnWrite.Size = New System.Drawing.Size(59, 27)
        Me.btnWrite.TabIndex = 878
        Me.btnWrite.Text = "Write"
        Me.btnWrite.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(50, 21)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(161, 15)
        Me.Label1.TabIndex = 865
        Me.Label1.Text = "Linear Format Exponent"
        '
        'txtHelp
        '
        Me.txtHelp.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHelp.Location = New System.Drawing.Point(10, 99)
        Me.txtHelp.Name = "txtHelp"
        Me.txtHelp.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.txtHelp.Size = New System.Drawing.Size(241, 302)
        Me.txtHelp.TabIndex = 864
        Me.txtHelp.Text = ""
        '
        'btnRead
        '
        Me.btnRead.BackColor = System.Drawing.SystemColors.Control
        Me.btnRead.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRead.Location = New System.Drawing.Point(46, 416)
        Me.btnRead.Name = "btnRead"
        Me.btnRead.Size = New System.Drawing.Size(59, 27)
        Me.btnRead.TabIndex = 863
        Me.btnRead.Text = "Read"
        Me.btnRead.UseVisualStyleBackColor = False
        '
        'radMinus9
        '
        Me.radMinus9.AutoSize = True
        Me.radMinus9.Location = New System.Drawing.Point(64, 57)
        Me.radMinus9.Name = "radMinus9"
        Me.radMinus9.Size = New System.Drawing.Size(34, 17)
        Me.radMinus9.TabIndex = 880
        Me.radMinus9.Text = "-9"
        Me.radMinus9.UseVisualStyleBackColor = True
        '
        'radMinus8
        '
        Me.radMinus8.AutoSize = True
        Me.radMinus8.Checked = True
        Me.radMinus8.Location = New System.Drawing.Point(22, 57)
        Me.radMinus8.Name = "radMinus8"
        Me.radMinus8.Size = New System.Drawing.Size(34, 17)
        Me.radMinus8.TabIndex = 879
        Me.radMinus8.TabStop = True
        Me.radMinus8.Text = "-8"
        Me.radMinus8.UseVisualStyleBackColor = True
        '
        'picWrite
        '
        Me.picWrite.Location = New System.Drawing.Point(220, 419)
        Me.picWrite.Name = "picWrite"
        Me.picWrite.Size = New System.Drawing.Size(22, 22)
        Me.picWrite.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picWrite.TabIndex = 882
        Me.picWrite.TabStop = False
        '
        'picRead
        '
        Me.picRead.Location = New System.Drawing.Point(110, 419)
        Me.picRead.Name = "picRead"
        Me.picRead.Size = New System.Drawing.Size(22, 22)
        Me.picRead.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picRead.TabIndex = 881
        Me.picRead.TabStop = False
        '
        'radMinus12
        '
        Me.radMinus12.AutoSize = True
        Me.radMinus12.Location = New System.Drawing.Point(202, 57)
        Me.radMinus12.Name = "radMinus12"
        Me.radMinus12.Size = New System.Drawing.Size(40, 17)
        Me.radMinus12.TabIndex = 883
        Me.radMinus12.Text = "-12"
        Me.radMinus12.UseVisualStyleBackColor = True
        '
        'radMinus11
        '
        Me.radMinus11.AutoSize = True
        Me.radMinus11.Location = New System.Drawing.Point(154, 57)
        Me.radMinus11.Name = "radMinus11"
        Me.radMinus11.Size = New System.Drawing.Size(40, 17)
        Me.radMinus11.TabIndex = 884
        Me.radMinus11.Text = "-11"
        Me.radMinus11.UseVisualStyleBackColor = True
        '
        'radMinus10
        '
        Me.radMinus10.AutoSize = True
        Me.radMinus10.Location = New System.Drawing.Point(106, 57)
        Me.radMinus10.Name = "radMinus10"
        Me.radMinus10.Size = New System.Drawing.Size(40, 17)
        Me.radMinus10.TabIndex = 885
        Me.radMinus10.Text = "-10"
        Me.radMinus10.UseVisualStyleBackColor = True
        '
        'C20UC
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Gainsboro
        Me.Controls.Add(Me.radMinus10)
        Me.Controls.Add(Me.radMinus11)
        Me.Controls.Add(Me.radMinus12)
        Me.Controls.Add(Me.picWrite)
        Me.Controls.Add(Me.picRead)
        Me.Controls.Add(Me.radMinus9)
        Me.Controls.Add(Me.radMinus8)
        Me.Controls.Add(Me.btnWrite)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtHelp)
        Me.Controls.Add(Me.btnRead)
        Me.Name = "C20UC"
        Me.Size = New System.Drawing.Size(260, 455)
        CType(Me.picWrite, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picRead, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnWrite As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtHelp As System.Windows.Forms.RichTextBox
    Friend WithEvents btnRead As System.Windows.Forms.Button
    Friend WithEvents radMinus9 As System.Windows.Forms.RadioButton
    Friend WithEvents radMinus8 As System.Windows.Forms.RadioButton
    Friend WithEvents picWrite As System.Windows.Forms.PictureBox
    Friend WithEvents picRead As System.Windows.Forms.PictureBox
    Friend WithEvents radMinus12 As System.Windows.Forms.RadioButton
    Friend WithEvents radMinus11 As System.Windows.Forms.RadioButton
    Friend WithEvents radMinus10 As System.Windows.Forms.RadioButton

End Class
