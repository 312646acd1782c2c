<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EvsanorSystemSettings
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EvsanorSystemSettings))
        Me.btnApply = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.tssMessage = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.grpAMDVboot = New System.Windows.Forms.GroupBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.pnlLoop2Configuration = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.nudLoop2Phase = New System.Windows.Forms.NumericUpDown()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.nudLoop1Phase = New System.Windows.Forms.NumericUpDown()
        Me.lblHsMosfet = New System.Windows.Forms.Label()
        Me.grpVboot = New System.Windows.Forms.GroupBox()
        Me.pnlLoop2Vboot = New System.Windows.Forms.Panel()
        Me.nudLoop2Vboot = New System.Windows.Forms.NumericUpDown()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lblLoop2Vboot = New System.Windows.Forms.Label()
        Me.lblLoop1Vboot = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.nudLoop1Vboot = New System.Windows.Forms.NumericUpDown()
        Me.grpSWPeriod = New System.Windows.Forms.GroupBox()
        Me.nudLoop1Fsw = New System.Windows.Forms.NumericUpDown()
        Me.pnlLoop2Fsw = New System.Windows.Forms.Panel()
        Me.nudLoop2Fsw = New System.Windows.Forms.NumericUpDown()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lblLoop2Fsw = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.lblLoop1Fsw = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.pnlLoop2PMBus = New System.Windows.Forms.Panel()
        Me.lblLoop2Off = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.nudLoop2PMBus = New System.Windows.Forms.NumericUpDown()
        Me.lblLoop1Off = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.nudLoop1PMBus = New System.Windows.Forms.NumericUpDown()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.nudI2cAddress = New System.Windows.Forms.NumericUpDown()
        Me.chkSVIDResistorOffset = New System.Windows.Forms.CheckBox()
        Me.grpLoopAddress = New System.Windows.Forms.GroupBox()
        Me.pnlLoop2Address = New System.Windows.Forms.Panel()
        Me.cboLoop2Address = New System.Windows.Forms.ComboBox()
        Me.Label80 = New System.Windows.Forms.Label()
        Me.cboLoop1Address = New System.Windows.Forms.ComboBox()
        Me.Label82 = New System.Windows.Forms.Label()
        Me.chkI2CResistorOffset = New System.Windows.Forms.CheckBox()
        Me.PictureBox7 = New System.Windows.Forms.PictureBox()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Label81 = New System.Windows.Forms.Label()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.Label75 = New System.Windows.Forms.Label()
        Me.Label76 = New System.Windows.Forms.Label()
        Me.grpLoop1 = New System.Windows.Forms.GroupBox()
        Me.radLoop1TravelerEnternal = New System.Windows.Forms.RadioButton()
        Me.radLoop1Disabled = New System.Windows.Forms.RadioButton()
        Me.radLoop1NTC = New System.Windows.Forms.RadioButton()
        Me.radLoop1TravelerInternal = New System.Windows.Forms.RadioButton()
        Me.grpLoop2 = New System.Windows.Forms.GroupBox()
        Me.radLoop2TravelerEnternal = New System.Windows.Forms.RadioButton()
        Me.radLoop2Disabled = New System.Windows.Forms.RadioButton()
        Me.radLoop2NTC = New System.Windows.Forms.RadioButton()
        Me.radLoop2TravelerInternal = New System.Windows.Forms.RadioButton()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.picTsensor = New System.Windows.Forms.PictureBox()
        Me.StatusStrip1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.grpAMDVboot.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.pnlLoop2Configuration.SuspendLayout()
        CType(Me.nudLoop2Phase, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoop1Phase, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpVboot.SuspendLayout()
        Me.pnlLoop2Vboot.SuspendLayout()
        CType(Me.nudLoop2Vboot, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoop1Vboot, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpSWPeriod.SuspendLayout()
        CType(Me.nudLoop1Fsw, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlLoop2Fsw.SuspendLayout()
        CType(Me.nudLoop2Fsw, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.pnlLoop2PMBus.SuspendLayout()
        CType(Me.nudLoop2PMBus, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoop1PMBus, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudI2cAddress, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpLoopAddress.SuspendLayout()
        Me.pnlLoop2Address.SuspendLayout()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage1.SuspendLayout()
        Me.grpLoop1.SuspendLayout()
        Me.grpLoop2.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picTsensor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnApply
        '
        Me.btnApply.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnApply.Location = New System.Drawing.Point(286, 359)
        Me.btnApply.Name = "btnApply"
        Me.btnApply.Size = New System.Drawing.Size(65, 23)
        Me.btnApply.TabIndex = 894
        Me.btnApply.Text = "Apply"
        Me.btnApply.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnCancel.BackColor = System.Drawing.SystemColors.Control
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancel.Location = New System.Drawing.Point(195, 358)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(65, 24)
        Me.btnCancel.TabIndex = 893
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        'btnOK
        '
        Me.btnOK.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnOK.BackColor = System.Drawing.SystemColors.Control
        Me.btnOK.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnOK.Location = New System.Drawing.Point(103, 357)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(65, 24)
        Me.btnOK.TabIndex = 892
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = False
        '
        'StatusStrip1
        '
        Me.StatusStrip1.BackColor = System.Drawing.Color.White
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tssMessage})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 399)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(454, 22)
        Me.StatusStrip1.SizingGrip = False
        Me.StatusStrip1.TabIndex = 891
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'tssMessage
        '
        Me.tssMessage.AutoSize = False
        Me.tssMessage.Name = "tssMessage"
        Me.tssMessage.Size = New System.Drawing.Size(175, 17)
        Me.tssMessage.Text = "Ready"
        Me.tssMessage.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(456, 342)
        Me.TabControl1.TabIndex = 919
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage3.Controls.Add(Me.grpAMDVboot)
        Me.TabPage3.Controls.Add(Me.GroupBox1)
        Me.TabPage3.Controls.Add(Me.grpVboot)
        Me.TabPage3.Controls.Add(Me.grpSWPeriod)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(448, 316)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Fsw/Vboot/Loop Configurations"
        '
        'grpAMDVboot
        '
        Me.grpAMDVboot.Controls.Add(Me.Label23)
        Me.grpAMDVboot.Controls.Add(Me.Label13)
        Me.grpAMDVboot.Controls.Add(Me.Label12)
        Me.grpAMDVboot.Controls.Add(Me.Label14)
        Me.grpAMDVboot.Controls.Add(Me.Label15)
        Me.grpAMDVboot.Location = New System.Drawing.Point(238, 161)
        Me.grpAMDVboot.Name = "grpAMDVboot"
        Me.grpAMDVboot.Size = New System.Drawing.Size(183, 112)
        Me.grpAMDVboot.TabIndex = 888
        Me.grpAMDVboot.TabStop = False
        Me.grpAMDVboot.Text = "SVC+SVD Pin Vboot"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label23.Location = New System.Drawing.Point(44, 81)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(100, 15)
        Me.Label23.TabIndex = 892
        Me.Label23.Text = "H          H       0.8V"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(44, 66)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(101, 15)
        Me.Label13.TabIndex = 891
        Me.Label13.Text = "H          L        0.9V"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(34, 21)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(115, 15)
        Me.Label12.TabIndex = 888
        Me.Label12.Text = "SVC     SVD     Vboot"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(44, 51)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(98, 15)
        Me.Label14.TabIndex = 890
        Me.Label14.Text = "L          H       1.0V"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(44, 36)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(99, 15)
        Me.Label15.TabIndex = 889
        Me.Label15.Text = "L          L        1.1V"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.White
        Me.GroupBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.GroupBox1.Controls.Add(Me.pnlLoop2Configuration)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.nudLoop1Phase)
        Me.GroupBox1.Controls.Add(Me.lblHsMosfet)
        Me.GroupBox1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox1.Location = New System.Drawing.Point(19, 47)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(183, 80)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Loops Configuration"
        '
        'pnlLoop2Configuration
        '
        Me.pnlLoop2Configuration.Controls.Add(Me.Label2)
        Me.pnlLoop2Configuration.Controls.Add(Me.nudLoop2Phase)
        Me.pnlLoop2Configuration.Controls.Add(Me.Label1)
        Me.pnlLoop2Configuration.Location = New System.Drawing.Point(17, 47)
        Me.pnlLoop2Configuration.Name = "pnlLoop2Configuration"
        Me.pnlLoop2Configuration.Size = New System.Drawing.Size(145, 30)
        Me.pnlLoop2Configuration.TabIndex = 801
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(98, 3)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(21, 17)
        Me.Label2.TabIndex = 799
        Me.Label2.Text = "Φ"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudLoop2Phase
        '
        Me.nudLoop2Phase.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudLoop2Phase.Location = New System.Drawing.Point(56, 1)
        Me.nudLoop2Phase.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudLoop2Phase.Minimum = New Decimal(New Integer() {20, 0, 0, -2147483648})
        Me.nudLoop2Phase.Name = "nudLoop2Phase"
        Me.nudLoop2Phase.Size = New System.Drawing.Size(40, 22)
        Me.nudLoop2Phase.TabIndex = 798
        Me.nudLoop2Phase.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoop2Phase.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(9, 4)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(45, 15)
        Me.Label1.TabIndex = 797
        Me.Label1.Text = "Loop 2"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(115, 23)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(21, 17)
        Me.Label3.TabIndex = 800
        Me.Label3.Text = "Φ"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudLoop1Phase
        '
        Me.nudLoop1Phase.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudLoop1Phase.Location = New System.Drawing.Point(73, 21)
        Me.nudLoop1Phase.Maximum = New Decimal(New Integer() {8, 0, 0, 0})
        Me.nudLoop1Phase.Minimum = New Decimal(New Integer() {20, 0, 0, -2147483648})
        Me.nudLoop1Phase.Name = "nudLoop1Phase"
        Me.nudLoop1Phase.Size = New System.Drawing.Size(40, 22)
        Me.nudLoop1Phase.TabIndex = 796
        Me.nudLoop1Phase.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoop1Phase.Value = New Decimal(New Integer() {8, 0, 0, 0})
        '
        'lblHsMosfet
        '
        Me.lblHsMosfet.AutoSize = True
        Me.lblHsMosfet.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHsMosfet.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblHsMosfet.Location = New System.Drawing.Point(26, 24)
        Me.lblHsMosfet.Name = "lblHsMosfet"
        Me.lblHsMosfet.Size = New System.Drawing.Size(45, 15)
        Me.lblHsMosfet.TabIndex = 795
        Me.lblHsMosfet.Text = "Loop 1"
        Me.lblHsMosfet.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'grpVboot
        '
        Me.grpVboot.BackColor = System.Drawing.Color.White
        Me.grpVboot.Controls.Add(Me.pnlLoop2Vboot)
        Me.grpVboot.Controls.Add(Me.lblLoop1Vboot)
        Me.grpVboot.Controls.Add(Me.Label10)
        Me.grpVboot.Controls.Add(Me.nudLoop1Vboot)
        Me.grpVboot.Location = New System.Drawing.Point(219, 49)
        Me.grpVboot.Name = "grpVboot"
        Me.grpVboot.Size = New System.Drawing.Size(210, 78)
        Me.grpVboot.TabIndex = 878
        Me.grpVboot.TabStop = False
        Me.grpVboot.Text = "Vboot"
        '
        'pnlLoop2Vboot
        '
        Me.pnlLoop2Vboot.Controls.Add(Me.nudLoop2Vboot)
        Me.pnlLoop2Vboot.Controls.Add(Me.Label6)
        Me.pnlLoop2Vboot.Controls.Add(Me.lblLoop2Vboot)
        Me.pnlLoop2Vboot.Location = New System.Drawing.Point(9, 43)
        Me.pnlLoop2Vboot.Name = "pnlLoop2Vboot"
        Me.pnlLoop2Vboot.Size = New System.Drawing.Size(164, 29)
        Me.pnlLoop2Vboot.TabIndex = 887
        '
        'nudLoop2Vboot
        '
        Me.nudLoop2Vboot.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudLoop2Vboot.Location = New System.Drawing.Point(55, 4)
        Me.nudLoop2Vboot.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudLoop2Vboot.Name = "nudLoop2Vboot"
        Me.nudLoop2Vboot.Size = New System.Drawing.Size(46, 22)
        Me.nudLoop2Vboot.TabIndex = 875
        Me.nudLoop2Vboot.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(8, 8)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(45, 15)
        Me.Label6.TabIndex = 877
        Me.Label6.Text = "Loop 2"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLoop2Vboot
        '
        Me.lblLoop2Vboot.AutoSize = True
        Me.lblLoop2Vboot.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoop2Vboot.ForeColor = System.Drawing.Color.Black
        Me.lblLoop2Vboot.Location = New System.Drawing.Point(105, 7)
        Me.lblLoop2Vboot.Name = "lblLoop2Vboot"
        Me.lblLoop2Vboot.Size = New System.Drawing.Size(51, 16)
        Me.lblLoop2Vboot.TabIndex = 886
        Me.lblLoop2Vboot.Text = "0.000 V"
        '
        'lblLoop1Vboot
        '
        Me.lblLoop1Vboot.AutoSize = True
        Me.lblLoop1Vboot.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoop1Vboot.ForeColor = System.Drawing.Color.Black
        Me.lblLoop1Vboot.Location = New System.Drawing.Point(112, 22)
        Me.lblLoop1Vboot.Name = "lblLoop1Vboot"
        Me.lblLoop1Vboot.Size = New System.Drawing.Size(51, 16)
        Me.lblLoop1Vboot.TabIndex = 885
        Me.lblLoop1Vboot.Text = "0.000 V"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(16, 23)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(45, 15)
        Me.Label10.TabIndex = 876
        Me.Label10.Text = "Loop 1"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudLoop1Vboot
        '
        Me.nudLoop1Vboot.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudLoop1Vboot.Location = New System.Drawing.Point(63, 19)
        Me.nudLoop1Vboot.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudLoop1Vboot.Name = "nudLoop1Vboot"
        Me.nudLoop1Vboot.Size = New System.Drawing.Size(46, 22)
        Me.nudLoop1Vboot.TabIndex = 873
        Me.nudLoop1Vboot.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'grpSWPeriod
        '
        Me.grpSWPeriod.BackColor = System.Drawing.Color.White
        Me.grpSWPeriod.Controls.Add(Me.nudLoop1Fsw)
        Me.grpSWPeriod.Controls.Add(Me.pnlLoop2Fsw)
        Me.grpSWPeriod.Controls.Add(Me.Label9)
        Me.grpSWPeriod.Controls.Add(Me.lblLoop1Fsw)
        Me.grpSWPeriod.Location = New System.Drawing.Point(19, 161)
        Me.grpSWPeriod.Name = "grpSWPeriod"
        Me.grpSWPeriod.Size = New System.Drawing.Size(183, 80)
        Me.grpSWPeriod.TabIndex = 875
        Me.grpSWPeriod.TabStop = False
        Me.grpSWPeriod.Text = "Switching Frequency"
        '
        'nudLoop1Fsw
        '
        Me.nudLoop1Fsw.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudLoop1Fsw.Location = New System.Drawing.Point(80, 24)
        Me.nudLoop1Fsw.Maximum = New Decimal(New Integer() {2000, 0, 0, 0})
        Me.nudLoop1Fsw.Minimum = New Decimal(New Integer() {200, 0, 0, 0})
        Me.nudLoop1Fsw.Name = "nudLoop1Fsw"
        Me.nudLoop1Fsw.Size = New System.Drawing.Size(58, 22)
        Me.nudLoop1Fsw.TabIndex = 873
        Me.nudLoop1Fsw.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoop1Fsw.Value = New Decimal(New Integer() {200, 0, 0, 0})
        '
        'pnlLoop2Fsw
        '
        Me.pnlLoop2Fsw.Controls.Add(Me.nudLoop2Fsw)
        Me.pnlLoop2Fsw.Controls.Add(Me.Label8)
        Me.pnlLoop2Fsw.Controls.Add(Me.lblLoop2Fsw)
        Me.pnlLoop2Fsw.Location = New System.Drawing.Point(13, 48)
        Me.pnlLoop2Fsw.Name = "pnlLoop2Fsw"
        Me.pnlLoop2Fsw.Size = New System.Drawing.Size(164, 31)
        Me.pnlLoop2Fsw.TabIndex = 878
        '
        'nudLoop2Fsw
        '
        Me.nudLoop2Fsw.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudLoop2Fsw.Location = New System.Drawing.Point(67, 4)
        Me.nudLoop2Fsw.Maximum = New Decimal(New Integer() {2000, 0, 0, 0})
        Me.nudLoop2Fsw.Minimum = New Decimal(New Integer() {200, 0, 0, 0})
        Me.nudLoop2Fsw.Name = "nudLoop2Fsw"
        Me.nudLoop2Fsw.Size = New System.Drawing.Size(58, 22)
        Me.nudLoop2Fsw.TabIndex = 875
        Me.nudLoop2Fsw.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoop2Fsw.Value = New Decimal(New Integer() {200, 0, 0, 0})
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(13, 5)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(45, 15)
        Me.Label8.TabIndex = 877
        Me.Label8.Text = "Loop 2"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLoop2Fsw
        '
        Me.lblLoop2Fsw.AutoSize = True
        Me.lblLoop2Fsw.Location = New System.Drawing.Point(124, 7)
        Me.lblLoop2Fsw.Name = "lblLoop2Fsw"
        Me.lblLoop2Fsw.Size = New System.Drawing.Size(27, 13)
        Me.lblLoop2Fsw.TabIndex = 874
        Me.lblLoop2Fsw.Text = "KHz"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(26, 24)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(45, 15)
        Me.Label9.TabIndex = 876
        Me.Label9.Text = "Loop 1"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLoop1Fsw
        '
        Me.lblLoop1Fsw.AutoSize = True
        Me.lblLoop1Fsw.Location = New System.Drawing.Point(137, 26)
        Me.lblLoop1Fsw.Name = "lblLoop1Fsw"
        Me.lblLoop1Fsw.Size = New System.Drawing.Size(27, 13)
        Me.lblLoop1Fsw.TabIndex = 869
        Me.lblLoop1Fsw.Text = "KHz"
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage2.Controls.Add(Me.Label22)
        Me.TabPage2.Controls.Add(Me.GroupBox4)
        Me.TabPage2.Controls.Add(Me.chkSVIDResistorOffset)
        Me.TabPage2.Controls.Add(Me.grpLoopAddress)
        Me.TabPage2.Controls.Add(Me.chkI2CResistorOffset)
        Me.TabPage2.Controls.Add(Me.PictureBox7)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(448, 316)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "i2c/PMBus/Loop Address"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.Blue
        Me.Label22.Location = New System.Drawing.Point(218, 3)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(215, 15)
        Me.Label22.TabIndex = 918
        Me.Label22.Text = "External Resistor Address Offset Table"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.Color.White
        Me.GroupBox4.Controls.Add(Me.pnlLoop2PMBus)
        Me.GroupBox4.Controls.Add(Me.lblLoop1Off)
        Me.GroupBox4.Controls.Add(Me.Label5)
        Me.GroupBox4.Controls.Add(Me.nudLoop1PMBus)
        Me.GroupBox4.Controls.Add(Me.Label4)
        Me.GroupBox4.Controls.Add(Me.nudI2cAddress)
        Me.GroupBox4.Location = New System.Drawing.Point(18, 20)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(183, 104)
        Me.GroupBox4.TabIndex = 4
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "i2c/PMBus Address (7-bit)"
        '
        'pnlLoop2PMBus
        '
        Me.pnlLoop2PMBus.Controls.Add(Me.lblLoop2Off)
        Me.pnlLoop2PMBus.Controls.Add(Me.Label7)
        Me.pnlLoop2PMBus.Controls.Add(Me.nudLoop2PMBus)
        Me.pnlLoop2PMBus.Location = New System.Drawing.Point(3, 72)
        Me.pnlLoop2PMBus.Name = "pnlLoop2PMBus"
        Me.pnlLoop2PMBus.Size = New System.Drawing.Size(173, 31)
        Me.pnlLoop2PMBus.TabIndex = 872
        '
        'lblLoop2Off
        '
        Me.lblLoop2Off.AutoSize = True
        Me.lblLoop2Off.Location = New System.Drawing.Point(139, 5)
        Me.lblLoop2Off.Name = "lblLoop2Off"
        Me.lblLoop2Off.Size = New System.Drawing.Size(21, 13)
        Me.lblLoop2Off.TabIndex = 871
        Me.lblLoop2Off.Text = "Off"
        Me.lblLoop2Off.Visible = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(8, 4)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(85, 13)
        Me.Label7.TabIndex = 10
        Me.Label7.Text = "Loop 2 PMBus x"
        '
        'nudLoop2PMBus
        '
        Me.nudLoop2PMBus.Hexadecimal = True
        Me.nudLoop2PMBus.Location = New System.Drawing.Point(95, 1)
        Me.nudLoop2PMBus.Maximum = New Decimal(New Integer() {127, 0, 0, 0})
        Me.nudLoop2PMBus.Name = "nudLoop2PMBus"
        Me.nudLoop2PMBus.Size = New System.Drawing.Size(42, 20)
        Me.nudLoop2PMBus.TabIndex = 9
        Me.nudLoop2PMBus.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoop2PMBus.Value = New Decimal(New Integer() {113, 0, 0, 0})
        '
        'lblLoop1Off
        '
        Me.lblLoop1Off.AutoSize = True
        Me.lblLoop1Off.Location = New System.Drawing.Point(143, 51)
        Me.lblLoop1Off.Name = "lblLoop1Off"
        Me.lblLoop1Off.Size = New System.Drawing.Size(21, 13)
        Me.lblLoop1Off.TabIndex = 870
        Me.lblLoop1Off.Text = "Off"
        Me.lblLoop1Off.Visible = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(11, 50)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(85, 13)
        Me.Label5.TabIndex = 7
        Me.Label5.Text = "Loop 1 PMBus x"
        '
        'nudLoop1PMBus
        '
        Me.nudLoop1PMBus.Hexadecimal = True
        Me.nudLoop1PMBus.Location = New System.Drawing.Point(98, 47)
        Me.nudLoop1PMBus.Maximum = New Decimal(New Integer() {127, 0, 0, 0})
        Me.nudLoop1PMBus.Name = "nudLoop1PMBus"
        Me.nudLoop1PMBus.Size = New System.Drawing.Size(42, 20)
        Me.nudLoop1PMBus.TabIndex = 6
        Me.nudLoop1PMBus.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoop1PMBus.Value = New Decimal(New Integer() {112, 0, 0, 0})
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(67, 25)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(29, 13)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "i2c x"
        '
        'nudI2cAddress
        '
        Me.nudI2cAddress.Hexadecimal = True
        Me.nudI2cAddress.Location = New System.Drawing.Point(98, 21)
        Me.nudI2cAddress.Maximum = New Decimal(New Integer() {127, 0, 0, 0})
        Me.nudI2cAddress.Name = "nudI2cAddress"
        Me.nudI2cAddress.Size = New System.Drawing.Size(42, 20)
        Me.nudI2cAddress.TabIndex = 3
        Me.nudI2cAddress.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudI2cAddress.Value = New Decimal(New Integer() {8, 0, 0, 0})
        '
        'chkSVIDResistorOffset
        '
        Me.chkSVIDResistorOffset.AutoSize = True
        Me.chkSVIDResistorOffset.BackColor = System.Drawing.SystemColors.Control
        Me.chkSVIDResistorOffset.Location = New System.Drawing.Point(13, 283)
        Me.chkSVIDResistorOffset.Name = "chkSVIDResistorOffset"
        Me.chkSVIDResistorOffset.Size = New System.Drawing.Size(192, 17)
        Me.chkSVIDResistorOffset.TabIndex = 916
        Me.chkSVIDResistorOffset.Text = "Enable SVID resistor address offset"
        Me.chkSVIDResistorOffset.UseVisualStyleBackColor = False
        '
        'grpLoopAddress
        '
        Me.grpLoopAddress.BackColor = System.Drawing.Color.White
        Me.grpLoopAddress.Controls.Add(Me.pnlLoop2Address)
        Me.grpLoopAddress.Controls.Add(Me.cboLoop1Address)
        Me.grpLoopAddress.Controls.Add(Me.Label82)
        Me.grpLoopAddress.Location = New System.Drawing.Point(18, 187)
        Me.grpLoopAddress.Name = "grpLoopAddress"
        Me.grpLoopAddress.Size = New System.Drawing.Size(183, 90)
        Me.grpLoopAddress.TabIndex = 911
        Me.grpLoopAddress.TabStop = False
        Me.grpLoopAddress.Text = "SVID Loop Address"
        '
        'pnlLoop2Address
        '
        Me.pnlLoop2Address.Controls.Add(Me.cboLoop2Address)
        Me.pnlLoop2Address.Controls.Add(Me.Label80)
        Me.pnlLoop2Address.Location = New System.Drawing.Point(23, 52)
        Me.pnlLoop2Address.Name = "pnlLoop2Address"
        Me.pnlLoop2Address.Size = New System.Drawing.Size(154, 37)
        Me.pnlLoop2Address.TabIndex = 914
        '
        'cboLoop2Address
        '
        Me.cboLoop2Address.FormattingEnabled = True
        Me.cboLoop2Address.Items.AddRange(New Object() {"0", "1", "2", "3", "4", "5", "6", "7", "8", "9", "A", "B", "C", "D", "E", "F"})
        Me.cboLoop2Address.Location = New System.Drawing.Point(61, 3)
        Me.cboLoop2Address.Name = "cboLoop2Address"
        Me.cboLoop2Address.Size = New System.Drawing.Size(63, 21)
        Me.cboLoop2Address.TabIndex = 912
        '
        'Label80
        '
        Me.Label80.AutoSize = True
        Me.Label80.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label80.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label80.Location = New System.Drawing.Point(14, 5)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(45, 15)
        Me.Label80.TabIndex = 909
        Me.Label80.Text = "Loop 2"
        Me.Label80.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboLoop1Address
        '
        Me.cboLoop1Address.FormattingEnabled = True
        Me.cboLoop1Address.Items.AddRange(New Object() {"0", "1", "2", "3", "4", "5", "6", "7", "8", "9", "A", "B", "C", "D", "E", "F"})
        Me.cboLoop1Address.Location = New System.Drawing.Point(84, 23)
        Me.cboLoop1Address.Name = "cboLoop1Address"
        Me.cboLoop1Address.Size = New System.Drawing.Size(63, 21)
        Me.cboLoop1Address.TabIndex = 913
        '
        'Label82
        '
        Me.Label82.AutoSize = True
        Me.Label82.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label82.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label82.Location = New System.Drawing.Point(36, 25)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(45, 15)
        Me.Label82.TabIndex = 907
        Me.Label82.Text = "Loop 1"
        Me.Label82.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkI2CResistorOffset
        '
        Me.chkI2CResistorOffset.AutoSize = True
        Me.chkI2CResistorOffset.BackColor = System.Drawing.SystemColors.Control
        Me.chkI2CResistorOffset.Location = New System.Drawing.Point(20, 130)
        Me.chkI2CResistorOffset.Name = "chkI2CResistorOffset"
        Me.chkI2CResistorOffset.Size = New System.Drawing.Size(181, 17)
        Me.chkI2CResistorOffset.TabIndex = 915
        Me.chkI2CResistorOffset.Text = "Enable i2c resistor address offset"
        Me.chkI2CResistorOffset.UseVisualStyleBackColor = False
        '
        'PictureBox7
        '
        Me.PictureBox7.Image = My.Resources.Resources.Resistor_Address_Offset
        Me.PictureBox7.Location = New System.Drawing.Point(211, 20)
        Me.PictureBox7.Name = "PictureBox7"
        Me.PictureBox7.Size = New System.Drawing.Size(223, 284)
        Me.PictureBox7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox7.TabIndex = 917
        Me.PictureBox7.TabStop = False
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage1.Controls.Add(Me.Label81)
        Me.TabPage1.Controls.Add(Me.Label71)
        Me.TabPage1.Controls.Add(Me.Label75)
        Me.TabPage1.Controls.Add(Me.Label76)
        Me.TabPage1.Controls.Add(Me.grpLoop1)
        Me.TabPage1.Controls.Add(Me.grpLoop2)
        Me.TabPage1.Controls.Add(Me.PictureBox2)
        Me.TabPage1.Controls.Add(Me.picTsensor)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(448, 316)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Temperature Sensing"
        '
        'Label81
        '
        Me.Label81.AutoSize = True
        Me.Label81.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label81.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label81.Location = New System.Drawing.Point(249, 164)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(133, 13)
        Me.Label81.TabIndex = 905
        Me.Label81.Text = "Panasonic ERT-J0EP473J"
        Me.Label81.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label71.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label71.Location = New System.Drawing.Point(249, 150)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(131, 13)
        Me.Label71.TabIndex = 904
        Me.Label71.Text = "Murata NCP15WB473F03"
        Me.Label71.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label75
        '
        Me.Label75.AutoSize = True
        Me.Label75.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label75.ForeColor = System.Drawing.Color.Blue
        Me.Label75.Location = New System.Drawing.Point(86, 7)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(54, 18)
        Me.Label75.TabIndex = 901
        Me.Label75.Text = "IR3555"
        Me.Label75.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label76
        '
        Me.Label76.AutoSize = True
        Me.Label76.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label76.ForeColor = System.Drawing.Color.Blue
        Me.Label76.Location = New System.Drawing.Point(280, 7)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(80, 18)
        Me.Label76.TabIndex = 903
        Me.Label76.Text = "Thermistor"
        Me.Label76.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'grpLoop1
        '
        Me.grpLoop1.BackColor = System.Drawing.Color.White
        Me.grpLoop1.Controls.Add(Me.radLoop1TravelerEnternal)
        Me.grpLoop1.Controls.Add(Me.radLoop1Disabled)
        Me.grpLoop1.Controls.Add(Me.radLoop1NTC)
        Me.grpLoop1.Controls.Add(Me.radLoop1TravelerInternal)
        Me.grpLoop1.Location = New System.Drawing.Point(38, 175)
        Me.grpLoop1.Name = "grpLoop1"
        Me.grpLoop1.Size = New System.Drawing.Size(362, 65)
        Me.grpLoop1.TabIndex = 878
        Me.grpLoop1.TabStop = False
        Me.grpLoop1.Text = "Loop 1"
        '
        'radLoop1TravelerEnternal
        '
        Me.radLoop1TravelerEnternal.AutoSize = True
        Me.radLoop1TravelerEnternal.Checked = True
        Me.radLoop1TravelerEnternal.Location = New System.Drawing.Point(122, 42)
        Me.radLoop1TravelerEnternal.Name = "radLoop1TravelerEnternal"
        Me.radLoop1TravelerEnternal.Size = New System.Drawing.Size(196, 17)
        Me.radLoop1TravelerEnternal.TabIndex = 880
        Me.radLoop1TravelerEnternal.TabStop = True
        Me.radLoop1TravelerEnternal.Text = "Traveler PS w/ Exnternal Attenuator"
        Me.radLoop1TravelerEnternal.UseVisualStyleBackColor = True
        '
        'radLoop1Disabled
        '
        Me.radLoop1Disabled.AutoSize = True
        Me.radLoop1Disabled.Location = New System.Drawing.Point(28, 42)
        Me.radLoop1Disabled.Name = "radLoop1Disabled"
        Me.radLoop1Disabled.Size = New System.Drawing.Size(66, 17)
        Me.radLoop1Disabled.TabIndex = 877
        Me.radLoop1Disabled.Text = "Disabled"
        Me.radLoop1Disabled.UseVisualStyleBackColor = True
        '
        'radLoop1NTC
        '
        Me.radLoop1NTC.AutoSize = True
        Me.radLoop1NTC.Location = New System.Drawing.Point(28, 19)
        Me.radLoop1NTC.Name = "radLoop1NTC"
        Me.radLoop1NTC.Size = New System.Drawing.Size(74, 17)
        Me.radLoop1NTC.TabIndex = 0
        Me.radLoop1NTC.Text = "Thermistor"
        Me.radLoop1NTC.UseVisualStyleBackColor = True
        '
        'radLoop1TravelerInternal
        '
        Me.radLoop1TravelerInternal.AutoSize = True
        Me.radLoop1TravelerInternal.Checked = True
        Me.radLoop1TravelerInternal.Location = New System.Drawing.Point(122, 19)
        Me.radLoop1TravelerInternal.Name = "radLoop1TravelerInternal"
        Me.radLoop1TravelerInternal.Size = New System.Drawing.Size(187, 17)
        Me.radLoop1TravelerInternal.TabIndex = 876
        Me.radLoop1TravelerInternal.TabStop = True
        Me.radLoop1TravelerInternal.Text = "Traveler PS w/ Internal Attenuator"
        Me.radLoop1TravelerInternal.UseVisualStyleBackColor = True
        '
        'grpLoop2
        '
        Me.grpLoop2.BackColor = System.Drawing.Color.White
        Me.grpLoop2.Controls.Add(Me.radLoop2TravelerEnternal)
        Me.grpLoop2.Controls.Add(Me.radLoop2Disabled)
        Me.grpLoop2.Controls.Add(Me.radLoop2NTC)
        Me.grpLoop2.Controls.Add(Me.radLoop2TravelerInternal)
        Me.grpLoop2.Location = New System.Drawing.Point(38, 240)
        Me.grpLoop2.Name = "grpLoop2"
        Me.grpLoop2.Size = New System.Drawing.Size(362, 68)
        Me.grpLoop2.TabIndex = 879
        Me.grpLoop2.TabStop = False
        Me.grpLoop2.Text = "Loop 2"
        '
        'radLoop2TravelerEnternal
        '
        Me.radLoop2TravelerEnternal.AutoSize = True
        Me.radLoop2TravelerEnternal.Checked = True
        Me.radLoop2TravelerEnternal.Location = New System.Drawing.Point(122, 41)
        Me.radLoop2TravelerEnternal.Name = "radLoop2TravelerEnternal"
        Me.radLoop2TravelerEnternal.Size = New System.Drawing.Size(196, 17)
        Me.radLoop2TravelerEnternal.TabIndex = 879
        Me.radLoop2TravelerEnternal.TabStop = True
        Me.radLoop2TravelerEnternal.Text = "Traveler PS w/ Exnternal Attenuator"
        Me.radLoop2TravelerEnternal.UseVisualStyleBackColor = True
        '
        'radLoop2Disabled
        '
        Me.radLoop2Disabled.AutoSize = True
        Me.radLoop2Disabled.Location = New System.Drawing.Point(28, 41)
        Me.radLoop2Disabled.Name = "radLoop2Disabled"
        Me.radLoop2Disabled.Size = New System.Drawing.Size(66, 17)
        Me.radLoop2Disabled.TabIndex = 878
        Me.radLoop2Disabled.Text = "Disabled"
        Me.radLoop2Disabled.UseVisualStyleBackColor = True
        '
        'radLoop2NTC
        '
        Me.radLoop2NTC.AutoSize = True
        Me.radLoop2NTC.Location = New System.Drawing.Point(28, 18)
        Me.radLoop2NTC.Name = "radLoop2NTC"
        Me.radLoop2NTC.Size = New System.Drawing.Size(74, 17)
        Me.radLoop2NTC.TabIndex = 0
        Me.radLoop2NTC.Text = "Thermistor"
        Me.radLoop2NTC.UseVisualStyleBackColor = True
        '
        'radLoop2TravelerInternal
        '
        Me.radLoop2TravelerInternal.AutoSize = True
        Me.radLoop2TravelerInternal.Checked = True
        Me.radLoop2TravelerInternal.Location = New System.Drawing.Point(122, 19)
        Me.radLoop2TravelerInternal.Name = "radLoop2TravelerInternal"
        Me.radLoop2TravelerInternal.Size = New System.Drawing.Size(187, 17)
        Me.radLoop2TravelerInternal.TabIndex = 876
        Me.radLoop2TravelerInternal.TabStop = True
        Me.radLoop2TravelerInternal.Text = "Traveler PS w/ Internal Attenuator"
        Me.radLoop2TravelerInternal.UseVisualStyleBackColor = True
        '
        'PictureBox2
        '
        Me.PictureBox2.BackColor = System.Drawing.Color.White
        Me.PictureBox2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.PictureBox2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox2.Image = My.Resources.Resources.TOUT
        Me.PictureBox2.Location = New System.Drawing.Point(23, 28)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(190, 122)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBox2.TabIndex = 900
        Me.PictureBox2.TabStop = False
        '
        'picTsensor
        '
        Me.picTsensor.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.picTsensor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picTsensor.Image = CType(resources.GetObject("picTsensor.Image"), System.Drawing.Image)
        Me.picTsensor.Location = New System.Drawing.Point(242, 28)
        Me.picTsensor.Name = "picTsensor"
        Me.picTsensor.Size = New System.Drawing.Size(158, 122)
        Me.picTsensor.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.picTsensor.TabIndex = 902
        Me.picTsensor.TabStop = False
        '
        'EvsanorSystemSettings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(454, 421)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.btnApply)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.StatusStrip1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "AcadiaSystemSettings"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Acadia System Settings"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.grpAMDVboot.ResumeLayout(False)
        Me.grpAMDVboot.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.pnlLoop2Configuration.ResumeLayout(False)
        Me.pnlLoop2Configuration.PerformLayout()
        CType(Me.nudLoop2Phase, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoop1Phase, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpVboot.ResumeLayout(False)
        Me.grpVboot.PerformLayout()
        Me.pnlLoop2Vboot.ResumeLayout(False)
        Me.pnlLoop2Vboot.PerformLayout()
        CType(Me.nudLoop2Vboot, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoop1Vboot, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpSWPeriod.ResumeLayout(False)
        Me.grpSWPeriod.PerformLayout()
        CType(Me.nudLoop1Fsw, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlLoop2Fsw.ResumeLayout(False)
        Me.pnlLoop2Fsw.PerformLayout()
        CType(Me.nudLoop2Fsw, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.pnlLoop2PMBus.ResumeLayout(False)
        Me.pnlLoop2PMBus.PerformLayout()
        CType(Me.nudLoop2PMBus, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoop1PMBus, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudI2cAddress, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpLoopAddress.ResumeLayout(False)
        Me.grpLoopAddress.PerformLayout()
        Me.pnlLoop2Address.ResumeLayout(False)
        Me.pnlLoop2Address.PerformLayout()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.grpLoop1.ResumeLayout(False)
        Me.grpLoop1.PerformLayout()
        Me.grpLoop2.ResumeLayout(False)
        Me.grpLoop2.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picTsensor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnApply As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents tssMessage As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents grpAMDVboot As System.Windows.Forms.GroupBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents pnlLoop2Configuration As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents nudLoop2Phase As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents nudLoop1Phase As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblHsMosfet As System.Windows.Forms.Label
    Friend WithEvents grpVboot As System.Windows.Forms.GroupBox
    Friend WithEvents pnlLoop2Vboot As System.Windows.Forms.Panel
    Friend WithEvents nudLoop2Vboot As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lblLoop2Vboot As System.Windows.Forms.Label
    Friend WithEvents lblLoop1Vboot As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents nudLoop1Vboot As System.Windows.Forms.NumericUpDown
    Friend WithEvents grpSWPeriod As System.Windows.Forms.GroupBox
    Friend WithEvents pnlLoop2Fsw As System.Windows.Forms.Panel
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents nudLoop2Fsw As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblLoop2Fsw As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents nudLoop1Fsw As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblLoop1Fsw As System.Windows.Forms.Label
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents pnlLoop2PMBus As System.Windows.Forms.Panel
    Friend WithEvents lblLoop2Off As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents nudLoop2PMBus As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblLoop1Off As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents nudLoop1PMBus As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents nudI2cAddress As System.Windows.Forms.NumericUpDown
    Friend WithEvents chkSVIDResistorOffset As System.Windows.Forms.CheckBox
    Friend WithEvents grpLoopAddress As System.Windows.Forms.GroupBox
    Friend WithEvents pnlLoop2Address As System.Windows.Forms.Panel
    Friend WithEvents cboLoop2Address As System.Windows.Forms.ComboBox
    Friend WithEvents Label80 As System.Windows.Forms.Label
    Friend WithEvents cboLoop1Address As System.Windows.Forms.ComboBox
    Friend WithEvents Label82 As System.Windows.Forms.Label
    Friend WithEvents chkI2CResistorOffset As System.Windows.Forms.CheckBox
    Friend WithEvents PictureBox7 As System.Windows.Forms.PictureBox
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents Label81 As System.Windows.Forms.Label
    Friend WithEvents Label71 As System.Windows.Forms.Label
    Friend WithEvents Label75 As System.Windows.Forms.Label
    Friend WithEvents Label76 As System.Windows.Forms.Label
    Friend WithEvents grpLoop1 As System.Windows.Forms.GroupBox
    Friend WithEvents radLoop1Disabled As System.Windows.Forms.RadioButton
    Friend WithEvents radLoop1NTC As System.Windows.Forms.RadioButton
    Friend WithEvents radLoop1TravelerInternal As System.Windows.Forms.RadioButton
    Friend WithEvents grpLoop2 As System.Windows.Forms.GroupBox
    Friend WithEvents radLoop2Disabled As System.Windows.Forms.RadioButton
    Friend WithEvents radLoop2NTC As System.Windows.Forms.RadioButton
    Friend WithEvents radLoop2TravelerInternal As System.Windows.Forms.RadioButton
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents picTsensor As System.Windows.Forms.PictureBox
    Friend WithEvents radLoop1TravelerEnternal As System.Windows.Forms.RadioButton
    Friend WithEvents radLoop2TravelerEnternal As System.Windows.Forms.RadioButton
End Class
