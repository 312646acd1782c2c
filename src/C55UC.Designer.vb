<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class C55UC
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
        Me.Label13 = New System.Windows.Forms.Label()
        Me.btnWrite = New System.Windows.Forms.Button()
        Me.txtHelp = New System.Windows.Forms.RichTextBox()
        Me.btnRead = New System.Windows.Forms.Button()
        Me.nudVinOVFaultLimit = New System.Windows.Forms.NumericUpDown()
        Me.picWrite = New System.Windows.Forms.PictureBox()
        Me.picRead = New System.Windows.Forms.PictureBox()
        Me.radRockyThreshold1 = New System.Windows.Forms.RadioButton()
        Me.radRockyThreshold2 = New System.Windows.Forms.RadioButton()
        CType(Me.nudVinOVFaultLimit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picWrite, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picRead, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Black
        Me.Label13.Location = New System.Drawing.Point(183, 62)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(27, 25)
        Me.Label13.TabIndex = 921
        Me.Label13.Text = "V"
        '
        'btnWrite
        '
        Me.btnWrite.BackColor = System.Drawing.SystemColors.Control
        Me.btnWrite.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnWrite.Location = New System.Drawing.Point(156, 416)
        Me.btnWrite.Name = "btnWrite"
        Me.btnWrite.Size = New System.Drawing.Size(59, 27)
        Me.btnWrite.TabIndex = 920
        Me.btnWrite.Text = "Write"
        Me.btnWrite.UseVisualStyleBackColor = False
        '
        'txtHelp
        '
        Me.txtHelp.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHelp.Location = New System.Drawing.Point(12, 143)
        Me.txtHelp.Name = "txtHelp"
        Me.txtHelp.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.txtHelp.Size = New System.Drawing.Size(241, 255)
        Me.txtHelp.TabIndex = 919
        Me.txtHelp.Text = ""
        '
        'btnRead
        '
        Me.btnRead.BackColor = System.Drawing.SystemColors.Control
        Me.btnRead.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRead.Location = New System.Drawing.Point(46, 416)
        Me.btnRead.Name = "btnRead"
        Me.btnRead.Size = New System.Drawing.Size(59, 27)
        Me.btnRead.TabIndex = 918
        Me.btnRead.Text = "Read"
        Me.btnRead.UseVisualStyleBackColor = False
        '
        'nudVinOVFaultLimit
        '
        Me.nudVinOVFaultLimit.DecimalPlaces = 3
        Me.nudVinOVFaultLimit.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudVinOVFaultLimit.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudVinOVFaultLimit.Location = New System.Drawing.Point(46, 58)
        Me.nudVinOVFaultLimit.Maximum = New Decimal(New Integer() {64, 0, 0, 0})
        Me.nudVinOVFaultLimit.Name = "nudVinOVFaultLimit"
        Me.nudVinOVFaultLimit.Size = New System.Drawing.Size(135, 31)
        Me.nudVinOVFaultLimit.TabIndex = 917
        Me.nudVinOVFaultLimit.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'picWrite
        '
        Me.picWrite.Location = New System.Drawing.Point(220, 419)
        Me.picWrite.Name = "picWrite"
        Me.picWrite.Size = New System.Drawing.Size(22, 22)
        Me.picWrite.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picWrite.TabIndex = 923
        Me.picWrite.TabStop = False
        '
        'picRead
        '
        Me.picRead.Location = New System.Drawing.Point(110, 419)
        Me.picRead.Name = "picRead"
        Me.picRead.Size = New System.Drawing.Size(22, 22)
        Me.picRead.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picRead.TabIndex = 922
        Me.picRead.TabStop = False
        '
        'radRockyThreshold1
        '
        Me.radRockyThreshold1.AutoSize = True
        Me.radRockyThreshold1.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radRockyThreshold1.Location = New System.Drawing.Point(87, 23)
        Me.radRockyThreshold1.Name = "radRockyThreshold1"
        Me.radRockyThreshold1.Size = New System.Drawing.Size(92, 29)
        Me.radRockyThreshold1.TabIndex = 924
        Me.radRockyThreshold1.TabStop = True
        Me.radRockyThreshold1.Text = "5.75 V"
        Me.radRockyThreshold1.UseVisualStyleBackColor = True
        Me.radRockyThreshold1.Visible = False
        '
        'radRockyThreshold2
        '
        Me.radRockyThreshold2.AutoSize = True
        Me.radRockyThreshold2.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radRockyThreshold2.Location = New System.Drawing.Point(87, 95)
        Me.radRockyThreshold2.Name = "radRockyThreshold2"
        Me.radRockyThreshold2.Size = New System.Drawing.Size(92, 29)
        Me.radRockyThreshold2.TabIndex = 925
        Me.radRockyThreshold2.TabStop = True
        Me.radRockyThreshold2.Text = "13.8 V"
        Me.radRockyThreshold2.UseVisualStyleBackColor = True
        Me.radRockyThreshold2.Visible = False
        '
        'C55UC
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Gainsboro
        Me.Controls.Add(Me.radRockyThreshold2)
        Me.Controls.Add(Me.radRockyThreshold1)
        Me.Controls.Add(Me.picWrite)
        Me.Controls.Add(Me.picRead)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.btnWrite)
        Me.Controls.Add(Me.txtHelp)
        Me.Controls.Add(Me.btnRead)
        Me.Controls.Add(Me.nudVinOVFaultLimit)
        Me.Name = "C55UC"
        Me.Size = New System.Drawing.Size(260, 455)
        CType(Me.nudVinOVFaultLimit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picWrite, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picRead, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents btnWrite As System.Windows.Forms.Button
    Friend WithEvents txtHelp As System.Windows.Forms.RichTextBox
    Friend WithEvents btnRead As System.Windows.Forms.Button
    Friend WithEvents nudVinOVFaultLimit As System.Windows.Forms.NumericUpDown
    Friend WithEvents picWrite As System.Windows.Forms.PictureBox
    Friend WithEvents picRead As System.Windows.Forms.PictureBox
    Friend WithEvents radRockyThreshold1 As System.Windows.Forms.RadioButton
    Friend WithEvents radRockyThreshold2 As System.Windows.Forms.RadioButton

End Class
