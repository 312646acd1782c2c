<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RockyR2EfficiencyResultCharts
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
        Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend1 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series1 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim ChartArea2 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim ChartArea3 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend2 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series2 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim ChartArea4 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend3 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series3 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Me.chtPlossFullPowerPercentage = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.chtTotalEfficiencyTcase = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.chtOutputPowerPercentage = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.chtPlossFullPower = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtPdiss = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtTempJunction = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtMaxOutputPower = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtMaxDiss = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.pnlData = New System.Windows.Forms.Panel()
        Me.lblTaAirFlow = New System.Windows.Forms.Label()
        CType(Me.chtPlossFullPowerPercentage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chtTotalEfficiencyTcase, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chtOutputPowerPercentage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chtPlossFullPower, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlData.SuspendLayout()
        Me.SuspendLayout()
        '
        'chtPlossFullPowerPercentage
        '
        ChartArea1.Name = "ChartArea1"
        Me.chtPlossFullPowerPercentage.ChartAreas.Add(ChartArea1)
        Legend1.Name = "Legend1"
        Me.chtPlossFullPowerPercentage.Legends.Add(Legend1)
        Me.chtPlossFullPowerPercentage.Location = New System.Drawing.Point(32, 455)
        Me.chtPlossFullPowerPercentage.Name = "chtPlossFullPowerPercentage"
        Me.chtPlossFullPowerPercentage.Palette = System.Windows.Forms.DataVisualization.Charting.ChartColorPalette.Excel
        Series1.ChartArea = "ChartArea1"
        Series1.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Pie
        Series1.Legend = "Legend1"
        Series1.Name = "Series1"
        Me.chtPlossFullPowerPercentage.Series.Add(Series1)
        Me.chtPlossFullPowerPercentage.Size = New System.Drawing.Size(482, 349)
        Me.chtPlossFullPowerPercentage.TabIndex = 0
        Me.chtPlossFullPowerPercentage.Text = "Chart1"
        '
        'chtTotalEfficiencyTcase
        '
        ChartArea2.AxisX.Interval = 5.0R
        ChartArea2.AxisX.Maximum = 35.0R
        ChartArea2.AxisX.Minimum = 0.0R
        ChartArea2.AxisX.Title = "Output Power (W)"
        ChartArea2.AxisX.TitleFont = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea2.AxisX2.MajorGrid.Enabled = False
        ChartArea2.AxisX2.MajorTickMark.Enabled = False
        ChartArea2.AxisY.Interval = 5.0R
        ChartArea2.AxisY.Maximum = 100.0R
        ChartArea2.AxisY.Minimum = 60.0R
        ChartArea2.AxisY.Title = "Total  Efficiency  Pout_total / Pin_total"
        ChartArea2.AxisY.TitleFont = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea2.AxisY2.Interval = 20.0R
        ChartArea2.AxisY2.MajorGrid.Enabled = False
        ChartArea2.AxisY2.MajorTickMark.Enabled = False
        ChartArea2.AxisY2.Maximum = 140.0R
        ChartArea2.AxisY2.Minimum = 0.0R
        ChartArea2.AxisY2.TextOrientation = System.Windows.Forms.DataVisualization.Charting.TextOrientation.Rotated270
        ChartArea2.AxisY2.Title = "Case Temperature"
        ChartArea2.AxisY2.TitleFont = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea2.Name = "ChartArea1"
        Me.chtTotalEfficiencyTcase.ChartAreas.Add(ChartArea2)
        Me.chtTotalEfficiencyTcase.Location = New System.Drawing.Point(12, 30)
        Me.chtTotalEfficiencyTcase.Name = "chtTotalEfficiencyTcase"
        Me.chtTotalEfficiencyTcase.Palette = System.Windows.Forms.DataVisualization.Charting.ChartColorPalette.None
        Me.chtTotalEfficiencyTcase.Size = New System.Drawing.Size(643, 430)
        Me.chtTotalEfficiencyTcase.TabIndex = 1
        Me.chtTotalEfficiencyTcase.Text = "Chart2"
        '
        'chtOutputPowerPercentage
        '
        ChartArea3.Name = "ChartArea1"
        Me.chtOutputPowerPercentage.ChartAreas.Add(ChartArea3)
        Legend2.Name = "Legend1"
        Me.chtOutputPowerPercentage.Legends.Add(Legend2)
        Me.chtOutputPowerPercentage.Location = New System.Drawing.Point(673, 30)
        Me.chtOutputPowerPercentage.Name = "chtOutputPowerPercentage"
        Me.chtOutputPowerPercentage.Palette = System.Windows.Forms.DataVisualization.Charting.ChartColorPalette.Excel
        Series2.ChartArea = "ChartArea1"
        Series2.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Pie
        Series2.Legend = "Legend1"
        Series2.Name = "Series2"
        Me.chtOutputPowerPercentage.Series.Add(Series2)
        Me.chtOutputPowerPercentage.Size = New System.Drawing.Size(482, 364)
        Me.chtOutputPowerPercentage.TabIndex = 2
        Me.chtOutputPowerPercentage.Text = "Chart3"
        '
        'chtPlossFullPower
        '
        ChartArea4.Name = "ChartArea1"
        Me.chtPlossFullPower.ChartAreas.Add(ChartArea4)
        Legend3.Name = "Legend1"
        Me.chtPlossFullPower.Legends.Add(Legend3)
        Me.chtPlossFullPower.Location = New System.Drawing.Point(673, 455)
        Me.chtPlossFullPower.Name = "chtPlossFullPower"
        Me.chtPlossFullPower.Palette = System.Windows.Forms.DataVisualization.Charting.ChartColorPalette.Excel
        Series3.ChartArea = "ChartArea1"
        Series3.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Doughnut
        Series3.Legend = "Legend1"
        Series3.Name = "Series1"
        Me.chtPlossFullPower.Series.Add(Series3)
        Me.chtPlossFullPower.Size = New System.Drawing.Size(482, 349)
        Me.chtPlossFullPower.TabIndex = 3
        Me.chtPlossFullPower.Text = "Chart4"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(210, 43)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(18, 15)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "W"
        '
        'txtPdiss
        '
        Me.txtPdiss.Location = New System.Drawing.Point(149, 40)
        Me.txtPdiss.Name = "txtPdiss"
        Me.txtPdiss.ReadOnly = True
        Me.txtPdiss.Size = New System.Drawing.Size(60, 23)
        Me.txtPdiss.TabIndex = 7
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(26, 43)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(117, 15)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = "Pdiss in IRPS5401"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(208, 73)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(20, 15)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "°C"
        '
        'txtTempJunction
        '
        Me.txtTempJunction.Location = New System.Drawing.Point(149, 69)
        Me.txtTempJunction.Name = "txtTempJunction"
        Me.txtTempJunction.ReadOnly = True
        Me.txtTempJunction.Size = New System.Drawing.Size(60, 23)
        Me.txtTempJunction.TabIndex = 4
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(46, 73)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(97, 15)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Junction Temp"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(210, 14)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(18, 15)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "W"
        '
        'txtMaxOutputPower
        '
        Me.txtMaxOutputPower.Location = New System.Drawing.Point(149, 11)
        Me.txtMaxOutputPower.Name = "txtMaxOutputPower"
        Me.txtMaxOutputPower.ReadOnly = True
        Me.txtMaxOutputPower.Size = New System.Drawing.Size(60, 23)
        Me.txtMaxOutputPower.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(18, 14)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(125, 15)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Max Output Power"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(210, 101)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(18, 15)
        Me.Label7.TabIndex = 11
        Me.Label7.Text = "W"
        '
        'txtMaxDiss
        '
        Me.txtMaxDiss.Location = New System.Drawing.Point(149, 98)
        Me.txtMaxDiss.Name = "txtMaxDiss"
        Me.txtMaxDiss.ReadOnly = True
        Me.txtMaxDiss.Size = New System.Drawing.Size(60, 23)
        Me.txtMaxDiss.TabIndex = 10
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(9, 101)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(134, 15)
        Me.Label8.TabIndex = 9
        Me.Label8.Text = "Max Allowable Pdiss"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(9, 116)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(127, 14)
        Me.Label9.TabIndex = 12
        Me.Label9.Text = "(NOTE: Tjmax = 125°C)"
        '
        'pnlData
        '
        Me.pnlData.BackColor = System.Drawing.Color.DarkKhaki
        Me.pnlData.Controls.Add(Me.Label9)
        Me.pnlData.Controls.Add(Me.Label3)
        Me.pnlData.Controls.Add(Me.Label7)
        Me.pnlData.Controls.Add(Me.Label4)
        Me.pnlData.Controls.Add(Me.txtMaxDiss)
        Me.pnlData.Controls.Add(Me.Label1)
        Me.pnlData.Controls.Add(Me.Label8)
        Me.pnlData.Controls.Add(Me.txtMaxOutputPower)
        Me.pnlData.Controls.Add(Me.Label5)
        Me.pnlData.Controls.Add(Me.Label2)
        Me.pnlData.Controls.Add(Me.txtPdiss)
        Me.pnlData.Controls.Add(Me.txtTempJunction)
        Me.pnlData.Controls.Add(Me.Label6)
        Me.pnlData.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnlData.ForeColor = System.Drawing.SystemColors.ControlText
        Me.pnlData.Location = New System.Drawing.Point(494, 392)
        Me.pnlData.Name = "pnlData"
        Me.pnlData.Size = New System.Drawing.Size(243, 138)
        Me.pnlData.TabIndex = 5
        '
        'lblTaAirFlow
        '
        Me.lblTaAirFlow.AutoSize = True
        Me.lblTaAirFlow.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTaAirFlow.Location = New System.Drawing.Point(210, 12)
        Me.lblTaAirFlow.Name = "lblTaAirFlow"
        Me.lblTaAirFlow.Size = New System.Drawing.Size(163, 15)
        Me.lblTaAirFlow.TabIndex = 6
        Me.lblTaAirFlow.Text = "Ta: 25C     Airflow: 0 LFM"
        '
        'RockyR2EfficiencyResultCharts
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1167, 816)
        Me.Controls.Add(Me.lblTaAirFlow)
        Me.Controls.Add(Me.pnlData)
        Me.Controls.Add(Me.chtTotalEfficiencyTcase)
        Me.Controls.Add(Me.chtPlossFullPowerPercentage)
        Me.Controls.Add(Me.chtPlossFullPower)
        Me.Controls.Add(Me.chtOutputPowerPercentage)
        Me.MaximumSize = New System.Drawing.Size(1183, 854)
        Me.MinimumSize = New System.Drawing.Size(1183, 854)
        Me.Name = "RockyR2EfficiencyResultCharts"
        Me.Text = "Rocky R2 Efficiency Charts"
        CType(Me.chtPlossFullPowerPercentage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chtTotalEfficiencyTcase, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chtOutputPowerPercentage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chtPlossFullPower, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlData.ResumeLayout(False)
        Me.pnlData.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents chtPlossFullPowerPercentage As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents chtTotalEfficiencyTcase As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents chtOutputPowerPercentage As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents chtPlossFullPower As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtTempJunction As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtMaxOutputPower As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtPdiss As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtMaxDiss As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents pnlData As System.Windows.Forms.Panel
    Friend WithEvents lblTaAirFlow As System.Windows.Forms.Label
End Class
