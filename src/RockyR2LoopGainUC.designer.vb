Imports System.Windows.Forms.DataVisualization.Charting

Partial Class RockyR2LoopGainUC
    Inherits System.Windows.Forms.UserControl

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend1 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series1 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series2 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Me.tabLoopGain = New System.Windows.Forms.TabControl()
        Me.tabDesignInputs = New System.Windows.Forms.TabPage()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.cboVoutScaleFactor = New System.Windows.Forms.ComboBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.nudVinRipplePP = New System.Windows.Forms.NumericUpDown()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.txtMaxVoutTranUnderOvershoot = New System.Windows.Forms.TextBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.nudMaxVoutTranUnderOvershootRate = New System.Windows.Forms.NumericUpDown()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.nudILoadStepAmp = New System.Windows.Forms.NumericUpDown()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.nudVin = New System.Windows.Forms.NumericUpDown()
        Me.nudVout = New System.Windows.Forms.NumericUpDown()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.txtVoutRipplePP = New System.Windows.Forms.TextBox()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.txtVref = New System.Windows.Forms.TextBox()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.nudVoutRipplePPRate = New System.Windows.Forms.NumericUpDown()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.nudFsw = New System.Windows.Forms.NumericUpDown()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.nudIout = New System.Windows.Forms.NumericUpDown()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label70 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.nudInductanceAtLSAT = New System.Windows.Forms.NumericUpDown()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.nudSaturationCurrent = New System.Windows.Forms.NumericUpDown()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.nudDCR = New System.Windows.Forms.NumericUpDown()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.nudTolerance = New System.Windows.Forms.NumericUpDown()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.nudInductor = New System.Windows.Forms.NumericUpDown()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.txtRecommendedInductor = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.nudInductorRippleCurrentPercent = New System.Windows.Forms.NumericUpDown()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.tabLoadModel = New System.Windows.Forms.TabPage()
        Me.grpOutputCapSelection = New System.Windows.Forms.GroupBox()
        Me.nudCapacitor = New System.Windows.Forms.NumericUpDown()
        Me.lblCapacitor = New System.Windows.Forms.Label()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.nudRMB2 = New System.Windows.Forms.NumericUpDown()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.nudLMB2 = New System.Windows.Forms.NumericUpDown()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.nudRMB1 = New System.Windows.Forms.NumericUpDown()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.nudLMB1 = New System.Windows.Forms.NumericUpDown()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.nudType3Quantity = New System.Windows.Forms.NumericUpDown()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.nudESL3 = New System.Windows.Forms.NumericUpDown()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.nudESR3 = New System.Windows.Forms.NumericUpDown()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.nudCout3 = New System.Windows.Forms.NumericUpDown()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.grpType2 = New System.Windows.Forms.GroupBox()
        Me.nudType2Quantity = New System.Windows.Forms.NumericUpDown()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.nudESL2 = New System.Windows.Forms.NumericUpDown()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.nudESR2 = New System.Windows.Forms.NumericUpDown()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.nudCout2 = New System.Windows.Forms.NumericUpDown()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.grpType1 = New System.Windows.Forms.GroupBox()
        Me.nudType1Quantity = New System.Windows.Forms.NumericUpDown()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.nudESL1 = New System.Windows.Forms.NumericUpDown()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.nudESR1 = New System.Windows.Forms.NumericUpDown()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.nudCout1 = New System.Windows.Forms.NumericUpDown()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.tabBodePlot = New System.Windows.Forms.TabPage()
        Me.nudCrossoverFreq = New System.Windows.Forms.NumericUpDown()
        Me.chkUseRecommendedValues = New System.Windows.Forms.CheckBox()
        Me.grpUserDefinedPIController = New System.Windows.Forms.GroupBox()
        Me.txtUserBW = New System.Windows.Forms.TextBox()
        Me.txtUserPhaseMargin = New System.Windows.Forms.TextBox()
        Me.Label84 = New System.Windows.Forms.Label()
        Me.Label85 = New System.Windows.Forms.Label()
        Me.Label86 = New System.Windows.Forms.Label()
        Me.Label87 = New System.Windows.Forms.Label()
        Me.nudUserKp = New System.Windows.Forms.NumericUpDown()
        Me.nudUserKi = New System.Windows.Forms.NumericUpDown()
        Me.Label74 = New System.Windows.Forms.Label()
        Me.lblUserKiRegValueDB = New System.Windows.Forms.Label()
        Me.lblUserKpRegValueDB = New System.Windows.Forms.Label()
        Me.Label77 = New System.Windows.Forms.Label()
        Me.Label80 = New System.Windows.Forms.Label()
        Me.Label78 = New System.Windows.Forms.Label()
        Me.grpRecommendedPIController = New System.Windows.Forms.GroupBox()
        Me.txtRecBW = New System.Windows.Forms.TextBox()
        Me.txtRecPhaseMargin = New System.Windows.Forms.TextBox()
        Me.Label82 = New System.Windows.Forms.Label()
        Me.Label83 = New System.Windows.Forms.Label()
        Me.Label79 = New System.Windows.Forms.Label()
        Me.Label81 = New System.Windows.Forms.Label()
        Me.nudRecKp = New System.Windows.Forms.NumericUpDown()
        Me.nudRecKi = New System.Windows.Forms.NumericUpDown()
        Me.Label73 = New System.Windows.Forms.Label()
        Me.lblRecKiRegValueDB = New System.Windows.Forms.Label()
        Me.lblRecKpRegValueDB = New System.Windows.Forms.Label()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.tabPlot = New System.Windows.Forms.TabControl()
        Me.tabAtNoLoad = New System.Windows.Forms.TabPage()
        Me.chrtAtNoLoad = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.picLoadModel = New System.Windows.Forms.PictureBox()
        Me.tabLoopGain.SuspendLayout()
        Me.tabDesignInputs.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        CType(Me.nudVinRipplePP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudMaxVoutTranUnderOvershootRate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudILoadStepAmp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudVin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudVout, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudVoutRipplePPRate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudFsw, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudIout, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.nudInductanceAtLSAT, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSaturationCurrent, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudDCR, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudTolerance, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudInductor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudInductorRippleCurrentPercent, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabLoadModel.SuspendLayout()
        Me.grpOutputCapSelection.SuspendLayout()
        CType(Me.nudCapacitor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudRMB2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLMB2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudRMB1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLMB1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox7.SuspendLayout()
        CType(Me.nudType3Quantity, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudESL3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudESR3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudCout3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpType2.SuspendLayout()
        CType(Me.nudType2Quantity, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudESL2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudESR2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudCout2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpType1.SuspendLayout()
        CType(Me.nudType1Quantity, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudESL1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudESR1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudCout1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabBodePlot.SuspendLayout()
        CType(Me.nudCrossoverFreq, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpUserDefinedPIController.SuspendLayout()
        CType(Me.nudUserKp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudUserKi, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpRecommendedPIController.SuspendLayout()
        CType(Me.nudRecKp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudRecKi, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabPlot.SuspendLayout()
        Me.tabAtNoLoad.SuspendLayout()
        CType(Me.chrtAtNoLoad, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picLoadModel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tabLoopGain
        '
        Me.tabLoopGain.Controls.Add(Me.tabDesignInputs)
        Me.tabLoopGain.Controls.Add(Me.tabLoadModel)
        Me.tabLoopGain.Controls.Add(Me.tabBodePlot)
        Me.tabLoopGain.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabLoopGain.Location = New System.Drawing.Point(1, 0)
        Me.tabLoopGain.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.tabLoopGain.Name = "tabLoopGain"
        Me.tabLoopGain.SelectedIndex = 0
        Me.tabLoopGain.Size = New System.Drawing.Size(647, 663)
        Me.tabLoopGain.TabIndex = 931
        '
        'tabDesignInputs
        '
        Me.tabDesignInputs.BackColor = System.Drawing.Color.Beige
        Me.tabDesignInputs.Controls.Add(Me.GroupBox4)
        Me.tabDesignInputs.Controls.Add(Me.GroupBox1)
        Me.tabDesignInputs.Location = New System.Drawing.Point(4, 27)
        Me.tabDesignInputs.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.tabDesignInputs.Name = "tabDesignInputs"
        Me.tabDesignInputs.Size = New System.Drawing.Size(639, 632)
        Me.tabDesignInputs.TabIndex = 1
        Me.tabDesignInputs.Text = "Design Inputs"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label36)
        Me.GroupBox4.Controls.Add(Me.Label35)
        Me.GroupBox4.Controls.Add(Me.Label69)
        Me.GroupBox4.Controls.Add(Me.cboVoutScaleFactor)
        Me.GroupBox4.Controls.Add(Me.Label40)
        Me.GroupBox4.Controls.Add(Me.Label41)
        Me.GroupBox4.Controls.Add(Me.nudVinRipplePP)
        Me.GroupBox4.Controls.Add(Me.Label42)
        Me.GroupBox4.Controls.Add(Me.txtMaxVoutTranUnderOvershoot)
        Me.GroupBox4.Controls.Add(Me.Label43)
        Me.GroupBox4.Controls.Add(Me.nudMaxVoutTranUnderOvershootRate)
        Me.GroupBox4.Controls.Add(Me.Label44)
        Me.GroupBox4.Controls.Add(Me.Label45)
        Me.GroupBox4.Controls.Add(Me.Label46)
        Me.GroupBox4.Controls.Add(Me.nudILoadStepAmp)
        Me.GroupBox4.Controls.Add(Me.Label47)
        Me.GroupBox4.Controls.Add(Me.nudVin)
        Me.GroupBox4.Controls.Add(Me.nudVout)
        Me.GroupBox4.Controls.Add(Me.Label48)
        Me.GroupBox4.Controls.Add(Me.Label49)
        Me.GroupBox4.Controls.Add(Me.Label50)
        Me.GroupBox4.Controls.Add(Me.Label52)
        Me.GroupBox4.Controls.Add(Me.Label54)
        Me.GroupBox4.Controls.Add(Me.txtVoutRipplePP)
        Me.GroupBox4.Controls.Add(Me.Label55)
        Me.GroupBox4.Controls.Add(Me.txtVref)
        Me.GroupBox4.Controls.Add(Me.Label56)
        Me.GroupBox4.Controls.Add(Me.Label57)
        Me.GroupBox4.Controls.Add(Me.nudVoutRipplePPRate)
        Me.GroupBox4.Controls.Add(Me.Label58)
        Me.GroupBox4.Controls.Add(Me.Label59)
        Me.GroupBox4.Controls.Add(Me.nudFsw)
        Me.GroupBox4.Controls.Add(Me.Label61)
        Me.GroupBox4.Controls.Add(Me.Label62)
        Me.GroupBox4.Controls.Add(Me.nudIout)
        Me.GroupBox4.Controls.Add(Me.Label63)
        Me.GroupBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox4.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox4.Location = New System.Drawing.Point(11, 12)
        Me.GroupBox4.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox4.Size = New System.Drawing.Size(615, 330)
        Me.GroupBox4.TabIndex = 986
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Design Inputs"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label36.Location = New System.Drawing.Point(208, 97)
        Me.Label36.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(17, 18)
        Me.Label36.TabIndex = 1026
        Me.Label36.Text = "A"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label35.Location = New System.Drawing.Point(121, 148)
        Me.Label35.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(126, 18)
        Me.Label35.TabIndex = 1003
        Me.Label35.Text = "Vout Scale Factor"
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label69.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label69.Location = New System.Drawing.Point(208, 64)
        Me.Label69.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(17, 18)
        Me.Label69.TabIndex = 1025
        Me.Label69.Text = "V"
        '
        'cboVoutScaleFactor
        '
        Me.cboVoutScaleFactor.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboVoutScaleFactor.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cboVoutScaleFactor.FormattingEnabled = True
        Me.cboVoutScaleFactor.Items.AddRange(New Object() {"0.5", "1"})
        Me.cboVoutScaleFactor.Location = New System.Drawing.Point(261, 144)
        Me.cboVoutScaleFactor.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cboVoutScaleFactor.Name = "cboVoutScaleFactor"
        Me.cboVoutScaleFactor.Size = New System.Drawing.Size(63, 26)
        Me.cboVoutScaleFactor.TabIndex = 1024
        Me.cboVoutScaleFactor.Text = "1"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label40.Location = New System.Drawing.Point(343, 182)
        Me.Label40.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(30, 18)
        Me.Label40.TabIndex = 1021
        Me.Label40.Text = "mV"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label41.Location = New System.Drawing.Point(140, 182)
        Me.Label41.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(98, 18)
        Me.Label41.TabIndex = 1019
        Me.Label41.Text = "Vin ripple(p-p)"
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'nudVinRipplePP
        '
        Me.nudVinRipplePP.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudVinRipplePP.ForeColor = System.Drawing.SystemColors.ControlText
        Me.nudVinRipplePP.Location = New System.Drawing.Point(261, 180)
        Me.nudVinRipplePP.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.nudVinRipplePP.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nudVinRipplePP.Name = "nudVinRipplePP"
        Me.nudVinRipplePP.Size = New System.Drawing.Size(80, 24)
        Me.nudVinRipplePP.TabIndex = 1020
        Me.nudVinRipplePP.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudVinRipplePP.Value = New Decimal(New Integer() {120, 0, 0, 0})
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label42.Location = New System.Drawing.Point(436, 255)
        Me.Label42.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(30, 18)
        Me.Label42.TabIndex = 1018
        Me.Label42.Text = "mV"
        '
        'txtMaxVoutTranUnderOvershoot
        '
        Me.txtMaxVoutTranUnderOvershoot.Enabled = False
        Me.txtMaxVoutTranUnderOvershoot.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMaxVoutTranUnderOvershoot.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtMaxVoutTranUnderOvershoot.Location = New System.Drawing.Point(371, 251)
        Me.txtMaxVoutTranUnderOvershoot.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtMaxVoutTranUnderOvershoot.Name = "txtMaxVoutTranUnderOvershoot"
        Me.txtMaxVoutTranUnderOvershoot.Size = New System.Drawing.Size(60, 24)
        Me.txtMaxVoutTranUnderOvershoot.TabIndex = 1017
        Me.txtMaxVoutTranUnderOvershoot.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label43.Location = New System.Drawing.Point(343, 257)
        Me.Label43.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(21, 18)
        Me.Label43.TabIndex = 1016
        Me.Label43.Text = "%"
        '
        'nudMaxVoutTranUnderOvershootRate
        '
        Me.nudMaxVoutTranUnderOvershootRate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudMaxVoutTranUnderOvershootRate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.nudMaxVoutTranUnderOvershootRate.Location = New System.Drawing.Point(261, 251)
        Me.nudMaxVoutTranUnderOvershootRate.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.nudMaxVoutTranUnderOvershootRate.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.nudMaxVoutTranUnderOvershootRate.Name = "nudMaxVoutTranUnderOvershootRate"
        Me.nudMaxVoutTranUnderOvershootRate.Size = New System.Drawing.Size(80, 24)
        Me.nudMaxVoutTranUnderOvershootRate.TabIndex = 1015
        Me.nudMaxVoutTranUnderOvershootRate.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudMaxVoutTranUnderOvershootRate.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label44.Location = New System.Drawing.Point(80, 251)
        Me.Label44.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(160, 36)
        Me.Label44.TabIndex = 1014
        Me.Label44.Text = "Max Vout Transient " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Undershoot/Overshoot"
        Me.Label44.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label45.Location = New System.Drawing.Point(85, 96)
        Me.Label45.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(40, 17)
        Me.Label45.TabIndex = 1013
        Me.Label45.Text = "Load"
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label46.Location = New System.Drawing.Point(37, 92)
        Me.Label46.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(72, 36)
        Me.Label46.TabIndex = 1010
        Me.Label46.Text = "Step I" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Amplitude" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'nudILoadStepAmp
        '
        Me.nudILoadStepAmp.DecimalPlaces = 2
        Me.nudILoadStepAmp.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudILoadStepAmp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.nudILoadStepAmp.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.nudILoadStepAmp.Location = New System.Drawing.Point(128, 95)
        Me.nudILoadStepAmp.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.nudILoadStepAmp.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.nudILoadStepAmp.Name = "nudILoadStepAmp"
        Me.nudILoadStepAmp.Size = New System.Drawing.Size(80, 24)
        Me.nudILoadStepAmp.TabIndex = 1011
        Me.nudILoadStepAmp.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudILoadStepAmp.Value = New Decimal(New Integer() {12, 0, 0, 65536})
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label47.Location = New System.Drawing.Point(379, 97)
        Me.Label47.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(17, 18)
        Me.Label47.TabIndex = 1012
        Me.Label47.Text = "A"
        '
        'nudVin
        '
        Me.nudVin.DecimalPlaces = 2
        Me.nudVin.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudVin.ForeColor = System.Drawing.SystemColors.ControlText
        Me.nudVin.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.nudVin.Location = New System.Drawing.Point(127, 62)
        Me.nudVin.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.nudVin.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.nudVin.Name = "nudVin"
        Me.nudVin.Size = New System.Drawing.Size(80, 24)
        Me.nudVin.TabIndex = 986
        Me.nudVin.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudVin.Value = New Decimal(New Integer() {12, 0, 0, 0})
        '
        'nudVout
        '
        Me.nudVout.DecimalPlaces = 2
        Me.nudVout.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudVout.ForeColor = System.Drawing.SystemColors.ControlText
        Me.nudVout.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.nudVout.Location = New System.Drawing.Point(297, 62)
        Me.nudVout.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.nudVout.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.nudVout.Name = "nudVout"
        Me.nudVout.Size = New System.Drawing.Size(80, 24)
        Me.nudVout.TabIndex = 992
        Me.nudVout.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudVout.Value = New Decimal(New Integer() {100, 0, 0, 131072})
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label48.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label48.Location = New System.Drawing.Point(136, -22)
        Me.Label48.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(20, 19)
        Me.Label48.TabIndex = 993
        Me.Label48.Text = "V"
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label49.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label49.Location = New System.Drawing.Point(251, 64)
        Me.Label49.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(38, 18)
        Me.Label49.TabIndex = 991
        Me.Label49.Text = "Vout"
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label50.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label50.Location = New System.Drawing.Point(89, 64)
        Me.Label50.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(28, 18)
        Me.Label50.TabIndex = 985
        Me.Label50.Text = "Vin"
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label52.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label52.Location = New System.Drawing.Point(377, 64)
        Me.Label52.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(17, 18)
        Me.Label52.TabIndex = 994
        Me.Label52.Text = "V"
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label54.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label54.Location = New System.Drawing.Point(435, 218)
        Me.Label54.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(51, 18)
        Me.Label54.TabIndex = 1009
        Me.Label54.Text = "mVp-p"
        '
        'txtVoutRipplePP
        '
        Me.txtVoutRipplePP.Enabled = False
        Me.txtVoutRipplePP.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVoutRipplePP.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtVoutRipplePP.Location = New System.Drawing.Point(371, 217)
        Me.txtVoutRipplePP.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtVoutRipplePP.Name = "txtVoutRipplePP"
        Me.txtVoutRipplePP.Size = New System.Drawing.Size(60, 24)
        Me.txtVoutRipplePP.TabIndex = 1008
        Me.txtVoutRipplePP.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label55.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label55.Location = New System.Drawing.Point(343, 218)
        Me.Label55.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(21, 18)
        Me.Label55.TabIndex = 1007
        Me.Label55.Text = "%"
        '
        'txtVref
        '
        Me.txtVref.Enabled = False
        Me.txtVref.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVref.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtVref.Location = New System.Drawing.Point(388, 144)
        Me.txtVref.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtVref.Name = "txtVref"
        Me.txtVref.Size = New System.Drawing.Size(63, 24)
        Me.txtVref.TabIndex = 997
        Me.txtVref.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label56.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label56.Location = New System.Drawing.Point(131, 215)
        Me.Label56.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(108, 18)
        Me.Label56.TabIndex = 1005
        Me.Label56.Text = "Vout ripple(p-p)"
        Me.Label56.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label57.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label57.Location = New System.Drawing.Point(336, 148)
        Me.Label57.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(34, 18)
        Me.Label57.TabIndex = 996
        Me.Label57.Text = "Vref"
        '
        'nudVoutRipplePPRate
        '
        Me.nudVoutRipplePPRate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudVoutRipplePPRate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.nudVoutRipplePPRate.Location = New System.Drawing.Point(261, 215)
        Me.nudVoutRipplePPRate.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.nudVoutRipplePPRate.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.nudVoutRipplePPRate.Name = "nudVoutRipplePPRate"
        Me.nudVoutRipplePPRate.Size = New System.Drawing.Size(80, 24)
        Me.nudVoutRipplePPRate.TabIndex = 1006
        Me.nudVoutRipplePPRate.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudVoutRipplePPRate.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label58.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label58.Location = New System.Drawing.Point(452, 148)
        Me.Label58.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(17, 18)
        Me.Label58.TabIndex = 998
        Me.Label58.Text = "V"
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label59.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label59.Location = New System.Drawing.Point(409, 64)
        Me.Label59.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(36, 18)
        Me.Label59.TabIndex = 1002
        Me.Label59.Text = "Fsw"
        '
        'nudFsw
        '
        Me.nudFsw.Enabled = False
        Me.nudFsw.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudFsw.ForeColor = System.Drawing.SystemColors.ControlText
        Me.nudFsw.Location = New System.Drawing.Point(456, 62)
        Me.nudFsw.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.nudFsw.Maximum = New Decimal(New Integer() {3000, 0, 0, 0})
        Me.nudFsw.Name = "nudFsw"
        Me.nudFsw.Size = New System.Drawing.Size(80, 24)
        Me.nudFsw.TabIndex = 1003
        Me.nudFsw.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudFsw.Value = New Decimal(New Integer() {800, 0, 0, 0})
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label61.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label61.Location = New System.Drawing.Point(536, 64)
        Me.Label61.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(37, 18)
        Me.Label61.TabIndex = 1004
        Me.Label61.Text = "KHz"
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label62.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label62.Location = New System.Drawing.Point(253, 97)
        Me.Label62.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(32, 18)
        Me.Label62.TabIndex = 999
        Me.Label62.Text = "Iout"
        '
        'nudIout
        '
        Me.nudIout.DecimalPlaces = 2
        Me.nudIout.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudIout.ForeColor = System.Drawing.SystemColors.ControlText
        Me.nudIout.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.nudIout.Location = New System.Drawing.Point(297, 95)
        Me.nudIout.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.nudIout.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.nudIout.Name = "nudIout"
        Me.nudIout.Size = New System.Drawing.Size(80, 24)
        Me.nudIout.TabIndex = 1000
        Me.nudIout.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudIout.Value = New Decimal(New Integer() {4, 0, 0, 0})
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label63.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label63.Location = New System.Drawing.Point(571, -18)
        Me.Label63.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(20, 19)
        Me.Label63.TabIndex = 1001
        Me.Label63.Text = "A"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.GroupBox2)
        Me.GroupBox1.Controls.Add(Me.txtRecommendedInductor)
        Me.GroupBox1.Controls.Add(Me.Label26)
        Me.GroupBox1.Controls.Add(Me.Label27)
        Me.GroupBox1.Controls.Add(Me.Label25)
        Me.GroupBox1.Controls.Add(Me.nudInductorRippleCurrentPercent)
        Me.GroupBox1.Controls.Add(Me.Label24)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox1.Location = New System.Drawing.Point(11, 350)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox1.Size = New System.Drawing.Size(612, 251)
        Me.GroupBox1.TabIndex = 985
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Inductor Selection"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label33)
        Me.GroupBox2.Controls.Add(Me.Label70)
        Me.GroupBox2.Controls.Add(Me.Label38)
        Me.GroupBox2.Controls.Add(Me.nudInductanceAtLSAT)
        Me.GroupBox2.Controls.Add(Me.Label37)
        Me.GroupBox2.Controls.Add(Me.nudSaturationCurrent)
        Me.GroupBox2.Controls.Add(Me.Label34)
        Me.GroupBox2.Controls.Add(Me.nudDCR)
        Me.GroupBox2.Controls.Add(Me.Label32)
        Me.GroupBox2.Controls.Add(Me.nudTolerance)
        Me.GroupBox2.Controls.Add(Me.Label30)
        Me.GroupBox2.Controls.Add(Me.Label31)
        Me.GroupBox2.Controls.Add(Me.nudInductor)
        Me.GroupBox2.Controls.Add(Me.Label28)
        Me.GroupBox2.Controls.Add(Me.Label29)
        Me.GroupBox2.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox2.Location = New System.Drawing.Point(228, 17)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox2.Size = New System.Drawing.Size(367, 226)
        Me.GroupBox2.TabIndex = 990
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Enter Inductor Values"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label33.Location = New System.Drawing.Point(139, 107)
        Me.Label33.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(41, 18)
        Me.Label33.TabIndex = 1002
        Me.Label33.Tag = ""
        Me.Label33.Text = "DCR" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label70.Location = New System.Drawing.Point(59, 178)
        Me.Label70.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(127, 18)
        Me.Label70.TabIndex = 1001
        Me.Label70.Tag = ""
        Me.Label70.Text = "Inductance at Lsat"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label38.Location = New System.Drawing.Point(59, 143)
        Me.Label38.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(128, 18)
        Me.Label38.TabIndex = 1000
        Me.Label38.Tag = ""
        Me.Label38.Text = "Saturation Current"
        '
        'nudInductanceAtLSAT
        '
        Me.nudInductanceAtLSAT.DecimalPlaces = 2
        Me.nudInductanceAtLSAT.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudInductanceAtLSAT.ForeColor = System.Drawing.SystemColors.ControlText
        Me.nudInductanceAtLSAT.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.nudInductanceAtLSAT.Location = New System.Drawing.Point(208, 176)
        Me.nudInductanceAtLSAT.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.nudInductanceAtLSAT.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.nudInductanceAtLSAT.Name = "nudInductanceAtLSAT"
        Me.nudInductanceAtLSAT.Size = New System.Drawing.Size(79, 24)
        Me.nudInductanceAtLSAT.TabIndex = 998
        Me.nudInductanceAtLSAT.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudInductanceAtLSAT.Value = New Decimal(New Integer() {7, 0, 0, 65536})
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label37.Location = New System.Drawing.Point(289, 178)
        Me.Label37.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(27, 18)
        Me.Label37.TabIndex = 999
        Me.Label37.Text = "uH"
        '
        'nudSaturationCurrent
        '
        Me.nudSaturationCurrent.DecimalPlaces = 2
        Me.nudSaturationCurrent.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudSaturationCurrent.ForeColor = System.Drawing.SystemColors.ControlText
        Me.nudSaturationCurrent.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.nudSaturationCurrent.Location = New System.Drawing.Point(208, 140)
        Me.nudSaturationCurrent.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.nudSaturationCurrent.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.nudSaturationCurrent.Name = "nudSaturationCurrent"
        Me.nudSaturationCurrent.Size = New System.Drawing.Size(79, 24)
        Me.nudSaturationCurrent.TabIndex = 995
        Me.nudSaturationCurrent.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudSaturationCurrent.Value = New Decimal(New Integer() {6, 0, 0, 0})
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label34.Location = New System.Drawing.Point(289, 143)
        Me.Label34.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(17, 18)
        Me.Label34.TabIndex = 996
        Me.Label34.Text = "A"
        '
        'nudDCR
        '
        Me.nudDCR.DecimalPlaces = 1
        Me.nudDCR.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudDCR.ForeColor = System.Drawing.SystemColors.ControlText
        Me.nudDCR.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudDCR.Location = New System.Drawing.Point(208, 105)
        Me.nudDCR.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.nudDCR.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.nudDCR.Name = "nudDCR"
        Me.nudDCR.Size = New System.Drawing.Size(79, 24)
        Me.nudDCR.TabIndex = 992
        Me.nudDCR.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudDCR.Value = New Decimal(New Integer() {13, 0, 0, 0})
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label32.Location = New System.Drawing.Point(289, 107)
        Me.Label32.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(33, 18)
        Me.Label32.TabIndex = 993
        Me.Label32.Text = "mΩ"
        '
        'nudTolerance
        '
        Me.nudTolerance.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudTolerance.ForeColor = System.Drawing.SystemColors.ControlText
        Me.nudTolerance.Location = New System.Drawing.Point(208, 69)
        Me.nudTolerance.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.nudTolerance.Name = "nudTolerance"
        Me.nudTolerance.Size = New System.Drawing.Size(79, 24)
        Me.nudTolerance.TabIndex = 989
        Me.nudTolerance.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudTolerance.Value = New Decimal(New Integer() {20, 0, 0, 0})
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label30.Location = New System.Drawing.Point(289, 71)
        Me.Label30.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(21, 18)
        Me.Label30.TabIndex = 990
        Me.Label30.Text = "%"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label31.Location = New System.Drawing.Point(119, 71)
        Me.Label31.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(74, 18)
        Me.Label31.TabIndex = 991
        Me.Label31.Text = "Tolerance"
        '
        'nudInductor
        '
        Me.nudInductor.DecimalPlaces = 2
        Me.nudInductor.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudInductor.ForeColor = System.Drawing.SystemColors.ControlText
        Me.nudInductor.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.nudInductor.Location = New System.Drawing.Point(208, 33)
        Me.nudInductor.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.nudInductor.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.nudInductor.Name = "nudInductor"
        Me.nudInductor.Size = New System.Drawing.Size(79, 24)
        Me.nudInductor.TabIndex = 952
        Me.nudInductor.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudInductor.Value = New Decimal(New Integer() {100, 0, 0, 131072})
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label28.Location = New System.Drawing.Point(289, 36)
        Me.Label28.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(27, 18)
        Me.Label28.TabIndex = 953
        Me.Label28.Text = "uH"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label29.Location = New System.Drawing.Point(132, 36)
        Me.Label29.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(61, 18)
        Me.Label29.TabIndex = 988
        Me.Label29.Text = "Inductor"
        '
        'txtRecommendedInductor
        '
        Me.txtRecommendedInductor.Enabled = False
        Me.txtRecommendedInductor.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRecommendedInductor.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtRecommendedInductor.Location = New System.Drawing.Point(80, 174)
        Me.txtRecommendedInductor.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtRecommendedInductor.Name = "txtRecommendedInductor"
        Me.txtRecommendedInductor.Size = New System.Drawing.Size(63, 24)
        Me.txtRecommendedInductor.TabIndex = 988
        Me.txtRecommendedInductor.Text = "0.87"
        Me.txtRecommendedInductor.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label26.Location = New System.Drawing.Point(51, 133)
        Me.Label26.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(114, 36)
        Me.Label26.TabIndex = 987
        Me.Label26.Text = "Recommended " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Inducator"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label27.Location = New System.Drawing.Point(147, 177)
        Me.Label27.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(27, 18)
        Me.Label27.TabIndex = 989
        Me.Label27.Text = "uH"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label25.Location = New System.Drawing.Point(148, 78)
        Me.Label25.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(21, 18)
        Me.Label25.TabIndex = 986
        Me.Label25.Text = "%"
        '
        'nudInductorRippleCurrentPercent
        '
        Me.nudInductorRippleCurrentPercent.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudInductorRippleCurrentPercent.ForeColor = System.Drawing.SystemColors.ControlText
        Me.nudInductorRippleCurrentPercent.Location = New System.Drawing.Point(80, 75)
        Me.nudInductorRippleCurrentPercent.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.nudInductorRippleCurrentPercent.Name = "nudInductorRippleCurrentPercent"
        Me.nudInductorRippleCurrentPercent.Size = New System.Drawing.Size(64, 24)
        Me.nudInductorRippleCurrentPercent.TabIndex = 986
        Me.nudInductorRippleCurrentPercent.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudInductorRippleCurrentPercent.Value = New Decimal(New Integer() {33, 0, 0, 0})
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label24.Location = New System.Drawing.Point(28, 34)
        Me.Label24.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(136, 36)
        Me.Label24.TabIndex = 975
        Me.Label24.Text = "Inductor Ripple " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Current Percentage"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'tabLoadModel
        '
        Me.tabLoadModel.BackColor = System.Drawing.Color.Beige
        Me.tabLoadModel.Controls.Add(Me.picLoadModel)
        Me.tabLoadModel.Controls.Add(Me.grpOutputCapSelection)
        Me.tabLoadModel.Location = New System.Drawing.Point(4, 27)
        Me.tabLoadModel.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.tabLoadModel.Name = "tabLoadModel"
        Me.tabLoadModel.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.tabLoadModel.Size = New System.Drawing.Size(639, 632)
        Me.tabLoadModel.TabIndex = 0
        Me.tabLoadModel.Text = "Load Model"
        '
        'grpOutputCapSelection
        '
        Me.grpOutputCapSelection.Controls.Add(Me.nudCapacitor)
        Me.grpOutputCapSelection.Controls.Add(Me.lblCapacitor)
        Me.grpOutputCapSelection.Controls.Add(Me.Label51)
        Me.grpOutputCapSelection.Controls.Add(Me.nudRMB2)
        Me.grpOutputCapSelection.Controls.Add(Me.Label65)
        Me.grpOutputCapSelection.Controls.Add(Me.Label66)
        Me.grpOutputCapSelection.Controls.Add(Me.nudLMB2)
        Me.grpOutputCapSelection.Controls.Add(Me.Label67)
        Me.grpOutputCapSelection.Controls.Add(Me.Label68)
        Me.grpOutputCapSelection.Controls.Add(Me.nudRMB1)
        Me.grpOutputCapSelection.Controls.Add(Me.Label60)
        Me.grpOutputCapSelection.Controls.Add(Me.Label64)
        Me.grpOutputCapSelection.Controls.Add(Me.nudLMB1)
        Me.grpOutputCapSelection.Controls.Add(Me.Label22)
        Me.grpOutputCapSelection.Controls.Add(Me.GroupBox7)
        Me.grpOutputCapSelection.Controls.Add(Me.Label23)
        Me.grpOutputCapSelection.Controls.Add(Me.grpType2)
        Me.grpOutputCapSelection.Controls.Add(Me.grpType1)
        Me.grpOutputCapSelection.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpOutputCapSelection.ForeColor = System.Drawing.Color.Blue
        Me.grpOutputCapSelection.Location = New System.Drawing.Point(8, 347)
        Me.grpOutputCapSelection.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.grpOutputCapSelection.Name = "grpOutputCapSelection"
        Me.grpOutputCapSelection.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.grpOutputCapSelection.Size = New System.Drawing.Size(620, 272)
        Me.grpOutputCapSelection.TabIndex = 936
        Me.grpOutputCapSelection.TabStop = False
        Me.grpOutputCapSelection.Text = "Output Capacitors Selection"
        '
        'nudCapacitor
        '
        Me.nudCapacitor.DecimalPlaces = 1
        Me.nudCapacitor.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudCapacitor.ForeColor = System.Drawing.SystemColors.ControlText
        Me.nudCapacitor.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudCapacitor.Location = New System.Drawing.Point(503, 30)
        Me.nudCapacitor.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.nudCapacitor.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.nudCapacitor.Name = "nudCapacitor"
        Me.nudCapacitor.Size = New System.Drawing.Size(71, 24)
        Me.nudCapacitor.TabIndex = 1019
        Me.nudCapacitor.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudCapacitor.Value = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.nudCapacitor.Visible = False
        '
        'lblCapacitor
        '
        Me.lblCapacitor.AutoSize = True
        Me.lblCapacitor.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCapacitor.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCapacitor.Location = New System.Drawing.Point(576, 34)
        Me.lblCapacitor.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblCapacitor.Name = "lblCapacitor"
        Me.lblCapacitor.Size = New System.Drawing.Size(25, 18)
        Me.lblCapacitor.TabIndex = 1020
        Me.lblCapacitor.Text = "uF"
        Me.lblCapacitor.Visible = False
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label51.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label51.Location = New System.Drawing.Point(421, 32)
        Me.Label51.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(72, 18)
        Me.Label51.TabIndex = 1021
        Me.Label51.Text = "Total Cap"
        Me.Label51.Visible = False
        '
        'nudRMB2
        '
        Me.nudRMB2.DecimalPlaces = 1
        Me.nudRMB2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudRMB2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.nudRMB2.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudRMB2.Location = New System.Drawing.Point(303, 65)
        Me.nudRMB2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.nudRMB2.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.nudRMB2.Name = "nudRMB2"
        Me.nudRMB2.Size = New System.Drawing.Size(71, 24)
        Me.nudRMB2.TabIndex = 1016
        Me.nudRMB2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudRMB2.Value = New Decimal(New Integer() {5, 0, 0, 65536})
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label65.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label65.Location = New System.Drawing.Point(376, 70)
        Me.Label65.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(33, 18)
        Me.Label65.TabIndex = 1017
        Me.Label65.Text = "mΩ"
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label66.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label66.Location = New System.Drawing.Point(248, 68)
        Me.Label66.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(50, 18)
        Me.Label66.TabIndex = 1018
        Me.Label66.Text = "RMB2"
        '
        'nudLMB2
        '
        Me.nudLMB2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudLMB2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.nudLMB2.Location = New System.Drawing.Point(103, 65)
        Me.nudLMB2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.nudLMB2.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.nudLMB2.Name = "nudLMB2"
        Me.nudLMB2.Size = New System.Drawing.Size(71, 24)
        Me.nudLMB2.TabIndex = 1013
        Me.nudLMB2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLMB2.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label67.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label67.Location = New System.Drawing.Point(176, 70)
        Me.Label67.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(27, 18)
        Me.Label67.TabIndex = 1014
        Me.Label67.Text = "nH"
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label68.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label68.Location = New System.Drawing.Point(48, 68)
        Me.Label68.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(47, 18)
        Me.Label68.TabIndex = 1015
        Me.Label68.Text = "LMB2"
        '
        'nudRMB1
        '
        Me.nudRMB1.DecimalPlaces = 1
        Me.nudRMB1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudRMB1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.nudRMB1.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudRMB1.Location = New System.Drawing.Point(303, 30)
        Me.nudRMB1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.nudRMB1.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.nudRMB1.Name = "nudRMB1"
        Me.nudRMB1.Size = New System.Drawing.Size(71, 24)
        Me.nudRMB1.TabIndex = 1010
        Me.nudRMB1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudRMB1.Value = New Decimal(New Integer() {5, 0, 0, 65536})
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label60.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label60.Location = New System.Drawing.Point(376, 34)
        Me.Label60.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(33, 18)
        Me.Label60.TabIndex = 1011
        Me.Label60.Text = "mΩ"
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label64.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label64.Location = New System.Drawing.Point(248, 32)
        Me.Label64.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(50, 18)
        Me.Label64.TabIndex = 1012
        Me.Label64.Text = "RMB1"
        '
        'nudLMB1
        '
        Me.nudLMB1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudLMB1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.nudLMB1.Location = New System.Drawing.Point(103, 30)
        Me.nudLMB1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.nudLMB1.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.nudLMB1.Name = "nudLMB1"
        Me.nudLMB1.Size = New System.Drawing.Size(71, 24)
        Me.nudLMB1.TabIndex = 1007
        Me.nudLMB1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLMB1.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label22.Location = New System.Drawing.Point(176, 34)
        Me.Label22.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(27, 18)
        Me.Label22.TabIndex = 1008
        Me.Label22.Text = "nH"
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.nudType3Quantity)
        Me.GroupBox7.Controls.Add(Me.Label15)
        Me.GroupBox7.Controls.Add(Me.nudESL3)
        Me.GroupBox7.Controls.Add(Me.Label16)
        Me.GroupBox7.Controls.Add(Me.Label17)
        Me.GroupBox7.Controls.Add(Me.nudESR3)
        Me.GroupBox7.Controls.Add(Me.Label18)
        Me.GroupBox7.Controls.Add(Me.Label19)
        Me.GroupBox7.Controls.Add(Me.nudCout3)
        Me.GroupBox7.Controls.Add(Me.Label20)
        Me.GroupBox7.Controls.Add(Me.Label21)
        Me.GroupBox7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox7.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox7.Location = New System.Drawing.Point(419, 102)
        Me.GroupBox7.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox7.Size = New System.Drawing.Size(193, 161)
        Me.GroupBox7.TabIndex = 2
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Type 3"
        '
        'nudType3Quantity
        '
        Me.nudType3Quantity.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudType3Quantity.ForeColor = System.Drawing.SystemColors.ControlText
        Me.nudType3Quantity.Location = New System.Drawing.Point(84, 127)
        Me.nudType3Quantity.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.nudType3Quantity.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nudType3Quantity.Name = "nudType3Quantity"
        Me.nudType3Quantity.Size = New System.Drawing.Size(71, 24)
        Me.nudType3Quantity.TabIndex = 1016
        Me.nudType3Quantity.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudType3Quantity.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(13, 129)
        Me.Label15.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(62, 18)
        Me.Label15.TabIndex = 1017
        Me.Label15.Text = "Quantity"
        '
        'nudESL3
        '
        Me.nudESL3.DecimalPlaces = 2
        Me.nudESL3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudESL3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.nudESL3.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.nudESL3.Location = New System.Drawing.Point(84, 91)
        Me.nudESL3.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.nudESL3.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.nudESL3.Name = "nudESL3"
        Me.nudESL3.Size = New System.Drawing.Size(71, 24)
        Me.nudESL3.TabIndex = 1013
        Me.nudESL3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudESL3.Value = New Decimal(New Integer() {3, 0, 0, 131072})
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(155, 95)
        Me.Label16.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(27, 18)
        Me.Label16.TabIndex = 1014
        Me.Label16.Text = "nH"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label17.Location = New System.Drawing.Point(32, 96)
        Me.Label17.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(44, 18)
        Me.Label17.TabIndex = 1015
        Me.Label17.Text = "ESL3"
        '
        'nudESR3
        '
        Me.nudESR3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudESR3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.nudESR3.Location = New System.Drawing.Point(84, 55)
        Me.nudESR3.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.nudESR3.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.nudESR3.Name = "nudESR3"
        Me.nudESR3.Size = New System.Drawing.Size(71, 24)
        Me.nudESR3.TabIndex = 1010
        Me.nudESR3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudESR3.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label18.Location = New System.Drawing.Point(157, 60)
        Me.Label18.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(33, 18)
        Me.Label18.TabIndex = 1011
        Me.Label18.Text = "mΩ"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label19.Location = New System.Drawing.Point(29, 60)
        Me.Label19.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(47, 18)
        Me.Label19.TabIndex = 1012
        Me.Label19.Text = "ESR3"
        '
        'nudCout3
        '
        Me.nudCout3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudCout3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.nudCout3.Location = New System.Drawing.Point(84, 20)
        Me.nudCout3.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.nudCout3.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.nudCout3.Name = "nudCout3"
        Me.nudCout3.Size = New System.Drawing.Size(71, 24)
        Me.nudCout3.TabIndex = 1007
        Me.nudCout3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudCout3.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label20.Location = New System.Drawing.Point(157, 25)
        Me.Label20.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(25, 18)
        Me.Label20.TabIndex = 1008
        Me.Label20.Text = "uF"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label21.Location = New System.Drawing.Point(29, 25)
        Me.Label21.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(48, 18)
        Me.Label21.TabIndex = 1009
        Me.Label21.Text = "Cout3"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label23.Location = New System.Drawing.Point(48, 32)
        Me.Label23.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(47, 18)
        Me.Label23.TabIndex = 1009
        Me.Label23.Text = "LMB1"
        '
        'grpType2
        '
        Me.grpType2.Controls.Add(Me.nudType2Quantity)
        Me.grpType2.Controls.Add(Me.Label7)
        Me.grpType2.Controls.Add(Me.nudESL2)
        Me.grpType2.Controls.Add(Me.Label9)
        Me.grpType2.Controls.Add(Me.Label10)
        Me.grpType2.Controls.Add(Me.nudESR2)
        Me.grpType2.Controls.Add(Me.Label11)
        Me.grpType2.Controls.Add(Me.Label12)
        Me.grpType2.Controls.Add(Me.nudCout2)
        Me.grpType2.Controls.Add(Me.Label13)
        Me.grpType2.Controls.Add(Me.Label14)
        Me.grpType2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpType2.ForeColor = System.Drawing.Color.Blue
        Me.grpType2.Location = New System.Drawing.Point(217, 102)
        Me.grpType2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.grpType2.Name = "grpType2"
        Me.grpType2.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.grpType2.Size = New System.Drawing.Size(193, 161)
        Me.grpType2.TabIndex = 1
        Me.grpType2.TabStop = False
        Me.grpType2.Text = "Type 2"
        '
        'nudType2Quantity
        '
        Me.nudType2Quantity.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudType2Quantity.ForeColor = System.Drawing.SystemColors.ControlText
        Me.nudType2Quantity.Location = New System.Drawing.Point(85, 127)
        Me.nudType2Quantity.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.nudType2Quantity.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nudType2Quantity.Name = "nudType2Quantity"
        Me.nudType2Quantity.Size = New System.Drawing.Size(71, 24)
        Me.nudType2Quantity.TabIndex = 1016
        Me.nudType2Quantity.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudType2Quantity.Value = New Decimal(New Integer() {6, 0, 0, 0})
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(15, 129)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(62, 18)
        Me.Label7.TabIndex = 1017
        Me.Label7.Text = "Quantity"
        '
        'nudESL2
        '
        Me.nudESL2.DecimalPlaces = 2
        Me.nudESL2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudESL2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.nudESL2.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.nudESL2.Location = New System.Drawing.Point(85, 91)
        Me.nudESL2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.nudESL2.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.nudESL2.Name = "nudESL2"
        Me.nudESL2.Size = New System.Drawing.Size(71, 24)
        Me.nudESL2.TabIndex = 1013
        Me.nudESL2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudESL2.Value = New Decimal(New Integer() {4, 0, 0, 65536})
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(159, 96)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(27, 18)
        Me.Label9.TabIndex = 1014
        Me.Label9.Text = "nH"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(33, 96)
        Me.Label10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(44, 18)
        Me.Label10.TabIndex = 1015
        Me.Label10.Text = "ESL2"
        '
        'nudESR2
        '
        Me.nudESR2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudESR2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.nudESR2.Location = New System.Drawing.Point(85, 55)
        Me.nudESR2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.nudESR2.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.nudESR2.Name = "nudESR2"
        Me.nudESR2.Size = New System.Drawing.Size(71, 24)
        Me.nudESR2.TabIndex = 1010
        Me.nudESR2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudESR2.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(159, 60)
        Me.Label11.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(33, 18)
        Me.Label11.TabIndex = 1011
        Me.Label11.Text = "mΩ"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(31, 60)
        Me.Label12.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(47, 18)
        Me.Label12.TabIndex = 1012
        Me.Label12.Text = "ESR2"
        '
        'nudCout2
        '
        Me.nudCout2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudCout2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.nudCout2.Location = New System.Drawing.Point(85, 20)
        Me.nudCout2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.nudCout2.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.nudCout2.Name = "nudCout2"
        Me.nudCout2.Size = New System.Drawing.Size(71, 24)
        Me.nudCout2.TabIndex = 1007
        Me.nudCout2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudCout2.Value = New Decimal(New Integer() {11, 0, 0, 0})
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(159, 25)
        Me.Label13.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(25, 18)
        Me.Label13.TabIndex = 1008
        Me.Label13.Text = "uF"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(31, 25)
        Me.Label14.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(48, 18)
        Me.Label14.TabIndex = 1009
        Me.Label14.Text = "Cout2"
        '
        'grpType1
        '
        Me.grpType1.Controls.Add(Me.nudType1Quantity)
        Me.grpType1.Controls.Add(Me.Label8)
        Me.grpType1.Controls.Add(Me.nudESL1)
        Me.grpType1.Controls.Add(Me.Label5)
        Me.grpType1.Controls.Add(Me.Label6)
        Me.grpType1.Controls.Add(Me.nudESR1)
        Me.grpType1.Controls.Add(Me.Label3)
        Me.grpType1.Controls.Add(Me.Label4)
        Me.grpType1.Controls.Add(Me.nudCout1)
        Me.grpType1.Controls.Add(Me.Label1)
        Me.grpType1.Controls.Add(Me.Label2)
        Me.grpType1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpType1.ForeColor = System.Drawing.Color.Blue
        Me.grpType1.Location = New System.Drawing.Point(8, 101)
        Me.grpType1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.grpType1.Name = "grpType1"
        Me.grpType1.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.grpType1.Size = New System.Drawing.Size(201, 161)
        Me.grpType1.TabIndex = 0
        Me.grpType1.TabStop = False
        Me.grpType1.Text = "Type 1"
        '
        'nudType1Quantity
        '
        Me.nudType1Quantity.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudType1Quantity.ForeColor = System.Drawing.SystemColors.ControlText
        Me.nudType1Quantity.Location = New System.Drawing.Point(91, 127)
        Me.nudType1Quantity.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.nudType1Quantity.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nudType1Quantity.Name = "nudType1Quantity"
        Me.nudType1Quantity.Size = New System.Drawing.Size(71, 24)
        Me.nudType1Quantity.TabIndex = 1004
        Me.nudType1Quantity.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudType1Quantity.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(20, 130)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(62, 18)
        Me.Label8.TabIndex = 1006
        Me.Label8.Text = "Quantity"
        '
        'nudESL1
        '
        Me.nudESL1.DecimalPlaces = 2
        Me.nudESL1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudESL1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.nudESL1.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.nudESL1.Location = New System.Drawing.Point(91, 91)
        Me.nudESL1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.nudESL1.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.nudESL1.Name = "nudESL1"
        Me.nudESL1.Size = New System.Drawing.Size(71, 24)
        Me.nudESL1.TabIndex = 1001
        Me.nudESL1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudESL1.Value = New Decimal(New Integer() {5, 0, 0, 65536})
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(164, 96)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(27, 18)
        Me.Label5.TabIndex = 1002
        Me.Label5.Text = "nH"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(39, 96)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(44, 18)
        Me.Label6.TabIndex = 1003
        Me.Label6.Text = "ESL1"
        '
        'nudESR1
        '
        Me.nudESR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudESR1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.nudESR1.Location = New System.Drawing.Point(91, 55)
        Me.nudESR1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.nudESR1.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.nudESR1.Name = "nudESR1"
        Me.nudESR1.Size = New System.Drawing.Size(71, 24)
        Me.nudESR1.TabIndex = 998
        Me.nudESR1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudESR1.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(164, 60)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(33, 18)
        Me.Label3.TabIndex = 999
        Me.Label3.Text = "mΩ"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(36, 60)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(47, 18)
        Me.Label4.TabIndex = 1000
        Me.Label4.Text = "ESR1"
        '
        'nudCout1
        '
        Me.nudCout1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudCout1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.nudCout1.Location = New System.Drawing.Point(91, 20)
        Me.nudCout1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.nudCout1.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.nudCout1.Name = "nudCout1"
        Me.nudCout1.Size = New System.Drawing.Size(71, 24)
        Me.nudCout1.TabIndex = 995
        Me.nudCout1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudCout1.Value = New Decimal(New Integer() {25, 0, 0, 0})
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(164, 25)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(25, 18)
        Me.Label1.TabIndex = 996
        Me.Label1.Text = "uF"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(36, 25)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(48, 18)
        Me.Label2.TabIndex = 997
        Me.Label2.Text = "Cout1"
        '
        'tabBodePlot
        '
        Me.tabBodePlot.BackColor = System.Drawing.Color.Beige
        Me.tabBodePlot.Controls.Add(Me.nudCrossoverFreq)
        Me.tabBodePlot.Controls.Add(Me.chkUseRecommendedValues)
        Me.tabBodePlot.Controls.Add(Me.grpUserDefinedPIController)
        Me.tabBodePlot.Controls.Add(Me.Label80)
        Me.tabBodePlot.Controls.Add(Me.Label78)
        Me.tabBodePlot.Controls.Add(Me.grpRecommendedPIController)
        Me.tabBodePlot.Controls.Add(Me.tabPlot)
        Me.tabBodePlot.Location = New System.Drawing.Point(4, 27)
        Me.tabBodePlot.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.tabBodePlot.Name = "tabBodePlot"
        Me.tabBodePlot.Size = New System.Drawing.Size(639, 632)
        Me.tabBodePlot.TabIndex = 2
        Me.tabBodePlot.Text = "Bode Plot"
        '
        'nudCrossoverFreq
        '
        Me.nudCrossoverFreq.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudCrossoverFreq.ForeColor = System.Drawing.SystemColors.ControlText
        Me.nudCrossoverFreq.Location = New System.Drawing.Point(467, 362)
        Me.nudCrossoverFreq.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.nudCrossoverFreq.Name = "nudCrossoverFreq"
        Me.nudCrossoverFreq.Size = New System.Drawing.Size(71, 24)
        Me.nudCrossoverFreq.TabIndex = 1022
        Me.nudCrossoverFreq.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudCrossoverFreq.Value = New Decimal(New Integer() {60, 0, 0, 0})
        '
        'chkUseRecommendedValues
        '
        Me.chkUseRecommendedValues.AutoSize = True
        Me.chkUseRecommendedValues.Checked = True
        Me.chkUseRecommendedValues.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkUseRecommendedValues.Location = New System.Drawing.Point(49, 363)
        Me.chkUseRecommendedValues.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.chkUseRecommendedValues.Name = "chkUseRecommendedValues"
        Me.chkUseRecommendedValues.Size = New System.Drawing.Size(211, 22)
        Me.chkUseRecommendedValues.TabIndex = 1024
        Me.chkUseRecommendedValues.Text = "Use Recommended Values"
        Me.chkUseRecommendedValues.UseVisualStyleBackColor = True
        '
        'grpUserDefinedPIController
        '
        Me.grpUserDefinedPIController.Controls.Add(Me.txtUserBW)
        Me.grpUserDefinedPIController.Controls.Add(Me.txtUserPhaseMargin)
        Me.grpUserDefinedPIController.Controls.Add(Me.Label84)
        Me.grpUserDefinedPIController.Controls.Add(Me.Label85)
        Me.grpUserDefinedPIController.Controls.Add(Me.Label86)
        Me.grpUserDefinedPIController.Controls.Add(Me.Label87)
        Me.grpUserDefinedPIController.Controls.Add(Me.nudUserKp)
        Me.grpUserDefinedPIController.Controls.Add(Me.nudUserKi)
        Me.grpUserDefinedPIController.Controls.Add(Me.Label74)
        Me.grpUserDefinedPIController.Controls.Add(Me.lblUserKiRegValueDB)
        Me.grpUserDefinedPIController.Controls.Add(Me.lblUserKpRegValueDB)
        Me.grpUserDefinedPIController.Controls.Add(Me.Label77)
        Me.grpUserDefinedPIController.ForeColor = System.Drawing.Color.Blue
        Me.grpUserDefinedPIController.Location = New System.Drawing.Point(324, 394)
        Me.grpUserDefinedPIController.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.grpUserDefinedPIController.Name = "grpUserDefinedPIController"
        Me.grpUserDefinedPIController.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.grpUserDefinedPIController.Size = New System.Drawing.Size(288, 187)
        Me.grpUserDefinedPIController.TabIndex = 1023
        Me.grpUserDefinedPIController.TabStop = False
        Me.grpUserDefinedPIController.Text = "User Defined PI Controller"
        '
        'txtUserBW
        '
        Me.txtUserBW.BackColor = System.Drawing.Color.Linen
        Me.txtUserBW.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtUserBW.Location = New System.Drawing.Point(128, 134)
        Me.txtUserBW.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtUserBW.Name = "txtUserBW"
        Me.txtUserBW.ReadOnly = True
        Me.txtUserBW.Size = New System.Drawing.Size(69, 24)
        Me.txtUserBW.TabIndex = 1038
        Me.txtUserBW.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtUserPhaseMargin
        '
        Me.txtUserPhaseMargin.BackColor = System.Drawing.Color.Linen
        Me.txtUserPhaseMargin.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtUserPhaseMargin.Location = New System.Drawing.Point(128, 101)
        Me.txtUserPhaseMargin.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtUserPhaseMargin.Name = "txtUserPhaseMargin"
        Me.txtUserPhaseMargin.ReadOnly = True
        Me.txtUserPhaseMargin.Size = New System.Drawing.Size(69, 24)
        Me.txtUserPhaseMargin.TabIndex = 1037
        Me.txtUserPhaseMargin.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label84
        '
        Me.Label84.AutoSize = True
        Me.Label84.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label84.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label84.Location = New System.Drawing.Point(201, 140)
        Me.Label84.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(37, 18)
        Me.Label84.TabIndex = 1035
        Me.Label84.Text = "KHz"
        '
        'Label85
        '
        Me.Label85.AutoSize = True
        Me.Label85.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label85.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label85.Location = New System.Drawing.Point(39, 138)
        Me.Label85.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label85.Name = "Label85"
        Me.Label85.Size = New System.Drawing.Size(76, 18)
        Me.Label85.TabIndex = 1036
        Me.Label85.Text = "Bandwidth"
        '
        'Label86
        '
        Me.Label86.AutoSize = True
        Me.Label86.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label86.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label86.Location = New System.Drawing.Point(201, 107)
        Me.Label86.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label86.Name = "Label86"
        Me.Label86.Size = New System.Drawing.Size(56, 18)
        Me.Label86.TabIndex = 1032
        Me.Label86.Text = "Degree"
        '
        'Label87
        '
        Me.Label87.AutoSize = True
        Me.Label87.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label87.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label87.Location = New System.Drawing.Point(13, 105)
        Me.Label87.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label87.Name = "Label87"
        Me.Label87.Size = New System.Drawing.Size(99, 18)
        Me.Label87.TabIndex = 1033
        Me.Label87.Text = "Phase Margin"
        '
        'nudUserKp
        '
        Me.nudUserKp.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudUserKp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.nudUserKp.Location = New System.Drawing.Point(128, 34)
        Me.nudUserKp.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.nudUserKp.Name = "nudUserKp"
        Me.nudUserKp.Size = New System.Drawing.Size(71, 24)
        Me.nudUserKp.TabIndex = 1016
        Me.nudUserKp.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudUserKp.Value = New Decimal(New Integer() {37, 0, 0, 0})
        '
        'nudUserKi
        '
        Me.nudUserKi.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudUserKi.ForeColor = System.Drawing.SystemColors.ControlText
        Me.nudUserKi.Location = New System.Drawing.Point(128, 70)
        Me.nudUserKi.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.nudUserKi.Name = "nudUserKi"
        Me.nudUserKi.Size = New System.Drawing.Size(71, 24)
        Me.nudUserKi.TabIndex = 1019
        Me.nudUserKi.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudUserKi.Value = New Decimal(New Integer() {42, 0, 0, 0})
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label74.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label74.Location = New System.Drawing.Point(96, 37)
        Me.Label74.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(26, 18)
        Me.Label74.TabIndex = 1018
        Me.Label74.Text = "Kp"
        '
        'lblUserKiRegValueDB
        '
        Me.lblUserKiRegValueDB.AutoSize = True
        Me.lblUserKiRegValueDB.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUserKiRegValueDB.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblUserKiRegValueDB.Location = New System.Drawing.Point(201, 73)
        Me.lblUserKiRegValueDB.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblUserKiRegValueDB.Name = "lblUserKiRegValueDB"
        Me.lblUserKiRegValueDB.Size = New System.Drawing.Size(50, 18)
        Me.lblUserKiRegValueDB.TabIndex = 1020
        Me.lblUserKiRegValueDB.Text = "0.0 dB"
        '
        'lblUserKpRegValueDB
        '
        Me.lblUserKpRegValueDB.AutoSize = True
        Me.lblUserKpRegValueDB.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUserKpRegValueDB.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblUserKpRegValueDB.Location = New System.Drawing.Point(201, 37)
        Me.lblUserKpRegValueDB.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblUserKpRegValueDB.Name = "lblUserKpRegValueDB"
        Me.lblUserKpRegValueDB.Size = New System.Drawing.Size(50, 18)
        Me.lblUserKpRegValueDB.TabIndex = 1017
        Me.lblUserKpRegValueDB.Text = "0.0 dB"
        '
        'Label77
        '
        Me.Label77.AutoSize = True
        Me.Label77.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label77.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label77.Location = New System.Drawing.Point(96, 73)
        Me.Label77.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(21, 18)
        Me.Label77.TabIndex = 1021
        Me.Label77.Text = "Ki"
        '
        'Label80
        '
        Me.Label80.AutoSize = True
        Me.Label80.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label80.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label80.Location = New System.Drawing.Point(540, 364)
        Me.Label80.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(37, 18)
        Me.Label80.TabIndex = 1023
        Me.Label80.Text = "KHz"
        '
        'Label78
        '
        Me.Label78.AutoSize = True
        Me.Label78.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label78.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label78.Location = New System.Drawing.Point(340, 364)
        Me.Label78.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(112, 18)
        Me.Label78.TabIndex = 1024
        Me.Label78.Text = "Crossover Freq"
        '
        'grpRecommendedPIController
        '
        Me.grpRecommendedPIController.Controls.Add(Me.txtRecBW)
        Me.grpRecommendedPIController.Controls.Add(Me.txtRecPhaseMargin)
        Me.grpRecommendedPIController.Controls.Add(Me.Label82)
        Me.grpRecommendedPIController.Controls.Add(Me.Label83)
        Me.grpRecommendedPIController.Controls.Add(Me.Label79)
        Me.grpRecommendedPIController.Controls.Add(Me.Label81)
        Me.grpRecommendedPIController.Controls.Add(Me.nudRecKp)
        Me.grpRecommendedPIController.Controls.Add(Me.nudRecKi)
        Me.grpRecommendedPIController.Controls.Add(Me.Label73)
        Me.grpRecommendedPIController.Controls.Add(Me.lblRecKiRegValueDB)
        Me.grpRecommendedPIController.Controls.Add(Me.lblRecKpRegValueDB)
        Me.grpRecommendedPIController.Controls.Add(Me.Label71)
        Me.grpRecommendedPIController.ForeColor = System.Drawing.Color.Blue
        Me.grpRecommendedPIController.Location = New System.Drawing.Point(28, 394)
        Me.grpRecommendedPIController.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.grpRecommendedPIController.Name = "grpRecommendedPIController"
        Me.grpRecommendedPIController.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.grpRecommendedPIController.Size = New System.Drawing.Size(288, 187)
        Me.grpRecommendedPIController.TabIndex = 1022
        Me.grpRecommendedPIController.TabStop = False
        Me.grpRecommendedPIController.Text = "Recommended PI Controller"
        '
        'txtRecBW
        '
        Me.txtRecBW.BackColor = System.Drawing.Color.Linen
        Me.txtRecBW.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtRecBW.Location = New System.Drawing.Point(128, 137)
        Me.txtRecBW.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtRecBW.Name = "txtRecBW"
        Me.txtRecBW.ReadOnly = True
        Me.txtRecBW.Size = New System.Drawing.Size(69, 24)
        Me.txtRecBW.TabIndex = 1032
        Me.txtRecBW.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtRecPhaseMargin
        '
        Me.txtRecPhaseMargin.BackColor = System.Drawing.Color.Linen
        Me.txtRecPhaseMargin.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtRecPhaseMargin.Location = New System.Drawing.Point(128, 103)
        Me.txtRecPhaseMargin.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtRecPhaseMargin.Name = "txtRecPhaseMargin"
        Me.txtRecPhaseMargin.ReadOnly = True
        Me.txtRecPhaseMargin.Size = New System.Drawing.Size(69, 24)
        Me.txtRecPhaseMargin.TabIndex = 1031
        Me.txtRecPhaseMargin.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label82
        '
        Me.Label82.AutoSize = True
        Me.Label82.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label82.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label82.Location = New System.Drawing.Point(201, 140)
        Me.Label82.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(37, 18)
        Me.Label82.TabIndex = 1029
        Me.Label82.Text = "KHz"
        '
        'Label83
        '
        Me.Label83.AutoSize = True
        Me.Label83.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label83.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label83.Location = New System.Drawing.Point(39, 138)
        Me.Label83.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label83.Name = "Label83"
        Me.Label83.Size = New System.Drawing.Size(76, 18)
        Me.Label83.TabIndex = 1030
        Me.Label83.Text = "Bandwidth"
        '
        'Label79
        '
        Me.Label79.AutoSize = True
        Me.Label79.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label79.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label79.Location = New System.Drawing.Point(201, 107)
        Me.Label79.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(56, 18)
        Me.Label79.TabIndex = 1026
        Me.Label79.Text = "Degree"
        '
        'Label81
        '
        Me.Label81.AutoSize = True
        Me.Label81.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label81.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label81.Location = New System.Drawing.Point(13, 105)
        Me.Label81.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(99, 18)
        Me.Label81.TabIndex = 1027
        Me.Label81.Text = "Phase Margin"
        '
        'nudRecKp
        '
        Me.nudRecKp.Enabled = False
        Me.nudRecKp.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudRecKp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.nudRecKp.Location = New System.Drawing.Point(128, 34)
        Me.nudRecKp.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.nudRecKp.Name = "nudRecKp"
        Me.nudRecKp.Size = New System.Drawing.Size(71, 24)
        Me.nudRecKp.TabIndex = 1016
        Me.nudRecKp.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudRecKp.Value = New Decimal(New Integer() {37, 0, 0, 0})
        '
        'nudRecKi
        '
        Me.nudRecKi.Enabled = False
        Me.nudRecKi.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudRecKi.ForeColor = System.Drawing.SystemColors.ControlText
        Me.nudRecKi.Location = New System.Drawing.Point(128, 70)
        Me.nudRecKi.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.nudRecKi.Name = "nudRecKi"
        Me.nudRecKi.Size = New System.Drawing.Size(71, 24)
        Me.nudRecKi.TabIndex = 1019
        Me.nudRecKi.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudRecKi.Value = New Decimal(New Integer() {42, 0, 0, 0})
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label73.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label73.Location = New System.Drawing.Point(96, 37)
        Me.Label73.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(26, 18)
        Me.Label73.TabIndex = 1018
        Me.Label73.Text = "Kp"
        '
        'lblRecKiRegValueDB
        '
        Me.lblRecKiRegValueDB.AutoSize = True
        Me.lblRecKiRegValueDB.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRecKiRegValueDB.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblRecKiRegValueDB.Location = New System.Drawing.Point(201, 73)
        Me.lblRecKiRegValueDB.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblRecKiRegValueDB.Name = "lblRecKiRegValueDB"
        Me.lblRecKiRegValueDB.Size = New System.Drawing.Size(50, 18)
        Me.lblRecKiRegValueDB.TabIndex = 1020
        Me.lblRecKiRegValueDB.Text = "0.0 dB"
        '
        'lblRecKpRegValueDB
        '
        Me.lblRecKpRegValueDB.AutoSize = True
        Me.lblRecKpRegValueDB.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRecKpRegValueDB.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblRecKpRegValueDB.Location = New System.Drawing.Point(201, 37)
        Me.lblRecKpRegValueDB.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblRecKpRegValueDB.Name = "lblRecKpRegValueDB"
        Me.lblRecKpRegValueDB.Size = New System.Drawing.Size(50, 18)
        Me.lblRecKpRegValueDB.TabIndex = 1017
        Me.lblRecKpRegValueDB.Text = "0.0 dB"
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label71.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label71.Location = New System.Drawing.Point(96, 73)
        Me.Label71.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(21, 18)
        Me.Label71.TabIndex = 1021
        Me.Label71.Text = "Ki"
        '
        'tabPlot
        '
        Me.tabPlot.Controls.Add(Me.tabAtNoLoad)
        Me.tabPlot.Location = New System.Drawing.Point(4, 4)
        Me.tabPlot.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.tabPlot.Name = "tabPlot"
        Me.tabPlot.SelectedIndex = 0
        Me.tabPlot.Size = New System.Drawing.Size(628, 326)
        Me.tabPlot.TabIndex = 932
        '
        'tabAtNoLoad
        '
        Me.tabAtNoLoad.Controls.Add(Me.chrtAtNoLoad)
        Me.tabAtNoLoad.Location = New System.Drawing.Point(4, 27)
        Me.tabAtNoLoad.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.tabAtNoLoad.Name = "tabAtNoLoad"
        Me.tabAtNoLoad.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.tabAtNoLoad.Size = New System.Drawing.Size(620, 295)
        Me.tabAtNoLoad.TabIndex = 1
        Me.tabAtNoLoad.Text = "At No Load"
        Me.tabAtNoLoad.UseVisualStyleBackColor = True
        '
        'chrtAtNoLoad
        '
        ChartArea1.Name = "ChartArea1"
        Me.chrtAtNoLoad.ChartAreas.Add(ChartArea1)
        Legend1.Docking = System.Windows.Forms.DataVisualization.Charting.Docking.Bottom
        Legend1.Name = "Legend1"
        Me.chrtAtNoLoad.Legends.Add(Legend1)
        Me.chrtAtNoLoad.Location = New System.Drawing.Point(0, 0)
        Me.chrtAtNoLoad.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.chrtAtNoLoad.Name = "chrtAtNoLoad"
        Me.chrtAtNoLoad.Palette = System.Windows.Forms.DataVisualization.Charting.ChartColorPalette.Bright
        Series1.ChartArea = "ChartArea1"
        Series1.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Spline
        Series1.Legend = "Legend1"
        Series1.Name = "Series1"
        Series2.ChartArea = "ChartArea1"
        Series2.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Spline
        Series2.Legend = "Legend1"
        Series2.Name = "Series2"
        Me.chrtAtNoLoad.Series.Add(Series1)
        Me.chrtAtNoLoad.Series.Add(Series2)
        Me.chrtAtNoLoad.Size = New System.Drawing.Size(616, 290)
        Me.chrtAtNoLoad.TabIndex = 1
        Me.chrtAtNoLoad.Text = "Chart2"
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'picLoadModel
        '
        Me.picLoadModel.BackgroundImage = Global.ElviNex.My.Resources.Resources.RockyLoadModel
        Me.picLoadModel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.picLoadModel.Location = New System.Drawing.Point(6, 7)
        Me.picLoadModel.Name = "picLoadModel"
        Me.picLoadModel.Size = New System.Drawing.Size(625, 333)
        Me.picLoadModel.TabIndex = 937
        Me.picLoadModel.TabStop = False
        '
        'RockyR2LoopGainUC
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.tabLoopGain)
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Name = "RockyR2LoopGainUC"
        Me.Size = New System.Drawing.Size(647, 663)
        Me.tabLoopGain.ResumeLayout(False)
        Me.tabDesignInputs.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.nudVinRipplePP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudMaxVoutTranUnderOvershootRate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudILoadStepAmp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudVin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudVout, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudVoutRipplePPRate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudFsw, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudIout, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.nudInductanceAtLSAT, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSaturationCurrent, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudDCR, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudTolerance, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudInductor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudInductorRippleCurrentPercent, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabLoadModel.ResumeLayout(False)
        Me.grpOutputCapSelection.ResumeLayout(False)
        Me.grpOutputCapSelection.PerformLayout()
        CType(Me.nudCapacitor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudRMB2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLMB2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudRMB1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLMB1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        CType(Me.nudType3Quantity, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudESL3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudESR3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudCout3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpType2.ResumeLayout(False)
        Me.grpType2.PerformLayout()
        CType(Me.nudType2Quantity, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudESL2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudESR2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudCout2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpType1.ResumeLayout(False)
        Me.grpType1.PerformLayout()
        CType(Me.nudType1Quantity, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudESL1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudESR1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudCout1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabBodePlot.ResumeLayout(False)
        Me.tabBodePlot.PerformLayout()
        CType(Me.nudCrossoverFreq, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpUserDefinedPIController.ResumeLayout(False)
        Me.grpUserDefinedPIController.PerformLayout()
        CType(Me.nudUserKp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudUserKi, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpRecommendedPIController.ResumeLayout(False)
        Me.grpRecommendedPIController.PerformLayout()
        CType(Me.nudRecKp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudRecKi, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabPlot.ResumeLayout(False)
        Me.tabAtNoLoad.ResumeLayout(False)
        CType(Me.chrtAtNoLoad, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLoadModel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
