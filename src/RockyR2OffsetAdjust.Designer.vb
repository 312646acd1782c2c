<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RockyR2OffsetAdjust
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
        Me.btnApply = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.tssMessage = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.tabSWA = New System.Windows.Forms.TabPage()
        Me.lblSWADutyCycleAdjust = New System.Windows.Forms.Label()
        Me.lblSWAIinOffset = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.nudSWADutyCycleAdjust = New System.Windows.Forms.NumericUpDown()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.nudSWAIinOffset = New System.Windows.Forms.NumericUpDown()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.tabSWB = New System.Windows.Forms.TabPage()
        Me.lblSWBDutyCycleAdjust = New System.Windows.Forms.Label()
        Me.lblSWBIinOffset = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.nudSWBDutyCycleAdjust = New System.Windows.Forms.NumericUpDown()
        Me.nudSWBIinOffset = New System.Windows.Forms.NumericUpDown()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.tabSWC = New System.Windows.Forms.TabPage()
        Me.lblSWCDutyCycleAdjust = New System.Windows.Forms.Label()
        Me.lblSWCIinOffset = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.nudSWCDutyCycleAdjust = New System.Windows.Forms.NumericUpDown()
        Me.nudSWCIinOffset = New System.Windows.Forms.NumericUpDown()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.tabSWD = New System.Windows.Forms.TabPage()
        Me.lblSWDDutyCycleAdjust = New System.Windows.Forms.Label()
        Me.lblSWDIinOffset = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.nudSWDDutyCycleAdjust = New System.Windows.Forms.NumericUpDown()
        Me.nudSWDIinOffset = New System.Windows.Forms.NumericUpDown()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.StatusStrip1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.tabSWA.SuspendLayout()
        CType(Me.nudSWADutyCycleAdjust, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSWAIinOffset, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabSWB.SuspendLayout()
        CType(Me.nudSWBDutyCycleAdjust, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSWBIinOffset, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabSWC.SuspendLayout()
        CType(Me.nudSWCDutyCycleAdjust, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSWCIinOffset, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabSWD.SuspendLayout()
        CType(Me.nudSWDDutyCycleAdjust, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSWDIinOffset, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnApply
        '
        Me.btnApply.Location = New System.Drawing.Point(245, 153)
        Me.btnApply.Name = "btnApply"
        Me.btnApply.Size = New System.Drawing.Size(76, 27)
        Me.btnApply.TabIndex = 896
        Me.btnApply.Text = "Apply"
        Me.btnApply.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.SystemColors.Control
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancel.Location = New System.Drawing.Point(138, 152)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(76, 28)
        Me.btnCancel.TabIndex = 895
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        'btnOK
        '
        Me.btnOK.BackColor = System.Drawing.SystemColors.Control
        Me.btnOK.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnOK.Location = New System.Drawing.Point(31, 151)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(76, 28)
        Me.btnOK.TabIndex = 894
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = False
        '
        'StatusStrip1
        '
        Me.StatusStrip1.BackColor = System.Drawing.Color.White
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tssMessage})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 193)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Padding = New System.Windows.Forms.Padding(1, 0, 16, 0)
        Me.StatusStrip1.Size = New System.Drawing.Size(347, 25)
        Me.StatusStrip1.SizingGrip = False
        Me.StatusStrip1.TabIndex = 893
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'tssMessage
        '
        Me.tssMessage.AutoSize = False
        Me.tssMessage.Name = "tssMessage"
        Me.tssMessage.Size = New System.Drawing.Size(175, 20)
        Me.tssMessage.Text = "Ready"
        Me.tssMessage.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.tabSWA)
        Me.TabControl1.Controls.Add(Me.tabSWB)
        Me.TabControl1.Controls.Add(Me.tabSWC)
        Me.TabControl1.Controls.Add(Me.tabSWD)
        Me.TabControl1.Location = New System.Drawing.Point(14, 14)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(322, 132)
        Me.TabControl1.TabIndex = 897
        '
        'tabSWA
        '
        Me.tabSWA.Controls.Add(Me.lblSWADutyCycleAdjust)
        Me.tabSWA.Controls.Add(Me.lblSWAIinOffset)
        Me.tabSWA.Controls.Add(Me.Label4)
        Me.tabSWA.Controls.Add(Me.Label3)
        Me.tabSWA.Controls.Add(Me.nudSWADutyCycleAdjust)
        Me.tabSWA.Controls.Add(Me.Label2)
        Me.tabSWA.Controls.Add(Me.nudSWAIinOffset)
        Me.tabSWA.Controls.Add(Me.Label1)
        Me.tabSWA.Location = New System.Drawing.Point(4, 24)
        Me.tabSWA.Name = "tabSWA"
        Me.tabSWA.Padding = New System.Windows.Forms.Padding(3)
        Me.tabSWA.Size = New System.Drawing.Size(314, 104)
        Me.tabSWA.TabIndex = 0
        Me.tabSWA.Text = "Switcher A"
        Me.tabSWA.UseVisualStyleBackColor = True
        '
        'lblSWADutyCycleAdjust
        '
        Me.lblSWADutyCycleAdjust.AutoSize = True
        Me.lblSWADutyCycleAdjust.Location = New System.Drawing.Point(189, 64)
        Me.lblSWADutyCycleAdjust.Name = "lblSWADutyCycleAdjust"
        Me.lblSWADutyCycleAdjust.Size = New System.Drawing.Size(38, 15)
        Me.lblSWADutyCycleAdjust.TabIndex = 7
        Me.lblSWADutyCycleAdjust.Text = "0.000"
        '
        'lblSWAIinOffset
        '
        Me.lblSWAIinOffset.AutoSize = True
        Me.lblSWAIinOffset.Location = New System.Drawing.Point(189, 25)
        Me.lblSWAIinOffset.Name = "lblSWAIinOffset"
        Me.lblSWAIinOffset.Size = New System.Drawing.Size(38, 15)
        Me.lblSWAIinOffset.TabIndex = 6
        Me.lblSWAIinOffset.Text = "0.000"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(234, 64)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(18, 15)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "%"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(234, 25)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(14, 15)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "A"
        '
        'nudSWADutyCycleAdjust
        '
        Me.nudSWADutyCycleAdjust.DecimalPlaces = 1
        Me.nudSWADutyCycleAdjust.Location = New System.Drawing.Point(165, 62)
        Me.nudSWADutyCycleAdjust.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.nudSWADutyCycleAdjust.Name = "nudSWADutyCycleAdjust"
        Me.nudSWADutyCycleAdjust.Size = New System.Drawing.Size(18, 21)
        Me.nudSWADutyCycleAdjust.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(62, 64)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(99, 15)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Duty Cycle Adjust"
        '
        'nudSWAIinOffset
        '
        Me.nudSWAIinOffset.DecimalPlaces = 3
        Me.nudSWAIinOffset.Location = New System.Drawing.Point(165, 22)
        Me.nudSWAIinOffset.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudSWAIinOffset.Name = "nudSWAIinOffset"
        Me.nudSWAIinOffset.Size = New System.Drawing.Size(18, 21)
        Me.nudSWAIinOffset.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(107, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(54, 15)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Iin Offset"
        '
        'tabSWB
        '
        Me.tabSWB.Controls.Add(Me.lblSWBDutyCycleAdjust)
        Me.tabSWB.Controls.Add(Me.lblSWBIinOffset)
        Me.tabSWB.Controls.Add(Me.Label5)
        Me.tabSWB.Controls.Add(Me.Label6)
        Me.tabSWB.Controls.Add(Me.nudSWBDutyCycleAdjust)
        Me.tabSWB.Controls.Add(Me.nudSWBIinOffset)
        Me.tabSWB.Controls.Add(Me.Label7)
        Me.tabSWB.Controls.Add(Me.Label8)
        Me.tabSWB.Location = New System.Drawing.Point(4, 24)
        Me.tabSWB.Name = "tabSWB"
        Me.tabSWB.Padding = New System.Windows.Forms.Padding(3)
        Me.tabSWB.Size = New System.Drawing.Size(314, 104)
        Me.tabSWB.TabIndex = 1
        Me.tabSWB.Text = "Switcher B"
        Me.tabSWB.UseVisualStyleBackColor = True
        '
        'lblSWBDutyCycleAdjust
        '
        Me.lblSWBDutyCycleAdjust.AutoSize = True
        Me.lblSWBDutyCycleAdjust.Location = New System.Drawing.Point(189, 64)
        Me.lblSWBDutyCycleAdjust.Name = "lblSWBDutyCycleAdjust"
        Me.lblSWBDutyCycleAdjust.Size = New System.Drawing.Size(38, 15)
        Me.lblSWBDutyCycleAdjust.TabIndex = 19
        Me.lblSWBDutyCycleAdjust.Text = "0.000"
        '
        'lblSWBIinOffset
        '
        Me.lblSWBIinOffset.AutoSize = True
        Me.lblSWBIinOffset.Location = New System.Drawing.Point(189, 25)
        Me.lblSWBIinOffset.Name = "lblSWBIinOffset"
        Me.lblSWBIinOffset.Size = New System.Drawing.Size(38, 15)
        Me.lblSWBIinOffset.TabIndex = 18
        Me.lblSWBIinOffset.Text = "0.000"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(234, 64)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(18, 15)
        Me.Label5.TabIndex = 17
        Me.Label5.Text = "%"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(234, 25)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(14, 15)
        Me.Label6.TabIndex = 16
        Me.Label6.Text = "A"
        '
        'nudSWBDutyCycleAdjust
        '
        Me.nudSWBDutyCycleAdjust.DecimalPlaces = 1
        Me.nudSWBDutyCycleAdjust.Location = New System.Drawing.Point(165, 62)
        Me.nudSWBDutyCycleAdjust.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.nudSWBDutyCycleAdjust.Name = "nudSWBDutyCycleAdjust"
        Me.nudSWBDutyCycleAdjust.Size = New System.Drawing.Size(18, 21)
        Me.nudSWBDutyCycleAdjust.TabIndex = 15
        '
        'nudSWBIinOffset
        '
        Me.nudSWBIinOffset.DecimalPlaces = 3
        Me.nudSWBIinOffset.Location = New System.Drawing.Point(165, 22)
        Me.nudSWBIinOffset.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudSWBIinOffset.Name = "nudSWBIinOffset"
        Me.nudSWBIinOffset.Size = New System.Drawing.Size(18, 21)
        Me.nudSWBIinOffset.TabIndex = 14
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(62, 64)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(99, 15)
        Me.Label7.TabIndex = 8
        Me.Label7.Text = "Duty Cycle Adjust"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(107, 24)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(54, 15)
        Me.Label8.TabIndex = 6
        Me.Label8.Text = "Iin Offset"
        '
        'tabSWC
        '
        Me.tabSWC.Controls.Add(Me.lblSWCDutyCycleAdjust)
        Me.tabSWC.Controls.Add(Me.lblSWCIinOffset)
        Me.tabSWC.Controls.Add(Me.Label9)
        Me.tabSWC.Controls.Add(Me.Label10)
        Me.tabSWC.Controls.Add(Me.nudSWCDutyCycleAdjust)
        Me.tabSWC.Controls.Add(Me.nudSWCIinOffset)
        Me.tabSWC.Controls.Add(Me.Label11)
        Me.tabSWC.Controls.Add(Me.Label12)
        Me.tabSWC.Location = New System.Drawing.Point(4, 24)
        Me.tabSWC.Name = "tabSWC"
        Me.tabSWC.Size = New System.Drawing.Size(314, 104)
        Me.tabSWC.TabIndex = 2
        Me.tabSWC.Text = "Switcher C"
        Me.tabSWC.UseVisualStyleBackColor = True
        '
        'lblSWCDutyCycleAdjust
        '
        Me.lblSWCDutyCycleAdjust.AutoSize = True
        Me.lblSWCDutyCycleAdjust.Location = New System.Drawing.Point(189, 64)
        Me.lblSWCDutyCycleAdjust.Name = "lblSWCDutyCycleAdjust"
        Me.lblSWCDutyCycleAdjust.Size = New System.Drawing.Size(38, 15)
        Me.lblSWCDutyCycleAdjust.TabIndex = 19
        Me.lblSWCDutyCycleAdjust.Text = "0.000"
        '
        'lblSWCIinOffset
        '
        Me.lblSWCIinOffset.AutoSize = True
        Me.lblSWCIinOffset.Location = New System.Drawing.Point(189, 25)
        Me.lblSWCIinOffset.Name = "lblSWCIinOffset"
        Me.lblSWCIinOffset.Size = New System.Drawing.Size(38, 15)
        Me.lblSWCIinOffset.TabIndex = 18
        Me.lblSWCIinOffset.Text = "0.000"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(234, 64)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(18, 15)
        Me.Label9.TabIndex = 17
        Me.Label9.Text = "%"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(234, 25)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(14, 15)
        Me.Label10.TabIndex = 16
        Me.Label10.Text = "A"
        '
        'nudSWCDutyCycleAdjust
        '
        Me.nudSWCDutyCycleAdjust.DecimalPlaces = 1
        Me.nudSWCDutyCycleAdjust.Location = New System.Drawing.Point(165, 62)
        Me.nudSWCDutyCycleAdjust.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.nudSWCDutyCycleAdjust.Name = "nudSWCDutyCycleAdjust"
        Me.nudSWCDutyCycleAdjust.Size = New System.Drawing.Size(18, 21)
        Me.nudSWCDutyCycleAdjust.TabIndex = 15
        '
        'nudSWCIinOffset
        '
        Me.nudSWCIinOffset.DecimalPlaces = 3
        Me.nudSWCIinOffset.Location = New System.Drawing.Point(165, 22)
        Me.nudSWCIinOffset.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudSWCIinOffset.Name = "nudSWCIinOffset"
        Me.nudSWCIinOffset.Size = New System.Drawing.Size(18, 21)
        Me.nudSWCIinOffset.TabIndex = 14
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(62, 64)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(99, 15)
        Me.Label11.TabIndex = 8
        Me.Label11.Text = "Duty Cycle Adjust"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(107, 24)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(54, 15)
        Me.Label12.TabIndex = 6
        Me.Label12.Text = "Iin Offset"
        '
        'tabSWD
        '
        Me.tabSWD.Controls.Add(Me.lblSWDDutyCycleAdjust)
        Me.tabSWD.Controls.Add(Me.lblSWDIinOffset)
        Me.tabSWD.Controls.Add(Me.Label13)
        Me.tabSWD.Controls.Add(Me.Label14)
        Me.tabSWD.Controls.Add(Me.nudSWDDutyCycleAdjust)
        Me.tabSWD.Controls.Add(Me.nudSWDIinOffset)
        Me.tabSWD.Controls.Add(Me.Label15)
        Me.tabSWD.Controls.Add(Me.Label16)
        Me.tabSWD.Location = New System.Drawing.Point(4, 24)
        Me.tabSWD.Name = "tabSWD"
        Me.tabSWD.Size = New System.Drawing.Size(314, 104)
        Me.tabSWD.TabIndex = 3
        Me.tabSWD.Text = "Switcher D"
        Me.tabSWD.UseVisualStyleBackColor = True
        '
        'lblSWDDutyCycleAdjust
        '
        Me.lblSWDDutyCycleAdjust.AutoSize = True
        Me.lblSWDDutyCycleAdjust.Location = New System.Drawing.Point(189, 64)
        Me.lblSWDDutyCycleAdjust.Name = "lblSWDDutyCycleAdjust"
        Me.lblSWDDutyCycleAdjust.Size = New System.Drawing.Size(38, 15)
        Me.lblSWDDutyCycleAdjust.TabIndex = 19
        Me.lblSWDDutyCycleAdjust.Text = "0.000"
        '
        'lblSWDIinOffset
        '
        Me.lblSWDIinOffset.AutoSize = True
        Me.lblSWDIinOffset.Location = New System.Drawing.Point(189, 25)
        Me.lblSWDIinOffset.Name = "lblSWDIinOffset"
        Me.lblSWDIinOffset.Size = New System.Drawing.Size(38, 15)
        Me.lblSWDIinOffset.TabIndex = 18
        Me.lblSWDIinOffset.Text = "0.000"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(234, 64)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(18, 15)
        Me.Label13.TabIndex = 17
        Me.Label13.Text = "%"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(234, 25)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(14, 15)
        Me.Label14.TabIndex = 16
        Me.Label14.Text = "A"
        '
        'nudSWDDutyCycleAdjust
        '
        Me.nudSWDDutyCycleAdjust.DecimalPlaces = 1
        Me.nudSWDDutyCycleAdjust.Location = New System.Drawing.Point(165, 62)
        Me.nudSWDDutyCycleAdjust.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.nudSWDDutyCycleAdjust.Name = "nudSWDDutyCycleAdjust"
        Me.nudSWDDutyCycleAdjust.Size = New System.Drawing.Size(18, 21)
        Me.nudSWDDutyCycleAdjust.TabIndex = 15
        '
        'nudSWDIinOffset
        '
        Me.nudSWDIinOffset.DecimalPlaces = 3
        Me.nudSWDIinOffset.Location = New System.Drawing.Point(165, 22)
        Me.nudSWDIinOffset.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudSWDIinOffset.Name = "nudSWDIinOffset"
        Me.nudSWDIinOffset.Size = New System.Drawing.Size(18, 21)
        Me.nudSWDIinOffset.TabIndex = 14
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(62, 64)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(99, 15)
        Me.Label15.TabIndex = 8
        Me.Label15.Text = "Duty Cycle Adjust"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(107, 24)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(54, 15)
        Me.Label16.TabIndex = 6
        Me.Label16.Text = "Iin Offset"
        '
        'RockyR2OffsetAdjust
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(347, 218)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.btnApply)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "RockyR2OffsetAdjust"
        Me.Text = "Rocky R2 Offset Adjust"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.tabSWA.ResumeLayout(False)
        Me.tabSWA.PerformLayout()
        CType(Me.nudSWADutyCycleAdjust, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSWAIinOffset, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabSWB.ResumeLayout(False)
        Me.tabSWB.PerformLayout()
        CType(Me.nudSWBDutyCycleAdjust, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSWBIinOffset, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabSWC.ResumeLayout(False)
        Me.tabSWC.PerformLayout()
        CType(Me.nudSWCDutyCycleAdjust, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSWCIinOffset, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabSWD.ResumeLayout(False)
        Me.tabSWD.PerformLayout()
        CType(Me.nudSWDDutyCycleAdjust, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSWDIinOffset, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnApply As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents tssMessage As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents tabSWA As System.Windows.Forms.TabPage
    Friend WithEvents tabSWB As System.Windows.Forms.TabPage
    Friend WithEvents tabSWC As System.Windows.Forms.TabPage
    Friend WithEvents tabSWD As System.Windows.Forms.TabPage
    Friend WithEvents nudSWAIinOffset As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents nudSWADutyCycleAdjust As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents lblSWADutyCycleAdjust As System.Windows.Forms.Label
    Friend WithEvents lblSWAIinOffset As System.Windows.Forms.Label
    Friend WithEvents lblSWBDutyCycleAdjust As System.Windows.Forms.Label
    Friend WithEvents lblSWBIinOffset As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents nudSWBDutyCycleAdjust As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudSWBIinOffset As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblSWCDutyCycleAdjust As System.Windows.Forms.Label
    Friend WithEvents lblSWCIinOffset As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents nudSWCDutyCycleAdjust As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudSWCIinOffset As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblSWDDutyCycleAdjust As System.Windows.Forms.Label
    Friend WithEvents lblSWDIinOffset As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents nudSWDDutyCycleAdjust As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudSWDIinOffset As System.Windows.Forms.NumericUpDown
End Class
