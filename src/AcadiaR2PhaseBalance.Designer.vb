<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AcadiaR2PhaseBalance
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AcadiaR2PhaseBalance))
        Me.btnApply = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.grpLoop1HSPB = New System.Windows.Forms.GroupBox()
        Me.chkLoop1EnLSPB = New System.Windows.Forms.CheckBox()
        Me.lblLoop1ExitDelay = New System.Windows.Forms.Label()
        Me.lblLoop1EntryDelay = New System.Windows.Forms.Label()
        Me.lblLoop1CurrentThr = New System.Windows.Forms.Label()
        Me.lblLoop1VoutErrThr = New System.Windows.Forms.Label()
        Me.lblLoop1FreqThr = New System.Windows.Forms.Label()
        Me.nudLoop1ExitDelay = New System.Windows.Forms.NumericUpDown()
        Me.nudLoop1EntryDelay = New System.Windows.Forms.NumericUpDown()
        Me.nudLoop1CurrentThr = New System.Windows.Forms.NumericUpDown()
        Me.nudLoop1VoutErrThr = New System.Windows.Forms.NumericUpDown()
        Me.nudLoop1FreqThr = New System.Windows.Forms.NumericUpDown()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblHSPBVoltageErrThr = New System.Windows.Forms.Label()
        Me.lblHSPBFreqThr = New System.Windows.Forms.Label()
        Me.grpLoop2HSPB = New System.Windows.Forms.GroupBox()
        Me.chkLoop2EnLSPB = New System.Windows.Forms.CheckBox()
        Me.lblLoop2ExitDelay = New System.Windows.Forms.Label()
        Me.lblLoop2EntryDelay = New System.Windows.Forms.Label()
        Me.lblLoop2CurrentThr = New System.Windows.Forms.Label()
        Me.lblLoop2VoutErrThr = New System.Windows.Forms.Label()
        Me.lblLoop2FreqThr = New System.Windows.Forms.Label()
        Me.nudLoop2ExitDelay = New System.Windows.Forms.NumericUpDown()
        Me.nudLoop2EntryDelay = New System.Windows.Forms.NumericUpDown()
        Me.nudLoop2CurrentThr = New System.Windows.Forms.NumericUpDown()
        Me.nudLoop2VoutErrThr = New System.Windows.Forms.NumericUpDown()
        Me.nudLoop2FreqThr = New System.Windows.Forms.NumericUpDown()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.tssMessage = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.grpLoop1HSPB.SuspendLayout()
        CType(Me.nudLoop1ExitDelay, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoop1EntryDelay, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoop1CurrentThr, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoop1VoutErrThr, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoop1FreqThr, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpLoop2HSPB.SuspendLayout()
        CType(Me.nudLoop2ExitDelay, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoop2EntryDelay, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoop2CurrentThr, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoop2VoutErrThr, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoop2FreqThr, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip1.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnApply
        '
        Me.btnApply.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnApply.Location = New System.Drawing.Point(597, 435)
        Me.btnApply.Name = "btnApply"
        Me.btnApply.Size = New System.Drawing.Size(70, 24)
        Me.btnApply.TabIndex = 899
        Me.btnApply.Text = "Apply"
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancel.Location = New System.Drawing.Point(503, 435)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(70, 24)
        Me.btnCancel.TabIndex = 898
        Me.btnCancel.Text = "Cancel"
        '
        'btnOK
        '
        Me.btnOK.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnOK.Location = New System.Drawing.Point(409, 435)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(70, 24)
        Me.btnOK.TabIndex = 897
        Me.btnOK.Text = "OK"
        '
        'grpLoop1HSPB
        '
        Me.grpLoop1HSPB.BackColor = System.Drawing.Color.White
        Me.grpLoop1HSPB.Controls.Add(Me.chkLoop1EnLSPB)
        Me.grpLoop1HSPB.Controls.Add(Me.lblLoop1ExitDelay)
        Me.grpLoop1HSPB.Controls.Add(Me.lblLoop1EntryDelay)
        Me.grpLoop1HSPB.Controls.Add(Me.lblLoop1CurrentThr)
        Me.grpLoop1HSPB.Controls.Add(Me.lblLoop1VoutErrThr)
        Me.grpLoop1HSPB.Controls.Add(Me.lblLoop1FreqThr)
        Me.grpLoop1HSPB.Controls.Add(Me.nudLoop1ExitDelay)
        Me.grpLoop1HSPB.Controls.Add(Me.nudLoop1EntryDelay)
        Me.grpLoop1HSPB.Controls.Add(Me.nudLoop1CurrentThr)
        Me.grpLoop1HSPB.Controls.Add(Me.nudLoop1VoutErrThr)
        Me.grpLoop1HSPB.Controls.Add(Me.nudLoop1FreqThr)
        Me.grpLoop1HSPB.Controls.Add(Me.Label3)
        Me.grpLoop1HSPB.Controls.Add(Me.Label1)
        Me.grpLoop1HSPB.Controls.Add(Me.Label2)
        Me.grpLoop1HSPB.Controls.Add(Me.lblHSPBVoltageErrThr)
        Me.grpLoop1HSPB.Controls.Add(Me.lblHSPBFreqThr)
        Me.grpLoop1HSPB.Location = New System.Drawing.Point(406, 12)
        Me.grpLoop1HSPB.Name = "grpLoop1HSPB"
        Me.grpLoop1HSPB.Size = New System.Drawing.Size(254, 172)
        Me.grpLoop1HSPB.TabIndex = 900
        Me.grpLoop1HSPB.TabStop = False
        Me.grpLoop1HSPB.Text = "Loop 1"
        '
        'chkLoop1EnLSPB
        '
        Me.chkLoop1EnLSPB.AutoSize = True
        Me.chkLoop1EnLSPB.Location = New System.Drawing.Point(22, 18)
        Me.chkLoop1EnLSPB.Name = "chkLoop1EnLSPB"
        Me.chkLoop1EnLSPB.Size = New System.Drawing.Size(191, 17)
        Me.chkLoop1EnLSPB.TabIndex = 20
        Me.chkLoop1EnLSPB.Text = "Enable Low Speed Phase Balance"
        Me.chkLoop1EnLSPB.UseVisualStyleBackColor = True
        '
        'lblLoop1ExitDelay
        '
        Me.lblLoop1ExitDelay.AutoSize = True
        Me.lblLoop1ExitDelay.Location = New System.Drawing.Point(188, 143)
        Me.lblLoop1ExitDelay.Name = "lblLoop1ExitDelay"
        Me.lblLoop1ExitDelay.Size = New System.Drawing.Size(39, 13)
        Me.lblLoop1ExitDelay.TabIndex = 19
        Me.lblLoop1ExitDelay.Text = "300 ns"
        '
        'lblLoop1EntryDelay
        '
        Me.lblLoop1EntryDelay.AutoSize = True
        Me.lblLoop1EntryDelay.Location = New System.Drawing.Point(188, 117)
        Me.lblLoop1EntryDelay.Name = "lblLoop1EntryDelay"
        Me.lblLoop1EntryDelay.Size = New System.Drawing.Size(39, 13)
        Me.lblLoop1EntryDelay.TabIndex = 18
        Me.lblLoop1EntryDelay.Text = "300 ns"
        '
        'lblLoop1CurrentThr
        '
        Me.lblLoop1CurrentThr.AutoSize = True
        Me.lblLoop1CurrentThr.Location = New System.Drawing.Point(188, 91)
        Me.lblLoop1CurrentThr.Name = "lblLoop1CurrentThr"
        Me.lblLoop1CurrentThr.Size = New System.Drawing.Size(23, 13)
        Me.lblLoop1CurrentThr.TabIndex = 17
        Me.lblLoop1CurrentThr.Text = "4 A"
        '
        'lblLoop1VoutErrThr
        '
        Me.lblLoop1VoutErrThr.AutoSize = True
        Me.lblLoop1VoutErrThr.Location = New System.Drawing.Point(188, 65)
        Me.lblLoop1VoutErrThr.Name = "lblLoop1VoutErrThr"
        Me.lblLoop1VoutErrThr.Size = New System.Drawing.Size(31, 13)
        Me.lblLoop1VoutErrThr.TabIndex = 16
        Me.lblLoop1VoutErrThr.Text = "4 mV"
        '
        'lblLoop1FreqThr
        '
        Me.lblLoop1FreqThr.AutoSize = True
        Me.lblLoop1FreqThr.Location = New System.Drawing.Point(188, 39)
        Me.lblLoop1FreqThr.Name = "lblLoop1FreqThr"
        Me.lblLoop1FreqThr.Size = New System.Drawing.Size(50, 13)
        Me.lblLoop1FreqThr.TabIndex = 15
        Me.lblLoop1FreqThr.Text = "46.9 kHz"
        '
        'nudLoop1ExitDelay
        '
        Me.nudLoop1ExitDelay.Location = New System.Drawing.Point(164, 141)
        Me.nudLoop1ExitDelay.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.nudLoop1ExitDelay.Name = "nudLoop1ExitDelay"
        Me.nudLoop1ExitDelay.Size = New System.Drawing.Size(18, 20)
        Me.nudLoop1ExitDelay.TabIndex = 14
        '
        'nudLoop1EntryDelay
        '
        Me.nudLoop1EntryDelay.Location = New System.Drawing.Point(164, 115)
        Me.nudLoop1EntryDelay.Maximum = New Decimal(New Integer() {7, 0, 0, 0})
        Me.nudLoop1EntryDelay.Name = "nudLoop1EntryDelay"
        Me.nudLoop1EntryDelay.Size = New System.Drawing.Size(18, 20)
        Me.nudLoop1EntryDelay.TabIndex = 13
        '
        'nudLoop1CurrentThr
        '
        Me.nudLoop1CurrentThr.Location = New System.Drawing.Point(164, 89)
        Me.nudLoop1CurrentThr.Maximum = New Decimal(New Integer() {31, 0, 0, 0})
        Me.nudLoop1CurrentThr.Name = "nudLoop1CurrentThr"
        Me.nudLoop1CurrentThr.Size = New System.Drawing.Size(18, 20)
        Me.nudLoop1CurrentThr.TabIndex = 12
        '
        'nudLoop1VoutErrThr
        '
        Me.nudLoop1VoutErrThr.Location = New System.Drawing.Point(164, 63)
        Me.nudLoop1VoutErrThr.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.nudLoop1VoutErrThr.Name = "nudLoop1VoutErrThr"
        Me.nudLoop1VoutErrThr.Size = New System.Drawing.Size(18, 20)
        Me.nudLoop1VoutErrThr.TabIndex = 11
        '
        'nudLoop1FreqThr
        '
        Me.nudLoop1FreqThr.Location = New System.Drawing.Point(164, 37)
        Me.nudLoop1FreqThr.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.nudLoop1FreqThr.Name = "nudLoop1FreqThr"
        Me.nudLoop1FreqThr.Size = New System.Drawing.Size(18, 20)
        Me.nudLoop1FreqThr.TabIndex = 10
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(59, 143)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(99, 13)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "HSPBAL Exit Delay"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(52, 117)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(106, 13)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "HSPBAL Entry Delay"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(35, 91)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(123, 13)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "HSPB Current Threshold"
        '
        'lblHSPBVoltageErrThr
        '
        Me.lblHSPBVoltageErrThr.AutoSize = True
        Me.lblHSPBVoltageErrThr.Location = New System.Drawing.Point(8, 65)
        Me.lblHSPBVoltageErrThr.Name = "lblHSPBVoltageErrThr"
        Me.lblHSPBVoltageErrThr.Size = New System.Drawing.Size(150, 13)
        Me.lblHSPBVoltageErrThr.TabIndex = 6
        Me.lblHSPBVoltageErrThr.Text = "HSPB Voltage Error Threshold"
        '
        'lblHSPBFreqThr
        '
        Me.lblHSPBFreqThr.AutoSize = True
        Me.lblHSPBFreqThr.Location = New System.Drawing.Point(19, 39)
        Me.lblHSPBFreqThr.Name = "lblHSPBFreqThr"
        Me.lblHSPBFreqThr.Size = New System.Drawing.Size(139, 13)
        Me.lblHSPBFreqThr.TabIndex = 5
        Me.lblHSPBFreqThr.Text = "HSPB Frequency Threshold"
        '
        'grpLoop2HSPB
        '
        Me.grpLoop2HSPB.BackColor = System.Drawing.Color.White
        Me.grpLoop2HSPB.Controls.Add(Me.chkLoop2EnLSPB)
        Me.grpLoop2HSPB.Controls.Add(Me.lblLoop2ExitDelay)
        Me.grpLoop2HSPB.Controls.Add(Me.lblLoop2EntryDelay)
        Me.grpLoop2HSPB.Controls.Add(Me.lblLoop2CurrentThr)
        Me.grpLoop2HSPB.Controls.Add(Me.lblLoop2VoutErrThr)
        Me.grpLoop2HSPB.Controls.Add(Me.lblLoop2FreqThr)
        Me.grpLoop2HSPB.Controls.Add(Me.nudLoop2ExitDelay)
        Me.grpLoop2HSPB.Controls.Add(Me.nudLoop2EntryDelay)
        Me.grpLoop2HSPB.Controls.Add(Me.nudLoop2CurrentThr)
        Me.grpLoop2HSPB.Controls.Add(Me.nudLoop2VoutErrThr)
        Me.grpLoop2HSPB.Controls.Add(Me.nudLoop2FreqThr)
        Me.grpLoop2HSPB.Controls.Add(Me.Label4)
        Me.grpLoop2HSPB.Controls.Add(Me.Label5)
        Me.grpLoop2HSPB.Controls.Add(Me.Label6)
        Me.grpLoop2HSPB.Controls.Add(Me.Label7)
        Me.grpLoop2HSPB.Controls.Add(Me.Label8)
        Me.grpLoop2HSPB.Location = New System.Drawing.Point(406, 190)
        Me.grpLoop2HSPB.Name = "grpLoop2HSPB"
        Me.grpLoop2HSPB.Size = New System.Drawing.Size(254, 172)
        Me.grpLoop2HSPB.TabIndex = 902
        Me.grpLoop2HSPB.TabStop = False
        Me.grpLoop2HSPB.Text = "Loop 2"
        '
        'chkLoop2EnLSPB
        '
        Me.chkLoop2EnLSPB.AutoSize = True
        Me.chkLoop2EnLSPB.Location = New System.Drawing.Point(22, 18)
        Me.chkLoop2EnLSPB.Name = "chkLoop2EnLSPB"
        Me.chkLoop2EnLSPB.Size = New System.Drawing.Size(191, 17)
        Me.chkLoop2EnLSPB.TabIndex = 20
        Me.chkLoop2EnLSPB.Text = "Enable Low Speed Phase Balance"
        Me.chkLoop2EnLSPB.UseVisualStyleBackColor = True
        '
        'lblLoop2ExitDelay
        '
        Me.lblLoop2ExitDelay.AutoSize = True
        Me.lblLoop2ExitDelay.Location = New System.Drawing.Point(188, 143)
        Me.lblLoop2ExitDelay.Name = "lblLoop2ExitDelay"
        Me.lblLoop2ExitDelay.Size = New System.Drawing.Size(39, 13)
        Me.lblLoop2ExitDelay.TabIndex = 19
        Me.lblLoop2ExitDelay.Text = "300 ns"
        '
        'lblLoop2EntryDelay
        '
        Me.lblLoop2EntryDelay.AutoSize = True
        Me.lblLoop2EntryDelay.Location = New System.Drawing.Point(188, 117)
        Me.lblLoop2EntryDelay.Name = "lblLoop2EntryDelay"
        Me.lblLoop2EntryDelay.Size = New System.Drawing.Size(39, 13)
        Me.lblLoop2EntryDelay.TabIndex = 18
        Me.lblLoop2EntryDelay.Text = "300 ns"
        '
        'lblLoop2CurrentThr
        '
        Me.lblLoop2CurrentThr.AutoSize = True
        Me.lblLoop2CurrentThr.Location = New System.Drawing.Point(188, 91)
        Me.lblLoop2CurrentThr.Name = "lblLoop2CurrentThr"
        Me.lblLoop2CurrentThr.Size = New System.Drawing.Size(23, 13)
        Me.lblLoop2CurrentThr.TabIndex = 17
        Me.lblLoop2CurrentThr.Text = "4 A"
        '
        'lblLoop2VoutErrThr
        '
        Me.lblLoop2VoutErrThr.AutoSize = True
        Me.lblLoop2VoutErrThr.Location = New System.Drawing.Point(188, 65)
        Me.lblLoop2VoutErrThr.Name = "lblLoop2VoutErrThr"
        Me.lblLoop2VoutErrThr.Size = New System.Drawing.Size(31, 13)
        Me.lblLoop2VoutErrThr.TabIndex = 16
        Me.lblLoop2VoutErrThr.Text = "4 mV"
        '
        'lblLoop2FreqThr
        '
        Me.lblLoop2FreqThr.AutoSize = True
        Me.lblLoop2FreqThr.Location = New System.Drawing.Point(188, 39)
        Me.lblLoop2FreqThr.Name = "lblLoop2FreqThr"
        Me.lblLoop2FreqThr.Size = New System.Drawing.Size(50, 13)
        Me.lblLoop2FreqThr.TabIndex = 15
        Me.lblLoop2FreqThr.Text = "46.9 kHz"
        '
        'nudLoop2ExitDelay
        '
        Me.nudLoop2ExitDelay.Location = New System.Drawing.Point(164, 141)
        Me.nudLoop2ExitDelay.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.nudLoop2ExitDelay.Name = "nudLoop2ExitDelay"
        Me.nudLoop2ExitDelay.Size = New System.Drawing.Size(18, 20)
        Me.nudLoop2ExitDelay.TabIndex = 14
        '
        'nudLoop2EntryDelay
        '
        Me.nudLoop2EntryDelay.Location = New System.Drawing.Point(164, 115)
        Me.nudLoop2EntryDelay.Maximum = New Decimal(New Integer() {7, 0, 0, 0})
        Me.nudLoop2EntryDelay.Name = "nudLoop2EntryDelay"
        Me.nudLoop2EntryDelay.Size = New System.Drawing.Size(18, 20)
        Me.nudLoop2EntryDelay.TabIndex = 13
        '
        'nudLoop2CurrentThr
        '
        Me.nudLoop2CurrentThr.Location = New System.Drawing.Point(164, 89)
        Me.nudLoop2CurrentThr.Maximum = New Decimal(New Integer() {31, 0, 0, 0})
        Me.nudLoop2CurrentThr.Name = "nudLoop2CurrentThr"
        Me.nudLoop2CurrentThr.Size = New System.Drawing.Size(18, 20)
        Me.nudLoop2CurrentThr.TabIndex = 12
        '
        'nudLoop2VoutErrThr
        '
        Me.nudLoop2VoutErrThr.Location = New System.Drawing.Point(164, 63)
        Me.nudLoop2VoutErrThr.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.nudLoop2VoutErrThr.Name = "nudLoop2VoutErrThr"
        Me.nudLoop2VoutErrThr.Size = New System.Drawing.Size(18, 20)
        Me.nudLoop2VoutErrThr.TabIndex = 11
        '
        'nudLoop2FreqThr
        '
        Me.nudLoop2FreqThr.Location = New System.Drawing.Point(164, 37)
        Me.nudLoop2FreqThr.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.nudLoop2FreqThr.Name = "nudLoop2FreqThr"
        Me.nudLoop2FreqThr.Size = New System.Drawing.Size(18, 20)
        Me.nudLoop2FreqThr.TabIndex = 10
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(59, 143)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(99, 13)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "HSPBAL Exit Delay"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(52, 117)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(106, 13)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "HSPBAL Entry Delay"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(35, 91)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(123, 13)
        Me.Label6.TabIndex = 7
        Me.Label6.Text = "HSPB Current Threshold"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(8, 65)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(150, 13)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "HSPB Voltage Error Threshold"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(19, 39)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(139, 13)
        Me.Label8.TabIndex = 5
        Me.Label8.Text = "HSPB Frequency Threshold"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tssMessage, Me.ToolStripStatusLabel2, Me.ToolStripStatusLabel1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 466)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(675, 22)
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
        'PictureBox2
        '
        Me.PictureBox2.BackColor = System.Drawing.Color.White
        Me.PictureBox2.BackgroundImage = CType(resources.GetObject("PictureBox2.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox2.Location = New System.Drawing.Point(6, 15)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(388, 230)
        Me.PictureBox2.TabIndex = 924
        Me.PictureBox2.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.White
        Me.PictureBox1.BackgroundImage = CType(resources.GetObject("PictureBox1.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox1.Location = New System.Drawing.Point(0, 16)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(384, 190)
        Me.PictureBox1.TabIndex = 925
        Me.PictureBox1.TabStop = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.PictureBox2)
        Me.GroupBox1.Location = New System.Drawing.Point(3, 5)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(398, 242)
        Me.GroupBox1.TabIndex = 926
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Frequency Threshold Example"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.PictureBox1)
        Me.GroupBox2.Location = New System.Drawing.Point(9, 253)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(388, 208)
        Me.GroupBox2.TabIndex = 927
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Current Threshold Example"
        '
        'AcadiaR2PhaseBalance
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(675, 488)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.grpLoop2HSPB)
        Me.Controls.Add(Me.grpLoop1HSPB)
        Me.Controls.Add(Me.btnApply)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Name = "AcadiaR2PhaseBalance"
        Me.Text = "Acadia Phase Balance"
        Me.grpLoop1HSPB.ResumeLayout(False)
        Me.grpLoop1HSPB.PerformLayout()
        CType(Me.nudLoop1ExitDelay, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoop1EntryDelay, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoop1CurrentThr, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoop1VoutErrThr, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoop1FreqThr, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpLoop2HSPB.ResumeLayout(False)
        Me.grpLoop2HSPB.PerformLayout()
        CType(Me.nudLoop2ExitDelay, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoop2EntryDelay, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoop2CurrentThr, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoop2VoutErrThr, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoop2FreqThr, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnApply As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents grpLoop1HSPB As System.Windows.Forms.GroupBox
    Friend WithEvents lblLoop1ExitDelay As System.Windows.Forms.Label
    Friend WithEvents lblLoop1EntryDelay As System.Windows.Forms.Label
    Friend WithEvents lblLoop1CurrentThr As System.Windows.Forms.Label
    Friend WithEvents lblLoop1VoutErrThr As System.Windows.Forms.Label
    Friend WithEvents lblLoop1FreqThr As System.Windows.Forms.Label
    Friend WithEvents nudLoop1ExitDelay As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudLoop1EntryDelay As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudLoop1CurrentThr As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudLoop1VoutErrThr As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudLoop1FreqThr As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblHSPBVoltageErrThr As System.Windows.Forms.Label
    Friend WithEvents lblHSPBFreqThr As System.Windows.Forms.Label
    Friend WithEvents chkLoop1EnLSPB As System.Windows.Forms.CheckBox
    Friend WithEvents grpLoop2HSPB As System.Windows.Forms.GroupBox
    Friend WithEvents chkLoop2EnLSPB As System.Windows.Forms.CheckBox
    Friend WithEvents lblLoop2ExitDelay As System.Windows.Forms.Label
    Friend WithEvents lblLoop2EntryDelay As System.Windows.Forms.Label
    Friend WithEvents lblLoop2CurrentThr As System.Windows.Forms.Label
    Friend WithEvents lblLoop2VoutErrThr As System.Windows.Forms.Label
    Friend WithEvents lblLoop2FreqThr As System.Windows.Forms.Label
    Friend WithEvents nudLoop2ExitDelay As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudLoop2EntryDelay As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudLoop2CurrentThr As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudLoop2VoutErrThr As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudLoop2FreqThr As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents tssMessage As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
End Class
