<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EvsanorOffset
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
        Me.grpLoop2 = New System.Windows.Forms.GroupBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.lblLoop2SVIDVoutOffset = New System.Windows.Forms.Label
        Me.nudLoop2SVIDVoutOffset = New System.Windows.Forms.NumericUpDown
        Me.lblLoop2DutyCycle = New System.Windows.Forms.Label
        Me.nudLoop2DutyCycle = New System.Windows.Forms.NumericUpDown
        Me.lblLoop2VoutOffset = New System.Windows.Forms.Label
        Me.lblLoop2TemperatureOffset = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.nudLoop2VoutOffset = New System.Windows.Forms.NumericUpDown
        Me.lblLoop2IinOffset = New System.Windows.Forms.Label
        Me.nudLoop2IinOffset = New System.Windows.Forms.NumericUpDown
        Me.Label12 = New System.Windows.Forms.Label
        Me.lblLoop2IinPerPhaseOffset = New System.Windows.Forms.Label
        Me.nudLoop2IinPerPhaseOffset = New System.Windows.Forms.NumericUpDown
        Me.Label14 = New System.Windows.Forms.Label
        Me.lblLoop2IoutOffset = New System.Windows.Forms.Label
        Me.nudLoop2IoutOffset = New System.Windows.Forms.NumericUpDown
        Me.Label16 = New System.Windows.Forms.Label
        Me.nudLoop2TemperatureOffset = New System.Windows.Forms.NumericUpDown
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.lblLoop1SVIDVoutOffset = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.nudLoop1SVIDVoutOffset = New System.Windows.Forms.NumericUpDown
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblLoop1DutyCycle = New System.Windows.Forms.Label
        Me.nudLoop1DutyCycle = New System.Windows.Forms.NumericUpDown
        Me.lblLoop1VoutOffset = New System.Windows.Forms.Label
        Me.lblLoop1TemperatureOffset = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.nudLoop1VoutOffset = New System.Windows.Forms.NumericUpDown
        Me.lblLoop1IinOffset = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.nudLoop1IinOffset = New System.Windows.Forms.NumericUpDown
        Me.lblLoop1IinPerPhaseOffset = New System.Windows.Forms.Label
        Me.nudLoop1IinPerPhaseOffset = New System.Windows.Forms.NumericUpDown
        Me.Label545 = New System.Windows.Forms.Label
        Me.lblLoop1IoutOffset = New System.Windows.Forms.Label
        Me.nudLoop1IoutOffset = New System.Windows.Forms.NumericUpDown
        Me.Label543 = New System.Windows.Forms.Label
        Me.nudLoop1TemperatureOffset = New System.Windows.Forms.NumericUpDown
        Me.btnApply = New System.Windows.Forms.Button
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.tssMessage = New System.Windows.Forms.ToolStripStatusLabel
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnOK = New System.Windows.Forms.Button
        Me.grpLoop2.SuspendLayout()
        CType(Me.nudLoop2SVIDVoutOffset, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoop2DutyCycle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoop2VoutOffset, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoop2IinOffset, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoop2IinPerPhaseOffset, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoop2IoutOffset, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoop2TemperatureOffset, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.nudLoop1SVIDVoutOffset, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoop1DutyCycle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoop1VoutOffset, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoop1IinOffset, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoop1IinPerPhaseOffset, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoop1IoutOffset, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoop1TemperatureOffset, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpLoop2
        '
        Me.grpLoop2.BackColor = System.Drawing.Color.White
        Me.grpLoop2.Controls.Add(Me.Label9)
        Me.grpLoop2.Controls.Add(Me.Label4)
        Me.grpLoop2.Controls.Add(Me.Label13)
        Me.grpLoop2.Controls.Add(Me.lblLoop2SVIDVoutOffset)
        Me.grpLoop2.Controls.Add(Me.nudLoop2SVIDVoutOffset)
        Me.grpLoop2.Controls.Add(Me.lblLoop2DutyCycle)
        Me.grpLoop2.Controls.Add(Me.nudLoop2DutyCycle)
        Me.grpLoop2.Controls.Add(Me.lblLoop2VoutOffset)
        Me.grpLoop2.Controls.Add(Me.lblLoop2TemperatureOffset)
        Me.grpLoop2.Controls.Add(Me.Label8)
        Me.grpLoop2.Controls.Add(Me.nudLoop2VoutOffset)
        Me.grpLoop2.Controls.Add(Me.lblLoop2IinOffset)
        Me.grpLoop2.Controls.Add(Me.nudLoop2IinOffset)
        Me.grpLoop2.Controls.Add(Me.Label12)
        Me.grpLoop2.Controls.Add(Me.lblLoop2IinPerPhaseOffset)
        Me.grpLoop2.Controls.Add(Me.nudLoop2IinPerPhaseOffset)
        Me.grpLoop2.Controls.Add(Me.Label14)
        Me.grpLoop2.Controls.Add(Me.lblLoop2IoutOffset)
        Me.grpLoop2.Controls.Add(Me.nudLoop2IoutOffset)
        Me.grpLoop2.Controls.Add(Me.Label16)
        Me.grpLoop2.Controls.Add(Me.nudLoop2TemperatureOffset)
        Me.grpLoop2.Location = New System.Drawing.Point(280, 6)
        Me.grpLoop2.Name = "grpLoop2"
        Me.grpLoop2.Size = New System.Drawing.Size(252, 211)
        Me.grpLoop2.TabIndex = 887
        Me.grpLoop2.TabStop = False
        Me.grpLoop2.Text = "Loop 2"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(61, 51)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(77, 15)
        Me.Label9.TabIndex = 792
        Me.Label9.Text = "Iin pos Offset"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(59, 75)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(78, 15)
        Me.Label4.TabIndex = 791
        Me.Label4.Text = "Iin neg Offset"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(42, 181)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(95, 15)
        Me.Label13.TabIndex = 791
        Me.Label13.Text = "SVID Vout Offset"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLoop2SVIDVoutOffset
        '
        Me.lblLoop2SVIDVoutOffset.AutoSize = True
        Me.lblLoop2SVIDVoutOffset.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoop2SVIDVoutOffset.Location = New System.Drawing.Point(164, 183)
        Me.lblLoop2SVIDVoutOffset.Name = "lblLoop2SVIDVoutOffset"
        Me.lblLoop2SVIDVoutOffset.Size = New System.Drawing.Size(31, 13)
        Me.lblLoop2SVIDVoutOffset.TabIndex = 790
        Me.lblLoop2SVIDVoutOffset.Text = "0 mV"
        Me.lblLoop2SVIDVoutOffset.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudLoop2SVIDVoutOffset
        '
        Me.nudLoop2SVIDVoutOffset.Location = New System.Drawing.Point(140, 179)
        Me.nudLoop2SVIDVoutOffset.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudLoop2SVIDVoutOffset.Name = "nudLoop2SVIDVoutOffset"
        Me.nudLoop2SVIDVoutOffset.Size = New System.Drawing.Size(18, 20)
        Me.nudLoop2SVIDVoutOffset.TabIndex = 789
        Me.nudLoop2SVIDVoutOffset.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblLoop2DutyCycle
        '
        Me.lblLoop2DutyCycle.AutoSize = True
        Me.lblLoop2DutyCycle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoop2DutyCycle.Location = New System.Drawing.Point(164, 79)
        Me.lblLoop2DutyCycle.Name = "lblLoop2DutyCycle"
        Me.lblLoop2DutyCycle.Size = New System.Drawing.Size(21, 13)
        Me.lblLoop2DutyCycle.TabIndex = 786
        Me.lblLoop2DutyCycle.Text = "0%"
        Me.lblLoop2DutyCycle.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudLoop2DutyCycle
        '
        Me.nudLoop2DutyCycle.Location = New System.Drawing.Point(140, 75)
        Me.nudLoop2DutyCycle.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.nudLoop2DutyCycle.Name = "nudLoop2DutyCycle"
        Me.nudLoop2DutyCycle.Size = New System.Drawing.Size(18, 20)
        Me.nudLoop2DutyCycle.TabIndex = 787
        Me.nudLoop2DutyCycle.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblLoop2VoutOffset
        '
        Me.lblLoop2VoutOffset.AutoSize = True
        Me.lblLoop2VoutOffset.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoop2VoutOffset.Location = New System.Drawing.Point(164, 157)
        Me.lblLoop2VoutOffset.Name = "lblLoop2VoutOffset"
        Me.lblLoop2VoutOffset.Size = New System.Drawing.Size(31, 13)
        Me.lblLoop2VoutOffset.TabIndex = 784
        Me.lblLoop2VoutOffset.Text = "0 mV"
        Me.lblLoop2VoutOffset.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLoop2TemperatureOffset
        '
        Me.lblLoop2TemperatureOffset.AutoSize = True
        Me.lblLoop2TemperatureOffset.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoop2TemperatureOffset.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoop2TemperatureOffset.Location = New System.Drawing.Point(164, 130)
        Me.lblLoop2TemperatureOffset.Name = "lblLoop2TemperatureOffset"
        Me.lblLoop2TemperatureOffset.Size = New System.Drawing.Size(30, 15)
        Me.lblLoop2TemperatureOffset.TabIndex = 783
        Me.lblLoop2TemperatureOffset.Text = "0 °C"
        Me.lblLoop2TemperatureOffset.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(73, 155)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(65, 15)
        Me.Label8.TabIndex = 781
        Me.Label8.Text = "Vout Offset"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudLoop2VoutOffset
        '
        Me.nudLoop2VoutOffset.Location = New System.Drawing.Point(140, 153)
        Me.nudLoop2VoutOffset.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.nudLoop2VoutOffset.Name = "nudLoop2VoutOffset"
        Me.nudLoop2VoutOffset.Size = New System.Drawing.Size(18, 20)
        Me.nudLoop2VoutOffset.TabIndex = 782
        Me.nudLoop2VoutOffset.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblLoop2IinOffset
        '
        Me.lblLoop2IinOffset.AutoSize = True
        Me.lblLoop2IinOffset.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoop2IinOffset.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoop2IinOffset.Location = New System.Drawing.Point(164, 51)
        Me.lblLoop2IinOffset.Name = "lblLoop2IinOffset"
        Me.lblLoop2IinOffset.Size = New System.Drawing.Size(24, 15)
        Me.lblLoop2IinOffset.TabIndex = 780
        Me.lblLoop2IinOffset.Text = "0 A"
        Me.lblLoop2IinOffset.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudLoop2IinOffset
        '
        Me.nudLoop2IinOffset.Location = New System.Drawing.Point(140, 49)
        Me.nudLoop2IinOffset.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.nudLoop2IinOffset.Name = "nudLoop2IinOffset"
        Me.nudLoop2IinOffset.Size = New System.Drawing.Size(18, 20)
        Me.nudLoop2IinOffset.TabIndex = 779
        Me.nudLoop2IinOffset.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(23, 103)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(114, 15)
        Me.Label12.TabIndex = 775
        Me.Label12.Text = "Per Phase Iin Offset"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLoop2IinPerPhaseOffset
        '
        Me.lblLoop2IinPerPhaseOffset.AutoSize = True
        Me.lblLoop2IinPerPhaseOffset.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoop2IinPerPhaseOffset.Location = New System.Drawing.Point(164, 105)
        Me.lblLoop2IinPerPhaseOffset.Name = "lblLoop2IinPerPhaseOffset"
        Me.lblLoop2IinPerPhaseOffset.Size = New System.Drawing.Size(23, 13)
        Me.lblLoop2IinPerPhaseOffset.TabIndex = 776
        Me.lblLoop2IinPerPhaseOffset.Text = "0 A"
        Me.lblLoop2IinPerPhaseOffset.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudLoop2IinPerPhaseOffset
        '
        Me.nudLoop2IinPerPhaseOffset.Location = New System.Drawing.Point(140, 101)
        Me.nudLoop2IinPerPhaseOffset.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.nudLoop2IinPerPhaseOffset.Name = "nudLoop2IinPerPhaseOffset"
        Me.nudLoop2IinPerPhaseOffset.Size = New System.Drawing.Size(18, 20)
        Me.nudLoop2IinPerPhaseOffset.TabIndex = 777
        Me.nudLoop2IinPerPhaseOffset.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(77, 24)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(61, 15)
        Me.Label14.TabIndex = 773
        Me.Label14.Text = "Iout Offset"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLoop2IoutOffset
        '
        Me.lblLoop2IoutOffset.AutoSize = True
        Me.lblLoop2IoutOffset.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoop2IoutOffset.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoop2IoutOffset.Location = New System.Drawing.Point(164, 24)
        Me.lblLoop2IoutOffset.Name = "lblLoop2IoutOffset"
        Me.lblLoop2IoutOffset.Size = New System.Drawing.Size(24, 15)
        Me.lblLoop2IoutOffset.TabIndex = 772
        Me.lblLoop2IoutOffset.Text = "0 A"
        Me.lblLoop2IoutOffset.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'nudLoop2IoutOffset
        '
        Me.nudLoop2IoutOffset.Location = New System.Drawing.Point(140, 22)
        Me.nudLoop2IoutOffset.Maximum = New Decimal(New Integer() {63, 0, 0, 0})
        Me.nudLoop2IoutOffset.Minimum = New Decimal(New Integer() {64, 0, 0, -2147483648})
        Me.nudLoop2IoutOffset.Name = "nudLoop2IoutOffset"
        Me.nudLoop2IoutOffset.Size = New System.Drawing.Size(18, 20)
        Me.nudLoop2IoutOffset.TabIndex = 774
        Me.nudLoop2IoutOffset.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(26, 129)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(112, 15)
        Me.Label16.TabIndex = 770
        Me.Label16.Text = "Temperature Offset"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudLoop2TemperatureOffset
        '
        Me.nudLoop2TemperatureOffset.Location = New System.Drawing.Point(140, 127)
        Me.nudLoop2TemperatureOffset.Maximum = New Decimal(New Integer() {63, 0, 0, 0})
        Me.nudLoop2TemperatureOffset.Name = "nudLoop2TemperatureOffset"
        Me.nudLoop2TemperatureOffset.Size = New System.Drawing.Size(18, 20)
        Me.nudLoop2TemperatureOffset.TabIndex = 771
        Me.nudLoop2TemperatureOffset.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.White
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.lblLoop1SVIDVoutOffset)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.nudLoop1SVIDVoutOffset)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.lblLoop1DutyCycle)
        Me.GroupBox1.Controls.Add(Me.nudLoop1DutyCycle)
        Me.GroupBox1.Controls.Add(Me.lblLoop1VoutOffset)
        Me.GroupBox1.Controls.Add(Me.lblLoop1TemperatureOffset)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.nudLoop1VoutOffset)
        Me.GroupBox1.Controls.Add(Me.lblLoop1IinOffset)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.nudLoop1IinOffset)
        Me.GroupBox1.Controls.Add(Me.lblLoop1IinPerPhaseOffset)
        Me.GroupBox1.Controls.Add(Me.nudLoop1IinPerPhaseOffset)
        Me.GroupBox1.Controls.Add(Me.Label545)
        Me.GroupBox1.Controls.Add(Me.lblLoop1IoutOffset)
        Me.GroupBox1.Controls.Add(Me.nudLoop1IoutOffset)
        Me.GroupBox1.Controls.Add(Me.Label543)
        Me.GroupBox1.Controls.Add(Me.nudLoop1TemperatureOffset)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(252, 211)
        Me.GroupBox1.TabIndex = 886
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Loop 1"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(23, 101)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(114, 15)
        Me.Label5.TabIndex = 791
        Me.Label5.Text = "Per Phase Iin Offset"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLoop1SVIDVoutOffset
        '
        Me.lblLoop1SVIDVoutOffset.AutoSize = True
        Me.lblLoop1SVIDVoutOffset.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoop1SVIDVoutOffset.Location = New System.Drawing.Point(164, 183)
        Me.lblLoop1SVIDVoutOffset.Name = "lblLoop1SVIDVoutOffset"
        Me.lblLoop1SVIDVoutOffset.Size = New System.Drawing.Size(31, 13)
        Me.lblLoop1SVIDVoutOffset.TabIndex = 790
        Me.lblLoop1SVIDVoutOffset.Text = "0 mV"
        Me.lblLoop1SVIDVoutOffset.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(42, 181)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(95, 15)
        Me.Label6.TabIndex = 788
        Me.Label6.Text = "SVID Vout Offset"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudLoop1SVIDVoutOffset
        '
        Me.nudLoop1SVIDVoutOffset.Location = New System.Drawing.Point(140, 179)
        Me.nudLoop1SVIDVoutOffset.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudLoop1SVIDVoutOffset.Name = "nudLoop1SVIDVoutOffset"
        Me.nudLoop1SVIDVoutOffset.Size = New System.Drawing.Size(18, 20)
        Me.nudLoop1SVIDVoutOffset.TabIndex = 789
        Me.nudLoop1SVIDVoutOffset.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(60, 77)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(78, 15)
        Me.Label1.TabIndex = 785
        Me.Label1.Text = "Iin neg Offset"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLoop1DutyCycle
        '
        Me.lblLoop1DutyCycle.AutoSize = True
        Me.lblLoop1DutyCycle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoop1DutyCycle.Location = New System.Drawing.Point(164, 79)
        Me.lblLoop1DutyCycle.Name = "lblLoop1DutyCycle"
        Me.lblLoop1DutyCycle.Size = New System.Drawing.Size(21, 13)
        Me.lblLoop1DutyCycle.TabIndex = 786
        Me.lblLoop1DutyCycle.Text = "0%"
        Me.lblLoop1DutyCycle.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudLoop1DutyCycle
        '
        Me.nudLoop1DutyCycle.Location = New System.Drawing.Point(140, 75)
        Me.nudLoop1DutyCycle.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.nudLoop1DutyCycle.Name = "nudLoop1DutyCycle"
        Me.nudLoop1DutyCycle.Size = New System.Drawing.Size(18, 20)
        Me.nudLoop1DutyCycle.TabIndex = 787
        Me.nudLoop1DutyCycle.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblLoop1VoutOffset
        '
        Me.lblLoop1VoutOffset.AutoSize = True
        Me.lblLoop1VoutOffset.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoop1VoutOffset.Location = New System.Drawing.Point(164, 157)
        Me.lblLoop1VoutOffset.Name = "lblLoop1VoutOffset"
        Me.lblLoop1VoutOffset.Size = New System.Drawing.Size(31, 13)
        Me.lblLoop1VoutOffset.TabIndex = 784
        Me.lblLoop1VoutOffset.Text = "0 mV"
        Me.lblLoop1VoutOffset.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLoop1TemperatureOffset
        '
        Me.lblLoop1TemperatureOffset.AutoSize = True
        Me.lblLoop1TemperatureOffset.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoop1TemperatureOffset.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoop1TemperatureOffset.Location = New System.Drawing.Point(164, 130)
        Me.lblLoop1TemperatureOffset.Name = "lblLoop1TemperatureOffset"
        Me.lblLoop1TemperatureOffset.Size = New System.Drawing.Size(30, 15)
        Me.lblLoop1TemperatureOffset.TabIndex = 783
        Me.lblLoop1TemperatureOffset.Text = "0 °C"
        Me.lblLoop1TemperatureOffset.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(73, 155)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(65, 15)
        Me.Label2.TabIndex = 781
        Me.Label2.Text = "Vout Offset"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudLoop1VoutOffset
        '
        Me.nudLoop1VoutOffset.Location = New System.Drawing.Point(140, 153)
        Me.nudLoop1VoutOffset.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.nudLoop1VoutOffset.Name = "nudLoop1VoutOffset"
        Me.nudLoop1VoutOffset.Size = New System.Drawing.Size(18, 20)
        Me.nudLoop1VoutOffset.TabIndex = 782
        Me.nudLoop1VoutOffset.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblLoop1IinOffset
        '
        Me.lblLoop1IinOffset.AutoSize = True
        Me.lblLoop1IinOffset.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoop1IinOffset.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoop1IinOffset.Location = New System.Drawing.Point(164, 51)
        Me.lblLoop1IinOffset.Name = "lblLoop1IinOffset"
        Me.lblLoop1IinOffset.Size = New System.Drawing.Size(24, 15)
        Me.lblLoop1IinOffset.TabIndex = 780
        Me.lblLoop1IinOffset.Text = "0 A"
        Me.lblLoop1IinOffset.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(60, 51)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(77, 15)
        Me.Label10.TabIndex = 778
        Me.Label10.Text = "Iin pos Offset"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudLoop1IinOffset
        '
        Me.nudLoop1IinOffset.Location = New System.Drawing.Point(140, 49)
        Me.nudLoop1IinOffset.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.nudLoop1IinOffset.Name = "nudLoop1IinOffset"
        Me.nudLoop1IinOffset.Size = New System.Drawing.Size(18, 20)
        Me.nudLoop1IinOffset.TabIndex = 779
        Me.nudLoop1IinOffset.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblLoop1IinPerPhaseOffset
        '
        Me.lblLoop1IinPerPhaseOffset.AutoSize = True
        Me.lblLoop1IinPerPhaseOffset.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoop1IinPerPhaseOffset.Location = New System.Drawing.Point(164, 105)
        Me.lblLoop1IinPerPhaseOffset.Name = "lblLoop1IinPerPhaseOffset"
        Me.lblLoop1IinPerPhaseOffset.Size = New System.Drawing.Size(23, 13)
        Me.lblLoop1IinPerPhaseOffset.TabIndex = 776
        Me.lblLoop1IinPerPhaseOffset.Text = "0 A"
        Me.lblLoop1IinPerPhaseOffset.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudLoop1IinPerPhaseOffset
        '
        Me.nudLoop1IinPerPhaseOffset.Location = New System.Drawing.Point(140, 101)
        Me.nudLoop1IinPerPhaseOffset.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.nudLoop1IinPerPhaseOffset.Name = "nudLoop1IinPerPhaseOffset"
        Me.nudLoop1IinPerPhaseOffset.Size = New System.Drawing.Size(18, 20)
        Me.nudLoop1IinPerPhaseOffset.TabIndex = 777
        Me.nudLoop1IinPerPhaseOffset.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label545
        '
        Me.Label545.AutoSize = True
        Me.Label545.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label545.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label545.Location = New System.Drawing.Point(77, 24)
        Me.Label545.Name = "Label545"
        Me.Label545.Size = New System.Drawing.Size(61, 15)
        Me.Label545.TabIndex = 773
        Me.Label545.Text = "Iout Offset"
        Me.Label545.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLoop1IoutOffset
        '
        Me.lblLoop1IoutOffset.AutoSize = True
        Me.lblLoop1IoutOffset.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoop1IoutOffset.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoop1IoutOffset.Location = New System.Drawing.Point(164, 24)
        Me.lblLoop1IoutOffset.Name = "lblLoop1IoutOffset"
        Me.lblLoop1IoutOffset.Size = New System.Drawing.Size(24, 15)
        Me.lblLoop1IoutOffset.TabIndex = 772
        Me.lblLoop1IoutOffset.Text = "0 A"
        Me.lblLoop1IoutOffset.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'nudLoop1IoutOffset
        '
        Me.nudLoop1IoutOffset.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.nudLoop1IoutOffset.Location = New System.Drawing.Point(140, 22)
        Me.nudLoop1IoutOffset.Maximum = New Decimal(New Integer() {1575, 0, 0, 131072})
        Me.nudLoop1IoutOffset.Minimum = New Decimal(New Integer() {16, 0, 0, -2147483648})
        Me.nudLoop1IoutOffset.Name = "nudLoop1IoutOffset"
        Me.nudLoop1IoutOffset.Size = New System.Drawing.Size(18, 20)
        Me.nudLoop1IoutOffset.TabIndex = 774
        Me.nudLoop1IoutOffset.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label543
        '
        Me.Label543.AutoSize = True
        Me.Label543.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label543.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label543.Location = New System.Drawing.Point(26, 129)
        Me.Label543.Name = "Label543"
        Me.Label543.Size = New System.Drawing.Size(112, 15)
        Me.Label543.TabIndex = 770
        Me.Label543.Text = "Temperature Offset"
        Me.Label543.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudLoop1TemperatureOffset
        '
        Me.nudLoop1TemperatureOffset.Location = New System.Drawing.Point(140, 127)
        Me.nudLoop1TemperatureOffset.Maximum = New Decimal(New Integer() {63, 0, 0, 0})
        Me.nudLoop1TemperatureOffset.Name = "nudLoop1TemperatureOffset"
        Me.nudLoop1TemperatureOffset.Size = New System.Drawing.Size(18, 20)
        Me.nudLoop1TemperatureOffset.TabIndex = 771
        Me.nudLoop1TemperatureOffset.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnApply
        '
        Me.btnApply.Location = New System.Drawing.Point(377, 223)
        Me.btnApply.Name = "btnApply"
        Me.btnApply.Size = New System.Drawing.Size(52, 23)
        Me.btnApply.TabIndex = 885
        Me.btnApply.Text = "Apply"
        Me.btnApply.UseVisualStyleBackColor = True
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tssMessage})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 260)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(544, 22)
        Me.StatusStrip1.SizingGrip = False
        Me.StatusStrip1.TabIndex = 884
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'tssMessage
        '
        Me.tssMessage.AutoSize = False
        Me.tssMessage.Name = "tssMessage"
        Me.tssMessage.Size = New System.Drawing.Size(542, 17)
        Me.tssMessage.Text = "Ready"
        Me.tssMessage.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(252, 223)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(52, 23)
        Me.btnCancel.TabIndex = 883
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(127, 223)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(52, 23)
        Me.btnOK.TabIndex = 882
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'AcadiaOffset
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(544, 282)
        Me.Controls.Add(Me.grpLoop2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.btnApply)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Name = "AcadiaOffset"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Acadia Offset"
        Me.grpLoop2.ResumeLayout(False)
        Me.grpLoop2.PerformLayout()
        CType(Me.nudLoop2SVIDVoutOffset, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoop2DutyCycle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoop2VoutOffset, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoop2IinOffset, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoop2IinPerPhaseOffset, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoop2IoutOffset, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoop2TemperatureOffset, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.nudLoop1SVIDVoutOffset, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoop1DutyCycle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoop1VoutOffset, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoop1IinOffset, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoop1IinPerPhaseOffset, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoop1IoutOffset, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoop1TemperatureOffset, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents grpLoop2 As System.Windows.Forms.GroupBox
    Friend WithEvents lblLoop2DutyCycle As System.Windows.Forms.Label
    Friend WithEvents nudLoop2DutyCycle As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblLoop2VoutOffset As System.Windows.Forms.Label
    Friend WithEvents lblLoop2TemperatureOffset As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents nudLoop2VoutOffset As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblLoop2IinOffset As System.Windows.Forms.Label
    Friend WithEvents nudLoop2IinOffset As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblLoop2IinPerPhaseOffset As System.Windows.Forms.Label
    Friend WithEvents nudLoop2IinPerPhaseOffset As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents lblLoop2IoutOffset As System.Windows.Forms.Label
    Friend WithEvents nudLoop2IoutOffset As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents nudLoop2TemperatureOffset As System.Windows.Forms.NumericUpDown
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblLoop1DutyCycle As System.Windows.Forms.Label
    Friend WithEvents nudLoop1DutyCycle As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblLoop1VoutOffset As System.Windows.Forms.Label
    Friend WithEvents lblLoop1TemperatureOffset As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents nudLoop1VoutOffset As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblLoop1IinOffset As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents nudLoop1IinOffset As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblLoop1IinPerPhaseOffset As System.Windows.Forms.Label
    Friend WithEvents nudLoop1IinPerPhaseOffset As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label545 As System.Windows.Forms.Label
    Friend WithEvents lblLoop1IoutOffset As System.Windows.Forms.Label
    Friend WithEvents nudLoop1IoutOffset As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label543 As System.Windows.Forms.Label
    Friend WithEvents nudLoop1TemperatureOffset As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnApply As System.Windows.Forms.Button
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents tssMessage As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents lblLoop2SVIDVoutOffset As System.Windows.Forms.Label
    Friend WithEvents nudLoop2SVIDVoutOffset As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblLoop1SVIDVoutOffset As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents nudLoop1SVIDVoutOffset As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
End Class
