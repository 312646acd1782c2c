Partial Class RockyR2DesignWizard
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        Dim ChartArea4 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Title4 As System.Windows.Forms.DataVisualization.Charting.Title = New System.Windows.Forms.DataVisualization.Charting.Title()
        Dim ChartArea5 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Title5 As System.Windows.Forms.DataVisualization.Charting.Title = New System.Windows.Forms.DataVisualization.Charting.Title()
        Me.nudSWBMaxIout.TabIndex = 336
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(20, 77)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(62, 15)
        Me.Label26.TabIndex = 335
        Me.Label26.Text = "Max Iout"
        '
        'radSWBScaleLoop0p5
        '
        Me.radSWBScaleLoop0p5.AutoSize = True
        Me.radSWBScaleLoop0p5.Enabled = False
        Me.radSWBScaleLoop0p5.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radSWBScaleLoop0p5.Location = New System.Drawing.Point(176, 16)
        Me.radSWBScaleLoop0p5.Name = "radSWBScaleLoop0p5"
        Me.radSWBScaleLoop0p5.Size = New System.Drawing.Size(45, 19)
        Me.radSWBScaleLoop0p5.TabIndex = 139
        Me.radSWBScaleLoop0p5.TabStop = True
        Me.radSWBScaleLoop0p5.Text = "0.5"
        Me.radSWBScaleLoop0p5.UseVisualStyleBackColor = True
        '
        'radSWBScaleLoop1
        '
        Me.radSWBScaleLoop1.AutoSize = True
        Me.radSWBScaleLoop1.Enabled = False
        Me.radSWBScaleLoop1.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radSWBScaleLoop1.Location = New System.Drawing.Point(133, 16)
        Me.radSWBScaleLoop1.Name = "radSWBScaleLoop1"
        Me.radSWBScaleLoop1.Size = New System.Drawing.Size(33, 19)
        Me.radSWBScaleLoop1.TabIndex = 138
        Me.radSWBScaleLoop1.TabStop = True
        Me.radSWBScaleLoop1.Text = "1"
        Me.radSWBScaleLoop1.UseVisualStyleBackColor = True
        '
        'Label128
        '
        Me.Label128.AutoSize = True
        Me.Label128.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label128.Location = New System.Drawing.Point(6, 18)
        Me.Label128.Name = "Label128"
        Me.Label128.Size = New System.Drawing.Size(123, 15)
        Me.Label128.TabIndex = 334
        Me.Label128.Text = "Vout Divider Ratio"
        '
        'lvwSWBOutputSettings
        '
        Me.lvwSWBOutputSettings.Alignment = System.Windows.Forms.ListViewAlignment.Left
        Me.lvwSWBOutputSettings.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lvwSWBOutputSettings.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2})
        Me.lvwSWBOutputSettings.GridLines = True
        Me.lvwSWBOutputSettings.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvwSWBOutputSettings.Location = New System.Drawing.Point(231, 18)
        Me.lvwSWBOutputSettings.Name = "lvwSWBOutputSettings"
        Me.lvwSWBOutputSettings.Size = New System.Drawing.Size(296, 273)
        Me.lvwSWBOutputSettings.TabIndex = 60
        Me.lvwSWBOutputSettings.UseCompatibleStateImageBehavior = False
        Me.lvwSWBOutputSettings.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Output Settings"
        Me.ColumnHeader1.Width = 200
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Value"
        Me.ColumnHeader2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader2.Width = 90
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(178, 48)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(16, 15)
        Me.Label11.TabIndex = 59
        Me.Label11.Text = "V"
        '
        'nudSWBVoutCommand
        '
        Me.nudSWBVoutCommand.DecimalPlaces = 3
        Me.nudSWBVoutCommand.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudSWBVoutCommand.Location = New System.Drawing.Point(88, 45)
        Me.nudSWBVoutCommand.Maximum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudSWBVoutCommand.Name = "nudSWBVoutCommand"
        Me.nudSWBVoutCommand.Size = New System.Drawing.Size(86, 23)
        Me.nudSWBVoutCommand.TabIndex = 58
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(44, 48)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(38, 15)
        Me.Label18.TabIndex = 57
        Me.Label18.Text = "Vout"
        '
        'TabSWCOutput
        '
        Me.TabSWCOutput.BackColor = System.Drawing.Color.Azure
        Me.TabSWCOutput.Controls.Add(Me.picSWCVoutDivider)
        Me.TabSWCOutput.Controls.Add(Me.Label27)
        Me.TabSWCOutput.Controls.Add(Me.nudSWCMaxIout)
        Me.TabSWCOutput.Controls.Add(Me.Label28)
        Me.TabSWCOutput.Controls.Add(Me.radSWCScaleLoop0p5)
        Me.TabSWCOutput.Controls.Add(Me.radSWCScaleLoop1)
        Me.TabSWCOutput.Controls.Add(Me.Label127)
        Me.TabSWCOutput.Controls.Add(Me.lvwSWCOutputSettings)
        Me.TabSWCOutput.Controls.Add(Me.Label19)
        Me.TabSWCOutput.Controls.Add(Me.nudSWCVoutCommand)
        Me.TabSWCOutput.Controls.Add(Me.Label20)
        Me.TabSWCOutput.Location = New System.Drawing.Point(4, 24)
        Me.TabSWCOutput.Name = "TabSWCOutput"
        Me.TabSWCOutput.Size = New System.Drawing.Size(531, 297)
        Me.TabSWCOutput.TabIndex = 2
        Me.TabSWCOutput.Text = "Switcher C"
        '
        'picSWCVoutDivider
        '
        Me.picSWCVoutDivider.BackColor = System.Drawing.Color.White
        Me.picSWCVoutDivider.BackgroundImage = My.Resources.Resources.RockyVoutDivider
        Me.picSWCVoutDivider.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.picSWCVoutDivider.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picSWCVoutDivider.Location = New System.Drawing.Point(23, 103)
        Me.picSWCVoutDivider.Name = "picSWCVoutDivider"
        Me.picSWCVoutDivider.Size = New System.Drawing.Size(169, 188)
        Me.picSWCVoutDivider.TabIndex = 1141
        Me.picSWCVoutDivider.TabStop = False
        Me.picSWCVoutDivider.Visible = False
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(178, 77)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(16, 15)
        Me.Label27.TabIndex = 337
        Me.Label27.Text = "A"
        '
        'nudSWCMaxIout
        '
        Me.nudSWCMaxIout.DecimalPlaces = 2
        Me.nudSWCMaxIout.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudSWCMaxIout.Location = New System.Drawing.Point(88, 74)
        Me.nudSWCMaxIout.Maximum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.nudSWCMaxIout.Name = "nudSWCMaxIout"
        Me.nudSWCMaxIout.Size = New System.Drawing.Size(86, 23)
        Me.nudSWCMaxIout.TabIndex = 336
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(20, 77)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(62, 15)
        Me.Label28.TabIndex = 335
        Me.Label28.Text = "Max Iout"
        '
        'radSWCScaleLoop0p5
        '
        Me.radSWCScaleLoop0p5.AutoSize = True
        Me.radSWCScaleLoop0p5.Enabled = False
        Me.radSWCScaleLoop0p5.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radSWCScaleLoop0p5.Location = New System.Drawing.Point(176, 16)
        Me.radSWCScaleLoop0p5.Name = "radSWCScaleLoop0p5"
        Me.radSWCScaleLoop0p5.Size = New System.Drawing.Size(45, 19)
        Me.radSWCScaleLoop0p5.TabIndex = 171
        Me.radSWCScaleLoop0p5.TabStop = True
        Me.radSWCScaleLoop0p5.Text = "0.5"
        Me.radSWCScaleLoop0p5.UseVisualStyleBackColor = True
        '
        'radSWCScaleLoop1
        '
        Me.radSWCScaleLoop1.AutoSize = True
        Me.radSWCScaleLoop1.Enabled = False
        Me.radSWCScaleLoop1.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radSWCScaleLoop1.Location = New System.Drawing.Point(133, 16)
        Me.radSWCScaleLoop1.Name = "radSWCScaleLoop1"
        Me.radSWCScaleLoop1.Size = New System.Drawing.Size(33, 19)
        Me.radSWCScaleLoop1.TabIndex = 170
        Me.radSWCScaleLoop1.TabStop = True
        Me.radSWCScaleLoop1.Text = "1"
        Me.radSWCScaleLoop1.UseVisualStyleBackColor = True
        '
        'Label127
        '
        Me.Label127.AutoSize = True
        Me.Label127.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label127.Location = New System.Drawing.Point(6, 18)
        Me.Label127.Name = "Label127"
        Me.Label127.Size = New System.Drawing.Size(123, 15)
        Me.Label127.TabIndex = 334
        Me.Label127.Text = "Vout Divider Ratio"
        '
        'lvwSWCOutputSettings
        '
        Me.lvwSWCOutputSettings.Alignment = System.Windows.Forms.ListViewAlignment.Left
        Me.lvwSWCOutputSettings.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lvwSWCOutputSettings.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader3, Me.ColumnHeader4})
        Me.lvwSWCOutputSettings.GridLines = True
        Me.lvwSWCOutputSettings.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvwSWCOutputSettings.Location = New System.Drawing.Point(231, 18)
        Me.lvwSWCOutputSettings.Name = "lvwSWCOutputSettings"
        Me.lvwSWCOutputSettings.Size = New System.Drawing.Size(296, 276)
        Me.lvwSWCOutputSettings.TabIndex = 64
        Me.lvwSWCOutputSettings.UseCompatibleStateImageBehavior = False
        Me.lvwSWCOutputSettings.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Output Settings"
        Me.ColumnHeader3.Width = 200
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Value"
        Me.ColumnHeader4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader4.Width = 90
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(178, 48)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(16, 15)
        Me.Label19.TabIndex = 63
        Me.Label19.Text = "V"
        '
        'nudSWCVoutCommand
        '
        Me.nudSWCVoutCommand.DecimalPlaces = 3
        Me.nudSWCVoutCommand.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudSWCVoutCommand.Location = New System.Drawing.Point(88, 45)
        Me.nudSWCVoutCommand.Maximum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudSWCVoutCommand.Name = "nudSWCVoutCommand"
        Me.nudSWCVoutCommand.Size = New System.Drawing.Size(86, 23)
        Me.nudSWCVoutCommand.TabIndex = 62
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(44, 48)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(38, 15)
        Me.Label20.TabIndex = 61
        Me.Label20.Text = "Vout"
        '
        'TabSWDOutput
        '
        Me.TabSWDOutput.BackColor = System.Drawing.Color.Azure
        Me.TabSWDOutput.Controls.Add(Me.picSWDVoutDivider)
        Me.TabSWDOutput.Controls.Add(Me.lblSWDCDCombinedWarning)
        Me.TabSWDOutput.Controls.Add(Me.Label29)
        Me.TabSWDOutput.Controls.Add(Me.nudSWDMaxIout)
        Me.TabSWDOutput.Controls.Add(Me.Label30)
        Me.TabSWDOutput.Controls.Add(Me.radSWDScaleLoop0p5)
        Me.TabSWDOutput.Controls.Add(Me.radSWDScaleLoop1)
        Me.TabSWDOutput.Controls.Add(Me.Label126)
        Me.TabSWDOutput.Controls.Add(Me.lvwSWDOutputSettings)
        Me.TabSWDOutput.Controls.Add(Me.Label21)
        Me.TabSWDOutput.Controls.Add(Me.nudSWDVoutCommand)
        Me.TabSWDOutput.Controls.Add(Me.Label22)
        Me.TabSWDOutput.Location = New System.Drawing.Point(4, 24)
        Me.TabSWDOutput.Name = "TabSWDOutput"
        Me.TabSWDOutput.Size = New System.Drawing.Size(531, 297)
        Me.TabSWDOutput.TabIndex = 3
        Me.TabSWDOutput.Text = "Switcher D"
        '
        'picSWDVoutDivider
        '
        Me.picSWDVoutDivider.BackColor = System.Drawing.Color.White
        Me.picSWDVoutDivider.BackgroundImage = My.Resources.Resources.RockyVoutDivider
        Me.picSWDVoutDivider.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.picSWDVoutDivider.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picSWDVoutDivider.Location = New System.Drawing.Point(23, 103)
        Me.picSWDVoutDivider.Name = "picSWDVoutDivider"
        Me.picSWDVoutDivider.Size = New System.Drawing.Size(169, 188)
        Me.picSWDVoutDivider.TabIndex = 1143
        Me.picSWDVoutDivider.TabStop = False
        Me.picSWDVoutDivider.Visible = False
        '
        'lblSWDCDCombinedWarning
        '
        Me.lblSWDCDCombinedWarning.AutoSize = True
        Me.lblSWDCDCombinedWarning.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSWDCDCombinedWarning.ForeColor = System.Drawing.Color.Red
        Me.lblSWDCDCombinedWarning.Location = New System.Drawing.Point(15, 151)
        Me.lblSWDCDCombinedWarning.Name = "lblSWDCDCombinedWarning"
        Me.lblSWDCDCombinedWarning.Size = New System.Drawing.Size(179, 30)
        Me.lblSWDCDCombinedWarning.TabIndex = 337
        Me.lblSWDCDCombinedWarning.Text = "In C+D Mode, please use " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "settings on Swticher C tab."
        Me.lblSWDCDCombinedWarning.Visible = False
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(178, 77)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(16, 15)
        Me.Label29.TabIndex = 336
        Me.Label29.Text = "A"
        '
        'nudSWDMaxIout
        '
        Me.nudSWDMaxIout.DecimalPlaces = 2
        Me.nudSWDMaxIout.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudSWDMaxIout.Location = New System.Drawing.Point(88, 74)
        Me.nudSWDMaxIout.Maximum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.nudSWDMaxIout.Name = "nudSWDMaxIout"
        Me.nudSWDMaxIout.Size = New System.Drawing.Size(86, 23)
        Me.nudSWDMaxIout.TabIndex = 335
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(20, 77)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(62, 15)
        Me.Label30.TabIndex = 334
        Me.Label30.Text = "Max Iout"
        '
        'radSWDScaleLoop0p5
        '
        Me.radSWDScaleLoop0p5.AutoSize = True
        Me.radSWDScaleLoop0p5.Enabled = False
        Me.radSWDScaleLoop0p5.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radSWDScaleLoop0p5.Location = New System.Drawing.Point(176, 16)
        Me.radSWDScaleLoop0p5.Name = "radSWDScaleLoop0p5"
        Me.radSWDScaleLoop0p5.Size = New System.Drawing.Size(45, 19)
        Me.radSWDScaleLoop0p5.TabIndex = 235
        Me.radSWDScaleLoop0p5.TabStop = True
        Me.radSWDScaleLoop0p5.Text = "0.5"
        Me.radSWDScaleLoop0p5.UseVisualStyleBackColor = True
        '
        'radSWDScaleLoop1
        '
        Me.radSWDScaleLoop1.AutoSize = True
        Me.radSWDScaleLoop1.Enabled = False
        Me.radSWDScaleLoop1.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radSWDScaleLoop1.Location = New System.Drawing.Point(133, 16)
        Me.radSWDScaleLoop1.Name = "radSWDScaleLoop1"
        Me.radSWDScaleLoop1.Size = New System.Drawing.Size(33, 19)
        Me.radSWDScaleLoop1.TabIndex = 234
        Me.radSWDScaleLoop1.TabStop = True
        Me.radSWDScaleLoop1.Text = "1"
        Me.radSWDScaleLoop1.UseVisualStyleBackColor = True
        '
        'Label126
        '
        Me.Label126.AutoSize = True
        Me.Label126.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label126.Location = New System.Drawing.Point(6, 18)
        Me.Label126.Name = "Label126"
        Me.Label126.Size = New System.Drawing.Size(123, 15)
        Me.Label126.TabIndex = 333
        Me.Label126.Text = "Vout Divider Ratio"
        '
        'lvwSWDOutputSettings
        '
        Me.lvwSWDOutputSettings.Alignment = System.Windows.Forms.ListViewAlignment.Left
        Me.lvwSWDOutputSettings.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lvwSWDOutputSettings.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader5, Me.ColumnHeader6})
        Me.lvwSWDOutputSettings.GridLines = True
        Me.lvwSWDOutputSettings.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvwSWDOutputSettings.Location = New System.Drawing.Point(231, 18)
        Me.lvwSWDOutputSettings.Name = "lvwSWDOutputSettings"
        Me.lvwSWDOutputSettings.Size = New System.Drawing.Size(296, 276)
        Me.lvwSWDOutputSettings.TabIndex = 65
        Me.lvwSWDOutputSettings.UseCompatibleStateImageBehavior = False
        Me.lvwSWDOutputSettings.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "Output Settings"
        Me.ColumnHeader5.Width = 200
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "Value"
        Me.ColumnHeader6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader6.Width = 90
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(178, 48)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(16, 15)
        Me.Label21.TabIndex = 63
        Me.Label21.Text = "V"
        '
        'nudSWDVoutCommand
        '
        Me.nudSWDVoutCommand.DecimalPlaces = 3
        Me.nudSWDVoutCommand.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudSWDVoutCommand.Location = New System.Drawing.Point(88, 45)
        Me.nudSWDVoutCommand.Maximum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudSWDVoutCommand.Name = "nudSWDVoutCommand"
        Me.nudSWDVoutCommand.Size = New System.Drawing.Size(86, 23)
        Me.nudSWDVoutCommand.TabIndex = 62
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(44, 48)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(38, 15)
        Me.Label22.TabIndex = 61
        Me.Label22.Text = "Vout"
        '
        'tabLDOOutput
        '
        Me.tabLDOOutput.BackColor = System.Drawing.Color.Azure
        Me.tabLDOOutput.Controls.Add(Me.lblLDOOutputSettings)
        Me.tabLDOOutput.Controls.Add(Me.picLDOVoutDivider)
        Me.tabLDOOutput.Controls.Add(Me.lblLDOTrackingMode)
        Me.tabLDOOutput.Controls.Add(Me.lvwLDOOutputSettings)
        Me.tabLDOOutput.Controls.Add(Me.chkDisableIReporting)
        Me.tabLDOOutput.Controls.Add(Me.chkTrackingMode)
        Me.tabLDOOutput.Controls.Add(Me.Label119)
        Me.tabLDOOutput.Controls.Add(Me.nudLDOTargetVout)
        Me.tabLDOOutput.Controls.Add(Me.Label120)
        Me.tabLDOOutput.Location = New System.Drawing.Point(4, 24)
        Me.tabLDOOutput.Name = "tabLDOOutput"
        Me.tabLDOOutput.Size = New System.Drawing.Size(531, 297)
        Me.tabLDOOutput.TabIndex = 4
        Me.tabLDOOutput.Text = "LDO"
        '
        'lblLDOOutputSettings
        '
        Me.lblLDOOutputSettings.AutoSize = True
        Me.lblLDOOutputSettings.BackColor = System.Drawing.Color.CadetBlue
        Me.lblLDOOutputSettings.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLDOOutputSettings.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLDOOutputSettings.ForeColor = System.Drawing.Color.White
        Me.lblLDOOutputSettings.Location = New System.Drawing.Point(31, 223)
        Me.lblLDOOutputSettings.Name = "lblLDOOutputSettings"
        Me.lblLDOOutputSettings.Size = New System.Drawing.Size(289, 17)
        Me.lblLDOOutputSettings.TabIndex = 1142
        Me.lblLDOOutputSettings.Text = "They are fixed at these values due to errata." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'picLDOVoutDivider
        '
        Me.picLDOVoutDivider.BackColor = System.Drawing.Color.White
        Me.picLDOVoutDivider.BackgroundImage = My.Resources.Resources.RockyLDOTrackingVoutDivider
        Me.picLDOVoutDivider.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.picLDOVoutDivider.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picLDOVoutDivider.Location = New System.Drawing.Point(344, 35)
        Me.picLDOVoutDivider.Name = "picLDOVoutDivider"
        Me.picLDOVoutDivider.Size = New System.Drawing.Size(169, 185)
        Me.picLDOVoutDivider.TabIndex = 1141
        Me.picLDOVoutDivider.TabStop = False
        Me.picLDOVoutDivider.Visible = False
        '
        'lblLDOTrackingMode
        '
        Me.lblLDOTrackingMode.AutoSize = True
        Me.lblLDOTrackingMode.BackColor = System.Drawing.Color.CadetBlue
        Me.lblLDOTrackingMode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLDOTrackingMode.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLDOTrackingMode.ForeColor = System.Drawing.Color.White
        Me.lblLDOTrackingMode.Location = New System.Drawing.Point(144, 60)
        Me.lblLDOTrackingMode.Name = "lblLDOTrackingMode"
        Me.lblLDOTrackingMode.Size = New System.Drawing.Size(161, 17)
        Me.lblLDOTrackingMode.TabIndex = 912
        Me.lblLDOTrackingMode.Text = "LDO Vout = 1/2 LDO Vin"
        Me.lblLDOTrackingMode.Visible = False
        '
        'lvwLDOOutputSettings
        '
        Me.lvwLDOOutputSettings.Alignment = System.Windows.Forms.ListViewAlignment.Left
        Me.lvwLDOOutputSettings.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lvwLDOOutputSettings.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader17, Me.ColumnHeader18})
        Me.lvwLDOOutputSettings.GridLines = True
        Me.lvwLDOOutputSettings.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvwLDOOutputSettings.Location = New System.Drawing.Point(31, 112)
        Me.lvwLDOOutputSettings.Name = "lvwLDOOutputSettings"
        Me.lvwLDOOutputSettings.Size = New System.Drawing.Size(296, 108)
        Me.lvwLDOOutputSettings.TabIndex = 910
        Me.lvwLDOOutputSettings.UseCompatibleStateImageBehavior = False
        Me.lvwLDOOutputSettings.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader17
        '
        Me.ColumnHeader17.Text = "Output Settings"
        Me.ColumnHeader17.Width = 200
        '
        'ColumnHeader18
        '
        Me.ColumnHeader18.Text = "Value"
        Me.ColumnHeader18.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader18.Width = 90
        '
        'chkDisableIReporting
        '
        Me.chkDisableIReporting.AutoSize = True
        Me.chkDisableIReporting.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkDisableIReporting.Location = New System.Drawing.Point(31, 86)
        Me.chkDisableIReporting.Name = "chkDisableIReporting"
        Me.chkDisableIReporting.Size = New System.Drawing.Size(234, 20)
        Me.chkDisableIReporting.TabIndex = 909
        Me.chkDisableIReporting.Text = "Disable Current Reporting Function"
        Me.chkDisableIReporting.UseVisualStyleBackColor = True
        '
        'chkTrackingMode
        '
        Me.chkTrackingMode.AutoSize = True
        Me.chkTrackingMode.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkTrackingMode.Location = New System.Drawing.Point(31, 60)
        Me.chkTrackingMode.Name = "chkTrackingMode"
        Me.chkTrackingMode.Size = New System.Drawing.Size(118, 20)
        Me.chkTrackingMode.TabIndex = 908
        Me.chkTrackingMode.Text = "Tracking Mode"
        Me.chkTrackingMode.UseVisualStyleBackColor = True
        '
        'Label119
        '
        Me.Label119.AutoSize = True
        Me.Label119.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label119.Location = New System.Drawing.Point(235, 35)
        Me.Label119.Name = "Label119"
        Me.Label119.Size = New System.Drawing.Size(17, 16)
        Me.Label119.TabIndex = 906
        Me.Label119.Text = "V"
        '
        'nudLDOTargetVout
        '
        Me.nudLDOTargetVout.DecimalPlaces = 6
        Me.nudLDOTargetVout.Increment = New Decimal(New Integer() {15625, 0, 0, 393216})
        Me.nudLDOTargetVout.Location = New System.Drawing.Point(144, 32)
        Me.nudLDOTargetVout.Maximum = New Decimal(New Integer() {3984375, 0, 0, 393216})
        Me.nudLDOTargetVout.Name = "nudLDOTargetVout"
        Me.nudLDOTargetVout.Size = New System.Drawing.Size(85, 22)
        Me.nudLDOTargetVout.TabIndex = 905
        '
        'Label120
        '
        Me.Label120.AutoSize = True
        Me.Label120.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label120.Location = New System.Drawing.Point(28, 35)
        Me.Label120.Name = "Label120"
        Me.Label120.Size = New System.Drawing.Size(108, 16)
        Me.Label120.TabIndex = 904
        Me.Label120.Text = "LDO Target Vout"
        '
        'tabOutputSequencing
        '
        Me.tabOutputSequencing.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(237, Byte), Integer))
        Me.tabOutputSequencing.Controls.Add(Me.Label101)
        Me.tabOutputSequencing.Controls.Add(Me.Label100)
        Me.tabOutputSequencing.Controls.Add(Me.Label99)
        Me.tabOutputSequencing.Controls.Add(Me.chtOSToff)
        Me.tabOutputSequencing.Controls.Add(Me.nudLDOOSVout)
        Me.tabOutputSequencing.Controls.Add(Me.Label62)
        Me.tabOutputSequencing.Controls.Add(Me.chtOSTon)
        Me.tabOutputSequencing.Controls.Add(Me.nudSWDOSVout)
        Me.tabOutputSequencing.Controls.Add(Me.nudSWCOSVout)
        Me.tabOutputSequencing.Controls.Add(Me.nudSWBOSVout)
        Me.tabOutputSequencing.Controls.Add(Me.nudSWAOSVout)
        Me.tabOutputSequencing.Controls.Add(Me.Label121)
        Me.tabOutputSequencing.Controls.Add(Me.chkLDOShow)
        Me.tabOutputSequencing.Controls.Add(Me.lblLDOOS)
        Me.tabOutputSequencing.Controls.Add(Me.nudLDOTonDelay)
        Me.tabOutputSequencing.Controls.Add(Me.chkSWDShow)
        Me.tabOutputSequencing.Controls.Add(Me.chkSWCShow)
        Me.tabOutputSequencing.Controls.Add(Me.chkSWBShow)
        Me.tabOutputSequencing.Controls.Add(Me.nudSWDTOffFall)
        Me.tabOutputSequencing.Controls.Add(Me.nudSWDTOffDelay)
        Me.tabOutputSequencing.Controls.Add(Me.nudSWDTonRise)
        Me.tabOutputSequencing.Controls.Add(Me.nudSWDTonDelay)
        Me.tabOutputSequencing.Controls.Add(Me.lblSWDOS)
        Me.tabOutputSequencing.Controls.Add(Me.nudSWCTOffFall)
        Me.tabOutputSequencing.Controls.Add(Me.nudSWCTOffDelay)
        Me.tabOutputSequencing.Controls.Add(Me.nudSWCTonRise)
        Me.tabOutputSequencing.Controls.Add(Me.nudSWCTonDelay)
        Me.tabOutputSequencing.Controls.Add(Me.lblSWCOS)
        Me.tabOutputSequencing.Controls.Add(Me.lblSWBOS)
        Me.tabOutputSequencing.Controls.Add(Me.nudSWBToffFall)
        Me.tabOutputSequencing.Controls.Add(Me.nudSWBToffDelay)
        Me.tabOutputSequencing.Controls.Add(Me.nudSWBTonRise)
        Me.tabOutputSequencing.Controls.Add(Me.nudSWBTonDelay)
        Me.tabOutputSequencing.Controls.Add(Me.nudSWAToffFall)
        Me.tabOutputSequencing.Controls.Add(Me.nudSWAToffDelay)
        Me.tabOutputSequencing.Controls.Add(Me.nudSWATonRise)
        Me.tabOutputSequencing.Controls.Add(Me.nudSWATonDelay)
        Me.tabOutputSequencing.Controls.Add(Me.NumericUpDown2)
        Me.tabOutputSequencing.Controls.Add(Me.NumericUpDown1)
        Me.tabOutputSequencing.Controls.Add(Me.lblSWAOS)
        Me.tabOutputSequencing.Controls.Add(Me.chkSWAShow)
        Me.tabOutputSequencing.Controls.Add(Me.chkShowAll)
        Me.tabOutputSequencing.Controls.Add(Me.Label6)
        Me.tabOutputSequencing.Controls.Add(Me.Label5)
        Me.tabOutputSequencing.Controls.Add(Me.Label8)
        Me.tabOutputSequencing.Controls.Add(Me.Label10)
        Me.tabOutputSequencing.Controls.Add(Me.Label12)
        Me.tabOutputSequencing.Location = New System.Drawing.Point(4, 40)
        Me.tabOutputSequencing.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.tabOutputSequencing.Name = "tabOutputSequencing"
        Me.tabOutputSequencing.Size = New System.Drawing.Size(674, 365)
        Me.tabOutputSequencing.TabIndex = 5
        Me.tabOutputSequencing.Text = "Output Sequencing"
        '
        'Label101
        '
        Me.Label101.AutoSize = True
        Me.Label101.BackColor = System.Drawing.Color.CadetBlue
        Me.Label101.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label101.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label101.ForeColor = System.Drawing.Color.White
        Me.Label101.Location = New System.Drawing.Point(352, 330)
        Me.Label101.Name = "Label101"
        Me.Label101.Size = New System.Drawing.Size(60, 28)
        Me.Label101.TabIndex = 1137
        Me.Label101.Text = "Loop" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Enabled"
        Me.Label101.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label100
        '
        Me.Label100.AutoSize = True
        Me.Label100.BackColor = System.Drawing.Color.CadetBlue
        Me.Label100.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label100.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label100.ForeColor = System.Drawing.Color.White
        Me.Label100.Location = New System.Drawing.Point(33, 330)
        Me.Label100.Name = "Label100"
        Me.Label100.Size = New System.Drawing.Size(60, 28)
        Me.Label100.TabIndex = 1136
        Me.Label100.Text = "Loop" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Enabled"
        Me.Label100.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label99
        '
        Me.Label99.AutoSize = True
        Me.Label99.BackColor = System.Drawing.Color.CadetBlue
        Me.Label99.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label99.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label99.ForeColor = System.Drawing.Color.White
        Me.Label99.Location = New System.Drawing.Point(428, 7)
        Me.Label99.Name = "Label99"
        Me.Label99.Size = New System.Drawing.Size(242, 15)
        Me.Label99.TabIndex = 1135
        Me.Label99.Text = "Assume all enable pins are common"
        Me.Label99.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chtOSToff
        '
        ChartArea4.AxisX.LineColor = System.Drawing.Color.White
        ChartArea4.AxisX.MajorGrid.LineColor = System.Drawing.Color.White
        ChartArea4.AxisX.MajorGrid.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dash
        ChartArea4.AxisY.LineColor = System.Drawing.Color.White
        ChartArea4.AxisY.MajorGrid.LineColor = System.Drawing.Color.White
        ChartArea4.AxisY.MajorGrid.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dash
        ChartArea4.BackColor = System.Drawing.Color.Black
        ChartArea4.BorderColor = System.Drawing.Color.White
        ChartArea4.Name = "ChartArea1"
        ChartArea4.ShadowColor = System.Drawing.Color.Black
        Me.chtOSToff.ChartAreas.Add(ChartArea4)
        Me.chtOSToff.Location = New System.Drawing.Point(345, 166)
        Me.chtOSToff.Name = "chtOSToff"
        Me.chtOSToff.Palette = System.Windows.Forms.DataVisualization.Charting.ChartColorPalette.Bright
        Me.chtOSToff.Size = New System.Drawing.Size(305, 192)
        Me.chtOSToff.TabIndex = 1134
        Me.chtOSToff.Text = "Chart1"
        Title4.Alignment = System.Drawing.ContentAlignment.TopCenter
        Title4.Name = "Title1"
        Me.chtOSToff.Titles.Add(Title4)
        '
        'nudLDOOSVout
        '
        Me.nudLDOOSVout.DecimalPlaces = 3
        Me.nudLDOOSVout.Enabled = False
        Me.nudLDOOSVout.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudLDOOSVout.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.nudLDOOSVout.Location = New System.Drawing.Point(545, 139)
        Me.nudLDOOSVout.Name = "nudLDOOSVout"
        Me.nudLDOOSVout.Size = New System.Drawing.Size(100, 22)
        Me.nudLDOOSVout.TabIndex = 1133
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Font = New System.Drawing.Font("Lucida Sans", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label62.ForeColor = System.Drawing.Color.Teal
        Me.Label62.Location = New System.Drawing.Point(259, 4)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(163, 18)
        Me.Label62.TabIndex = 1132
        Me.Label62.Text = "Output Sequencing" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.Label62.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chtOSTon
        '
        ChartArea5.AxisX.LineColor = System.Drawing.Color.White
        ChartArea5.AxisX.MajorGrid.LineColor = System.Drawing.Color.White
        ChartArea5.AxisX.MajorGrid.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dash
        ChartArea5.AxisY.LineColor = System.Drawing.Color.White
        ChartArea5.AxisY.MajorGrid.LineColor = System.Drawing.Color.White
        ChartArea5.AxisY.MajorGrid.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dash
        ChartArea5.BackColor = System.Drawing.Color.Black
        ChartArea5.BorderColor = System.Drawing.Color.White
        ChartArea5.Name = "ChartArea1"
        ChartArea5.ShadowColor = System.Drawing.Color.Black
        Me.chtOSTon.ChartAreas.Add(ChartArea5)
        Me.chtOSTon.Location = New System.Drawing.Point(25, 166)
        Me.chtOSTon.Name = "chtOSTon"
        Me.chtOSTon.Palette = System.Windows.Forms.DataVisualization.Charting.ChartColorPalette.Bright
        Me.chtOSTon.Size = New System.Drawing.Size(305, 192)
        Me.chtOSTon.TabIndex = 391
        Me.chtOSTon.Text = "Chart1"
        Title5.Alignment = System.Drawing.ContentAlignment.TopCenter
        Title5.Name = "Title1"
        Me.chtOSTon.Titles.Add(Title5)
        '
        'nudSWDOSVout
        '
        Me.nudSWDOSVout.DecimalPlaces = 3
        Me.nudSWDOSVout.Enabled = False
        Me.nudSWDOSVout.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudSWDOSVout.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.nudSWDOSVout.Location = New System.Drawing.Point(545, 116)
        Me.nudSWDOSVout.Name = "nudSWDOSVout"
        Me.nudSWDOSVout.Size = New System.Drawing.Size(100, 22)
        Me.nudSWDOSVout.TabIndex = 390
        '
        'nudSWCOSVout
        '
        Me.nudSWCOSVout.DecimalPlaces = 3
        Me.nudSWCOSVout.Enabled = False
        Me.nudSWCOSVout.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudSWCOSVout.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.nudSWCOSVout.Location = New System.Drawing.Point(545, 93)
        Me.nudSWCOSVout.Name = "nudSWCOSVout"
        Me.nudSWCOSVout.Size = New System.Drawing.Size(100, 22)
        Me.nudSWCOSVout.TabIndex = 389
        '
        'nudSWBOSVout
        '
        Me.nudSWBOSVout.DecimalPlaces = 3
        Me.nudSWBOSVout.Enabled = False
        Me.nudSWBOSVout.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudSWBOSVout.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.nudSWBOSVout.Location = New System.Drawing.Point(545, 70)
        Me.nudSWBOSVout.Name = "nudSWBOSVout"
        Me.nudSWBOSVout.Size = New System.Drawing.Size(100, 22)
        Me.nudSWBOSVout.TabIndex = 388
        '
        'nudSWAOSVout
        '
        Me.nudSWAOSVout.DecimalPlaces = 3
        Me.nudSWAOSVout.Enabled = False
        Me.nudSWAOSVout.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudSWAOSVout.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.nudSWAOSVout.Location = New System.Drawing.Point(545, 47)
        Me.nudSWAOSVout.Name = "nudSWAOSVout"
        Me.nudSWAOSVout.Size = New System.Drawing.Size(100, 22)
        Me.nudSWAOSVout.TabIndex = 387
        '
        'Label121
        '
        Me.Label121.BackColor = System.Drawing.Color.White
        Me.Label121.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label121.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label121.Location = New System.Drawing.Point(545, 26)
        Me.Label121.Name = "Label121"
        Me.Label121.Size = New System.Drawing.Size(100, 18)
        Me.Label121.TabIndex = 386
        Me.Label121.Text = "Vout(V)"
        Me.Label121.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkLDOShow
        '
        Me.chkLDOShow.AutoSize = True
        Me.chkLDOShow.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkLDOShow.Location = New System.Drawing.Point(27, 144)
        Me.chkLDOShow.Name = "chkLDOShow"
        Me.chkLDOShow.Size = New System.Drawing.Size(15, 14)
        Me.chkLDOShow.TabIndex = 384
        Me.chkLDOShow.UseVisualStyleBackColor = True
        '
        'lblLDOOS
        '
        Me.lblLDOOS.BackColor = System.Drawing.Color.Plum
        Me.lblLDOOS.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLDOOS.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLDOOS.Location = New System.Drawing.Point(48, 140)
        Me.lblLDOOS.Name = "lblLDOOS"
        Me.lblLDOOS.Size = New System.Drawing.Size(77, 21)
        Me.lblLDOOS.TabIndex = 383
        Me.lblLDOOS.Text = "LDO"
        Me.lblLDOOS.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'nudLDOTonDelay
        '
        Me.nudLDOTonDelay.DecimalPlaces = 1
        Me.nudLDOTonDelay.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudLDOTonDelay.Increment = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.nudLDOTonDelay.Location = New System.Drawing.Point(131, 139)
        Me.nudLDOTonDelay.Name = "nudLDOTonDelay"
        Me.nudLDOTonDelay.Size = New System.Drawing.Size(100, 22)
        Me.nudLDOTonDelay.TabIndex = 382
        '
        'chkSWDShow
        '
        Me.chkSWDShow.AutoSize = True
        Me.chkSWDShow.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSWDShow.Location = New System.Drawing.Point(27, 121)
        Me.chkSWDShow.Name = "chkSWDShow"
        Me.chkSWDShow.Size = New System.Drawing.Size(15, 14)
        Me.chkSWDShow.TabIndex = 380
        Me.chkSWDShow.UseVisualStyleBackColor = True
        '
        'chkSWCShow
        '
        Me.chkSWCShow.AutoSize = True
        Me.chkSWCShow.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSWCShow.Location = New System.Drawing.Point(27, 98)
        Me.chkSWCShow.Name = "chkSWCShow"
        Me.chkSWCShow.Size = New System.Drawing.Size(15, 14)
        Me.chkSWCShow.TabIndex = 378
        Me.chkSWCShow.UseVisualStyleBackColor = True
        '
        'chkSWBShow
        '
        Me.chkSWBShow.AutoSize = True
        Me.chkSWBShow.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSWBShow.Location = New System.Drawing.Point(27, 74)
        Me.chkSWBShow.Name = "chkSWBShow"
        Me.chkSWBShow.Size = New System.Drawing.Size(15, 14)
        Me.chkSWBShow.TabIndex = 376
        Me.chkSWBShow.UseVisualStyleBackColor = True
        '
        'nudSWDTOffFall
        '
        Me.nudSWDTOffFall.DecimalPlaces = 2
        Me.nudSWDTOffFall.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudSWDTOffFall.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.nudSWDTOffFall.Location = New System.Drawing.Point(444, 116)
        Me.nudSWDTOffFall.Name = "nudSWDTOffFall"
        Me.nudSWDTOffFall.Size = New System.Drawing.Size(100, 22)
        Me.nudSWDTOffFall.TabIndex = 375
        '
        'nudSWDTOffDelay
        '
        Me.nudSWDTOffDelay.DecimalPlaces = 1
        Me.nudSWDTOffDelay.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudSWDTOffDelay.Increment = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.nudSWDTOffDelay.Location = New System.Drawing.Point(333, 116)
        Me.nudSWDTOffDelay.Name = "nudSWDTOffDelay"
        Me.nudSWDTOffDelay.Size = New System.Drawing.Size(110, 22)
        Me.nudSWDTOffDelay.TabIndex = 374
        '
        'nudSWDTonRise
        '
        Me.nudSWDTonRise.DecimalPlaces = 2
        Me.nudSWDTonRise.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudSWDTonRise.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.nudSWDTonRise.Location = New System.Drawing.Point(232, 116)
        Me.nudSWDTonRise.Name = "nudSWDTonRise"
        Me.nudSWDTonRise.Size = New System.Drawing.Size(100, 22)
        Me.nudSWDTonRise.TabIndex = 373
        '
        'nudSWDTonDelay
        '
        Me.nudSWDTonDelay.DecimalPlaces = 1
        Me.nudSWDTonDelay.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudSWDTonDelay.Increment = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.nudSWDTonDelay.Location = New System.Drawing.Point(131, 116)
        Me.nudSWDTonDelay.Name = "nudSWDTonDelay"
        Me.nudSWDTonDelay.Size = New System.Drawing.Size(100, 22)
        Me.nudSWDTonDelay.TabIndex = 372
        '
        'lblSWDOS
        '
        Me.lblSWDOS.BackColor = System.Drawing.Color.DodgerBlue
        Me.lblSWDOS.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblSWDOS.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSWDOS.Location = New System.Drawing.Point(48, 117)
        Me.lblSWDOS.Name = "lblSWDOS"
        Me.lblSWDOS.Size = New System.Drawing.Size(77, 21)
        Me.lblSWDOS.TabIndex = 371
        Me.lblSWDOS.Text = "Swticher D"
        Me.lblSWDOS.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'nudSWCTOffFall
        '
        Me.nudSWCTOffFall.DecimalPlaces = 2
        Me.nudSWCTOffFall.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudSWCTOffFall.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.nudSWCTOffFall.Location = New System.Drawing.Point(444, 93)
        Me.nudSWCTOffFall.Name = "nudSWCTOffFall"
        Me.nudSWCTOffFall.Size = New System.Drawing.Size(100, 22)
        Me.nudSWCTOffFall.TabIndex = 370
        '
        'nudSWCTOffDelay
        '
        Me.nudSWCTOffDelay.DecimalPlaces = 1
        Me.nudSWCTOffDelay.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudSWCTOffDelay.Increment = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.nudSWCTOffDelay.Location = New System.Drawing.Point(333, 93)
        Me.nudSWCTOffDelay.Name = "nudSWCTOffDelay"
        Me.nudSWCTOffDelay.Size = New System.Drawing.Size(110, 22)
        Me.nudSWCTOffDelay.TabIndex = 369
        '
        'nudSWCTonRise
        '
        Me.nudSWCTonRise.DecimalPlaces = 2
        Me.nudSWCTonRise.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudSWCTonRise.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.nudSWCTonRise.Location = New System.Drawing.Point(232, 93)
        Me.nudSWCTonRise.Name = "nudSWCTonRise"
        Me.nudSWCTonRise.Size = New System.Drawing.Size(100, 22)
        Me.nudSWCTonRise.TabIndex = 368
        '
        'nudSWCTonDelay
        '
        Me.nudSWCTonDelay.DecimalPlaces = 1
        Me.nudSWCTonDelay.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudSWCTonDelay.Increment = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.nudSWCTonDelay.Location = New System.Drawing.Point(131, 93)
        Me.nudSWCTonDelay.Name = "nudSWCTonDelay"
        Me.nudSWCTonDelay.Size = New System.Drawing.Size(100, 22)
        Me.nudSWCTonDelay.TabIndex = 367
        '
        'lblSWCOS
        '
        Me.lblSWCOS.BackColor = System.Drawing.Color.MediumAquamarine
        Me.lblSWCOS.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblSWCOS.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSWCOS.Location = New System.Drawing.Point(48, 94)
        Me.lblSWCOS.Name = "lblSWCOS"
        Me.lblSWCOS.Size = New System.Drawing.Size(77, 21)
        Me.lblSWCOS.TabIndex = 366
        Me.lblSWCOS.Text = "Switcher C"
        Me.lblSWCOS.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblSWBOS
        '
        Me.lblSWBOS.BackColor = System.Drawing.Color.Wheat
        Me.lblSWBOS.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblSWBOS.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSWBOS.Location = New System.Drawing.Point(48, 70)
        Me.lblSWBOS.Name = "lblSWBOS"
        Me.lblSWBOS.Size = New System.Drawing.Size(77, 21)
        Me.lblSWBOS.TabIndex = 365
        Me.lblSWBOS.Text = "Switcher B"
        Me.lblSWBOS.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'nudSWBToffFall
        '
        Me.nudSWBToffFall.DecimalPlaces = 2
        Me.nudSWBToffFall.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudSWBToffFall.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.nudSWBToffFall.Location = New System.Drawing.Point(444, 70)
        Me.nudSWBToffFall.Name = "nudSWBToffFall"
        Me.nudSWBToffFall.Size = New System.Drawing.Size(100, 22)
        Me.nudSWBToffFall.TabIndex = 364
        '
        'nudSWBToffDelay
        '
        Me.nudSWBToffDelay.DecimalPlaces = 1
        Me.nudSWBToffDelay.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudSWBToffDelay.Increment = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.nudSWBToffDelay.Location = New System.Drawing.Point(333, 70)
        Me.nudSWBToffDelay.Name = "nudSWBToffDelay"
        Me.nudSWBToffDelay.Size = New System.Drawing.Size(110, 22)
        Me.nudSWBToffDelay.TabIndex = 363
        '
        'nudSWBTonRise
        '
        Me.nudSWBTonRise.DecimalPlaces = 2
        Me.nudSWBTonRise.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudSWBTonRise.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.nudSWBTonRise.Location = New System.Drawing.Point(232, 70)
        Me.nudSWBTonRise.Name = "nudSWBTonRise"
        Me.nudSWBTonRise.Size = New System.Drawing.Size(100, 22)
        Me.nudSWBTonRise.TabIndex = 362
        '
        'nudSWBTonDelay
        '
        Me.nudSWBTonDelay.DecimalPlaces = 1
        Me.nudSWBTonDelay.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudSWBTonDelay.Increment = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.nudSWBTonDelay.Location = New System.Drawing.Point(131, 70)
        Me.nudSWBTonDelay.Name = "nudSWBTonDelay"
        Me.nudSWBTonDelay.Size = New System.Drawing.Size(100, 22)
        Me.nudSWBTonDelay.TabIndex = 361
        '
        'nudSWAToffFall
        '
        Me.nudSWAToffFall.DecimalPlaces = 2
        Me.nudSWAToffFall.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudSWAToffFall.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.nudSWAToffFall.Location = New System.Drawing.Point(444, 47)
        Me.nudSWAToffFall.Name = "nudSWAToffFall"
        Me.nudSWAToffFall.Size = New System.Drawing.Size(100, 22)
        Me.nudSWAToffFall.TabIndex = 360
        '
        'nudSWAToffDelay
        '
        Me.nudSWAToffDelay.DecimalPlaces = 1
        Me.nudSWAToffDelay.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudSWAToffDelay.Increment = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.nudSWAToffDelay.Location = New System.Drawing.Point(333, 47)
        Me.nudSWAToffDelay.Name = "nudSWAToffDelay"
        Me.nudSWAToffDelay.Size = New System.Drawing.Size(110, 22)
        Me.nudSWAToffDelay.TabIndex = 358
        '
        'nudSWATonRise
        '
        Me.nudSWATonRise.DecimalPlaces = 2
        Me.nudSWATonRise.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudSWATonRise.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.nudSWATonRise.Location = New System.Drawing.Point(232, 47)
        Me.nudSWATonRise.Name = "nudSWATonRise"
        Me.nudSWATonRise.Size = New System.Drawing.Size(100, 22)
        Me.nudSWATonRise.TabIndex = 357
        '
        'nudSWATonDelay
        '
        Me.nudSWATonDelay.DecimalPlaces = 1
        Me.nudSWATonDelay.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudSWATonDelay.Increment = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.nudSWATonDelay.Location = New System.Drawing.Point(131, 47)
        Me.nudSWATonDelay.Name = "nudSWATonDelay"
        Me.nudSWATonDelay.Size = New System.Drawing.Size(100, 22)
        Me.nudSWATonDelay.TabIndex = 356
        '
        'NumericUpDown2
        '
        Me.NumericUpDown2.DecimalPlaces = 3
        Me.NumericUpDown2.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NumericUpDown2.Location = New System.Drawing.Point(232, 47)
        Me.NumericUpDown2.Maximum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.NumericUpDown2.Name = "NumericUpDown2"
        Me.NumericUpDown2.Size = New System.Drawing.Size(0, 22)
        Me.NumericUpDown2.TabIndex = 64
        '
        'NumericUpDown1
        '
        Me.NumericUpDown1.DecimalPlaces = 3
        Me.NumericUpDown1.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NumericUpDown1.Location = New System.Drawing.Point(181, 47)
        Me.NumericUpDown1.Maximum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.NumericUpDown1.Name = "NumericUpDown1"
        Me.NumericUpDown1.Size = New System.Drawing.Size(0, 22)
        Me.NumericUpDown1.TabIndex = 63
        '
        'lblSWAOS
        '
        Me.lblSWAOS.BackColor = System.Drawing.Color.LightCoral
        Me.lblSWAOS.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblSWAOS.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSWAOS.Location = New System.Drawing.Point(48, 47)
        Me.lblSWAOS.Name = "lblSWAOS"
        Me.lblSWAOS.Size = New System.Drawing.Size(77, 21)
        Me.lblSWAOS.TabIndex = 39
        Me.lblSWAOS.Text = "Switcher A"
        Me.lblSWAOS.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkSWAShow
        '
        Me.chkSWAShow.AutoSize = True
        Me.chkSWAShow.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSWAShow.Location = New System.Drawing.Point(27, 52)
        Me.chkSWAShow.Name = "chkSWAShow"
        Me.chkSWAShow.Size = New System.Drawing.Size(15, 14)
        Me.chkSWAShow.TabIndex = 36
        Me.chkSWAShow.UseVisualStyleBackColor = True
        '
        'chkShowAll
        '
        Me.chkShowAll.AutoSize = True
        Me.chkShowAll.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkShowAll.Location = New System.Drawing.Point(27, 29)
        Me.chkShowAll.Name = "chkShowAll"
        Me.chkShowAll.Size = New System.Drawing.Size(15, 14)
        Me.chkShowAll.TabIndex = 34
        Me.chkShowAll.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.White
        Me.Label6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label6.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(444, 26)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(100, 18)
        Me.Label6.TabIndex = 33
        Me.Label6.Text = "TOFF_FALL(ms)"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.White
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label5.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(333, 26)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(110, 18)
        Me.Label5.TabIndex = 32
        Me.Label5.Text = "TOFF_DELAY(ms)"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.White
        Me.Label8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label8.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(232, 26)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(100, 18)
        Me.Label8.TabIndex = 31
        Me.Label8.Text = "TON_RISE(ms)"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.White
        Me.Label10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label10.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(131, 26)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(100, 18)
        Me.Label10.TabIndex = 30
        Me.Label10.Text = "TON_DELAY(ms)"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.White
        Me.Label12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label12.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(48, 26)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(77, 18)
        Me.Label12.TabIndex = 29
        Me.Label12.Text = "Loop"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tabOTProtection
        '
        Me.tabOTProtection.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(237, Byte), Integer))
        Me.tabOTProtection.Controls.Add(Me.lblEXTAOTProtectionWarning)
        Me.tabOTProtection.Controls.Add(Me.Label63)
        Me.tabOTProtection.Controls.Add(Me.lblOTSWD)
        Me.tabOTProtection.Controls.Add(Me.lblOTSWC)
        Me.tabOTProtection.Controls.Add(Me.lblOTSWB)
        Me.tabOTProtection.Controls.Add(Me.lblOTSWA)
        Me.tabOTProtection.Controls.Add(Me.nudSWDOTFault)
    End Sub


End Class
