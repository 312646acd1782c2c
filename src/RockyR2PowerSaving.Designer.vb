<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RockyR2PowerSaving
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

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.btnApply = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.tssMessage = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tabSW = New System.Windows.Forms.TabControl()
        Me.tabSWA = New System.Windows.Forms.TabPage()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.nudSWANiThresh = New System.Windows.Forms.NumericUpDown()
        Me.lblSWANiThresh = New System.Windows.Forms.Label()
        Me.nudSWALeTh = New System.Windows.Forms.NumericUpDown()
        Me.lblSWALeTh = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.lblSWADeThresh = New System.Windows.Forms.Label()
        Me.nudSWADeThresh = New System.Windows.Forms.NumericUpDown()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.lblSWAOffTimeAdj = New System.Windows.Forms.Label()
        Me.nudSWAOffTimeAdj = New System.Windows.Forms.NumericUpDown()
        Me.Label545 = New System.Windows.Forms.Label()
        Me.nudSWADePw = New System.Windows.Forms.NumericUpDown()
        Me.lblSWADePw = New System.Windows.Forms.Label()
        Me.lblLoop1PulseOn = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.tabSWB = New System.Windows.Forms.TabPage()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.nudSWBNiThresh = New System.Windows.Forms.NumericUpDown()
        Me.lblSWBNiThresh = New System.Windows.Forms.Label()
        Me.nudSWBLeTh = New System.Windows.Forms.NumericUpDown()
        Me.lblSWBLeTh = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblSWBDeThresh = New System.Windows.Forms.Label()
        Me.nudSWBDeThresh = New System.Windows.Forms.NumericUpDown()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lblSWBOffTimeAdj = New System.Windows.Forms.Label()
        Me.nudSWBOffTimeAdj = New System.Windows.Forms.NumericUpDown()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.nudSWBDePw = New System.Windows.Forms.NumericUpDown()
        Me.lblSWBDePw = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.tabSWC = New System.Windows.Forms.TabPage()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.nudSWCNiThresh = New System.Windows.Forms.NumericUpDown()
        Me.lblSWCNiThresh = New System.Windows.Forms.Label()
        Me.nudSWCLeTh = New System.Windows.Forms.NumericUpDown()
        Me.lblSWCLeTh = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.lblSWCDeThresh = New System.Windows.Forms.Label()
        Me.nudSWCDeThresh = New System.Windows.Forms.NumericUpDown()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.lblSWCOffTimeAdj = New System.Windows.Forms.Label()
        Me.nudSWCOffTimeAdj = New System.Windows.Forms.NumericUpDown()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.nudSWCDePw = New System.Windows.Forms.NumericUpDown()
        Me.lblSWCDePw = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.PictureBox5 = New System.Windows.Forms.PictureBox()
        Me.tabSWD = New System.Windows.Forms.TabPage()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.nudSWDNiThresh = New System.Windows.Forms.NumericUpDown()
        Me.lblSWDNiThresh = New System.Windows.Forms.Label()
        Me.nudSWDLeTh = New System.Windows.Forms.NumericUpDown()
        Me.lblSWDLeTh = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.lblSWDDeThresh = New System.Windows.Forms.Label()
        Me.nudSWDDeThresh = New System.Windows.Forms.NumericUpDown()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.lblSWDOffTimeAdj = New System.Windows.Forms.Label()
        Me.nudSWDOffTimeAdj = New System.Windows.Forms.NumericUpDown()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.nudSWDDePw = New System.Windows.Forms.NumericUpDown()
        Me.lblSWDDePw = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.PictureBox7 = New System.Windows.Forms.PictureBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.StatusStrip1.SuspendLayout()
        Me.tabSW.SuspendLayout()
        Me.tabSWA.SuspendLayout()
        CType(Me.nudSWANiThresh, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSWALeTh, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSWADeThresh, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSWAOffTimeAdj, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSWADePw, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabSWB.SuspendLayout()
        CType(Me.nudSWBNiThresh, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSWBLeTh, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSWBDeThresh, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSWBOffTimeAdj, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSWBDePw, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabSWC.SuspendLayout()
        CType(Me.nudSWCNiThresh, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSWCLeTh, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSWCDeThresh, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSWCOffTimeAdj, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSWCDePw, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabSWD.SuspendLayout()
        CType(Me.nudSWDNiThresh, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSWDLeTh, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSWDDeThresh, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSWDOffTimeAdj, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSWDDePw, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnApply
        '
        Me.btnApply.Location = New System.Drawing.Point(267, 438)
        Me.btnApply.Name = "btnApply"
        Me.btnApply.Size = New System.Drawing.Size(76, 27)
        Me.btnApply.TabIndex = 900
        Me.btnApply.Text = "Apply"
        Me.btnApply.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.SystemColors.Control
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancel.Location = New System.Drawing.Point(161, 438)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(76, 28)
        Me.btnCancel.TabIndex = 899
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        'btnOK
        '
        Me.btnOK.BackColor = System.Drawing.SystemColors.Control
        Me.btnOK.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnOK.Location = New System.Drawing.Point(59, 438)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(76, 28)
        Me.btnOK.TabIndex = 898
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = False
        '
        'StatusStrip1
        '
        Me.StatusStrip1.BackColor = System.Drawing.Color.White
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tssMessage})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 475)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Padding = New System.Windows.Forms.Padding(1, 0, 16, 0)
        Me.StatusStrip1.Size = New System.Drawing.Size(412, 26)
        Me.StatusStrip1.SizingGrip = False
        Me.StatusStrip1.TabIndex = 901
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'tssMessage
        '
        Me.tssMessage.AutoSize = False
        Me.tssMessage.Name = "tssMessage"
        Me.tssMessage.Size = New System.Drawing.Size(175, 21)
        Me.tssMessage.Text = "Ready"
        Me.tssMessage.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tabSW
        '
        Me.tabSW.Controls.Add(Me.tabSWA)
        Me.tabSW.Controls.Add(Me.tabSWB)
        Me.tabSW.Controls.Add(Me.tabSWC)
        Me.tabSW.Controls.Add(Me.tabSWD)
        Me.tabSW.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabSW.Location = New System.Drawing.Point(12, 12)
        Me.tabSW.Name = "tabSW"
        Me.tabSW.SelectedIndex = 0
        Me.tabSW.Size = New System.Drawing.Size(388, 420)
        Me.tabSW.TabIndex = 930
        '
        'tabSWA
        '
        Me.tabSWA.Controls.Add(Me.Label2)
        Me.tabSWA.Controls.Add(Me.nudSWANiThresh)
        Me.tabSWA.Controls.Add(Me.lblSWANiThresh)
        Me.tabSWA.Controls.Add(Me.nudSWALeTh)
        Me.tabSWA.Controls.Add(Me.lblSWALeTh)
        Me.tabSWA.Controls.Add(Me.Label28)
        Me.tabSWA.Controls.Add(Me.lblSWADeThresh)
        Me.tabSWA.Controls.Add(Me.nudSWADeThresh)
        Me.tabSWA.Controls.Add(Me.Label29)
        Me.tabSWA.Controls.Add(Me.Label14)
        Me.tabSWA.Controls.Add(Me.lblSWAOffTimeAdj)
        Me.tabSWA.Controls.Add(Me.nudSWAOffTimeAdj)
        Me.tabSWA.Controls.Add(Me.Label545)
        Me.tabSWA.Controls.Add(Me.nudSWADePw)
        Me.tabSWA.Controls.Add(Me.lblSWADePw)
        Me.tabSWA.Controls.Add(Me.lblLoop1PulseOn)
        Me.tabSWA.Controls.Add(Me.PictureBox1)
        Me.tabSWA.Controls.Add(Me.Label13)
        Me.tabSWA.Location = New System.Drawing.Point(4, 24)
        Me.tabSWA.Name = "tabSWA"
        Me.tabSWA.Padding = New System.Windows.Forms.Padding(3)
        Me.tabSWA.Size = New System.Drawing.Size(380, 392)
        Me.tabSWA.TabIndex = 0
        Me.tabSWA.Text = "Switcher A"
        Me.tabSWA.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(94, 286)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(159, 30)
        Me.Label2.TabIndex = 974
        Me.Label2.Text = "Negative Current Threshold " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "               At Diode Emulation"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudSWANiThresh
        '
        Me.nudSWANiThresh.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.nudSWANiThresh.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudSWANiThresh.Location = New System.Drawing.Point(259, 292)
        Me.nudSWANiThresh.Maximum = New Decimal(New Integer() {63, 0, 0, 0})
        Me.nudSWANiThresh.Name = "nudSWANiThresh"
        Me.nudSWANiThresh.Size = New System.Drawing.Size(18, 22)
        Me.nudSWANiThresh.TabIndex = 952
        Me.nudSWANiThresh.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblSWANiThresh
        '
        Me.lblSWANiThresh.AutoSize = True
        Me.lblSWANiThresh.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSWANiThresh.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSWANiThresh.Location = New System.Drawing.Point(281, 294)
        Me.lblSWANiThresh.Name = "lblSWANiThresh"
        Me.lblSWANiThresh.Size = New System.Drawing.Size(41, 15)
        Me.lblSWANiThresh.TabIndex = 950
        Me.lblSWANiThresh.Text = "0.00 A"
        Me.lblSWANiThresh.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'nudSWALeTh
        '
        Me.nudSWALeTh.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.nudSWALeTh.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudSWALeTh.Location = New System.Drawing.Point(259, 264)
        Me.nudSWALeTh.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.nudSWALeTh.Name = "nudSWALeTh"
        Me.nudSWALeTh.Size = New System.Drawing.Size(18, 22)
        Me.nudSWALeTh.TabIndex = 948
        Me.nudSWALeTh.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblSWALeTh
        '
        Me.lblSWALeTh.AutoSize = True
        Me.lblSWALeTh.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSWALeTh.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSWALeTh.Location = New System.Drawing.Point(280, 266)
        Me.lblSWALeTh.Name = "lblSWALeTh"
        Me.lblSWALeTh.Size = New System.Drawing.Size(35, 15)
        Me.lblSWALeTh.TabIndex = 949
        Me.lblSWALeTh.Text = "4 mV"
        Me.lblSWALeTh.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label28.Location = New System.Drawing.Point(238, 162)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(51, 15)
        Me.Label28.TabIndex = 947
        Me.Label28.Text = "Turn On"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblSWADeThresh
        '
        Me.lblSWADeThresh.AutoSize = True
        Me.lblSWADeThresh.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSWADeThresh.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSWADeThresh.Location = New System.Drawing.Point(307, 213)
        Me.lblSWADeThresh.Name = "lblSWADeThresh"
        Me.lblSWADeThresh.Size = New System.Drawing.Size(35, 15)
        Me.lblSWADeThresh.TabIndex = 946
        Me.lblSWADeThresh.Text = "3 mV"
        Me.lblSWADeThresh.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudSWADeThresh
        '
        Me.nudSWADeThresh.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.nudSWADeThresh.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudSWADeThresh.Location = New System.Drawing.Point(283, 211)
        Me.nudSWADeThresh.Maximum = New Decimal(New Integer() {7, 0, 0, 0})
        Me.nudSWADeThresh.Name = "nudSWADeThresh"
        Me.nudSWADeThresh.Size = New System.Drawing.Size(18, 21)
        Me.nudSWADeThresh.TabIndex = 945
        Me.nudSWADeThresh.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label29.Location = New System.Drawing.Point(200, 177)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(92, 15)
        Me.Label29.TabIndex = 944
        Me.Label29.Text = "Error Threshold"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(167, 78)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(53, 15)
        Me.Label14.TabIndex = 943
        Me.Label14.Text = "Off Time"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblSWAOffTimeAdj
        '
        Me.lblSWAOffTimeAdj.AutoSize = True
        Me.lblSWAOffTimeAdj.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSWAOffTimeAdj.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSWAOffTimeAdj.Location = New System.Drawing.Point(167, 119)
        Me.lblSWAOffTimeAdj.Name = "lblSWAOffTimeAdj"
        Me.lblSWAOffTimeAdj.Size = New System.Drawing.Size(30, 15)
        Me.lblSWAOffTimeAdj.TabIndex = 940
        Me.lblSWAOffTimeAdj.Text = "0 ns"
        Me.lblSWAOffTimeAdj.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'nudSWAOffTimeAdj
        '
        Me.nudSWAOffTimeAdj.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.nudSWAOffTimeAdj.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudSWAOffTimeAdj.Location = New System.Drawing.Point(176, 95)
        Me.nudSWAOffTimeAdj.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.nudSWAOffTimeAdj.Name = "nudSWAOffTimeAdj"
        Me.nudSWAOffTimeAdj.Size = New System.Drawing.Size(18, 21)
        Me.nudSWAOffTimeAdj.TabIndex = 942
        Me.nudSWAOffTimeAdj.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label545
        '
        Me.Label545.AutoSize = True
        Me.Label545.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label545.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label545.Location = New System.Drawing.Point(167, 62)
        Me.Label545.Name = "Label545"
        Me.Label545.Size = New System.Drawing.Size(50, 15)
        Me.Label545.TabIndex = 941
        Me.Label545.Text = "Reduce"
        Me.Label545.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudSWADePw
        '
        Me.nudSWADePw.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.nudSWADePw.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudSWADePw.Location = New System.Drawing.Point(170, 4)
        Me.nudSWADePw.Maximum = New Decimal(New Integer() {7, 0, 0, 0})
        Me.nudSWADePw.Name = "nudSWADePw"
        Me.nudSWADePw.Size = New System.Drawing.Size(18, 21)
        Me.nudSWADePw.TabIndex = 939
        Me.nudSWADePw.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblSWADePw
        '
        Me.lblSWADePw.AutoSize = True
        Me.lblSWADePw.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSWADePw.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSWADePw.Location = New System.Drawing.Point(194, 4)
        Me.lblSWADePw.Name = "lblSWADePw"
        Me.lblSWADePw.Size = New System.Drawing.Size(47, 15)
        Me.lblSWADePw.TabIndex = 938
        Me.lblSWADePw.Text = "7.25 ns"
        Me.lblSWADePw.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblLoop1PulseOn
        '
        Me.lblLoop1PulseOn.AutoSize = True
        Me.lblLoop1PulseOn.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoop1PulseOn.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoop1PulseOn.Location = New System.Drawing.Point(78, 4)
        Me.lblLoop1PulseOn.Name = "lblLoop1PulseOn"
        Me.lblLoop1PulseOn.Size = New System.Drawing.Size(88, 15)
        Me.lblLoop1PulseOn.TabIndex = 937
        Me.lblLoop1PulseOn.Text = "Pulse On Time"
        Me.lblLoop1PulseOn.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.DE_TriState
        Me.PictureBox1.Location = New System.Drawing.Point(23, 22)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(335, 225)
        Me.PictureBox1.TabIndex = 935
        Me.PictureBox1.TabStop = False
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Black
        Me.Label13.Location = New System.Drawing.Point(43, 266)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(210, 15)
        Me.Label13.TabIndex = 925
        Me.Label13.Text = "Exit Diode Emulation Error Threshold"
        '
        'tabSWB
        '
        Me.tabSWB.Controls.Add(Me.Label1)
        Me.tabSWB.Controls.Add(Me.Label3)
        Me.tabSWB.Controls.Add(Me.nudSWBNiThresh)
        Me.tabSWB.Controls.Add(Me.lblSWBNiThresh)
        Me.tabSWB.Controls.Add(Me.nudSWBLeTh)
        Me.tabSWB.Controls.Add(Me.lblSWBLeTh)
        Me.tabSWB.Controls.Add(Me.Label5)
        Me.tabSWB.Controls.Add(Me.lblSWBDeThresh)
        Me.tabSWB.Controls.Add(Me.nudSWBDeThresh)
        Me.tabSWB.Controls.Add(Me.Label7)
        Me.tabSWB.Controls.Add(Me.Label8)
        Me.tabSWB.Controls.Add(Me.lblSWBOffTimeAdj)
        Me.tabSWB.Controls.Add(Me.nudSWBOffTimeAdj)
        Me.tabSWB.Controls.Add(Me.Label10)
        Me.tabSWB.Controls.Add(Me.nudSWBDePw)
        Me.tabSWB.Controls.Add(Me.lblSWBDePw)
        Me.tabSWB.Controls.Add(Me.Label30)
        Me.tabSWB.Controls.Add(Me.PictureBox3)
        Me.tabSWB.Location = New System.Drawing.Point(4, 24)
        Me.tabSWB.Name = "tabSWB"
        Me.tabSWB.Padding = New System.Windows.Forms.Padding(3)
        Me.tabSWB.Size = New System.Drawing.Size(380, 392)
        Me.tabSWB.TabIndex = 1
        Me.tabSWB.Text = "Switcher B"
        Me.tabSWB.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(94, 286)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(159, 30)
        Me.Label1.TabIndex = 994
        Me.Label1.Text = "Negative Current Threshold " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "               At Diode Emulation"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(43, 266)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(210, 15)
        Me.Label3.TabIndex = 993
        Me.Label3.Text = "Exit Diode Emulation Error Threshold"
        '
        'nudSWBNiThresh
        '
        Me.nudSWBNiThresh.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.nudSWBNiThresh.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudSWBNiThresh.Location = New System.Drawing.Point(259, 292)
        Me.nudSWBNiThresh.Maximum = New Decimal(New Integer() {63, 0, 0, 0})
        Me.nudSWBNiThresh.Name = "nudSWBNiThresh"
        Me.nudSWBNiThresh.Size = New System.Drawing.Size(18, 22)
        Me.nudSWBNiThresh.TabIndex = 990
        Me.nudSWBNiThresh.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblSWBNiThresh
        '
        Me.lblSWBNiThresh.AutoSize = True
        Me.lblSWBNiThresh.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSWBNiThresh.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSWBNiThresh.Location = New System.Drawing.Point(281, 294)
        Me.lblSWBNiThresh.Name = "lblSWBNiThresh"
        Me.lblSWBNiThresh.Size = New System.Drawing.Size(41, 15)
        Me.lblSWBNiThresh.TabIndex = 988
        Me.lblSWBNiThresh.Text = "0.00 A"
        Me.lblSWBNiThresh.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'nudSWBLeTh
        '
        Me.nudSWBLeTh.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.nudSWBLeTh.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudSWBLeTh.Location = New System.Drawing.Point(259, 264)
        Me.nudSWBLeTh.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.nudSWBLeTh.Name = "nudSWBLeTh"
        Me.nudSWBLeTh.Size = New System.Drawing.Size(18, 22)
        Me.nudSWBLeTh.TabIndex = 986
        Me.nudSWBLeTh.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblSWBLeTh
        '
        Me.lblSWBLeTh.AutoSize = True
        Me.lblSWBLeTh.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSWBLeTh.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSWBLeTh.Location = New System.Drawing.Point(280, 266)
        Me.lblSWBLeTh.Name = "lblSWBLeTh"
        Me.lblSWBLeTh.Size = New System.Drawing.Size(35, 15)
        Me.lblSWBLeTh.TabIndex = 987
        Me.lblSWBLeTh.Text = "4 mV"
        Me.lblSWBLeTh.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(238, 162)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(51, 15)
        Me.Label5.TabIndex = 985
        Me.Label5.Text = "Turn On"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblSWBDeThresh
        '
        Me.lblSWBDeThresh.AutoSize = True
        Me.lblSWBDeThresh.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSWBDeThresh.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSWBDeThresh.Location = New System.Drawing.Point(307, 213)
        Me.lblSWBDeThresh.Name = "lblSWBDeThresh"
        Me.lblSWBDeThresh.Size = New System.Drawing.Size(35, 15)
        Me.lblSWBDeThresh.TabIndex = 984
        Me.lblSWBDeThresh.Text = "3 mV"
        Me.lblSWBDeThresh.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudSWBDeThresh
        '
        Me.nudSWBDeThresh.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.nudSWBDeThresh.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudSWBDeThresh.Location = New System.Drawing.Point(283, 211)
        Me.nudSWBDeThresh.Maximum = New Decimal(New Integer() {7, 0, 0, 0})
        Me.nudSWBDeThresh.Name = "nudSWBDeThresh"
        Me.nudSWBDeThresh.Size = New System.Drawing.Size(18, 21)
        Me.nudSWBDeThresh.TabIndex = 983
        Me.nudSWBDeThresh.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(200, 177)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(92, 15)
        Me.Label7.TabIndex = 982
        Me.Label7.Text = "Error Threshold"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(167, 78)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(53, 15)
        Me.Label8.TabIndex = 981
        Me.Label8.Text = "Off Time"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblSWBOffTimeAdj
        '
        Me.lblSWBOffTimeAdj.AutoSize = True
        Me.lblSWBOffTimeAdj.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSWBOffTimeAdj.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSWBOffTimeAdj.Location = New System.Drawing.Point(167, 119)
        Me.lblSWBOffTimeAdj.Name = "lblSWBOffTimeAdj"
        Me.lblSWBOffTimeAdj.Size = New System.Drawing.Size(30, 15)
        Me.lblSWBOffTimeAdj.TabIndex = 978
        Me.lblSWBOffTimeAdj.Text = "0 ns"
        Me.lblSWBOffTimeAdj.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'nudSWBOffTimeAdj
        '
        Me.nudSWBOffTimeAdj.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.nudSWBOffTimeAdj.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudSWBOffTimeAdj.Location = New System.Drawing.Point(176, 95)
        Me.nudSWBOffTimeAdj.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.nudSWBOffTimeAdj.Name = "nudSWBOffTimeAdj"
        Me.nudSWBOffTimeAdj.Size = New System.Drawing.Size(18, 21)
        Me.nudSWBOffTimeAdj.TabIndex = 980
        Me.nudSWBOffTimeAdj.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(167, 62)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(50, 15)
        Me.Label10.TabIndex = 979
        Me.Label10.Text = "Reduce"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudSWBDePw
        '
        Me.nudSWBDePw.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.nudSWBDePw.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudSWBDePw.Location = New System.Drawing.Point(170, 4)
        Me.nudSWBDePw.Maximum = New Decimal(New Integer() {7, 0, 0, 0})
        Me.nudSWBDePw.Name = "nudSWBDePw"
        Me.nudSWBDePw.Size = New System.Drawing.Size(18, 21)
        Me.nudSWBDePw.TabIndex = 977
        Me.nudSWBDePw.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblSWBDePw
        '
        Me.lblSWBDePw.AutoSize = True
        Me.lblSWBDePw.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSWBDePw.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSWBDePw.Location = New System.Drawing.Point(194, 4)
        Me.lblSWBDePw.Name = "lblSWBDePw"
        Me.lblSWBDePw.Size = New System.Drawing.Size(47, 15)
        Me.lblSWBDePw.TabIndex = 976
        Me.lblSWBDePw.Text = "7.25 ns"
        Me.lblSWBDePw.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label30.Location = New System.Drawing.Point(78, 4)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(88, 15)
        Me.Label30.TabIndex = 975
        Me.Label30.Text = "Pulse On Time"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PictureBox3
        '
        Me.PictureBox3.Image = My.Resources.Resources.DE_TriState
        Me.PictureBox3.Location = New System.Drawing.Point(23, 22)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(335, 225)
        Me.PictureBox3.TabIndex = 974
        Me.PictureBox3.TabStop = False
        '
        'tabSWC
        '
        Me.tabSWC.Controls.Add(Me.Label4)
        Me.tabSWC.Controls.Add(Me.Label6)
        Me.tabSWC.Controls.Add(Me.nudSWCNiThresh)
        Me.tabSWC.Controls.Add(Me.lblSWCNiThresh)
        Me.tabSWC.Controls.Add(Me.nudSWCLeTh)
        Me.tabSWC.Controls.Add(Me.lblSWCLeTh)
        Me.tabSWC.Controls.Add(Me.Label16)
        Me.tabSWC.Controls.Add(Me.lblSWCDeThresh)
        Me.tabSWC.Controls.Add(Me.nudSWCDeThresh)
        Me.tabSWC.Controls.Add(Me.Label18)
        Me.tabSWC.Controls.Add(Me.Label24)
        Me.tabSWC.Controls.Add(Me.lblSWCOffTimeAdj)
        Me.tabSWC.Controls.Add(Me.nudSWCOffTimeAdj)
        Me.tabSWC.Controls.Add(Me.Label33)
        Me.tabSWC.Controls.Add(Me.nudSWCDePw)
        Me.tabSWC.Controls.Add(Me.lblSWCDePw)
        Me.tabSWC.Controls.Add(Me.Label35)
        Me.tabSWC.Controls.Add(Me.PictureBox5)
        Me.tabSWC.Location = New System.Drawing.Point(4, 24)
        Me.tabSWC.Name = "tabSWC"
        Me.tabSWC.Size = New System.Drawing.Size(380, 392)
        Me.tabSWC.TabIndex = 2
        Me.tabSWC.Text = "Switcher C"
        Me.tabSWC.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(94, 286)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(159, 30)
        Me.Label4.TabIndex = 994
        Me.Label4.Text = "Negative Current Threshold " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "               At Diode Emulation"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(43, 266)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(210, 15)
        Me.Label6.TabIndex = 993
        Me.Label6.Text = "Exit Diode Emulation Error Threshold"
        '
        'nudSWCNiThresh
        '
        Me.nudSWCNiThresh.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.nudSWCNiThresh.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudSWCNiThresh.Location = New System.Drawing.Point(259, 292)
        Me.nudSWCNiThresh.Maximum = New Decimal(New Integer() {63, 0, 0, 0})
        Me.nudSWCNiThresh.Name = "nudSWCNiThresh"
        Me.nudSWCNiThresh.Size = New System.Drawing.Size(18, 22)
        Me.nudSWCNiThresh.TabIndex = 990
        Me.nudSWCNiThresh.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblSWCNiThresh
        '
        Me.lblSWCNiThresh.AutoSize = True
        Me.lblSWCNiThresh.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSWCNiThresh.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSWCNiThresh.Location = New System.Drawing.Point(281, 294)
        Me.lblSWCNiThresh.Name = "lblSWCNiThresh"
        Me.lblSWCNiThresh.Size = New System.Drawing.Size(41, 15)
        Me.lblSWCNiThresh.TabIndex = 988
        Me.lblSWCNiThresh.Text = "0.00 A"
        Me.lblSWCNiThresh.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'nudSWCLeTh
        '
        Me.nudSWCLeTh.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.nudSWCLeTh.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudSWCLeTh.Location = New System.Drawing.Point(259, 264)
        Me.nudSWCLeTh.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.nudSWCLeTh.Name = "nudSWCLeTh"
        Me.nudSWCLeTh.Size = New System.Drawing.Size(18, 22)
        Me.nudSWCLeTh.TabIndex = 986
        Me.nudSWCLeTh.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblSWCLeTh
        '
        Me.lblSWCLeTh.AutoSize = True
        Me.lblSWCLeTh.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSWCLeTh.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSWCLeTh.Location = New System.Drawing.Point(280, 266)
        Me.lblSWCLeTh.Name = "lblSWCLeTh"
        Me.lblSWCLeTh.Size = New System.Drawing.Size(35, 15)
        Me.lblSWCLeTh.TabIndex = 987
        Me.lblSWCLeTh.Text = "4 mV"
        Me.lblSWCLeTh.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(238, 162)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(51, 15)
        Me.Label16.TabIndex = 985
        Me.Label16.Text = "Turn On"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblSWCDeThresh
        '
        Me.lblSWCDeThresh.AutoSize = True
        Me.lblSWCDeThresh.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSWCDeThresh.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSWCDeThresh.Location = New System.Drawing.Point(307, 213)
        Me.lblSWCDeThresh.Name = "lblSWCDeThresh"
        Me.lblSWCDeThresh.Size = New System.Drawing.Size(35, 15)
        Me.lblSWCDeThresh.TabIndex = 984
        Me.lblSWCDeThresh.Text = "3 mV"
        Me.lblSWCDeThresh.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudSWCDeThresh
        '
        Me.nudSWCDeThresh.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.nudSWCDeThresh.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudSWCDeThresh.Location = New System.Drawing.Point(283, 211)
        Me.nudSWCDeThresh.Maximum = New Decimal(New Integer() {7, 0, 0, 0})
        Me.nudSWCDeThresh.Name = "nudSWCDeThresh"
        Me.nudSWCDeThresh.Size = New System.Drawing.Size(18, 21)
        Me.nudSWCDeThresh.TabIndex = 983
        Me.nudSWCDeThresh.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label18.Location = New System.Drawing.Point(200, 177)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(92, 15)
        Me.Label18.TabIndex = 982
        Me.Label18.Text = "Error Threshold"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label24.Location = New System.Drawing.Point(167, 78)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(53, 15)
        Me.Label24.TabIndex = 981
        Me.Label24.Text = "Off Time"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblSWCOffTimeAdj
        '
        Me.lblSWCOffTimeAdj.AutoSize = True
        Me.lblSWCOffTimeAdj.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSWCOffTimeAdj.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSWCOffTimeAdj.Location = New System.Drawing.Point(167, 119)
        Me.lblSWCOffTimeAdj.Name = "lblSWCOffTimeAdj"
        Me.lblSWCOffTimeAdj.Size = New System.Drawing.Size(30, 15)
        Me.lblSWCOffTimeAdj.TabIndex = 978
        Me.lblSWCOffTimeAdj.Text = "0 ns"
        Me.lblSWCOffTimeAdj.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'nudSWCOffTimeAdj
        '
        Me.nudSWCOffTimeAdj.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.nudSWCOffTimeAdj.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudSWCOffTimeAdj.Location = New System.Drawing.Point(176, 95)
        Me.nudSWCOffTimeAdj.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.nudSWCOffTimeAdj.Name = "nudSWCOffTimeAdj"
        Me.nudSWCOffTimeAdj.Size = New System.Drawing.Size(18, 21)
        Me.nudSWCOffTimeAdj.TabIndex = 980
        Me.nudSWCOffTimeAdj.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label33.Location = New System.Drawing.Point(167, 62)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(50, 15)
        Me.Label33.TabIndex = 979
        Me.Label33.Text = "Reduce"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudSWCDePw
        '
        Me.nudSWCDePw.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.nudSWCDePw.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudSWCDePw.Location = New System.Drawing.Point(170, 4)
        Me.nudSWCDePw.Maximum = New Decimal(New Integer() {7, 0, 0, 0})
        Me.nudSWCDePw.Name = "nudSWCDePw"
        Me.nudSWCDePw.Size = New System.Drawing.Size(18, 21)
        Me.nudSWCDePw.TabIndex = 977
        Me.nudSWCDePw.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblSWCDePw
        '
        Me.lblSWCDePw.AutoSize = True
        Me.lblSWCDePw.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSWCDePw.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSWCDePw.Location = New System.Drawing.Point(194, 4)
        Me.lblSWCDePw.Name = "lblSWCDePw"
        Me.lblSWCDePw.Size = New System.Drawing.Size(47, 15)
        Me.lblSWCDePw.TabIndex = 976
        Me.lblSWCDePw.Text = "7.25 ns"
        Me.lblSWCDePw.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label35.Location = New System.Drawing.Point(78, 4)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(88, 15)
        Me.Label35.TabIndex = 975
        Me.Label35.Text = "Pulse On Time"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PictureBox5
        '
        Me.PictureBox5.Image = My.Resources.Resources.DE_TriState
        Me.PictureBox5.Location = New System.Drawing.Point(23, 22)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(335, 225)
        Me.PictureBox5.TabIndex = 974
        Me.PictureBox5.TabStop = False
        '
        'tabSWD
        '
        Me.tabSWD.Controls.Add(Me.Label11)
        Me.tabSWD.Controls.Add(Me.Label9)
        Me.tabSWD.Controls.Add(Me.nudSWDNiThresh)
        Me.tabSWD.Controls.Add(Me.lblSWDNiThresh)
        Me.tabSWD.Controls.Add(Me.nudSWDLeTh)
        Me.tabSWD.Controls.Add(Me.lblSWDLeTh)
        Me.tabSWD.Controls.Add(Me.Label22)
        Me.tabSWD.Controls.Add(Me.lblSWDDeThresh)
        Me.tabSWD.Controls.Add(Me.nudSWDDeThresh)
        Me.tabSWD.Controls.Add(Me.Label26)
        Me.tabSWD.Controls.Add(Me.Label27)
        Me.tabSWD.Controls.Add(Me.lblSWDOffTimeAdj)
        Me.tabSWD.Controls.Add(Me.nudSWDOffTimeAdj)
        Me.tabSWD.Controls.Add(Me.Label38)
        Me.tabSWD.Controls.Add(Me.nudSWDDePw)
        Me.tabSWD.Controls.Add(Me.lblSWDDePw)
        Me.tabSWD.Controls.Add(Me.Label40)
        Me.tabSWD.Controls.Add(Me.PictureBox7)
        Me.tabSWD.Location = New System.Drawing.Point(4, 24)
        Me.tabSWD.Name = "tabSWD"
        Me.tabSWD.Size = New System.Drawing.Size(380, 392)
        Me.tabSWD.TabIndex = 3
        Me.tabSWD.Text = "Switcher D"
        Me.tabSWD.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(43, 266)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(210, 15)
        Me.Label11.TabIndex = 974
        Me.Label11.Text = "Exit Diode Emulation Error Threshold"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(94, 286)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(159, 30)
        Me.Label9.TabIndex = 973
        Me.Label9.Text = "Negative Current Threshold " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "               At Diode Emulation"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudSWDNiThresh
        '
        Me.nudSWDNiThresh.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.nudSWDNiThresh.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudSWDNiThresh.Location = New System.Drawing.Point(259, 292)
        Me.nudSWDNiThresh.Maximum = New Decimal(New Integer() {63, 0, 0, 0})
        Me.nudSWDNiThresh.Name = "nudSWDNiThresh"
        Me.nudSWDNiThresh.Size = New System.Drawing.Size(18, 22)
        Me.nudSWDNiThresh.TabIndex = 971
        Me.nudSWDNiThresh.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblSWDNiThresh
        '
        Me.lblSWDNiThresh.AutoSize = True
        Me.lblSWDNiThresh.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSWDNiThresh.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSWDNiThresh.Location = New System.Drawing.Point(281, 294)
        Me.lblSWDNiThresh.Name = "lblSWDNiThresh"
        Me.lblSWDNiThresh.Size = New System.Drawing.Size(41, 15)
        Me.lblSWDNiThresh.TabIndex = 969
        Me.lblSWDNiThresh.Text = "0.00 A"
        Me.lblSWDNiThresh.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'nudSWDLeTh
        '
        Me.nudSWDLeTh.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.nudSWDLeTh.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudSWDLeTh.Location = New System.Drawing.Point(259, 264)
        Me.nudSWDLeTh.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.nudSWDLeTh.Name = "nudSWDLeTh"
        Me.nudSWDLeTh.Size = New System.Drawing.Size(18, 22)
        Me.nudSWDLeTh.TabIndex = 967
        Me.nudSWDLeTh.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblSWDLeTh
        '
        Me.lblSWDLeTh.AutoSize = True
        Me.lblSWDLeTh.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSWDLeTh.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSWDLeTh.Location = New System.Drawing.Point(280, 266)
        Me.lblSWDLeTh.Name = "lblSWDLeTh"
        Me.lblSWDLeTh.Size = New System.Drawing.Size(35, 15)
        Me.lblSWDLeTh.TabIndex = 968
        Me.lblSWDLeTh.Text = "4 mV"
        Me.lblSWDLeTh.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label22.Location = New System.Drawing.Point(238, 162)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(51, 15)
        Me.Label22.TabIndex = 966
        Me.Label22.Text = "Turn On"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblSWDDeThresh
        '
        Me.lblSWDDeThresh.AutoSize = True
        Me.lblSWDDeThresh.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSWDDeThresh.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSWDDeThresh.Location = New System.Drawing.Point(307, 213)
        Me.lblSWDDeThresh.Name = "lblSWDDeThresh"
        Me.lblSWDDeThresh.Size = New System.Drawing.Size(35, 15)
        Me.lblSWDDeThresh.TabIndex = 965
        Me.lblSWDDeThresh.Text = "3 mV"
        Me.lblSWDDeThresh.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudSWDDeThresh
        '
        Me.nudSWDDeThresh.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.nudSWDDeThresh.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudSWDDeThresh.Location = New System.Drawing.Point(283, 211)
        Me.nudSWDDeThresh.Maximum = New Decimal(New Integer() {7, 0, 0, 0})
        Me.nudSWDDeThresh.Name = "nudSWDDeThresh"
        Me.nudSWDDeThresh.Size = New System.Drawing.Size(18, 21)
        Me.nudSWDDeThresh.TabIndex = 964
        Me.nudSWDDeThresh.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label26.Location = New System.Drawing.Point(200, 177)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(92, 15)
        Me.Label26.TabIndex = 963
        Me.Label26.Text = "Error Threshold"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label27.Location = New System.Drawing.Point(167, 78)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(53, 15)
        Me.Label27.TabIndex = 962
        Me.Label27.Text = "Off Time"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblSWDOffTimeAdj
        '
        Me.lblSWDOffTimeAdj.AutoSize = True
        Me.lblSWDOffTimeAdj.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSWDOffTimeAdj.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSWDOffTimeAdj.Location = New System.Drawing.Point(167, 119)
        Me.lblSWDOffTimeAdj.Name = "lblSWDOffTimeAdj"
        Me.lblSWDOffTimeAdj.Size = New System.Drawing.Size(30, 15)
        Me.lblSWDOffTimeAdj.TabIndex = 959
        Me.lblSWDOffTimeAdj.Text = "0 ns"
        Me.lblSWDOffTimeAdj.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'nudSWDOffTimeAdj
        '
        Me.nudSWDOffTimeAdj.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.nudSWDOffTimeAdj.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudSWDOffTimeAdj.Location = New System.Drawing.Point(176, 95)
        Me.nudSWDOffTimeAdj.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.nudSWDOffTimeAdj.Name = "nudSWDOffTimeAdj"
        Me.nudSWDOffTimeAdj.Size = New System.Drawing.Size(18, 21)
        Me.nudSWDOffTimeAdj.TabIndex = 961
        Me.nudSWDOffTimeAdj.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label38.Location = New System.Drawing.Point(167, 62)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(50, 15)
        Me.Label38.TabIndex = 960
        Me.Label38.Text = "Reduce"
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudSWDDePw
        '
        Me.nudSWDDePw.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.nudSWDDePw.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudSWDDePw.Location = New System.Drawing.Point(170, 4)
        Me.nudSWDDePw.Maximum = New Decimal(New Integer() {7, 0, 0, 0})
        Me.nudSWDDePw.Name = "nudSWDDePw"
        Me.nudSWDDePw.Size = New System.Drawing.Size(18, 21)
        Me.nudSWDDePw.TabIndex = 958
        Me.nudSWDDePw.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblSWDDePw
        '
        Me.lblSWDDePw.AutoSize = True
        Me.lblSWDDePw.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSWDDePw.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSWDDePw.Location = New System.Drawing.Point(194, 4)
        Me.lblSWDDePw.Name = "lblSWDDePw"
        Me.lblSWDDePw.Size = New System.Drawing.Size(47, 15)
        Me.lblSWDDePw.TabIndex = 957
        Me.lblSWDDePw.Text = "7.25 ns"
        Me.lblSWDDePw.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label40.Location = New System.Drawing.Point(78, 4)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(88, 15)
        Me.Label40.TabIndex = 956
        Me.Label40.Text = "Pulse On Time"
        Me.Label40.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PictureBox7
        '
        Me.PictureBox7.Image = My.Resources.Resources.DE_TriState
        Me.PictureBox7.Location = New System.Drawing.Point(23, 22)
        Me.PictureBox7.Name = "PictureBox7"
        Me.PictureBox7.Size = New System.Drawing.Size(335, 225)
        Me.PictureBox7.TabIndex = 955
        Me.PictureBox7.TabStop = False
        '
        'RockyR2PowerSaving
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(412, 501)
        Me.Controls.Add(Me.tabSW)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.btnApply)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "RockyR2PowerSaving"
        Me.Text = "Rocky R2 Power Saving"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.tabSW.ResumeLayout(False)
        Me.tabSWA.ResumeLayout(False)
        Me.tabSWA.PerformLayout()
        CType(Me.nudSWANiThresh, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSWALeTh, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSWADeThresh, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSWAOffTimeAdj, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSWADePw, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabSWB.ResumeLayout(False)
        Me.tabSWB.PerformLayout()
        CType(Me.nudSWBNiThresh, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSWBLeTh, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSWBDeThresh, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSWBOffTimeAdj, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSWBDePw, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabSWC.ResumeLayout(False)
        Me.tabSWC.PerformLayout()
        CType(Me.nudSWCNiThresh, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSWCLeTh, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSWCDeThresh, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSWCOffTimeAdj, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSWCDePw, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabSWD.ResumeLayout(False)
        Me.tabSWD.PerformLayout()
        CType(Me.nudSWDNiThresh, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSWDLeTh, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSWDDeThresh, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSWDOffTimeAdj, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSWDDePw, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnApply As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents tssMessage As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tabSW As System.Windows.Forms.TabControl
    Friend WithEvents tabSWA As System.Windows.Forms.TabPage
    Friend WithEvents tabSWB As System.Windows.Forms.TabPage
    Friend WithEvents tabSWC As System.Windows.Forms.TabPage
    Friend WithEvents tabSWD As System.Windows.Forms.TabPage
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents lblLoop1PulseOn As System.Windows.Forms.Label
    Friend WithEvents nudSWADePw As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblSWADePw As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents lblSWAOffTimeAdj As System.Windows.Forms.Label
    Friend WithEvents nudSWAOffTimeAdj As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label545 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents lblSWADeThresh As System.Windows.Forms.Label
    Friend WithEvents nudSWADeThresh As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents nudSWALeTh As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblSWALeTh As System.Windows.Forms.Label
    Friend WithEvents nudSWANiThresh As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblSWANiThresh As System.Windows.Forms.Label
    Friend WithEvents nudSWBNiThresh As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblSWBNiThresh As System.Windows.Forms.Label
    Friend WithEvents nudSWBLeTh As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblSWBLeTh As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lblSWBDeThresh As System.Windows.Forms.Label
    Friend WithEvents nudSWBDeThresh As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents lblSWBOffTimeAdj As System.Windows.Forms.Label
    Friend WithEvents nudSWBOffTimeAdj As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents nudSWBDePw As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblSWBDePw As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents nudSWCNiThresh As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblSWCNiThresh As System.Windows.Forms.Label
    Friend WithEvents nudSWCLeTh As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblSWCLeTh As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents lblSWCDeThresh As System.Windows.Forms.Label
    Friend WithEvents nudSWCDeThresh As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents lblSWCOffTimeAdj As System.Windows.Forms.Label
    Friend WithEvents nudSWCOffTimeAdj As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents nudSWCDePw As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblSWCDePw As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents nudSWDNiThresh As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblSWDNiThresh As System.Windows.Forms.Label
    Friend WithEvents nudSWDLeTh As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblSWDLeTh As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents lblSWDDeThresh As System.Windows.Forms.Label
    Friend WithEvents nudSWDDeThresh As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents lblSWDOffTimeAdj As System.Windows.Forms.Label
    Friend WithEvents nudSWDOffTimeAdj As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents nudSWDDePw As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblSWDDePw As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents PictureBox7 As System.Windows.Forms.PictureBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
End Class
