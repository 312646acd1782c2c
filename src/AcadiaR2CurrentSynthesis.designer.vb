<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AcadiaR2CurrentSynthesis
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AcadiaR2CurrentSynthesis))
        Me.btnApply = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.grpLoop1HSPB = New System.Windows.Forms.GroupBox()
        Me.lblLoop1DriverRisingEdgeDelay = New System.Windows.Forms.Label()
        Me.lblLoop1DriverFallEdgeDelay = New System.Windows.Forms.Label()
        Me.lblLoop1IgnoreADCOutput = New System.Windows.Forms.Label()
        Me.lblLoop1ITerm = New System.Windows.Forms.Label()
        Me.lblLoop1PTerm = New System.Windows.Forms.Label()
        Me.nudLoop1DriverRisingEdgeDelay = New System.Windows.Forms.NumericUpDown()
        Me.nudLoop1DriverFallEdgeDelay = New System.Windows.Forms.NumericUpDown()
        Me.nudLoop1IgnoreADCOutput = New System.Windows.Forms.NumericUpDown()
        Me.nudLoop1ITerm = New System.Windows.Forms.NumericUpDown()
        Me.nudLoop1PTerm = New System.Windows.Forms.NumericUpDown()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblHSPBVoltageErrThr = New System.Windows.Forms.Label()
        Me.lblHSPBFreqThr = New System.Windows.Forms.Label()
        Me.grpLoop2HSPB = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lblLoop2DriverRisingEdgeDelay = New System.Windows.Forms.Label()
        Me.lblLoop2DriverFallEdgeDelay = New System.Windows.Forms.Label()
        Me.lblLoop2IgnoreADCOutput = New System.Windows.Forms.Label()
        Me.lblLoop2ITerm = New System.Windows.Forms.Label()
        Me.lblLoop2PTerm = New System.Windows.Forms.Label()
        Me.nudLoop2DriverRisingEdgeDelay = New System.Windows.Forms.NumericUpDown()
        Me.nudLoop2DriverFallEdgeDelay = New System.Windows.Forms.NumericUpDown()
        Me.nudLoop2IgnoreADCOutput = New System.Windows.Forms.NumericUpDown()
        Me.nudLoop2ITerm = New System.Windows.Forms.NumericUpDown()
        Me.nudLoop2PTerm = New System.Windows.Forms.NumericUpDown()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.tssMessage = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.lblLoop1InductanceReciprocal = New System.Windows.Forms.Label()
        Me.nudLoop1Inductor = New System.Windows.Forms.NumericUpDown()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.lblLoop2InductanceReciprocal = New System.Windows.Forms.Label()
        Me.nudLoop2Inductor = New System.Windows.Forms.NumericUpDown()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.btnUseRecommendedSettings = New System.Windows.Forms.Button()
        Me.chkLoop1EnableDrBladeMode = New System.Windows.Forms.CheckBox()
        Me.chkLoop2EnableDrBladeMode = New System.Windows.Forms.CheckBox()
        Me.grpLoop1HSPB.SuspendLayout()
        CType(Me.nudLoop1DriverRisingEdgeDelay, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoop1DriverFallEdgeDelay, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoop1IgnoreADCOutput, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoop1ITerm, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoop1PTerm, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpLoop2HSPB.SuspendLayout()
        CType(Me.nudLoop2DriverRisingEdgeDelay, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoop2DriverFallEdgeDelay, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoop2IgnoreADCOutput, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoop2ITerm, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoop2PTerm, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoop1Inductor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoop2Inductor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnApply
        '
        Me.btnApply.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnApply.Location = New System.Drawing.Point(499, 396)
        Me.btnApply.Name = "btnApply"
        Me.btnApply.Size = New System.Drawing.Size(70, 24)
        Me.btnApply.TabIndex = 899
        Me.btnApply.Text = "Apply"
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancel.Location = New System.Drawing.Point(405, 396)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(70, 24)
        Me.btnCancel.TabIndex = 898
        Me.btnCancel.Text = "Cancel"
        '
        'btnOK
        '
        Me.btnOK.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnOK.Location = New System.Drawing.Point(311, 396)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(70, 24)
        Me.btnOK.TabIndex = 897
        Me.btnOK.Text = "OK"
        '
        'grpLoop1HSPB
        '
        Me.grpLoop1HSPB.BackColor = System.Drawing.Color.White
        Me.grpLoop1HSPB.Controls.Add(Me.chkLoop1EnableDrBladeMode)
        Me.grpLoop1HSPB.Controls.Add(Me.lblLoop1InductanceReciprocal)
        Me.grpLoop1HSPB.Controls.Add(Me.nudLoop1Inductor)
        Me.grpLoop1HSPB.Controls.Add(Me.Label10)
        Me.grpLoop1HSPB.Controls.Add(Me.lblLoop1DriverRisingEdgeDelay)
        Me.grpLoop1HSPB.Controls.Add(Me.lblLoop1DriverFallEdgeDelay)
        Me.grpLoop1HSPB.Controls.Add(Me.lblLoop1IgnoreADCOutput)
        Me.grpLoop1HSPB.Controls.Add(Me.lblLoop1ITerm)
        Me.grpLoop1HSPB.Controls.Add(Me.lblLoop1PTerm)
        Me.grpLoop1HSPB.Controls.Add(Me.nudLoop1DriverRisingEdgeDelay)
        Me.grpLoop1HSPB.Controls.Add(Me.nudLoop1DriverFallEdgeDelay)
        Me.grpLoop1HSPB.Controls.Add(Me.nudLoop1IgnoreADCOutput)
        Me.grpLoop1HSPB.Controls.Add(Me.nudLoop1ITerm)
        Me.grpLoop1HSPB.Controls.Add(Me.nudLoop1PTerm)
        Me.grpLoop1HSPB.Controls.Add(Me.Label3)
        Me.grpLoop1HSPB.Controls.Add(Me.Label1)
        Me.grpLoop1HSPB.Controls.Add(Me.Label2)
        Me.grpLoop1HSPB.Controls.Add(Me.lblHSPBVoltageErrThr)
        Me.grpLoop1HSPB.Controls.Add(Me.lblHSPBFreqThr)
        Me.grpLoop1HSPB.Location = New System.Drawing.Point(12, 12)
        Me.grpLoop1HSPB.Name = "grpLoop1HSPB"
        Me.grpLoop1HSPB.Size = New System.Drawing.Size(238, 191)
        Me.grpLoop1HSPB.TabIndex = 900
        Me.grpLoop1HSPB.TabStop = False
        Me.grpLoop1HSPB.Text = "Loop 1"
        '
        'lblLoop1DriverRisingEdgeDelay
        '
        Me.lblLoop1DriverRisingEdgeDelay.AutoSize = True
        Me.lblLoop1DriverRisingEdgeDelay.Location = New System.Drawing.Point(177, 148)
        Me.lblLoop1DriverRisingEdgeDelay.Name = "lblLoop1DriverRisingEdgeDelay"
        Me.lblLoop1DriverRisingEdgeDelay.Size = New System.Drawing.Size(39, 13)
        Me.lblLoop1DriverRisingEdgeDelay.TabIndex = 19
        Me.lblLoop1DriverRisingEdgeDelay.Text = "300 ns"
        '
        'lblLoop1DriverFallEdgeDelay
        '
        Me.lblLoop1DriverFallEdgeDelay.AutoSize = True
        Me.lblLoop1DriverFallEdgeDelay.Location = New System.Drawing.Point(177, 122)
        Me.lblLoop1DriverFallEdgeDelay.Name = "lblLoop1DriverFallEdgeDelay"
        Me.lblLoop1DriverFallEdgeDelay.Size = New System.Drawing.Size(39, 13)
        Me.lblLoop1DriverFallEdgeDelay.TabIndex = 18
        Me.lblLoop1DriverFallEdgeDelay.Text = "300 ns"
        '
        'lblLoop1IgnoreADCOutput
        '
        Me.lblLoop1IgnoreADCOutput.AutoSize = True
        Me.lblLoop1IgnoreADCOutput.Location = New System.Drawing.Point(177, 96)
        Me.lblLoop1IgnoreADCOutput.Name = "lblLoop1IgnoreADCOutput"
        Me.lblLoop1IgnoreADCOutput.Size = New System.Drawing.Size(23, 13)
        Me.lblLoop1IgnoreADCOutput.TabIndex = 17
        Me.lblLoop1IgnoreADCOutput.Text = "4 A"
        '
        'lblLoop1ITerm
        '
        Me.lblLoop1ITerm.AutoSize = True
        Me.lblLoop1ITerm.Location = New System.Drawing.Point(177, 70)
        Me.lblLoop1ITerm.Name = "lblLoop1ITerm"
        Me.lblLoop1ITerm.Size = New System.Drawing.Size(31, 13)
        Me.lblLoop1ITerm.TabIndex = 16
        Me.lblLoop1ITerm.Text = "4 mV"
        '
        'lblLoop1PTerm
        '
        Me.lblLoop1PTerm.AutoSize = True
        Me.lblLoop1PTerm.Location = New System.Drawing.Point(177, 44)
        Me.lblLoop1PTerm.Name = "lblLoop1PTerm"
        Me.lblLoop1PTerm.Size = New System.Drawing.Size(50, 13)
        Me.lblLoop1PTerm.TabIndex = 15
        Me.lblLoop1PTerm.Text = "46.9 kHz"
        '
        'nudLoop1DriverRisingEdgeDelay
        '
        Me.nudLoop1DriverRisingEdgeDelay.Location = New System.Drawing.Point(153, 146)
        Me.nudLoop1DriverRisingEdgeDelay.Maximum = New Decimal(New Integer() {7, 0, 0, 0})
        Me.nudLoop1DriverRisingEdgeDelay.Name = "nudLoop1DriverRisingEdgeDelay"
        Me.nudLoop1DriverRisingEdgeDelay.Size = New System.Drawing.Size(18, 20)
        Me.nudLoop1DriverRisingEdgeDelay.TabIndex = 14
        Me.nudLoop1DriverRisingEdgeDelay.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'nudLoop1DriverFallEdgeDelay
        '
        Me.nudLoop1DriverFallEdgeDelay.Location = New System.Drawing.Point(153, 120)
        Me.nudLoop1DriverFallEdgeDelay.Maximum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.nudLoop1DriverFallEdgeDelay.Name = "nudLoop1DriverFallEdgeDelay"
        Me.nudLoop1DriverFallEdgeDelay.Size = New System.Drawing.Size(18, 20)
        Me.nudLoop1DriverFallEdgeDelay.TabIndex = 13
        Me.nudLoop1DriverFallEdgeDelay.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'nudLoop1IgnoreADCOutput
        '
        Me.nudLoop1IgnoreADCOutput.Location = New System.Drawing.Point(153, 94)
        Me.nudLoop1IgnoreADCOutput.Maximum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.nudLoop1IgnoreADCOutput.Name = "nudLoop1IgnoreADCOutput"
        Me.nudLoop1IgnoreADCOutput.Size = New System.Drawing.Size(18, 20)
        Me.nudLoop1IgnoreADCOutput.TabIndex = 12
        Me.nudLoop1IgnoreADCOutput.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'nudLoop1ITerm
        '
        Me.nudLoop1ITerm.Location = New System.Drawing.Point(139, 68)
        Me.nudLoop1ITerm.Maximum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.nudLoop1ITerm.Name = "nudLoop1ITerm"
        Me.nudLoop1ITerm.Size = New System.Drawing.Size(32, 20)
        Me.nudLoop1ITerm.TabIndex = 11
        '
        'nudLoop1PTerm
        '
        Me.nudLoop1PTerm.Location = New System.Drawing.Point(139, 42)
        Me.nudLoop1PTerm.Maximum = New Decimal(New Integer() {7, 0, 0, 0})
        Me.nudLoop1PTerm.Name = "nudLoop1PTerm"
        Me.nudLoop1PTerm.Size = New System.Drawing.Size(32, 20)
        Me.nudLoop1PTerm.TabIndex = 10
        Me.nudLoop1PTerm.Value = New Decimal(New Integer() {6, 0, 0, 0})
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(22, 148)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(125, 13)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "Driver Rising Edge Delay"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(35, 122)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(112, 13)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "Driver Fall Edge Delay"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(8, 96)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(139, 13)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Ignore ADC Output Window"
        '
        'lblHSPBVoltageErrThr
        '
        Me.lblHSPBVoltageErrThr.AutoSize = True
        Me.lblHSPBVoltageErrThr.Location = New System.Drawing.Point(96, 70)
        Me.lblHSPBVoltageErrThr.Name = "lblHSPBVoltageErrThr"
        Me.lblHSPBVoltageErrThr.Size = New System.Drawing.Size(37, 13)
        Me.lblHSPBVoltageErrThr.TabIndex = 6
        Me.lblHSPBVoltageErrThr.Text = "I Term"
        '
        'lblHSPBFreqThr
        '
        Me.lblHSPBFreqThr.AutoSize = True
        Me.lblHSPBFreqThr.Location = New System.Drawing.Point(92, 44)
        Me.lblHSPBFreqThr.Name = "lblHSPBFreqThr"
        Me.lblHSPBFreqThr.Size = New System.Drawing.Size(41, 13)
        Me.lblHSPBFreqThr.TabIndex = 5
        Me.lblHSPBFreqThr.Text = "P Term"
        '
        'grpLoop2HSPB
        '
        Me.grpLoop2HSPB.BackColor = System.Drawing.Color.White
        Me.grpLoop2HSPB.Controls.Add(Me.chkLoop2EnableDrBladeMode)
        Me.grpLoop2HSPB.Controls.Add(Me.lblLoop2InductanceReciprocal)
        Me.grpLoop2HSPB.Controls.Add(Me.Label4)
        Me.grpLoop2HSPB.Controls.Add(Me.nudLoop2Inductor)
        Me.grpLoop2HSPB.Controls.Add(Me.Label12)
        Me.grpLoop2HSPB.Controls.Add(Me.Label5)
        Me.grpLoop2HSPB.Controls.Add(Me.Label6)
        Me.grpLoop2HSPB.Controls.Add(Me.Label7)
        Me.grpLoop2HSPB.Controls.Add(Me.Label8)
        Me.grpLoop2HSPB.Controls.Add(Me.lblLoop2DriverRisingEdgeDelay)
        Me.grpLoop2HSPB.Controls.Add(Me.lblLoop2DriverFallEdgeDelay)
        Me.grpLoop2HSPB.Controls.Add(Me.lblLoop2IgnoreADCOutput)
        Me.grpLoop2HSPB.Controls.Add(Me.lblLoop2ITerm)
        Me.grpLoop2HSPB.Controls.Add(Me.lblLoop2PTerm)
        Me.grpLoop2HSPB.Controls.Add(Me.nudLoop2DriverRisingEdgeDelay)
        Me.grpLoop2HSPB.Controls.Add(Me.nudLoop2DriverFallEdgeDelay)
        Me.grpLoop2HSPB.Controls.Add(Me.nudLoop2IgnoreADCOutput)
        Me.grpLoop2HSPB.Controls.Add(Me.nudLoop2ITerm)
        Me.grpLoop2HSPB.Controls.Add(Me.nudLoop2PTerm)
        Me.grpLoop2HSPB.Location = New System.Drawing.Point(12, 203)
        Me.grpLoop2HSPB.Name = "grpLoop2HSPB"
        Me.grpLoop2HSPB.Size = New System.Drawing.Size(238, 187)
        Me.grpLoop2HSPB.TabIndex = 902
        Me.grpLoop2HSPB.TabStop = False
        Me.grpLoop2HSPB.Text = " Loop 2"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(22, 143)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(125, 13)
        Me.Label4.TabIndex = 24
        Me.Label4.Text = "Driver Rising Edge Delay"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(35, 117)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(112, 13)
        Me.Label5.TabIndex = 23
        Me.Label5.Text = "Driver Fall Edge Delay"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(8, 91)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(139, 13)
        Me.Label6.TabIndex = 22
        Me.Label6.Text = "Ignore ADC Output Window"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(96, 65)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(37, 13)
        Me.Label7.TabIndex = 21
        Me.Label7.Text = "I Term"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(92, 39)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(41, 13)
        Me.Label8.TabIndex = 20
        Me.Label8.Text = "P Term"
        '
        'lblLoop2DriverRisingEdgeDelay
        '
        Me.lblLoop2DriverRisingEdgeDelay.AutoSize = True
        Me.lblLoop2DriverRisingEdgeDelay.Location = New System.Drawing.Point(177, 143)
        Me.lblLoop2DriverRisingEdgeDelay.Name = "lblLoop2DriverRisingEdgeDelay"
        Me.lblLoop2DriverRisingEdgeDelay.Size = New System.Drawing.Size(39, 13)
        Me.lblLoop2DriverRisingEdgeDelay.TabIndex = 19
        Me.lblLoop2DriverRisingEdgeDelay.Text = "300 ns"
        '
        'lblLoop2DriverFallEdgeDelay
        '
        Me.lblLoop2DriverFallEdgeDelay.AutoSize = True
        Me.lblLoop2DriverFallEdgeDelay.Location = New System.Drawing.Point(177, 117)
        Me.lblLoop2DriverFallEdgeDelay.Name = "lblLoop2DriverFallEdgeDelay"
        Me.lblLoop2DriverFallEdgeDelay.Size = New System.Drawing.Size(39, 13)
        Me.lblLoop2DriverFallEdgeDelay.TabIndex = 18
        Me.lblLoop2DriverFallEdgeDelay.Text = "300 ns"
        '
        'lblLoop2IgnoreADCOutput
        '
        Me.lblLoop2IgnoreADCOutput.AutoSize = True
        Me.lblLoop2IgnoreADCOutput.Location = New System.Drawing.Point(177, 91)
        Me.lblLoop2IgnoreADCOutput.Name = "lblLoop2IgnoreADCOutput"
        Me.lblLoop2IgnoreADCOutput.Size = New System.Drawing.Size(23, 13)
        Me.lblLoop2IgnoreADCOutput.TabIndex = 17
        Me.lblLoop2IgnoreADCOutput.Text = "4 A"
        '
        'lblLoop2ITerm
        '
        Me.lblLoop2ITerm.AutoSize = True
        Me.lblLoop2ITerm.Location = New System.Drawing.Point(177, 65)
        Me.lblLoop2ITerm.Name = "lblLoop2ITerm"
        Me.lblLoop2ITerm.Size = New System.Drawing.Size(31, 13)
        Me.lblLoop2ITerm.TabIndex = 16
        Me.lblLoop2ITerm.Text = "4 mV"
        '
        'lblLoop2PTerm
        '
        Me.lblLoop2PTerm.AutoSize = True
        Me.lblLoop2PTerm.Location = New System.Drawing.Point(177, 39)
        Me.lblLoop2PTerm.Name = "lblLoop2PTerm"
        Me.lblLoop2PTerm.Size = New System.Drawing.Size(50, 13)
        Me.lblLoop2PTerm.TabIndex = 15
        Me.lblLoop2PTerm.Text = "46.9 kHz"
        '
        'nudLoop2DriverRisingEdgeDelay
        '
        Me.nudLoop2DriverRisingEdgeDelay.Location = New System.Drawing.Point(153, 141)
        Me.nudLoop2DriverRisingEdgeDelay.Maximum = New Decimal(New Integer() {7, 0, 0, 0})
        Me.nudLoop2DriverRisingEdgeDelay.Name = "nudLoop2DriverRisingEdgeDelay"
        Me.nudLoop2DriverRisingEdgeDelay.Size = New System.Drawing.Size(18, 20)
        Me.nudLoop2DriverRisingEdgeDelay.TabIndex = 14
        Me.nudLoop2DriverRisingEdgeDelay.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'nudLoop2DriverFallEdgeDelay
        '
        Me.nudLoop2DriverFallEdgeDelay.Location = New System.Drawing.Point(153, 115)
        Me.nudLoop2DriverFallEdgeDelay.Maximum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.nudLoop2DriverFallEdgeDelay.Name = "nudLoop2DriverFallEdgeDelay"
        Me.nudLoop2DriverFallEdgeDelay.Size = New System.Drawing.Size(18, 20)
        Me.nudLoop2DriverFallEdgeDelay.TabIndex = 13
        Me.nudLoop2DriverFallEdgeDelay.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'nudLoop2IgnoreADCOutput
        '
        Me.nudLoop2IgnoreADCOutput.Location = New System.Drawing.Point(153, 89)
        Me.nudLoop2IgnoreADCOutput.Maximum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.nudLoop2IgnoreADCOutput.Name = "nudLoop2IgnoreADCOutput"
        Me.nudLoop2IgnoreADCOutput.Size = New System.Drawing.Size(18, 20)
        Me.nudLoop2IgnoreADCOutput.TabIndex = 12
        Me.nudLoop2IgnoreADCOutput.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'nudLoop2ITerm
        '
        Me.nudLoop2ITerm.Location = New System.Drawing.Point(139, 63)
        Me.nudLoop2ITerm.Maximum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.nudLoop2ITerm.Name = "nudLoop2ITerm"
        Me.nudLoop2ITerm.Size = New System.Drawing.Size(32, 20)
        Me.nudLoop2ITerm.TabIndex = 11
        '
        'nudLoop2PTerm
        '
        Me.nudLoop2PTerm.Location = New System.Drawing.Point(139, 37)
        Me.nudLoop2PTerm.Maximum = New Decimal(New Integer() {7, 0, 0, 0})
        Me.nudLoop2PTerm.Name = "nudLoop2PTerm"
        Me.nudLoop2PTerm.Size = New System.Drawing.Size(32, 20)
        Me.nudLoop2PTerm.TabIndex = 10
        Me.nudLoop2PTerm.Value = New Decimal(New Integer() {6, 0, 0, 0})
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tssMessage, Me.ToolStripStatusLabel2, Me.ToolStripStatusLabel1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 423)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(581, 22)
        Me.StatusStrip1.TabIndex = 922
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'tssMessage
        '
        Me.tssMessage.AutoSize = False
        Me.tssMessage.Name = "tssMessage"
        Me.tssMessage.Size = New System.Drawing.Size(565, 17)
        Me.tssMessage.Text = "Ready"
        Me.tssMessage.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.AutoSize = False
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.Size = New System.Drawing.Size(565, 17)
        Me.ToolStripStatusLabel2.Text = "Ready"
        Me.ToolStripStatusLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.AutoSize = False
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(565, 17)
        Me.ToolStripStatusLabel1.Text = "Ready"
        Me.ToolStripStatusLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PictureBox1
        '
        Me.PictureBox1.BackgroundImage = CType(resources.GetObject("PictureBox1.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox1.Location = New System.Drawing.Point(256, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(313, 372)
        Me.PictureBox1.TabIndex = 923
        Me.PictureBox1.TabStop = False
        '
        'lblLoop1InductanceReciprocal
        '
        Me.lblLoop1InductanceReciprocal.AutoSize = True
        Me.lblLoop1InductanceReciprocal.Location = New System.Drawing.Point(177, 18)
        Me.lblLoop1InductanceReciprocal.Name = "lblLoop1InductanceReciprocal"
        Me.lblLoop1InductanceReciprocal.Size = New System.Drawing.Size(21, 13)
        Me.lblLoop1InductanceReciprocal.TabIndex = 22
        Me.lblLoop1InductanceReciprocal.Text = "nH"
        '
        'nudLoop1Inductor
        '
        Me.nudLoop1Inductor.Location = New System.Drawing.Point(129, 16)
        Me.nudLoop1Inductor.Maximum = New Decimal(New Integer() {2000, 0, 0, 0})
        Me.nudLoop1Inductor.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudLoop1Inductor.Name = "nudLoop1Inductor"
        Me.nudLoop1Inductor.Size = New System.Drawing.Size(42, 20)
        Me.nudLoop1Inductor.TabIndex = 21
        Me.nudLoop1Inductor.Value = New Decimal(New Integer() {150, 0, 0, 0})
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(77, 18)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(46, 13)
        Me.Label10.TabIndex = 20
        Me.Label10.Text = "Inductor"
        '
        'lblLoop2InductanceReciprocal
        '
        Me.lblLoop2InductanceReciprocal.AutoSize = True
        Me.lblLoop2InductanceReciprocal.Location = New System.Drawing.Point(179, 13)
        Me.lblLoop2InductanceReciprocal.Name = "lblLoop2InductanceReciprocal"
        Me.lblLoop2InductanceReciprocal.Size = New System.Drawing.Size(21, 13)
        Me.lblLoop2InductanceReciprocal.TabIndex = 25
        Me.lblLoop2InductanceReciprocal.Text = "nH"
        '
        'nudLoop2Inductor
        '
        Me.nudLoop2Inductor.Location = New System.Drawing.Point(129, 11)
        Me.nudLoop2Inductor.Maximum = New Decimal(New Integer() {2000, 0, 0, 0})
        Me.nudLoop2Inductor.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudLoop2Inductor.Name = "nudLoop2Inductor"
        Me.nudLoop2Inductor.Size = New System.Drawing.Size(42, 20)
        Me.nudLoop2Inductor.TabIndex = 24
        Me.nudLoop2Inductor.Value = New Decimal(New Integer() {150, 0, 0, 0})
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(77, 13)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(46, 13)
        Me.Label12.TabIndex = 23
        Me.Label12.Text = "Inductor"
        '
        'btnUseRecommendedSettings
        '
        Me.btnUseRecommendedSettings.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnUseRecommendedSettings.Location = New System.Drawing.Point(12, 396)
        Me.btnUseRecommendedSettings.Name = "btnUseRecommendedSettings"
        Me.btnUseRecommendedSettings.Size = New System.Drawing.Size(171, 24)
        Me.btnUseRecommendedSettings.TabIndex = 924
        Me.btnUseRecommendedSettings.Text = "Use Recommended Settings"
        '
        'chkLoop1EnableDrBladeMode
        '
        Me.chkLoop1EnableDrBladeMode.AutoSize = True
        Me.chkLoop1EnableDrBladeMode.Location = New System.Drawing.Point(83, 172)
        Me.chkLoop1EnableDrBladeMode.Name = "chkLoop1EnableDrBladeMode"
        Me.chkLoop1EnableDrBladeMode.Size = New System.Drawing.Size(133, 17)
        Me.chkLoop1EnableDrBladeMode.TabIndex = 23
        Me.chkLoop1EnableDrBladeMode.Text = "Enable Dr Blade Mode"
        Me.chkLoop1EnableDrBladeMode.UseVisualStyleBackColor = True
        '
        'chkLoop2EnableDrBladeMode
        '
        Me.chkLoop2EnableDrBladeMode.AutoSize = True
        Me.chkLoop2EnableDrBladeMode.Location = New System.Drawing.Point(83, 164)
        Me.chkLoop2EnableDrBladeMode.Name = "chkLoop2EnableDrBladeMode"
        Me.chkLoop2EnableDrBladeMode.Size = New System.Drawing.Size(133, 17)
        Me.chkLoop2EnableDrBladeMode.TabIndex = 26
        Me.chkLoop2EnableDrBladeMode.Text = "Enable Dr Blade Mode"
        Me.chkLoop2EnableDrBladeMode.UseVisualStyleBackColor = True
        '
        'AcadiaR2CurrentSynthesis
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(581, 445)
        Me.Controls.Add(Me.btnUseRecommendedSettings)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.grpLoop2HSPB)
        Me.Controls.Add(Me.grpLoop1HSPB)
        Me.Controls.Add(Me.btnApply)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Name = "AcadiaR2CurrentSynthesis"
        Me.Text = "Acadia Current Synthesis"
        Me.grpLoop1HSPB.ResumeLayout(False)
        Me.grpLoop1HSPB.PerformLayout()
        CType(Me.nudLoop1DriverRisingEdgeDelay, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoop1DriverFallEdgeDelay, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoop1IgnoreADCOutput, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoop1ITerm, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoop1PTerm, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpLoop2HSPB.ResumeLayout(False)
        Me.grpLoop2HSPB.PerformLayout()
        CType(Me.nudLoop2DriverRisingEdgeDelay, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoop2DriverFallEdgeDelay, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoop2IgnoreADCOutput, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoop2ITerm, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoop2PTerm, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoop1Inductor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoop2Inductor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnApply As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents grpLoop1HSPB As System.Windows.Forms.GroupBox
    Friend WithEvents lblLoop1DriverRisingEdgeDelay As System.Windows.Forms.Label
    Friend WithEvents lblLoop1DriverFallEdgeDelay As System.Windows.Forms.Label
    Friend WithEvents lblLoop1IgnoreADCOutput As System.Windows.Forms.Label
    Friend WithEvents lblLoop1ITerm As System.Windows.Forms.Label
    Friend WithEvents lblLoop1PTerm As System.Windows.Forms.Label
    Friend WithEvents nudLoop1DriverRisingEdgeDelay As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudLoop1DriverFallEdgeDelay As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudLoop1IgnoreADCOutput As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudLoop1ITerm As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudLoop1PTerm As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblHSPBVoltageErrThr As System.Windows.Forms.Label
    Friend WithEvents lblHSPBFreqThr As System.Windows.Forms.Label
    Friend WithEvents grpLoop2HSPB As System.Windows.Forms.GroupBox
    Friend WithEvents lblLoop2DriverRisingEdgeDelay As System.Windows.Forms.Label
    Friend WithEvents lblLoop2DriverFallEdgeDelay As System.Windows.Forms.Label
    Friend WithEvents lblLoop2IgnoreADCOutput As System.Windows.Forms.Label
    Friend WithEvents lblLoop2ITerm As System.Windows.Forms.Label
    Friend WithEvents lblLoop2PTerm As System.Windows.Forms.Label
    Friend WithEvents nudLoop2DriverRisingEdgeDelay As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudLoop2DriverFallEdgeDelay As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudLoop2IgnoreADCOutput As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudLoop2ITerm As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudLoop2PTerm As System.Windows.Forms.NumericUpDown
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents tssMessage As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents lblLoop1InductanceReciprocal As System.Windows.Forms.Label
    Friend WithEvents nudLoop1Inductor As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents lblLoop2InductanceReciprocal As System.Windows.Forms.Label
    Friend WithEvents nudLoop2Inductor As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents btnUseRecommendedSettings As System.Windows.Forms.Button
    Friend WithEvents chkLoop1EnableDrBladeMode As System.Windows.Forms.CheckBox
    Friend WithEvents chkLoop2EnableDrBladeMode As System.Windows.Forms.CheckBox
End Class
