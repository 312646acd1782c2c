<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class C27UC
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
        Me.txtHelp = New System.Windows.Forms.RichTextBox()
        Me.btnRead = New System.Windows.Forms.Button()
        Me.nudTransitionRate = New System.Windows.Forms.NumericUpDown()
        Me.rad0p25 = New System.Windows.Forms.RadioButton()
        Me.rad0p125 = New System.Windows.Forms.RadioButton()
        Me.rad0p5 = New System.Windows.Forms.RadioButton()
        Me.rad1 = New System.Windows.Forms.RadioButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.rad0p0625 = New System.Windows.Forms.RadioButton()
        Me.picWrite = New System.Windows.Forms.PictureBox()
        Me.picRead = New System.Windows.Forms.PictureBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.pnlResolution = New System.Windows.Forms.Panel()
        CType(Me.nudTransitionRate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picWrite, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picRead, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlResolution.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnWrite
        '
        Me.btnWrite.BackColor = System.Drawing.SystemColors.Control
        Me.btnWrite.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnWrite.Location = New System.Drawing.Point(156, 416)
        Me.btnWrite.Name = "btnWrite"
        Me.btnWrite.Size = New System.Drawing.Size(59, 27)
        Me.btnWrite.TabIndex = 919
        Me.btnWrite.Text = "Write"
        Me.btnWrite.UseVisualStyleBackColor = False
        '
        'txtHelp
        '
        Me.txtHelp.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHelp.Location = New System.Drawing.Point(10, 120)
        Me.txtHelp.Name = "txtHelp"
        Me.txtHelp.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.txtHelp.Size = New System.Drawing.Size(241, 279)
        Me.txtHelp.TabIndex = 918
        Me.txtHelp.Text = ""
        '
        'btnRead
        '
        Me.btnRead.BackColor = System.Drawing.SystemColors.Control
        Me.btnRead.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRead.Location = New System.Drawing.Point(46, 416)
        Me.btnRead.Name = "btnRead"
        Me.btnRead.Size = New System.Drawing.Size(59, 27)
        Me.btnRead.TabIndex = 917
        Me.btnRead.Text = "Read"
        Me.btnRead.UseVisualStyleBackColor = False
        '
        'nudTransitionRate
        '
        Me.nudTransitionRate.DecimalPlaces = 3
        Me.nudTransitionRate.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudTransitionRate.Increment = New Decimal(New Integer() {125, 0, 0, 196608})
        Me.nudTransitionRate.Location = New System.Drawing.Point(119, 13)
        Me.nudTransitionRate.Maximum = New Decimal(New Integer() {128, 0, 0, 0})
        Me.nudTransitionRate.Name = "nudTransitionRate"
        Me.nudTransitionRate.Size = New System.Drawing.Size(93, 29)
        Me.nudTransitionRate.TabIndex = 916
        Me.nudTransitionRate.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'rad0p25
        '
        Me.rad0p25.AutoSize = True
        Me.rad0p25.Location = New System.Drawing.Point(82, 26)
        Me.rad0p25.Name = "rad0p25"
        Me.rad0p25.Size = New System.Drawing.Size(46, 17)
        Me.rad0p25.TabIndex = 923
        Me.rad0p25.Text = "0.25"
        Me.rad0p25.UseVisualStyleBackColor = True
        '
        'rad0p125
        '
        Me.rad0p125.AutoSize = True
        Me.rad0p125.Checked = True
        Me.rad0p125.Location = New System.Drawing.Point(131, 26)
        Me.rad0p125.Name = "rad0p125"
        Me.rad0p125.Size = New System.Drawing.Size(52, 17)
        Me.rad0p125.TabIndex = 922
        Me.rad0p125.TabStop = True
        Me.rad0p125.Text = "0.125"
        Me.rad0p125.UseVisualStyleBackColor = True
        '
        'rad0p5
        '
        Me.rad0p5.AutoSize = True
        Me.rad0p5.Location = New System.Drawing.Point(39, 26)
        Me.rad0p5.Name = "rad0p5"
        Me.rad0p5.Size = New System.Drawing.Size(40, 17)
        Me.rad0p5.TabIndex = 921
        Me.rad0p5.Text = "0.5"
        Me.rad0p5.UseVisualStyleBackColor = True
        '
        'rad1
        '
        Me.rad1.AutoSize = True
        Me.rad1.Location = New System.Drawing.Point(5, 26)
        Me.rad1.Name = "rad1"
        Me.rad1.Size = New System.Drawing.Size(31, 17)
        Me.rad1.TabIndex = 920
        Me.rad1.Text = "1"
        Me.rad1.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(62, 7)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(121, 16)
        Me.Label1.TabIndex = 924
        Me.Label1.Text = "Resolution (mV/us)"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'rad0p0625
        '
        Me.rad0p0625.AutoSize = True
        Me.rad0p0625.Location = New System.Drawing.Point(186, 26)
        Me.rad0p0625.Name = "rad0p0625"
        Me.rad0p0625.Size = New System.Drawing.Size(58, 17)
        Me.rad0p0625.TabIndex = 925
        Me.rad0p0625.Text = "0.0625"
        Me.rad0p0625.UseVisualStyleBackColor = True
        '
        'picWrite
        '
        Me.picWrite.Location = New System.Drawing.Point(220, 419)
        Me.picWrite.Name = "picWrite"
        Me.picWrite.Size = New System.Drawing.Size(22, 22)
        Me.picWrite.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picWrite.TabIndex = 927
        Me.picWrite.TabStop = False
        '
        'picRead
        '
        Me.picRead.Location = New System.Drawing.Point(110, 419)
        Me.picRead.Name = "picRead"
        Me.picRead.Size = New System.Drawing.Size(22, 22)
        Me.picRead.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picRead.TabIndex = 926
        Me.picRead.TabStop = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(3, 18)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(117, 20)
        Me.Label2.TabIndex = 928
        Me.Label2.Text = "Transition Rate"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(215, 20)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(46, 16)
        Me.Label3.TabIndex = 929
        Me.Label3.Text = "mV/us"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'pnlResolution
        '
        Me.pnlResolution.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlResolution.Controls.Add(Me.rad0p0625)
        Me.pnlResolution.Controls.Add(Me.Label1)
        Me.pnlResolution.Controls.Add(Me.rad0p25)
        Me.pnlResolution.Controls.Add(Me.rad0p125)
        Me.pnlResolution.Controls.Add(Me.rad0p5)
        Me.pnlResolution.Controls.Add(Me.rad1)
        Me.pnlResolution.Location = New System.Drawing.Point(4, 58)
        Me.pnlResolution.Name = "pnlResolution"
        Me.pnlResolution.Size = New System.Drawing.Size(251, 53)
        Me.pnlResolution.TabIndex = 930
        '
        'C27UC
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Gainsboro
        Me.Controls.Add(Me.pnlResolution)
        Me.Controls.Add(Me.nudTransitionRate)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.picWrite)
        Me.Controls.Add(Me.picRead)
        Me.Controls.Add(Me.btnWrite)
        Me.Controls.Add(Me.txtHelp)
        Me.Controls.Add(Me.btnRead)
        Me.Name = "C27UC"
        Me.Size = New System.Drawing.Size(260, 455)
        CType(Me.nudTransitionRate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picWrite, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picRead, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlResolution.ResumeLayout(False)
        Me.pnlResolution.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnWrite As System.Windows.Forms.Button
    Friend WithEvents txtHelp As System.Windows.Forms.RichTextBox
    Friend WithEvents btnRead As System.Windows.Forms.Button
    Friend WithEvents nudTransitionRate As System.Windows.Forms.NumericUpDown
    Friend WithEvents rad0p25 As System.Windows.Forms.RadioButton
    Friend WithEvents rad0p125 As System.Windows.Forms.RadioButton
    Friend WithEvents rad0p5 As System.Windows.Forms.RadioButton
    Friend WithEvents rad1 As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents rad0p0625 As System.Windows.Forms.RadioButton
    Friend WithEvents picWrite As System.Windows.Forms.PictureBox
    Friend WithEvents picRead As System.Windows.Forms.PictureBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents pnlResolution As System.Windows.Forms.Panel

End Class
