<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MeldaraIBMPVID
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
        Me.GroupBox31 = New System.Windows.Forms.GroupBox()
        Me.lblPvidHighHex = New System.Windows.Forms.Label()
        Me.nudPvidHigh = New System.Windows.Forms.NumericUpDown()
        Me.lblPvidHighVoltage = New System.Windows.Forms.Label()
        Me.Label794 = New System.Windows.Forms.Label()
        Me.btnPvidOn = New System.Windows.Forms.Button()
        Me.Label790 = New System.Windows.Forms.Label()
        Me.GroupBox32 = New System.Windows.Forms.GroupBox()
        Me.lblPvidLowHex = New System.Windows.Forms.Label()
        Me.nudPvidLow = New System.Windows.Forms.NumericUpDown()
        Me.lblPvidLowVoltage = New System.Windows.Forms.Label()
        Me.Label798 = New System.Windows.Forms.Label()
        Me.cboDvidFrequency = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox31.SuspendLayout()
        CType(Me.nudPvidHigh, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox32.SuspendLayout()
        CType(Me.nudPvidLow, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox31
        '
        Me.GroupBox31.BackColor = System.Drawing.Color.LightSteelBlue
        Me.GroupBox31.Controls.Add(Me.lblPvidHighHex)
        Me.GroupBox31.Controls.Add(Me.nudPvidHigh)
        Me.GroupBox31.Controls.Add(Me.lblPvidHighVoltage)
        Me.GroupBox31.Controls.Add(Me.Label794)
        Me.GroupBox31.Location = New System.Drawing.Point(37, 76)
        Me.GroupBox31.Name = "GroupBox31"
        Me.GroupBox31.Size = New System.Drawing.Size(198, 52)
        Me.GroupBox31.TabIndex = 945
        Me.GroupBox31.TabStop = False
        Me.GroupBox31.Text = "PVID High"
        '
        'lblPvidHighHex
        '
        Me.lblPvidHighHex.AutoSize = True
        Me.lblPvidHighHex.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPvidHighHex.ForeColor = System.Drawing.Color.Black
        Me.lblPvidHighHex.Location = New System.Drawing.Point(142, 26)
        Me.lblPvidHighHex.Name = "lblPvidHighHex"
        Me.lblPvidHighHex.Size = New System.Drawing.Size(30, 13)
        Me.lblPvidHighHex.TabIndex = 462
        Me.lblPvidHighHex.Text = "0x42"
        Me.lblPvidHighHex.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudPvidHigh
        '
        Me.nudPvidHigh.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudPvidHigh.Location = New System.Drawing.Point(42, 22)
        Me.nudPvidHigh.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudPvidHigh.Name = "nudPvidHigh"
        Me.nudPvidHigh.Size = New System.Drawing.Size(49, 20)
        Me.nudPvidHigh.TabIndex = 464
        Me.nudPvidHigh.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudPvidHigh.Value = New Decimal(New Integer() {66, 0, 0, 0})
        '
        'lblPvidHighVoltage
        '
        Me.lblPvidHighVoltage.AutoSize = True
        Me.lblPvidHighVoltage.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPvidHighVoltage.ForeColor = System.Drawing.Color.Black
        Me.lblPvidHighVoltage.Location = New System.Drawing.Point(93, 26)
        Me.lblPvidHighVoltage.Name = "lblPvidHighVoltage"
        Me.lblPvidHighVoltage.Size = New System.Drawing.Size(41, 13)
        Me.lblPvidHighVoltage.TabIndex = 465
        Me.lblPvidHighVoltage.Text = "1.200V"
        '
        'Label794
        '
        Me.Label794.AutoSize = True
        Me.Label794.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label794.ForeColor = System.Drawing.Color.Black
        Me.Label794.Location = New System.Drawing.Point(15, 26)
        Me.Label794.Name = "Label794"
        Me.Label794.Size = New System.Drawing.Size(25, 13)
        Me.Label794.TabIndex = 402
        Me.Label794.Text = "VID"
        Me.Label794.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnPvidOn
        '
        Me.btnPvidOn.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPvidOn.Location = New System.Drawing.Point(57, 193)
        Me.btnPvidOn.Name = "btnPvidOn"
        Me.btnPvidOn.Size = New System.Drawing.Size(152, 31)
        Me.btnPvidOn.TabIndex = 941
        Me.btnPvidOn.Text = "Send PVID Command"
        Me.btnPvidOn.UseVisualStyleBackColor = True
        '
        'Label790
        '
        Me.Label790.AutoSize = True
        Me.Label790.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label790.ForeColor = System.Drawing.Color.Black
        Me.Label790.Location = New System.Drawing.Point(45, 155)
        Me.Label790.Name = "Label790"
        Me.Label790.Size = New System.Drawing.Size(83, 13)
        Me.Label790.TabIndex = 942
        Me.Label790.Text = "Operating Mode"
        Me.Label790.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox32
        '
        Me.GroupBox32.BackColor = System.Drawing.Color.LightSteelBlue
        Me.GroupBox32.Controls.Add(Me.lblPvidLowHex)
        Me.GroupBox32.Controls.Add(Me.nudPvidLow)
        Me.GroupBox32.Controls.Add(Me.lblPvidLowVoltage)
        Me.GroupBox32.Controls.Add(Me.Label798)
        Me.GroupBox32.Location = New System.Drawing.Point(37, 18)
        Me.GroupBox32.Name = "GroupBox32"
        Me.GroupBox32.Size = New System.Drawing.Size(198, 52)
        Me.GroupBox32.TabIndex = 944
        Me.GroupBox32.TabStop = False
        Me.GroupBox32.Text = "PVID Low"
        '
        'lblPvidLowHex
        '
        Me.lblPvidLowHex.AutoSize = True
        Me.lblPvidLowHex.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPvidLowHex.ForeColor = System.Drawing.Color.Black
        Me.lblPvidLowHex.Location = New System.Drawing.Point(142, 25)
        Me.lblPvidLowHex.Name = "lblPvidLowHex"
        Me.lblPvidLowHex.Size = New System.Drawing.Size(30, 13)
        Me.lblPvidLowHex.TabIndex = 462
        Me.lblPvidLowHex.Text = "0x62"
        Me.lblPvidLowHex.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudPvidLow
        '
        Me.nudPvidLow.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudPvidLow.Location = New System.Drawing.Point(42, 21)
        Me.nudPvidLow.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudPvidLow.Name = "nudPvidLow"
        Me.nudPvidLow.Size = New System.Drawing.Size(49, 20)
        Me.nudPvidLow.TabIndex = 464
        Me.nudPvidLow.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudPvidLow.Value = New Decimal(New Integer() {98, 0, 0, 0})
        '
        'lblPvidLowVoltage
        '
        Me.lblPvidLowVoltage.AutoSize = True
        Me.lblPvidLowVoltage.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPvidLowVoltage.ForeColor = System.Drawing.Color.Black
        Me.lblPvidLowVoltage.Location = New System.Drawing.Point(93, 25)
        Me.lblPvidLowVoltage.Name = "lblPvidLowVoltage"
        Me.lblPvidLowVoltage.Size = New System.Drawing.Size(41, 13)
        Me.lblPvidLowVoltage.TabIndex = 465
        Me.lblPvidLowVoltage.Text = "1.000V"
        '
        'Label798
        '
        Me.Label798.AutoSize = True
        Me.Label798.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label798.ForeColor = System.Drawing.Color.Black
        Me.Label798.Location = New System.Drawing.Point(15, 24)
        Me.Label798.Name = "Label798"
        Me.Label798.Size = New System.Drawing.Size(25, 13)
        Me.Label798.TabIndex = 402
        Me.Label798.Text = "VID"
        Me.Label798.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboDvidFrequency
        '
        Me.cboDvidFrequency.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDvidFrequency.FormattingEnabled = True
        Me.cboDvidFrequency.Items.AddRange(New Object() {"Off (0xFE)", "PVID Low", "PVID High", "50 Hz", "100 Hz", "200 Hz", "500 Hz", "1000 Hz", "2000 Hz"})
        Me.cboDvidFrequency.Location = New System.Drawing.Point(133, 152)
        Me.cboDvidFrequency.Name = "cboDvidFrequency"
        Me.cboDvidFrequency.Size = New System.Drawing.Size(100, 21)
        Me.cboDvidFrequency.TabIndex = 947
        Me.cboDvidFrequency.Tag = ""
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Red
        Me.Label1.Location = New System.Drawing.Point(56, 228)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(155, 16)
        Me.Label1.TabIndex = 948
        Me.Label1.Text = "Require USB002 Dongle"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'MeldaraIBMPVID
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(272, 249)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cboDvidFrequency)
        Me.Controls.Add(Me.GroupBox31)
        Me.Controls.Add(Me.btnPvidOn)
        Me.Controls.Add(Me.Label790)
        Me.Controls.Add(Me.GroupBox32)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "MeldaraIBMPVID"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Meldara PVID"
        Me.GroupBox31.ResumeLayout(False)
        Me.GroupBox31.PerformLayout()
        CType(Me.nudPvidHigh, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox32.ResumeLayout(False)
        Me.GroupBox32.PerformLayout()
        CType(Me.nudPvidLow, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox31 As System.Windows.Forms.GroupBox
    Friend WithEvents lblPvidHighHex As System.Windows.Forms.Label
    Friend WithEvents nudPvidHigh As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblPvidHighVoltage As System.Windows.Forms.Label
    Friend WithEvents Label794 As System.Windows.Forms.Label
    Friend WithEvents btnPvidOn As System.Windows.Forms.Button
    Friend WithEvents Label790 As System.Windows.Forms.Label
    Friend WithEvents GroupBox32 As System.Windows.Forms.GroupBox
    Friend WithEvents lblPvidLowHex As System.Windows.Forms.Label
    Friend WithEvents nudPvidLow As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblPvidLowVoltage As System.Windows.Forms.Label
    Friend WithEvents Label798 As System.Windows.Forms.Label
    Friend WithEvents cboDvidFrequency As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
