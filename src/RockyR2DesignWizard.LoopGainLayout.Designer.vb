Partial Class RockyR2DesignWizard
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(RockyR2DesignWizard))
        Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend1 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series1 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series2 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim ChartArea2 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend2 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series3 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series4 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim ChartArea3 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend3 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series5 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series6 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim ChartArea4 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend4 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series7 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series8 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Label40.Font = New System.Drawing.Font("Lucida Sans", 26.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label40.ForeColor = System.Drawing.Color.FromArgb(CType(CType(58, Byte), Integer), CType(CType(99, Byte), Integer), CType(CType(87, Byte), Integer))
        Label40.Location = New System.Drawing.Point(194, 36)
        Label40.Name = "Label40"
        Label40.Size = New System.Drawing.Size(269, 39)
        Label40.TabIndex = 340
        Label40.Text = "You are all set!"
        '
        'TabPage1
        '
        TabPage1.Controls.Add(Me.Panel5)
        TabPage1.Controls.Add(Me.Panel4)
        TabPage1.Controls.Add(Me.Panel3)
        TabPage1.Controls.Add(Me.Panel2)
        TabPage1.Controls.Add(Me.Label125)
        TabPage1.Controls.Add(Me.Label122)
        TabPage1.Controls.Add(Me.Label124)
        TabPage1.Controls.Add(Me.Label123)
        TabPage1.Location = New System.Drawing.Point(4, 40)
        TabPage1.Name = "TabPage1"
        TabPage1.Size = New System.Drawing.Size(674, 365)
        TabPage1.TabIndex = 10
        TabPage1.Text = "TabPage1"
        TabPage1.UseVisualStyleBackColor = True
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.radSWDModeNeg8)
        Me.Panel5.Controls.Add(Me.radSWDModeNeg9)
        Me.Panel5.Controls.Add(Me.radSWDModeNeg12)
        Me.Panel5.Location = New System.Drawing.Point(91, 282)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(138, 21)
        Me.Panel5.TabIndex = 346
        Me.Panel5.Visible = False
        '
        'radSWDModeNeg8
        '
        Me.radSWDModeNeg8.AutoSize = True
        Me.radSWDModeNeg8.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radSWDModeNeg8.Location = New System.Drawing.Point(3, 1)
        Me.radSWDModeNeg8.Name = "radSWDModeNeg8"
        Me.radSWDModeNeg8.Size = New System.Drawing.Size(37, 19)
        Me.radSWDModeNeg8.TabIndex = 221
        Me.radSWDModeNeg8.TabStop = True
        Me.radSWDModeNeg8.Text = "-8"
        Me.radSWDModeNeg8.UseVisualStyleBackColor = True
        '
        'radSWDModeNeg9
        '
        Me.radSWDModeNeg9.AutoSize = True
        Me.radSWDModeNeg9.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radSWDModeNeg9.Location = New System.Drawing.Point(46, 1)
        Me.radSWDModeNeg9.Name = "radSWDModeNeg9"
        Me.radSWDModeNeg9.Size = New System.Drawing.Size(37, 19)
        Me.radSWDModeNeg9.TabIndex = 222
        Me.radSWDModeNeg9.TabStop = True
        Me.radSWDModeNeg9.Text = "-9"
        Me.radSWDModeNeg9.UseVisualStyleBackColor = True
        '
        'radSWDModeNeg12
        '
        Me.radSWDModeNeg12.AutoSize = True
        Me.radSWDModeNeg12.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radSWDModeNeg12.Location = New System.Drawing.Point(89, 1)
        Me.radSWDModeNeg12.Name = "radSWDModeNeg12"
        Me.radSWDModeNeg12.Size = New System.Drawing.Size(45, 19)
        Me.radSWDModeNeg12.TabIndex = 223
        Me.radSWDModeNeg12.TabStop = True
        Me.radSWDModeNeg12.Text = "-12"
        Me.radSWDModeNeg12.UseVisualStyleBackColor = True
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.radSWCModeNeg8)
        Me.Panel4.Controls.Add(Me.radSWCModeNeg9)
        Me.Panel4.Controls.Add(Me.radSWCModeNeg12)
        Me.Panel4.Location = New System.Drawing.Point(90, 309)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(138, 21)
        Me.Panel4.TabIndex = 345
        Me.Panel4.Visible = False
        '
        'radSWCModeNeg8
        '
        Me.radSWCModeNeg8.AutoSize = True
        Me.radSWCModeNeg8.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radSWCModeNeg8.Location = New System.Drawing.Point(3, 1)
        Me.radSWCModeNeg8.Name = "radSWCModeNeg8"
        Me.radSWCModeNeg8.Size = New System.Drawing.Size(37, 19)
        Me.radSWCModeNeg8.TabIndex = 157
        Me.radSWCModeNeg8.TabStop = True
        Me.radSWCModeNeg8.Text = "-8"
        Me.radSWCModeNeg8.UseVisualStyleBackColor = True
        '
        'radSWCModeNeg9
        '
        Me.radSWCModeNeg9.AutoSize = True
        Me.radSWCModeNeg9.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radSWCModeNeg9.Location = New System.Drawing.Point(46, 1)
        Me.radSWCModeNeg9.Name = "radSWCModeNeg9"
        Me.radSWCModeNeg9.Size = New System.Drawing.Size(37, 19)
        Me.radSWCModeNeg9.TabIndex = 158
        Me.radSWCModeNeg9.TabStop = True
        Me.radSWCModeNeg9.Text = "-9"
        Me.radSWCModeNeg9.UseVisualStyleBackColor = True
        '
        'radSWCModeNeg12
        '
        Me.radSWCModeNeg12.AutoSize = True
        Me.radSWCModeNeg12.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radSWCModeNeg12.Location = New System.Drawing.Point(89, 1)
        Me.radSWCModeNeg12.Name = "radSWCModeNeg12"
        Me.radSWCModeNeg12.Size = New System.Drawing.Size(45, 19)
        Me.radSWCModeNeg12.TabIndex = 159
        Me.radSWCModeNeg12.TabStop = True
        Me.radSWCModeNeg12.Text = "-12"
        Me.radSWCModeNeg12.UseVisualStyleBackColor = True
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.radSWBModeNeg8)
        Me.Panel3.Controls.Add(Me.radSWBModeNeg9)
        Me.Panel3.Controls.Add(Me.radSWBModeNeg12)
        Me.Panel3.Location = New System.Drawing.Point(91, 257)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(138, 21)
        Me.Panel3.TabIndex = 344
        Me.Panel3.Visible = False
        '
        'radSWBModeNeg8
        '
        Me.radSWBModeNeg8.AutoSize = True
        Me.radSWBModeNeg8.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radSWBModeNeg8.Location = New System.Drawing.Point(3, 1)
        Me.radSWBModeNeg8.Name = "radSWBModeNeg8"
        Me.radSWBModeNeg8.Size = New System.Drawing.Size(37, 19)
        Me.radSWBModeNeg8.TabIndex = 125
        Me.radSWBModeNeg8.TabStop = True
        Me.radSWBModeNeg8.Text = "-8"
        Me.radSWBModeNeg8.UseVisualStyleBackColor = True
        '
        'radSWBModeNeg9
        '
        Me.radSWBModeNeg9.AutoSize = True
        Me.radSWBModeNeg9.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radSWBModeNeg9.Location = New System.Drawing.Point(46, 0)
        Me.radSWBModeNeg9.Name = "radSWBModeNeg9"
        Me.radSWBModeNeg9.Size = New System.Drawing.Size(37, 19)
        Me.radSWBModeNeg9.TabIndex = 126
        Me.radSWBModeNeg9.TabStop = True
        Me.radSWBModeNeg9.Text = "-9"
        Me.radSWBModeNeg9.UseVisualStyleBackColor = True
        '
        'radSWBModeNeg12
        '
        Me.radSWBModeNeg12.AutoSize = True
        Me.radSWBModeNeg12.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radSWBModeNeg12.Location = New System.Drawing.Point(89, 1)
        Me.radSWBModeNeg12.Name = "radSWBModeNeg12"
        Me.radSWBModeNeg12.Size = New System.Drawing.Size(45, 19)
        Me.radSWBModeNeg12.TabIndex = 127
        Me.radSWBModeNeg12.TabStop = True
        Me.radSWBModeNeg12.Text = "-12"
        Me.radSWBModeNeg12.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.radSWAModeNeg9)
        Me.Panel2.Controls.Add(Me.radSWAModeNeg12)
        Me.Panel2.Controls.Add(Me.radSWAModeNeg8)
        Me.Panel2.Location = New System.Drawing.Point(378, 260)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(138, 21)
        Me.Panel2.TabIndex = 343
        Me.Panel2.Visible = False
        '
        'radSWAModeNeg9
        '
        Me.radSWAModeNeg9.AutoSize = True
        Me.radSWAModeNeg9.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radSWAModeNeg9.Location = New System.Drawing.Point(46, 1)
        Me.radSWAModeNeg9.Name = "radSWAModeNeg9"
        Me.radSWAModeNeg9.Size = New System.Drawing.Size(37, 19)
        Me.radSWAModeNeg9.TabIndex = 48
        Me.radSWAModeNeg9.TabStop = True
        Me.radSWAModeNeg9.Text = "-9"
        Me.radSWAModeNeg9.UseVisualStyleBackColor = True
        '
        'radSWAModeNeg12
        '
        Me.radSWAModeNeg12.AutoSize = True
        Me.radSWAModeNeg12.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radSWAModeNeg12.Location = New System.Drawing.Point(89, 1)
        Me.radSWAModeNeg12.Name = "radSWAModeNeg12"
        Me.radSWAModeNeg12.Size = New System.Drawing.Size(45, 19)
        Me.radSWAModeNeg12.TabIndex = 49
        Me.radSWAModeNeg12.TabStop = True
        Me.radSWAModeNeg12.Text = "-12"
        Me.radSWAModeNeg12.UseVisualStyleBackColor = True
        '
        'radSWAModeNeg8
        '
        Me.radSWAModeNeg8.AutoSize = True
        Me.radSWAModeNeg8.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radSWAModeNeg8.Location = New System.Drawing.Point(3, 1)
        Me.radSWAModeNeg8.Name = "radSWAModeNeg8"
        Me.radSWAModeNeg8.Size = New System.Drawing.Size(37, 19)
        Me.radSWAModeNeg8.TabIndex = 47
        Me.radSWAModeNeg8.TabStop = True
        Me.radSWAModeNeg8.Text = "-8"
        Me.radSWAModeNeg8.UseVisualStyleBackColor = True
        '
        'Label125
        '
        Me.Label125.AutoSize = True
        Me.Label125.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label125.Location = New System.Drawing.Point(10, 285)
        Me.Label125.Name = "Label125"
        Me.Label125.Size = New System.Drawing.Size(78, 15)
        Me.Label125.TabIndex = 342
        Me.Label125.Text = "Vout Mode"
        Me.Label125.Visible = False
        '
        'Label122
        '
        Me.Label122.AutoSize = True
        Me.Label122.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label122.Location = New System.Drawing.Point(297, 263)
        Me.Label122.Name = "Label122"
        Me.Label122.Size = New System.Drawing.Size(78, 15)
        Me.Label122.TabIndex = 339
        Me.Label122.Text = "Vout Mode"
        Me.Label122.Visible = False
        '
        'Label124
        '
        Me.Label124.AutoSize = True
        Me.Label124.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label124.Location = New System.Drawing.Point(9, 312)
        Me.Label124.Name = "Label124"
        Me.Label124.Size = New System.Drawing.Size(78, 15)
        Me.Label124.TabIndex = 341
        Me.Label124.Text = "Vout Mode"
        Me.Label124.Visible = False
        '
        'Label123
        '
        Me.Label123.AutoSize = True
        Me.Label123.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label123.Location = New System.Drawing.Point(10, 260)
        Me.Label123.Name = "Label123"
        Me.Label123.Size = New System.Drawing.Size(78, 15)
        Me.Label123.TabIndex = 340
        Me.Label123.Text = "Vout Mode"
        Me.Label123.Visible = False
        '
        'tabBodePlotBackUp
        '
        Me.tabBodePlotBackUp.Controls.Add(Me.tabLoopGain)
        Me.tabBodePlotBackUp.Location = New System.Drawing.Point(4, 40)
        Me.tabBodePlotBackUp.Name = "tabBodePlotBackUp"
        Me.tabBodePlotBackUp.Size = New System.Drawing.Size(674, 365)
        Me.tabBodePlotBackUp.TabIndex = 13
        Me.tabBodePlotBackUp.Text = "BodePlotBackUp"
        Me.tabBodePlotBackUp.UseVisualStyleBackColor = True
        '
        'tabLoopGain
        '
        Me.tabLoopGain.Controls.Add(Me.tabLoopGainSWA)
        Me.tabLoopGain.Controls.Add(Me.tabLoopGainSWB)
        Me.tabLoopGain.Controls.Add(Me.tabLoopGainSWC)
        Me.tabLoopGain.Controls.Add(Me.tabLoopGainSWD)
        Me.tabLoopGain.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabLoopGain.Location = New System.Drawing.Point(6, 16)
        Me.tabLoopGain.Name = "tabLoopGain"
        Me.tabLoopGain.SelectedIndex = 0
        Me.tabLoopGain.Size = New System.Drawing.Size(663, 333)
        Me.tabLoopGain.TabIndex = 1136
        '
        'tabLoopGainSWA
        '
        Me.tabLoopGainSWA.BackColor = System.Drawing.Color.Azure
        Me.tabLoopGainSWA.Controls.Add(Me.Label32)
        Me.tabLoopGainSWA.Controls.Add(Me.nudSWACap)
        Me.tabLoopGainSWA.Controls.Add(Me.Label33)
        Me.tabLoopGainSWA.Controls.Add(Me.Label34)
        Me.tabLoopGainSWA.Controls.Add(Me.nudSWAL)
        Me.tabLoopGainSWA.Controls.Add(Me.Label39)
        Me.tabLoopGainSWA.Controls.Add(Me.chtSWALC)
        Me.tabLoopGainSWA.Location = New System.Drawing.Point(4, 24)
        Me.tabLoopGainSWA.Name = "tabLoopGainSWA"
        Me.tabLoopGainSWA.Padding = New System.Windows.Forms.Padding(3)
        Me.tabLoopGainSWA.Size = New System.Drawing.Size(655, 305)
        Me.tabLoopGainSWA.TabIndex = 0
        Me.tabLoopGainSWA.Text = "Switcher A"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.Location = New System.Drawing.Point(418, 260)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(22, 15)
        Me.Label32.TabIndex = 343
        Me.Label32.Text = "uF"
        '
        'nudSWACap
        '
        Me.nudSWACap.DecimalPlaces = 2
        Me.nudSWACap.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudSWACap.Location = New System.Drawing.Point(328, 257)
        Me.nudSWACap.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.nudSWACap.Name = "nudSWACap"
        Me.nudSWACap.Size = New System.Drawing.Size(86, 23)
        Me.nudSWACap.TabIndex = 342
        Me.nudSWACap.Value = New Decimal(New Integer() {92, 0, 0, 0})
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.Location = New System.Drawing.Point(255, 260)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(67, 15)
        Me.Label33.TabIndex = 341
        Me.Label33.Text = "Capacitor"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.Location = New System.Drawing.Point(172, 260)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(24, 15)
        Me.Label34.TabIndex = 340
        Me.Label34.Text = "uH"
        '
        'nudSWAL
        '
        Me.nudSWAL.DecimalPlaces = 3
        Me.nudSWAL.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudSWAL.Location = New System.Drawing.Point(82, 257)
        Me.nudSWAL.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.nudSWAL.Name = "nudSWAL"
        Me.nudSWAL.Size = New System.Drawing.Size(86, 23)
        Me.nudSWAL.TabIndex = 339
        Me.nudSWAL.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.Location = New System.Drawing.Point(16, 260)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(60, 15)
        Me.Label39.TabIndex = 338
        Me.Label39.Text = "Inductor"
        '
        'chtSWALC
        '
        ChartArea1.Name = "ChartArea1"
        Me.chtSWALC.ChartAreas.Add(ChartArea1)
        Legend1.Docking = System.Windows.Forms.DataVisualization.Charting.Docking.Bottom
        Legend1.Name = "Legend1"
        Me.chtSWALC.Legends.Add(Legend1)
        Me.chtSWALC.Location = New System.Drawing.Point(3, 3)
        Me.chtSWALC.Name = "chtSWALC"
        Me.chtSWALC.Palette = System.Windows.Forms.DataVisualization.Charting.ChartColorPalette.Bright
        Series1.ChartArea = "ChartArea1"
        Series1.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Spline
        Series1.Legend = "Legend1"
        Series1.Name = "Series1"
        Series2.ChartArea = "ChartArea1"
        Series2.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Spline
        Series2.Legend = "Legend1"
        Series2.Name = "Series2"
        Me.chtSWALC.Series.Add(Series1)
        Me.chtSWALC.Series.Add(Series2)
        Me.chtSWALC.Size = New System.Drawing.Size(649, 248)
        Me.chtSWALC.TabIndex = 1
        Me.chtSWALC.Text = "Chart2"
        '
        'tabLoopGainSWB
        '
        Me.tabLoopGainSWB.BackColor = System.Drawing.Color.Azure
        Me.tabLoopGainSWB.Controls.Add(Me.Label42)
        Me.tabLoopGainSWB.Controls.Add(Me.nudSWBCap)
        Me.tabLoopGainSWB.Controls.Add(Me.Label43)
        Me.tabLoopGainSWB.Controls.Add(Me.Label44)
        Me.tabLoopGainSWB.Controls.Add(Me.nudSWBL)
        Me.tabLoopGainSWB.Controls.Add(Me.Label45)
        Me.tabLoopGainSWB.Controls.Add(Me.chtSWBLC)
        Me.tabLoopGainSWB.Location = New System.Drawing.Point(4, 24)
        Me.tabLoopGainSWB.Name = "tabLoopGainSWB"
        Me.tabLoopGainSWB.Padding = New System.Windows.Forms.Padding(3)
        Me.tabLoopGainSWB.Size = New System.Drawing.Size(655, 305)
        Me.tabLoopGainSWB.TabIndex = 1
        Me.tabLoopGainSWB.Text = "Switcher B"
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.Location = New System.Drawing.Point(418, 260)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(22, 15)
        Me.Label42.TabIndex = 349
        Me.Label42.Text = "uF"
        '
        'nudSWBCap
        '
        Me.nudSWBCap.DecimalPlaces = 2
        Me.nudSWBCap.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudSWBCap.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.nudSWBCap.Location = New System.Drawing.Point(328, 257)
        Me.nudSWBCap.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.nudSWBCap.Name = "nudSWBCap"
        Me.nudSWBCap.Size = New System.Drawing.Size(86, 23)
        Me.nudSWBCap.TabIndex = 348
        Me.nudSWBCap.Value = New Decimal(New Integer() {92, 0, 0, 0})
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.Location = New System.Drawing.Point(255, 260)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(67, 15)
        Me.Label43.TabIndex = 347
        Me.Label43.Text = "Capacitor"
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.Location = New System.Drawing.Point(172, 260)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(24, 15)
        Me.Label44.TabIndex = 346
        Me.Label44.Text = "uH"
        '
        'nudSWBL
        '
        Me.nudSWBL.DecimalPlaces = 3
        Me.nudSWBL.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudSWBL.Increment = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.nudSWBL.Location = New System.Drawing.Point(82, 257)
        Me.nudSWBL.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.nudSWBL.Name = "nudSWBL"
        Me.nudSWBL.Size = New System.Drawing.Size(86, 23)
        Me.nudSWBL.TabIndex = 345
        Me.nudSWBL.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.Location = New System.Drawing.Point(16, 260)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(60, 15)
        Me.Label45.TabIndex = 344
        Me.Label45.Text = "Inductor"
        '
        'chtSWBLC
        '
        ChartArea2.Name = "ChartArea1"
        Me.chtSWBLC.ChartAreas.Add(ChartArea2)
        Legend2.Docking = System.Windows.Forms.DataVisualization.Charting.Docking.Bottom
        Legend2.Name = "Legend1"
        Me.chtSWBLC.Legends.Add(Legend2)
        Me.chtSWBLC.Location = New System.Drawing.Point(3, 3)
        Me.chtSWBLC.Name = "chtSWBLC"
        Me.chtSWBLC.Palette = System.Windows.Forms.DataVisualization.Charting.ChartColorPalette.Bright
        Series3.ChartArea = "ChartArea1"
        Series3.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Spline
        Series3.Legend = "Legend1"
        Series3.Name = "Series1"
        Series4.ChartArea = "ChartArea1"
        Series4.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Spline
        Series4.Legend = "Legend1"
        Series4.Name = "Series2"
        Me.chtSWBLC.Series.Add(Series3)
        Me.chtSWBLC.Series.Add(Series4)
        Me.chtSWBLC.Size = New System.Drawing.Size(649, 248)
        Me.chtSWBLC.TabIndex = 2
        Me.chtSWBLC.Text = "Chart2"
        '
        'tabLoopGainSWC
        '
        Me.tabLoopGainSWC.BackColor = System.Drawing.Color.Azure
        Me.tabLoopGainSWC.Controls.Add(Me.Label46)
        Me.tabLoopGainSWC.Controls.Add(Me.nudSWCCap)
        Me.tabLoopGainSWC.Controls.Add(Me.Label47)
        Me.tabLoopGainSWC.Controls.Add(Me.Label48)
        Me.tabLoopGainSWC.Controls.Add(Me.nudSWCL)
        Me.tabLoopGainSWC.Controls.Add(Me.Label49)
        Me.tabLoopGainSWC.Controls.Add(Me.chtSWCLC)
        Me.tabLoopGainSWC.Location = New System.Drawing.Point(4, 24)
        Me.tabLoopGainSWC.Name = "tabLoopGainSWC"
        Me.tabLoopGainSWC.Size = New System.Drawing.Size(655, 305)
        Me.tabLoopGainSWC.TabIndex = 2
        Me.tabLoopGainSWC.Text = "Switcher C"
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.Location = New System.Drawing.Point(418, 260)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(22, 15)
        Me.Label46.TabIndex = 349
        Me.Label46.Text = "uF"
        '
        'nudSWCCap
        '
        Me.nudSWCCap.DecimalPlaces = 2
        Me.nudSWCCap.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudSWCCap.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.nudSWCCap.Location = New System.Drawing.Point(328, 257)
        Me.nudSWCCap.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.nudSWCCap.Name = "nudSWCCap"
        Me.nudSWCCap.Size = New System.Drawing.Size(86, 23)
        Me.nudSWCCap.TabIndex = 348
        Me.nudSWCCap.Value = New Decimal(New Integer() {92, 0, 0, 0})
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.Location = New System.Drawing.Point(255, 260)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(67, 15)
        Me.Label47.TabIndex = 347
        Me.Label47.Text = "Capacitor"
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label48.Location = New System.Drawing.Point(172, 260)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(24, 15)
        Me.Label48.TabIndex = 346
        Me.Label48.Text = "uH"
        '
        'nudSWCL
        '
        Me.nudSWCL.DecimalPlaces = 3
        Me.nudSWCL.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudSWCL.Increment = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.nudSWCL.Location = New System.Drawing.Point(82, 257)
        Me.nudSWCL.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.nudSWCL.Name = "nudSWCL"
        Me.nudSWCL.Size = New System.Drawing.Size(86, 23)
        Me.nudSWCL.TabIndex = 345
        Me.nudSWCL.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label49.Location = New System.Drawing.Point(16, 260)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(60, 15)
        Me.Label49.TabIndex = 344
        Me.Label49.Text = "Inductor"
        '
        'chtSWCLC
        '
        ChartArea3.Name = "ChartArea1"
        Me.chtSWCLC.ChartAreas.Add(ChartArea3)
        Legend3.Docking = System.Windows.Forms.DataVisualization.Charting.Docking.Bottom
        Legend3.Name = "Legend1"
        Me.chtSWCLC.Legends.Add(Legend3)
        Me.chtSWCLC.Location = New System.Drawing.Point(3, 3)
        Me.chtSWCLC.Name = "chtSWCLC"
        Me.chtSWCLC.Palette = System.Windows.Forms.DataVisualization.Charting.ChartColorPalette.Bright
        Series5.ChartArea = "ChartArea1"
        Series5.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Spline
        Series5.Legend = "Legend1"
        Series5.Name = "Series1"
        Series6.ChartArea = "ChartArea1"
        Series6.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Spline
        Series6.Legend = "Legend1"
        Series6.Name = "Series2"
        Me.chtSWCLC.Series.Add(Series5)
        Me.chtSWCLC.Series.Add(Series6)
        Me.chtSWCLC.Size = New System.Drawing.Size(649, 248)
        Me.chtSWCLC.TabIndex = 2
        Me.chtSWCLC.Text = "Chart2"
        '
        'tabLoopGainSWD
        '
        Me.tabLoopGainSWD.BackColor = System.Drawing.Color.Azure
        Me.tabLoopGainSWD.Controls.Add(Me.Label50)
        Me.tabLoopGainSWD.Controls.Add(Me.nudSWDCap)
        Me.tabLoopGainSWD.Controls.Add(Me.Label51)
        Me.tabLoopGainSWD.Controls.Add(Me.Label52)
        Me.tabLoopGainSWD.Controls.Add(Me.nudSWDL)
        Me.tabLoopGainSWD.Controls.Add(Me.Label53)
        Me.tabLoopGainSWD.Controls.Add(Me.lblSWDLCWarning)
        Me.tabLoopGainSWD.Controls.Add(Me.chtSWDLC)
        Me.tabLoopGainSWD.Location = New System.Drawing.Point(4, 24)
        Me.tabLoopGainSWD.Name = "tabLoopGainSWD"
        Me.tabLoopGainSWD.Size = New System.Drawing.Size(655, 305)
        Me.tabLoopGainSWD.TabIndex = 3
        Me.tabLoopGainSWD.Text = "Switcher D"
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label50.Location = New System.Drawing.Point(418, 260)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(22, 15)
        Me.Label50.TabIndex = 349
        Me.Label50.Text = "uF"
        '
        'nudSWDCap
        '
        Me.nudSWDCap.DecimalPlaces = 2
        Me.nudSWDCap.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudSWDCap.Location = New System.Drawing.Point(328, 257)
        Me.nudSWDCap.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.nudSWDCap.Name = "nudSWDCap"
        Me.nudSWDCap.Size = New System.Drawing.Size(86, 23)
        Me.nudSWDCap.TabIndex = 348
        Me.nudSWDCap.Value = New Decimal(New Integer() {92, 0, 0, 0})
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label51.Location = New System.Drawing.Point(255, 260)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(67, 15)
        Me.Label51.TabIndex = 347
        Me.Label51.Text = "Capacitor"
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label52.Location = New System.Drawing.Point(172, 260)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(24, 15)
        Me.Label52.TabIndex = 346
        Me.Label52.Text = "uH"
        '
        'nudSWDL
        '
        Me.nudSWDL.DecimalPlaces = 3
        Me.nudSWDL.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudSWDL.Location = New System.Drawing.Point(82, 257)
        Me.nudSWDL.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.nudSWDL.Name = "nudSWDL"
        Me.nudSWDL.Size = New System.Drawing.Size(86, 23)
        Me.nudSWDL.TabIndex = 345
        Me.nudSWDL.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label53.Location = New System.Drawing.Point(16, 260)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(60, 15)
        Me.Label53.TabIndex = 344
        Me.Label53.Text = "Inductor"
        '
        'lblSWDLCWarning
        '
        Me.lblSWDLCWarning.AutoSize = True
        Me.lblSWDLCWarning.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSWDLCWarning.ForeColor = System.Drawing.Color.Red
        Me.lblSWDLCWarning.Location = New System.Drawing.Point(234, 131)
        Me.lblSWDLCWarning.Name = "lblSWDLCWarning"
        Me.lblSWDLCWarning.Size = New System.Drawing.Size(179, 30)
        Me.lblSWDLCWarning.TabIndex = 338
        Me.lblSWDLCWarning.Text = "In C+D Mode, please use " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "settings on Swticher C tab."
        Me.lblSWDLCWarning.Visible = False
        '
        'chtSWDLC
        '
        ChartArea4.Name = "ChartArea1"
        Me.chtSWDLC.ChartAreas.Add(ChartArea4)
        Legend4.Docking = System.Windows.Forms.DataVisualization.Charting.Docking.Bottom
        Legend4.Name = "Legend1"
        Me.chtSWDLC.Legends.Add(Legend4)
        Me.chtSWDLC.Location = New System.Drawing.Point(3, 3)
        Me.chtSWDLC.Name = "chtSWDLC"
        Me.chtSWDLC.Palette = System.Windows.Forms.DataVisualization.Charting.ChartColorPalette.Bright
        Series7.ChartArea = "ChartArea1"
        Series7.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Spline
        Series7.Legend = "Legend1"
        Series7.Name = "Series1"
        Series8.ChartArea = "ChartArea1"
        Series8.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Spline
        Series8.Legend = "Legend1"
        Series8.Name = "Series2"
        Me.chtSWDLC.Series.Add(Series7)
        Me.chtSWDLC.Series.Add(Series8)
        Me.chtSWDLC.Size = New System.Drawing.Size(649, 248)
        Me.chtSWDLC.TabIndex = 2
        Me.chtSWDLC.Text = "Chart2"
        '
        'infoWizard
        '
        Me.infoWizard.BlinkStyle = System.Windows.Forms.ErrorBlinkStyle.NeverBlink
        Me.infoWizard.ContainerControl = Me
        Me.infoWizard.Icon = CType(resources.GetObject("infoWizard.Icon"), System.Drawing.Icon)
        '
        'errorWizard
        '
        Me.errorWizard.BlinkStyle = System.Windows.Forms.ErrorBlinkStyle.NeverBlink
        Me.errorWizard.ContainerControl = Me
        Me.errorWizard.Icon = CType(resources.GetObject("errorWizard.Icon"), System.Drawing.Icon)
        '
        'picDesginSteps
        '
        Me.picDesginSteps.BackColor = System.Drawing.Color.Transparent
        Me.picDesginSteps.BackgroundImage = CType(resources.GetObject("picDesginSteps.BackgroundImage"), System.Drawing.Image)
        Me.picDesginSteps.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picDesginSteps.Location = New System.Drawing.Point(318, 6)
        Me.picDesginSteps.Name = "picDesginSteps"
        Me.picDesginSteps.Size = New System.Drawing.Size(372, 35)
        Me.picDesginSteps.TabIndex = 8
        Me.picDesginSteps.TabStop = False
        '
        'btnQuit
        '
        Me.btnQuit.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnQuit.Location = New System.Drawing.Point(5, 463)
        Me.btnQuit.Name = "btnQuit"
        Me.btnQuit.Size = New System.Drawing.Size(100, 34)
        Me.btnQuit.TabIndex = 9
        Me.btnQuit.Text = "Quit"
        Me.btnQuit.UseVisualStyleBackColor = True
        '
        'chkSwitcherA
        '
        Me.chkSwitcherA.AutoSize = True
        Me.chkSwitcherA.Checked = True
        Me.chkSwitcherA.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSwitcherA.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSwitcherA.Location = New System.Drawing.Point(469, 6)
        Me.chkSwitcherA.Name = "chkSwitcherA"
        Me.chkSwitcherA.Size = New System.Drawing.Size(33, 19)
        Me.chkSwitcherA.TabIndex = 1131
        Me.chkSwitcherA.Text = "A"
        Me.chkSwitcherA.UseVisualStyleBackColor = True
        Me.chkSwitcherA.Visible = False
        '
        'chkSwitcherB
        '
        Me.chkSwitcherB.AutoSize = True
        Me.chkSwitcherB.Checked = True
        Me.chkSwitcherB.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSwitcherB.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSwitcherB.Location = New System.Drawing.Point(508, 6)
        Me.chkSwitcherB.Name = "chkSwitcherB"
        Me.chkSwitcherB.Size = New System.Drawing.Size(34, 19)
        Me.chkSwitcherB.TabIndex = 1132
        Me.chkSwitcherB.Text = "B"
        Me.chkSwitcherB.UseVisualStyleBackColor = True
        Me.chkSwitcherB.Visible = False
        '
        'chkSwitcherD
        '
        Me.chkSwitcherD.AutoSize = True
        Me.chkSwitcherD.Checked = True
        Me.chkSwitcherD.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSwitcherD.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSwitcherD.Location = New System.Drawing.Point(581, 6)
        Me.chkSwitcherD.Name = "chkSwitcherD"
        Me.chkSwitcherD.Size = New System.Drawing.Size(35, 19)
        Me.chkSwitcherD.TabIndex = 1134
        Me.chkSwitcherD.Text = "D"
        Me.chkSwitcherD.UseVisualStyleBackColor = True
        Me.chkSwitcherD.Visible = False
        '
        'chkSwitcherC
        '
        Me.chkSwitcherC.AutoSize = True
        Me.chkSwitcherC.Checked = True
        Me.chkSwitcherC.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSwitcherC.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSwitcherC.Location = New System.Drawing.Point(542, 6)
        Me.chkSwitcherC.Name = "chkSwitcherC"
        Me.chkSwitcherC.Size = New System.Drawing.Size(34, 19)
        Me.chkSwitcherC.TabIndex = 1133
        Me.chkSwitcherC.Text = "C"
        Me.chkSwitcherC.UseVisualStyleBackColor = True
        Me.chkSwitcherC.Visible = False
        '
        'chkSwitcherLDO
        '
        Me.chkSwitcherLDO.AutoSize = True
        Me.chkSwitcherLDO.Checked = True
        Me.chkSwitcherLDO.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSwitcherLDO.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSwitcherLDO.Location = New System.Drawing.Point(620, 6)
        Me.chkSwitcherLDO.Name = "chkSwitcherLDO"
        Me.chkSwitcherLDO.Size = New System.Drawing.Size(51, 19)
        Me.chkSwitcherLDO.TabIndex = 1135
        Me.chkSwitcherLDO.Text = "LDO"
        Me.chkSwitcherLDO.UseVisualStyleBackColor = True
        Me.chkSwitcherLDO.Visible = False
        '
        'Label111
        '
        Me.Label111.AutoSize = True
        Me.Label111.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label111.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label111.Location = New System.Drawing.Point(366, 7)
        Me.Label111.Name = "Label111"
        Me.Label111.Size = New System.Drawing.Size(100, 15)
        Me.Label111.TabIndex = 1136
        Me.Label111.Text = "Enable Switcher"
        Me.Label111.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label111.Visible = False
        '
        'RockyR2DesignWizard
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(697, 501)
        Me.Controls.Add(Me.btnQuit)
        Me.Controls.Add(Me.picDesginSteps)
        Me.Controls.Add(Me.btnPrevious)
        Me.Controls.Add(Me.btnNext)
        Me.Controls.Add(Me.tabDesignWizard)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PictureBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "RockyR2DesignWizard"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabDesignWizard.ResumeLayout(False)
        Me.tabStartUp.ResumeLayout(False)
        Me.tabSystemSettings.ResumeLayout(False)
        Me.tabSystemSettings.PerformLayout()
        CType(Me.picDeviceMode, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.pnlActualAddr.ResumeLayout(False)
        Me.pnlActualAddr.PerformLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlAddrOffset.ResumeLayout(False)
        Me.pnlAddrOffset.PerformLayout()
        CType(Me.nudAddrOffset, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudI2cAddress, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPMBusAddress, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudFsw, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabVinSettings.ResumeLayout(False)
        Me.tabVinSettings.PerformLayout()
        Me.tabVinSettingsLoops.ResumeLayout(False)
        Me.tabSWAVinSettings.ResumeLayout(False)
        Me.tabSWAVinSettings.PerformLayout()
        CType(Me.picVinSettingsCopyAToOthers, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabSWBVinSettings.ResumeLayout(False)
        Me.tabSWBVinSettings.PerformLayout()
        Me.tabSWCVinSettings.ResumeLayout(False)
        Me.tabSWCVinSettings.PerformLayout()
        Me.tabSWDVinSettings.ResumeLayout(False)
        Me.tabSWDVinSettings.PerformLayout()
        Me.tabLDOVinSettings.ResumeLayout(False)
        Me.tabLDOVinSettings.PerformLayout()
        CType(Me.nudLDOVin, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabExtPSOnSWA.ResumeLayout(False)
        Me.tabExtPSOnSWA.PerformLayout()
        Me.grpIoutSenseSettings.ResumeLayout(False)
        Me.grpIoutSenseSettings.PerformLayout()
        CType(Me.nudSWAExtInductor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSWAExtDCR, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSenseMode, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabOutputSettings.ResumeLayout(False)
        Me.tabOutputSettings.PerformLayout()
        Me.tabVoutLoops.ResumeLayout(False)
        Me.tabSWAOutput.ResumeLayout(False)
        Me.tabSWAOutput.PerformLayout()
        CType(Me.picSWAVoutDivider, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSWAMaxIout, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSWAVoutCommand, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabSWBOutput.ResumeLayout(False)
        Me.TabSWBOutput.PerformLayout()
        CType(Me.picSWBVoutDivider, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSWBMaxIout, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSWBVoutCommand, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabSWCOutput.ResumeLayout(False)
        Me.TabSWCOutput.PerformLayout()
        CType(Me.picSWCVoutDivider, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSWCMaxIout, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSWCVoutCommand, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabSWDOutput.ResumeLayout(False)
        Me.TabSWDOutput.PerformLayout()
        CType(Me.picSWDVoutDivider, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSWDMaxIout, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSWDVoutCommand, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabLDOOutput.ResumeLayout(False)
        Me.tabLDOOutput.PerformLayout()
        CType(Me.picLDOVoutDivider, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLDOTargetVout, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabOutputSequencing.ResumeLayout(False)
        Me.tabOutputSequencing.PerformLayout()
        CType(Me.chtOSToff, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLDOOSVout, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chtOSTon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSWDOSVout, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSWCOSVout, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSWBOSVout, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSWAOSVout, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLDOTonDelay, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSWDTOffFall, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSWDTOffDelay, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSWDTonRise, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSWDTonDelay, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSWCTOffFall, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSWCTOffDelay, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSWCTonRise, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSWCTonDelay, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSWBToffFall, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSWBToffDelay, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSWBTonRise, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSWBTonDelay, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSWAToffFall, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSWAToffDelay, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSWATonRise, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSWATonDelay, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabOTProtection.ResumeLayout(False)
        Me.tabOTProtection.PerformLayout()
        CType(Me.nudSWDOTFault, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSWCOTFault, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSWDOTWarn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSWAOTFault, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSWCOTWarn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSWBOTFault, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSWBOTWarn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSWAOTWarn, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabLoopCompensation.ResumeLayout(False)
        Me.tabLoopCompensation.PerformLayout()
        Me.tabLC.ResumeLayout(False)
        Me.tabSWALC.ResumeLayout(False)
        Me.tabSWALC.PerformLayout()
        CType(Me.picSWALCSchematics, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSWALCCap, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSWALCInductor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabSWBLC.ResumeLayout(False)
        Me.tabSWBLC.PerformLayout()
        CType(Me.picSWBLCSchematics, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSWBLCCap, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSWBLCInductor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabSWCLC.ResumeLayout(False)
        Me.tabSWCLC.PerformLayout()
        CType(Me.picSWCLCSchematics, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSWCLCCap, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSWCLCInductor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabSWDLC.ResumeLayout(False)
        Me.tabSWDLC.PerformLayout()
        CType(Me.picSWDLCSchematics, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSWDLCCap, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSWDLCInductor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabSaveSettings.ResumeLayout(False)
        Me.tabSaveSettings.PerformLayout()
        CType(Me.picProgramToDevice, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picWriteToDevice, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSaveToFile, System.ComponentModel.ISupportInitialize).EndInit()
        TabPage1.ResumeLayout(False)
        TabPage1.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.tabBodePlotBackUp.ResumeLayout(False)
        Me.tabLoopGain.ResumeLayout(False)
        Me.tabLoopGainSWA.ResumeLayout(False)
        Me.tabLoopGainSWA.PerformLayout()
        CType(Me.nudSWACap, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSWAL, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chtSWALC, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabLoopGainSWB.ResumeLayout(False)
        Me.tabLoopGainSWB.PerformLayout()
        CType(Me.nudSWBCap, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSWBL, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chtSWBLC, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabLoopGainSWC.ResumeLayout(False)
        Me.tabLoopGainSWC.PerformLayout()
        CType(Me.nudSWCCap, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSWCL, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chtSWCLC, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabLoopGainSWD.ResumeLayout(False)
        Me.tabLoopGainSWD.PerformLayout()
        CType(Me.nudSWDCap, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSWDL, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chtSWDLC, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.infoWizard, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.errorWizard, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picDesginSteps, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
