<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class C46UC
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
        Me.Label13 = New System.Windows.Forms.Label
        Me.btnWrite = New System.Windows.Forms.Button
        Me.txtHelp = New System.Windows.Forms.RichTextBox
        Me.btnRead = New System.Windows.Forms.Button
        Me.nudIoutOCFaultLimit = New System.Windows.Forms.NumericUpDown
        Me.picWrite = New System.Windows.Forms.PictureBox
        Me.picRead = New System.Windows.Forms.PictureBox
        Me.cboOCFaultLimit = New System.Windows.Forms.ComboBox
        Me.lblWarning = New System.Windows.Forms.Label
        CType(Me.nudIoutOCFaultLimit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picWrite, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picRead, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Black
        Me.Label13.Location = New System.Drawing.Point(176, 22)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(27, 25)
        Me.Label13.TabIndex = 915
        Me.Label13.Text = "A"
        '
        'btnWrite
        '
        Me.btnWrite.BackColor = System.Drawing.SystemColors.Control
        Me.btnWrite.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnWrite.Location = New System.Drawing.Point(156, 416)
        Me.btnWrite.Name = "btnWrite"
        Me.btnWrite.Size = New System.Drawing.Size(59, 27)
        Me.btnWrite.TabIndex = 914
        Me.btnWrite.Text = "Write"
        Me.btnWrite.UseVisualStyleBackColor = False
        '
        'txtHelp
        '
        Me.txtHelp.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHelp.Location = New System.Drawing.Point(10, 91)
        Me.txtHelp.Name = "txtHelp"
        Me.txtHelp.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.txtHelp.Size = New System.Drawing.Size(241, 309)
        Me.txtHelp.TabIndex = 913
        Me.txtHelp.Text = ""
        '
        'btnRead
        '
        Me.btnRead.BackColor = System.Drawing.SystemColors.Control
        Me.btnRead.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRead.Location = New System.Drawing.Point(46, 416)
        Me.btnRead.Name = "btnRead"
        Me.btnRead.Size = New System.Drawing.Size(59, 27)
        Me.btnRead.TabIndex = 912
        Me.btnRead.Text = "Read"
        Me.btnRead.UseVisualStyleBackColor = False
        '
        'nudIoutOCFaultLimit
        '
        Me.nudIoutOCFaultLimit.DecimalPlaces = 3
        Me.nudIoutOCFaultLimit.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudIoutOCFaultLimit.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudIoutOCFaultLimit.Location = New System.Drawing.Point(53, 20)
        Me.nudIoutOCFaultLimit.Maximum = New Decimal(New Integer() {128, 0, 0, 0})
        Me.nudIoutOCFaultLimit.Name = "nudIoutOCFaultLimit"
        Me.nudIoutOCFaultLimit.Size = New System.Drawing.Size(117, 31)
        Me.nudIoutOCFaultLimit.TabIndex = 911
        Me.nudIoutOCFaultLimit.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'picWrite
        '
        Me.picWrite.Location = New System.Drawing.Point(220, 419)
        Me.picWrite.Name = "picWrite"
        Me.picWrite.Size = New System.Drawing.Size(22, 22)
        Me.picWrite.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picWrite.TabIndex = 919
        Me.picWrite.TabStop = False
        '
        'picRead
        '
        Me.picRead.Location = New System.Drawing.Point(110, 419)
        Me.picRead.Name = "picRead"
        Me.picRead.Size = New System.Drawing.Size(22, 22)
        Me.picRead.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picRead.TabIndex = 918
        Me.picRead.TabStop = False
        '
        'cboOCFaultLimit
        '
        Me.cboOCFaultLimit.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboOCFaultLimit.FormattingEnabled = True
        Me.cboOCFaultLimit.Items.AddRange(New Object() {"12", "16", "20", "24", "28", "32", "36", "40", "44", "48", "52", "56"})
        Me.cboOCFaultLimit.Location = New System.Drawing.Point(53, 17)
        Me.cboOCFaultLimit.Name = "cboOCFaultLimit"
        Me.cboOCFaultLimit.Size = New System.Drawing.Size(121, 33)
        Me.cboOCFaultLimit.TabIndex = 920
        Me.cboOCFaultLimit.Visible = False
        '
        'lblWarning
        '
        Me.lblWarning.AutoSize = True
        Me.lblWarning.ForeColor = System.Drawing.Color.Red
        Me.lblWarning.Location = New System.Drawing.Point(10, 54)
        Me.lblWarning.Name = "lblWarning"
        Me.lblWarning.Size = New System.Drawing.Size(250, 26)
        Me.lblWarning.TabIndex = 921
        Me.lblWarning.Text = "OCP Setting needs to be a multiple of 4 and should " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "be set to at least 16A f" & _
            "or good accuracy."
        Me.lblWarning.Visible = False
        '
        'C46UC
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Gainsboro
        Me.Controls.Add(Me.lblWarning)
        Me.Controls.Add(Me.picWrite)
        Me.Controls.Add(Me.picRead)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.btnWrite)
        Me.Controls.Add(Me.txtHelp)
        Me.Controls.Add(Me.btnRead)
        Me.Controls.Add(Me.nudIoutOCFaultLimit)
        Me.Controls.Add(Me.cboOCFaultLimit)
        Me.Name = "C46UC"
        Me.Size = New System.Drawing.Size(260, 455)
        CType(Me.nudIoutOCFaultLimit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picWrite, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picRead, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents btnWrite As System.Windows.Forms.Button
    Friend WithEvents txtHelp As System.Windows.Forms.RichTextBox
    Friend WithEvents btnRead As System.Windows.Forms.Button
    Friend WithEvents nudIoutOCFaultLimit As System.Windows.Forms.NumericUpDown
    Friend WithEvents picWrite As System.Windows.Forms.PictureBox
    Friend WithEvents picRead As System.Windows.Forms.PictureBox
    Friend WithEvents cboOCFaultLimit As System.Windows.Forms.ComboBox
    Friend WithEvents lblWarning As System.Windows.Forms.Label

End Class
