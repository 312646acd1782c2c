Partial Class AcadiaR2PowerSaving
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AcadiaR2PowerSaving))
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.picHelpPowerSavingDynamicPhaseControl = New System.Windows.Forms.PictureBox()
        Me.grpLoop2PhaseShedding = New System.Windows.Forms.GroupBox()
        Me.picLoop2Phase3Delta = New System.Windows.Forms.PictureBox()
        Me.picLoop2Phase2Delta = New System.Windows.Forms.PictureBox()
        Me.picLoop2Phase1Thresh = New System.Windows.Forms.PictureBox()
        Me.lblLoop2Phase3Delta = New System.Windows.Forms.Label()
        Me.lblLoop2Phase2Delta = New System.Windows.Forms.Label()
        Me.tkbLoop2Phase3Delta = New System.Windows.Forms.TrackBar()
        Me.tkbLoop2Phase2Delta = New System.Windows.Forms.TrackBar()
        Me.tkbLoop2Phase1Thresh = New System.Windows.Forms.TrackBar()
        Me.lblLoop2Phase1Thresh = New System.Windows.Forms.Label()
        Me.grpLoop1PhaseShedding = New System.Windows.Forms.GroupBox()
        Me.picLoop1Phase7Delta = New System.Windows.Forms.PictureBox()
        Me.picLoop1Phase6Delta = New System.Windows.Forms.PictureBox()
        Me.picLoop1Phase5Delta = New System.Windows.Forms.PictureBox()
        Me.picLoop1Phase4Delta = New System.Windows.Forms.PictureBox()
        Me.picLoop1Phase3Delta = New System.Windows.Forms.PictureBox()
        Me.picLoop1Phase2Delta = New System.Windows.Forms.PictureBox()
        Me.picLoop1Phase1Thresh = New System.Windows.Forms.PictureBox()
        Me.tkbLoop1Phase7Delta = New System.Windows.Forms.TrackBar()
        Me.lblLoop1Phase7Delta = New System.Windows.Forms.Label()
        Me.tkbLoop1Phase6Delta = New System.Windows.Forms.TrackBar()
        Me.tkbLoop1Phase5Delta = New System.Windows.Forms.TrackBar()
        Me.lblLoop1Phase5Delta = New System.Windows.Forms.Label()
        Me.lblLoop1Phase6Delta = New System.Windows.Forms.Label()
        Me.tkbLoop1Phase4Delta = New System.Windows.Forms.TrackBar()
        Me.tkbLoop1Phase3Delta = New System.Windows.Forms.TrackBar()
        Me.lblLoop1Phase3Delta = New System.Windows.Forms.Label()
        Me.lblLoop1Phase4Delta = New System.Windows.Forms.Label()
        Me.tkbLoop1Phase2Delta = New System.Windows.Forms.TrackBar()
        Me.tkbLoop1Phase1Thresh = New System.Windows.Forms.TrackBar()
        Me.lblLoop1Phase1Thresh = New System.Windows.Forms.Label()
        Me.lblLoop1Phase2Delta = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.picHelpPowerSavingDiodeEmulation = New System.Windows.Forms.PictureBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.radLoop1ActiveTriLevel = New System.Windows.Forms.RadioButton()
        Me.radLoop1TriState = New System.Windows.Forms.RadioButton()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.radLoop2TriState = New System.Windows.Forms.RadioButton()
        Me.radLoop2ActiveTriLevel = New System.Windows.Forms.RadioButton()
        Me.lblDriverType = New System.Windows.Forms.Label()
        Me.grpLoop2DE = New System.Windows.Forms.GroupBox()
        Me.picLoop2DeThresh = New System.Windows.Forms.PictureBox()
        Me.picLoop2OffTimeAdj = New System.Windows.Forms.PictureBox()
        Me.picLoop2DePw = New System.Windows.Forms.PictureBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lblLoop2OffTimeAdj = New System.Windows.Forms.Label()
        Me.lblLoop2Vout = New System.Windows.Forms.Label()
        Me.nudLoop2OffTimeAdj = New System.Windows.Forms.NumericUpDown()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.lblLoop2Vin = New System.Windows.Forms.Label()
        Me.lblLoop2PulseOn = New System.Windows.Forms.Label()
        Me.lblLoop2DeThresh = New System.Windows.Forms.Label()
        Me.nudLoop2DePw = New System.Windows.Forms.NumericUpDown()
        Me.nudLoop2DeThresh = New System.Windows.Forms.NumericUpDown()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.lblLoop2DePw = New System.Windows.Forms.Label()
        Me.grpLoop1DE = New System.Windows.Forms.GroupBox()
        Me.picLoop1DeThresh = New System.Windows.Forms.PictureBox()
        Me.picLoop1OffTimeAdj = New System.Windows.Forms.PictureBox()
        Me.picLoop1DePw = New System.Windows.Forms.PictureBox()
        Me.lblLoop1Vout = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblLoop1Vin = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblLoop1OffTimeAdj = New System.Windows.Forms.Label()
        Me.nudLoop1OffTimeAdj = New System.Windows.Forms.NumericUpDown()
        Me.Label545 = New System.Windows.Forms.Label()
        Me.lblLoop1PulseOn = New System.Windows.Forms.Label()
        Me.lblLoop1DeThresh = New System.Windows.Forms.Label()
        Me.nudLoop1DePw = New System.Windows.Forms.NumericUpDown()
        Me.nudLoop1DeThresh = New System.Windows.Forms.NumericUpDown()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.lblLoop1DePw = New System.Windows.Forms.Label()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.picHelpPowerSavingPowerState = New System.Windows.Forms.PictureBox()
        Me.grpLoop2PS = New System.Windows.Forms.GroupBox()
        Me.picLoop2NiThresh = New System.Windows.Forms.PictureBox()
        Me.picLoop2LeTh = New System.Windows.Forms.PictureBox()
        Me.picLoop2AutoPsMode = New System.Windows.Forms.PictureBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.chkLoop2LowPowerOnDisable = New System.Windows.Forms.CheckBox()
        Me.nudLoop2NiThresh = New System.Windows.Forms.NumericUpDown()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.lblLoop2NiThresh = New System.Windows.Forms.Label()
        Me.nudLoop2LeTh = New System.Windows.Forms.NumericUpDown()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.lblLoop2LeTh = New System.Windows.Forms.Label()
        Me.chkLoop2AutoPsMode = New System.Windows.Forms.CheckBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.picLoop1NiThresh = New System.Windows.Forms.PictureBox()
        Me.picLoop1LeTh = New System.Windows.Forms.PictureBox()
        Me.picLoop1AutoPsMode = New System.Windows.Forms.PictureBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.chkLoop1LowPowerOnDisable = New System.Windows.Forms.CheckBox()
        Me.nudLoop1NiThresh = New System.Windows.Forms.NumericUpDown()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.lblLoop1NiThresh = New System.Windows.Forms.Label()
        Me.nudLoop1LeTh = New System.Windows.Forms.NumericUpDown()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.lblLoop1LeTh = New System.Windows.Forms.Label()
        Me.chkLoop1AutoPsMode = New System.Windows.Forms.CheckBox()
        Me.btnApply = New System.Windows.Forms.Button()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.tssMessage = New System.Windows.Forms.ToolStripStatusLabel()
        Me.btnHelp = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.picHelpPowerSavingDynamicPhaseControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpLoop2PhaseShedding.SuspendLayout()
        CType(Me.picLoop2Phase3Delta, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picLoop2Phase2Delta, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picLoop2Phase1Thresh, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tkbLoop2Phase3Delta, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tkbLoop2Phase2Delta, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tkbLoop2Phase1Thresh, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpLoop1PhaseShedding.SuspendLayout()
        CType(Me.picLoop1Phase7Delta, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picLoop1Phase6Delta, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picLoop1Phase5Delta, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picLoop1Phase4Delta, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picLoop1Phase3Delta, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picLoop1Phase2Delta, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picLoop1Phase1Thresh, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tkbLoop1Phase7Delta, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tkbLoop1Phase6Delta, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tkbLoop1Phase5Delta, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tkbLoop1Phase4Delta, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tkbLoop1Phase3Delta, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tkbLoop1Phase2Delta, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tkbLoop1Phase1Thresh, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        CType(Me.picHelpPowerSavingDiodeEmulation, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.grpLoop2DE.SuspendLayout()
        CType(Me.picLoop2DeThresh, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picLoop2OffTimeAdj, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picLoop2DePw, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoop2OffTimeAdj, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoop2DePw, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoop2DeThresh, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpLoop1DE.SuspendLayout()
        CType(Me.picLoop1DeThresh, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picLoop1OffTimeAdj, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picLoop1DePw, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoop1OffTimeAdj, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoop1DePw, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoop1DeThresh, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        CType(Me.picHelpPowerSavingPowerState, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpLoop2PS.SuspendLayout()
        CType(Me.picLoop2NiThresh, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picLoop2LeTh, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picLoop2AutoPsMode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoop2NiThresh, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoop2LeTh, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        CType(Me.picLoop1NiThresh, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picLoop1LeTh, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picLoop1AutoPsMode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoop1NiThresh, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoop1LeTh, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Location = New System.Drawing.Point(0, 2)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(683, 438)
        Me.TabControl1.TabIndex = 883
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.picHelpPowerSavingDynamicPhaseControl)
        Me.TabPage1.Controls.Add(Me.grpLoop2PhaseShedding)
        Me.TabPage1.Controls.Add(Me.grpLoop1PhaseShedding)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(675, 412)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Dynamic Phase Control"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'picHelpPowerSavingDynamicPhaseControl
        '
        Me.picHelpPowerSavingDynamicPhaseControl.Image = CType(resources.GetObject("picHelpPowerSavingDynamicPhaseControl.Image"), System.Drawing.Image)
        Me.picHelpPowerSavingDynamicPhaseControl.Location = New System.Drawing.Point(644, 380)
        Me.picHelpPowerSavingDynamicPhaseControl.Name = "picHelpPowerSavingDynamicPhaseControl"
        Me.picHelpPowerSavingDynamicPhaseControl.Size = New System.Drawing.Size(31, 32)
        Me.picHelpPowerSavingDynamicPhaseControl.TabIndex = 1122
        Me.picHelpPowerSavingDynamicPhaseControl.TabStop = False
        Me.picHelpPowerSavingDynamicPhaseControl.Tag = ""
        '
        'grpLoop2PhaseShedding
        '
        Me.grpLoop2PhaseShedding.BackColor = System.Drawing.Color.White
        Me.grpLoop2PhaseShedding.BackgroundImage = My.Resources.Resources._4_Phase
        Me.grpLoop2PhaseShedding.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.grpLoop2PhaseShedding.Controls.Add(Me.picLoop2Phase3Delta)
        Me.grpLoop2PhaseShedding.Controls.Add(Me.picLoop2Phase2Delta)
        Me.grpLoop2PhaseShedding.Controls.Add(Me.picLoop2Phase1Thresh)
        Me.grpLoop2PhaseShedding.Controls.Add(Me.lblLoop2Phase3Delta)
        Me.grpLoop2PhaseShedding.Controls.Add(Me.lblLoop2Phase2Delta)
        Me.grpLoop2PhaseShedding.Controls.Add(Me.tkbLoop2Phase3Delta)
        Me.grpLoop2PhaseShedding.Controls.Add(Me.tkbLoop2Phase2Delta)
        Me.grpLoop2PhaseShedding.Controls.Add(Me.tkbLoop2Phase1Thresh)
        Me.grpLoop2PhaseShedding.Controls.Add(Me.lblLoop2Phase1Thresh)
        Me.grpLoop2PhaseShedding.Location = New System.Drawing.Point(145, 214)
        Me.grpLoop2PhaseShedding.Name = "grpLoop2PhaseShedding"
        Me.grpLoop2PhaseShedding.Size = New System.Drawing.Size(340, 192)
        Me.grpLoop2PhaseShedding.TabIndex = 913
        Me.grpLoop2PhaseShedding.TabStop = False
        Me.grpLoop2PhaseShedding.Text = "Loop 2"
        '
        'picLoop2Phase3Delta
        '
        Me.picLoop2Phase3Delta.Image = CType(resources.GetObject("picLoop2Phase3Delta.Image"), System.Drawing.Image)
        Me.picLoop2Phase3Delta.Location = New System.Drawing.Point(242, 159)
        Me.picLoop2Phase3Delta.Name = "picLoop2Phase3Delta"
        Me.picLoop2Phase3Delta.Size = New System.Drawing.Size(17, 15)
        Me.picLoop2Phase3Delta.TabIndex = 1140
        Me.picLoop2Phase3Delta.TabStop = False
        Me.picLoop2Phase3Delta.Visible = False
        '
        'picLoop2Phase2Delta
        '
        Me.picLoop2Phase2Delta.Image = CType(resources.GetObject("picLoop2Phase2Delta.Image"), System.Drawing.Image)
        Me.picLoop2Phase2Delta.Location = New System.Drawing.Point(170, 159)
        Me.picLoop2Phase2Delta.Name = "picLoop2Phase2Delta"
        Me.picLoop2Phase2Delta.Size = New System.Drawing.Size(17, 15)
        Me.picLoop2Phase2Delta.TabIndex = 1139
        Me.picLoop2Phase2Delta.TabStop = False
        Me.picLoop2Phase2Delta.Visible = False
        '
        'picLoop2Phase1Thresh
        '
        Me.picLoop2Phase1Thresh.Image = CType(resources.GetObject("picLoop2Phase1Thresh.Image"), System.Drawing.Image)
        Me.picLoop2Phase1Thresh.Location = New System.Drawing.Point(96, 159)
        Me.picLoop2Phase1Thresh.Name = "picLoop2Phase1Thresh"
        Me.picLoop2Phase1Thresh.Size = New System.Drawing.Size(17, 15)
        Me.picLoop2Phase1Thresh.TabIndex = 1138
        Me.picLoop2Phase1Thresh.TabStop = False
        Me.picLoop2Phase1Thresh.Visible = False
        '
        'lblLoop2Phase3Delta
        '
        Me.lblLoop2Phase3Delta.AutoSize = True
        Me.lblLoop2Phase3Delta.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoop2Phase3Delta.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoop2Phase3Delta.Location = New System.Drawing.Point(239, 24)
        Me.lblLoop2Phase3Delta.Name = "lblLoop2Phase3Delta"
        Me.lblLoop2Phase3Delta.Size = New System.Drawing.Size(24, 15)
        Me.lblLoop2Phase3Delta.TabIndex = 914
        Me.lblLoop2Phase3Delta.Text = "2 A"
        Me.lblLoop2Phase3Delta.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblLoop2Phase2Delta
        '
        Me.lblLoop2Phase2Delta.AutoSize = True
        Me.lblLoop2Phase2Delta.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoop2Phase2Delta.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoop2Phase2Delta.Location = New System.Drawing.Point(167, 24)
        Me.lblLoop2Phase2Delta.Name = "lblLoop2Phase2Delta"
        Me.lblLoop2Phase2Delta.Size = New System.Drawing.Size(24, 15)
        Me.lblLoop2Phase2Delta.TabIndex = 913
        Me.lblLoop2Phase2Delta.Text = "2 A"
        Me.lblLoop2Phase2Delta.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tkbLoop2Phase3Delta
        '
        Me.tkbLoop2Phase3Delta.AutoSize = False
        Me.tkbLoop2Phase3Delta.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.tkbLoop2Phase3Delta.Location = New System.Drawing.Point(240, 54)
        Me.tkbLoop2Phase3Delta.Maximum = 15
        Me.tkbLoop2Phase3Delta.Name = "tkbLoop2Phase3Delta"
        Me.tkbLoop2Phase3Delta.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.tkbLoop2Phase3Delta.Size = New System.Drawing.Size(23, 99)
        Me.tkbLoop2Phase3Delta.TabIndex = 912
        Me.tkbLoop2Phase3Delta.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'tkbLoop2Phase2Delta
        '
        Me.tkbLoop2Phase2Delta.AutoSize = False
        Me.tkbLoop2Phase2Delta.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.tkbLoop2Phase2Delta.Location = New System.Drawing.Point(168, 54)
        Me.tkbLoop2Phase2Delta.Maximum = 15
        Me.tkbLoop2Phase2Delta.Name = "tkbLoop2Phase2Delta"
        Me.tkbLoop2Phase2Delta.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.tkbLoop2Phase2Delta.Size = New System.Drawing.Size(23, 99)
        Me.tkbLoop2Phase2Delta.TabIndex = 911
        Me.tkbLoop2Phase2Delta.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'tkbLoop2Phase1Thresh
        '
        Me.tkbLoop2Phase1Thresh.AutoSize = False
        Me.tkbLoop2Phase1Thresh.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.tkbLoop2Phase1Thresh.Location = New System.Drawing.Point(96, 54)
        Me.tkbLoop2Phase1Thresh.Maximum = 15
        Me.tkbLoop2Phase1Thresh.Name = "tkbLoop2Phase1Thresh"
        Me.tkbLoop2Phase1Thresh.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.tkbLoop2Phase1Thresh.Size = New System.Drawing.Size(23, 99)
        Me.tkbLoop2Phase1Thresh.TabIndex = 910
        Me.tkbLoop2Phase1Thresh.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'lblLoop2Phase1Thresh
        '
        Me.lblLoop2Phase1Thresh.AutoSize = True
        Me.lblLoop2Phase1Thresh.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoop2Phase1Thresh.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoop2Phase1Thresh.Location = New System.Drawing.Point(95, 23)
        Me.lblLoop2Phase1Thresh.Name = "lblLoop2Phase1Thresh"
        Me.lblLoop2Phase1Thresh.Size = New System.Drawing.Size(24, 15)
        Me.lblLoop2Phase1Thresh.TabIndex = 897
        Me.lblLoop2Phase1Thresh.Text = "2 A"
        Me.lblLoop2Phase1Thresh.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'grpLoop1PhaseShedding
        '
        Me.grpLoop1PhaseShedding.BackColor = System.Drawing.Color.White
        Me.grpLoop1PhaseShedding.BackgroundImage = My.Resources.Resources._8_Phase
        Me.grpLoop1PhaseShedding.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.grpLoop1PhaseShedding.Controls.Add(Me.picLoop1Phase7Delta)
        Me.grpLoop1PhaseShedding.Controls.Add(Me.picLoop1Phase6Delta)
        Me.grpLoop1PhaseShedding.Controls.Add(Me.picLoop1Phase5Delta)
        Me.grpLoop1PhaseShedding.Controls.Add(Me.picLoop1Phase4Delta)
        Me.grpLoop1PhaseShedding.Controls.Add(Me.picLoop1Phase3Delta)
        Me.grpLoop1PhaseShedding.Controls.Add(Me.picLoop1Phase2Delta)
        Me.grpLoop1PhaseShedding.Controls.Add(Me.picLoop1Phase1Thresh)
        Me.grpLoop1PhaseShedding.Controls.Add(Me.tkbLoop1Phase7Delta)
        Me.grpLoop1PhaseShedding.Controls.Add(Me.lblLoop1Phase7Delta)
        Me.grpLoop1PhaseShedding.Controls.Add(Me.tkbLoop1Phase6Delta)
        Me.grpLoop1PhaseShedding.Controls.Add(Me.tkbLoop1Phase5Delta)
        Me.grpLoop1PhaseShedding.Controls.Add(Me.lblLoop1Phase5Delta)
        Me.grpLoop1PhaseShedding.Controls.Add(Me.lblLoop1Phase6Delta)
        Me.grpLoop1PhaseShedding.Controls.Add(Me.tkbLoop1Phase4Delta)
        Me.grpLoop1PhaseShedding.Controls.Add(Me.tkbLoop1Phase3Delta)
        Me.grpLoop1PhaseShedding.Controls.Add(Me.lblLoop1Phase3Delta)
        Me.grpLoop1PhaseShedding.Controls.Add(Me.lblLoop1Phase4Delta)
        Me.grpLoop1PhaseShedding.Controls.Add(Me.tkbLoop1Phase2Delta)
        Me.grpLoop1PhaseShedding.Controls.Add(Me.tkbLoop1Phase1Thresh)
        Me.grpLoop1PhaseShedding.Controls.Add(Me.lblLoop1Phase1Thresh)
        Me.grpLoop1PhaseShedding.Controls.Add(Me.lblLoop1Phase2Delta)
        Me.grpLoop1PhaseShedding.Location = New System.Drawing.Point(8, 6)
        Me.grpLoop1PhaseShedding.Name = "grpLoop1PhaseShedding"
        Me.grpLoop1PhaseShedding.Size = New System.Drawing.Size(625, 192)
        Me.grpLoop1PhaseShedding.TabIndex = 912
        Me.grpLoop1PhaseShedding.TabStop = False
        Me.grpLoop1PhaseShedding.Text = "Loop 1"
        '
        'picLoop1Phase7Delta
        '
        Me.picLoop1Phase7Delta.Image = CType(resources.GetObject("picLoop1Phase7Delta.Image"), System.Drawing.Image)
        Me.picLoop1Phase7Delta.Location = New System.Drawing.Point(527, 159)
        Me.picLoop1Phase7Delta.Name = "picLoop1Phase7Delta"
        Me.picLoop1Phase7Delta.Size = New System.Drawing.Size(17, 15)
        Me.picLoop1Phase7Delta.TabIndex = 1137
        Me.picLoop1Phase7Delta.TabStop = False
        Me.picLoop1Phase7Delta.Visible = False
        '
        'picLoop1Phase6Delta
        '
        Me.picLoop1Phase6Delta.Image = CType(resources.GetObject("picLoop1Phase6Delta.Image"), System.Drawing.Image)
        Me.picLoop1Phase6Delta.Location = New System.Drawing.Point(454, 159)
        Me.picLoop1Phase6Delta.Name = "picLoop1Phase6Delta"
        Me.picLoop1Phase6Delta.Size = New System.Drawing.Size(17, 15)
        Me.picLoop1Phase6Delta.TabIndex = 1136
        Me.picLoop1Phase6Delta.TabStop = False
        Me.picLoop1Phase6Delta.Visible = False
        '
        'picLoop1Phase5Delta
        '
        Me.picLoop1Phase5Delta.Image = CType(resources.GetObject("picLoop1Phase5Delta.Image"), System.Drawing.Image)
        Me.picLoop1Phase5Delta.Location = New System.Drawing.Point(382, 159)
        Me.picLoop1Phase5Delta.Name = "picLoop1Phase5Delta"
        Me.picLoop1Phase5Delta.Size = New System.Drawing.Size(17, 15)
        Me.picLoop1Phase5Delta.TabIndex = 1135
        Me.picLoop1Phase5Delta.TabStop = False
        Me.picLoop1Phase5Delta.Visible = False
        '
        'picLoop1Phase4Delta
        '
        Me.picLoop1Phase4Delta.Image = CType(resources.GetObject("picLoop1Phase4Delta.Image"), System.Drawing.Image)
        Me.picLoop1Phase4Delta.Location = New System.Drawing.Point(310, 159)
        Me.picLoop1Phase4Delta.Name = "picLoop1Phase4Delta"
        Me.picLoop1Phase4Delta.Size = New System.Drawing.Size(17, 15)
        Me.picLoop1Phase4Delta.TabIndex = 1134
        Me.picLoop1Phase4Delta.TabStop = False
        Me.picLoop1Phase4Delta.Visible = False
        '
        'picLoop1Phase3Delta
        '
        Me.picLoop1Phase3Delta.Image = CType(resources.GetObject("picLoop1Phase3Delta.Image"), System.Drawing.Image)
        Me.picLoop1Phase3Delta.Location = New System.Drawing.Point(243, 159)
        Me.picLoop1Phase3Delta.Name = "picLoop1Phase3Delta"
        Me.picLoop1Phase3Delta.Size = New System.Drawing.Size(17, 15)
        Me.picLoop1Phase3Delta.TabIndex = 1133
        Me.picLoop1Phase3Delta.TabStop = False
        Me.picLoop1Phase3Delta.Visible = False
        '
        'picLoop1Phase2Delta
        '
        Me.picLoop1Phase2Delta.Image = CType(resources.GetObject("picLoop1Phase2Delta.Image"), System.Drawing.Image)
        Me.picLoop1Phase2Delta.Location = New System.Drawing.Point(167, 159)
        Me.picLoop1Phase2Delta.Name = "picLoop1Phase2Delta"
        Me.picLoop1Phase2Delta.Size = New System.Drawing.Size(17, 15)
        Me.picLoop1Phase2Delta.TabIndex = 1132
        Me.picLoop1Phase2Delta.TabStop = False
        Me.picLoop1Phase2Delta.Visible = False
        '
        'picLoop1Phase1Thresh
        '
        Me.picLoop1Phase1Thresh.Image = CType(resources.GetObject("picLoop1Phase1Thresh.Image"), System.Drawing.Image)
        Me.picLoop1Phase1Thresh.Location = New System.Drawing.Point(96, 159)
        Me.picLoop1Phase1Thresh.Name = "picLoop1Phase1Thresh"
        Me.picLoop1Phase1Thresh.Size = New System.Drawing.Size(17, 15)
        Me.picLoop1Phase1Thresh.TabIndex = 1131
        Me.picLoop1Phase1Thresh.TabStop = False
        Me.picLoop1Phase1Thresh.Visible = False
        '
        'tkbLoop1Phase7Delta
        '
        Me.tkbLoop1Phase7Delta.AutoSize = False
        Me.tkbLoop1Phase7Delta.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.tkbLoop1Phase7Delta.Enabled = False
        Me.tkbLoop1Phase7Delta.Location = New System.Drawing.Point(526, 54)
        Me.tkbLoop1Phase7Delta.Maximum = 15
        Me.tkbLoop1Phase7Delta.Name = "tkbLoop1Phase7Delta"
        Me.tkbLoop1Phase7Delta.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.tkbLoop1Phase7Delta.Size = New System.Drawing.Size(23, 99)
        Me.tkbLoop1Phase7Delta.TabIndex = 921
        Me.tkbLoop1Phase7Delta.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'lblLoop1Phase7Delta
        '
        Me.lblLoop1Phase7Delta.AutoSize = True
        Me.lblLoop1Phase7Delta.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoop1Phase7Delta.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoop1Phase7Delta.Location = New System.Drawing.Point(524, 24)
        Me.lblLoop1Phase7Delta.Name = "lblLoop1Phase7Delta"
        Me.lblLoop1Phase7Delta.Size = New System.Drawing.Size(24, 15)
        Me.lblLoop1Phase7Delta.TabIndex = 920
        Me.lblLoop1Phase7Delta.Text = "2 A"
        Me.lblLoop1Phase7Delta.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tkbLoop1Phase6Delta
        '
        Me.tkbLoop1Phase6Delta.AutoSize = False
        Me.tkbLoop1Phase6Delta.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.tkbLoop1Phase6Delta.Location = New System.Drawing.Point(454, 54)
        Me.tkbLoop1Phase6Delta.Maximum = 15
        Me.tkbLoop1Phase6Delta.Name = "tkbLoop1Phase6Delta"
        Me.tkbLoop1Phase6Delta.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.tkbLoop1Phase6Delta.Size = New System.Drawing.Size(23, 99)
        Me.tkbLoop1Phase6Delta.TabIndex = 919
        Me.tkbLoop1Phase6Delta.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'tkbLoop1Phase5Delta
        '
        Me.tkbLoop1Phase5Delta.AutoSize = False
        Me.tkbLoop1Phase5Delta.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.tkbLoop1Phase5Delta.Location = New System.Drawing.Point(382, 54)
        Me.tkbLoop1Phase5Delta.Maximum = 15
        Me.tkbLoop1Phase5Delta.Name = "tkbLoop1Phase5Delta"
        Me.tkbLoop1Phase5Delta.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.tkbLoop1Phase5Delta.Size = New System.Drawing.Size(23, 99)
        Me.tkbLoop1Phase5Delta.TabIndex = 918
        Me.tkbLoop1Phase5Delta.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'lblLoop1Phase5Delta
        '
        Me.lblLoop1Phase5Delta.AutoSize = True
        Me.lblLoop1Phase5Delta.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoop1Phase5Delta.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoop1Phase5Delta.Location = New System.Drawing.Point(380, 24)
        Me.lblLoop1Phase5Delta.Name = "lblLoop1Phase5Delta"
        Me.lblLoop1Phase5Delta.Size = New System.Drawing.Size(24, 15)
        Me.lblLoop1Phase5Delta.TabIndex = 916
        Me.lblLoop1Phase5Delta.Text = "2 A"
        Me.lblLoop1Phase5Delta.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLoop1Phase6Delta
        '
        Me.lblLoop1Phase6Delta.AutoSize = True
        Me.lblLoop1Phase6Delta.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoop1Phase6Delta.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoop1Phase6Delta.Location = New System.Drawing.Point(452, 24)
        Me.lblLoop1Phase6Delta.Name = "lblLoop1Phase6Delta"
        Me.lblLoop1Phase6Delta.Size = New System.Drawing.Size(24, 15)
        Me.lblLoop1Phase6Delta.TabIndex = 917
        Me.lblLoop1Phase6Delta.Text = "2 A"
        Me.lblLoop1Phase6Delta.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tkbLoop1Phase4Delta
        '
        Me.tkbLoop1Phase4Delta.AutoSize = False
        Me.tkbLoop1Phase4Delta.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.tkbLoop1Phase4Delta.Location = New System.Drawing.Point(310, 54)
        Me.tkbLoop1Phase4Delta.Maximum = 15
        Me.tkbLoop1Phase4Delta.Name = "tkbLoop1Phase4Delta"
        Me.tkbLoop1Phase4Delta.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.tkbLoop1Phase4Delta.Size = New System.Drawing.Size(23, 99)
        Me.tkbLoop1Phase4Delta.TabIndex = 915
        Me.tkbLoop1Phase4Delta.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'tkbLoop1Phase3Delta
        '
        Me.tkbLoop1Phase3Delta.AutoSize = False
        Me.tkbLoop1Phase3Delta.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.tkbLoop1Phase3Delta.Location = New System.Drawing.Point(238, 54)
        Me.tkbLoop1Phase3Delta.Maximum = 15
        Me.tkbLoop1Phase3Delta.Name = "tkbLoop1Phase3Delta"
        Me.tkbLoop1Phase3Delta.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.tkbLoop1Phase3Delta.Size = New System.Drawing.Size(23, 99)
        Me.tkbLoop1Phase3Delta.TabIndex = 914
        Me.tkbLoop1Phase3Delta.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'lblLoop1Phase3Delta
        '
        Me.lblLoop1Phase3Delta.AutoSize = True
        Me.lblLoop1Phase3Delta.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoop1Phase3Delta.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoop1Phase3Delta.Location = New System.Drawing.Point(236, 24)
        Me.lblLoop1Phase3Delta.Name = "lblLoop1Phase3Delta"
        Me.lblLoop1Phase3Delta.Size = New System.Drawing.Size(24, 15)
        Me.lblLoop1Phase3Delta.TabIndex = 912
        Me.lblLoop1Phase3Delta.Text = "2 A"
        Me.lblLoop1Phase3Delta.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLoop1Phase4Delta
        '
        Me.lblLoop1Phase4Delta.AutoSize = True
        Me.lblLoop1Phase4Delta.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoop1Phase4Delta.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoop1Phase4Delta.Location = New System.Drawing.Point(308, 24)
        Me.lblLoop1Phase4Delta.Name = "lblLoop1Phase4Delta"
        Me.lblLoop1Phase4Delta.Size = New System.Drawing.Size(24, 15)
        Me.lblLoop1Phase4Delta.TabIndex = 913
        Me.lblLoop1Phase4Delta.Text = "2 A"
        Me.lblLoop1Phase4Delta.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tkbLoop1Phase2Delta
        '
        Me.tkbLoop1Phase2Delta.AutoSize = False
        Me.tkbLoop1Phase2Delta.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.tkbLoop1Phase2Delta.Location = New System.Drawing.Point(166, 54)
        Me.tkbLoop1Phase2Delta.Maximum = 15
        Me.tkbLoop1Phase2Delta.Name = "tkbLoop1Phase2Delta"
        Me.tkbLoop1Phase2Delta.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.tkbLoop1Phase2Delta.Size = New System.Drawing.Size(23, 99)
        Me.tkbLoop1Phase2Delta.TabIndex = 911
        Me.tkbLoop1Phase2Delta.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'tkbLoop1Phase1Thresh
        '
        Me.tkbLoop1Phase1Thresh.AutoSize = False
        Me.tkbLoop1Phase1Thresh.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.tkbLoop1Phase1Thresh.Location = New System.Drawing.Point(93, 54)
        Me.tkbLoop1Phase1Thresh.Maximum = 15
        Me.tkbLoop1Phase1Thresh.Name = "tkbLoop1Phase1Thresh"
        Me.tkbLoop1Phase1Thresh.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.tkbLoop1Phase1Thresh.Size = New System.Drawing.Size(23, 99)
        Me.tkbLoop1Phase1Thresh.TabIndex = 910
        Me.tkbLoop1Phase1Thresh.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'lblLoop1Phase1Thresh
        '
        Me.lblLoop1Phase1Thresh.AutoSize = True
        Me.lblLoop1Phase1Thresh.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoop1Phase1Thresh.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoop1Phase1Thresh.Location = New System.Drawing.Point(92, 24)
        Me.lblLoop1Phase1Thresh.Name = "lblLoop1Phase1Thresh"
        Me.lblLoop1Phase1Thresh.Size = New System.Drawing.Size(24, 15)
        Me.lblLoop1Phase1Thresh.TabIndex = 897
        Me.lblLoop1Phase1Thresh.Text = "2 A"
        Me.lblLoop1Phase1Thresh.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLoop1Phase2Delta
        '
        Me.lblLoop1Phase2Delta.AutoSize = True
        Me.lblLoop1Phase2Delta.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoop1Phase2Delta.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoop1Phase2Delta.Location = New System.Drawing.Point(164, 24)
        Me.lblLoop1Phase2Delta.Name = "lblLoop1Phase2Delta"
        Me.lblLoop1Phase2Delta.Size = New System.Drawing.Size(24, 15)
        Me.lblLoop1Phase2Delta.TabIndex = 900
        Me.lblLoop1Phase2Delta.Text = "2 A"
        Me.lblLoop1Phase2Delta.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage2.Controls.Add(Me.picHelpPowerSavingDiodeEmulation)
        Me.TabPage2.Controls.Add(Me.Panel2)
        Me.TabPage2.Controls.Add(Me.Panel1)
        Me.TabPage2.Controls.Add(Me.lblDriverType)
        Me.TabPage2.Controls.Add(Me.grpLoop2DE)
        Me.TabPage2.Controls.Add(Me.grpLoop1DE)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(675, 412)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Diode Emulation"
        '
        'picHelpPowerSavingDiodeEmulation
        '
        Me.picHelpPowerSavingDiodeEmulation.Image = CType(resources.GetObject("picHelpPowerSavingDiodeEmulation.Image"), System.Drawing.Image)
        Me.picHelpPowerSavingDiodeEmulation.Location = New System.Drawing.Point(644, 380)
        Me.picHelpPowerSavingDiodeEmulation.Name = "picHelpPowerSavingDiodeEmulation"
        Me.picHelpPowerSavingDiodeEmulation.Size = New System.Drawing.Size(31, 32)
        Me.picHelpPowerSavingDiodeEmulation.TabIndex = 1122
        Me.picHelpPowerSavingDiodeEmulation.TabStop = False
        Me.picHelpPowerSavingDiodeEmulation.Tag = ""
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.radLoop1ActiveTriLevel)
        Me.Panel2.Controls.Add(Me.radLoop1TriState)
        Me.Panel2.Location = New System.Drawing.Point(55, 346)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(188, 52)
        Me.Panel2.TabIndex = 917
        Me.Panel2.Visible = False
        '
        'radLoop1ActiveTriLevel
        '
        Me.radLoop1ActiveTriLevel.AutoSize = True
        Me.radLoop1ActiveTriLevel.Checked = True
        Me.radLoop1ActiveTriLevel.Location = New System.Drawing.Point(13, 29)
        Me.radLoop1ActiveTriLevel.Name = "radLoop1ActiveTriLevel"
        Me.radLoop1ActiveTriLevel.Size = New System.Drawing.Size(163, 17)
        Me.radLoop1ActiveTriLevel.TabIndex = 914
        Me.radLoop1ActiveTriLevel.TabStop = True
        Me.radLoop1ActiveTriLevel.Text = "Loop1 Active Tri-Level Driver"
        Me.radLoop1ActiveTriLevel.UseVisualStyleBackColor = True
        Me.radLoop1ActiveTriLevel.Visible = False
        '
        'radLoop1TriState
        '
        Me.radLoop1TriState.AutoSize = True
        Me.radLoop1TriState.Location = New System.Drawing.Point(13, 6)
        Me.radLoop1TriState.Name = "radLoop1TriState"
        Me.radLoop1TriState.Size = New System.Drawing.Size(129, 17)
        Me.radLoop1TriState.TabIndex = 913
        Me.radLoop1TriState.Text = "Loop1 Tri-State Driver"
        Me.radLoop1TriState.UseVisualStyleBackColor = True
        Me.radLoop1TriState.Visible = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.Controls.Add(Me.radLoop2TriState)
        Me.Panel1.Controls.Add(Me.radLoop2ActiveTriLevel)
        Me.Panel1.Location = New System.Drawing.Point(427, 346)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(182, 52)
        Me.Panel1.TabIndex = 916
        Me.Panel1.Visible = False
        '
        'radLoop2TriState
        '
        Me.radLoop2TriState.AutoSize = True
        Me.radLoop2TriState.Location = New System.Drawing.Point(12, 6)
        Me.radLoop2TriState.Name = "radLoop2TriState"
        Me.radLoop2TriState.Size = New System.Drawing.Size(129, 17)
        Me.radLoop2TriState.TabIndex = 911
        Me.radLoop2TriState.Text = "Loop2 Tri-State Driver"
        Me.radLoop2TriState.UseVisualStyleBackColor = True
        Me.radLoop2TriState.Visible = False
        '
        'radLoop2ActiveTriLevel
        '
        Me.radLoop2ActiveTriLevel.AutoSize = True
        Me.radLoop2ActiveTriLevel.Checked = True
        Me.radLoop2ActiveTriLevel.Location = New System.Drawing.Point(12, 29)
        Me.radLoop2ActiveTriLevel.Name = "radLoop2ActiveTriLevel"
        Me.radLoop2ActiveTriLevel.Size = New System.Drawing.Size(163, 17)
        Me.radLoop2ActiveTriLevel.TabIndex = 912
        Me.radLoop2ActiveTriLevel.TabStop = True
        Me.radLoop2ActiveTriLevel.Text = "Loop2 Active Tri-Level Driver"
        Me.radLoop2ActiveTriLevel.UseVisualStyleBackColor = True
        Me.radLoop2ActiveTriLevel.Visible = False
        '
        'lblDriverType
        '
        Me.lblDriverType.AutoSize = True
        Me.lblDriverType.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDriverType.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDriverType.Location = New System.Drawing.Point(276, 369)
        Me.lblDriverType.Name = "lblDriverType"
        Me.lblDriverType.Size = New System.Drawing.Size(122, 15)
        Me.lblDriverType.TabIndex = 915
        Me.lblDriverType.Text = "Driver Type : Tri State"
        Me.lblDriverType.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'grpLoop2DE
        '
        Me.grpLoop2DE.BackColor = System.Drawing.Color.White
        Me.grpLoop2DE.BackgroundImage = My.Resources.Resources.DE_TriState
        Me.grpLoop2DE.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.grpLoop2DE.Controls.Add(Me.picLoop2DeThresh)
        Me.grpLoop2DE.Controls.Add(Me.picLoop2OffTimeAdj)
        Me.grpLoop2DE.Controls.Add(Me.picLoop2DePw)
        Me.grpLoop2DE.Controls.Add(Me.Label6)
        Me.grpLoop2DE.Controls.Add(Me.Label7)
        Me.grpLoop2DE.Controls.Add(Me.lblLoop2OffTimeAdj)
        Me.grpLoop2DE.Controls.Add(Me.lblLoop2Vout)
        Me.grpLoop2DE.Controls.Add(Me.nudLoop2OffTimeAdj)
        Me.grpLoop2DE.Controls.Add(Me.Label9)
        Me.grpLoop2DE.Controls.Add(Me.lblLoop2Vin)
        Me.grpLoop2DE.Controls.Add(Me.lblLoop2PulseOn)
        Me.grpLoop2DE.Controls.Add(Me.lblLoop2DeThresh)
        Me.grpLoop2DE.Controls.Add(Me.nudLoop2DePw)
        Me.grpLoop2DE.Controls.Add(Me.nudLoop2DeThresh)
        Me.grpLoop2DE.Controls.Add(Me.Label13)
        Me.grpLoop2DE.Controls.Add(Me.lblLoop2DePw)
        Me.grpLoop2DE.Location = New System.Drawing.Point(342, 20)
        Me.grpLoop2DE.Name = "grpLoop2DE"
        Me.grpLoop2DE.Size = New System.Drawing.Size(326, 306)
        Me.grpLoop2DE.TabIndex = 910
        Me.grpLoop2DE.TabStop = False
        Me.grpLoop2DE.Text = "Loop 2"
        '
        'picLoop2DeThresh
        '
        Me.picLoop2DeThresh.Image = CType(resources.GetObject("picLoop2DeThresh.Image"), System.Drawing.Image)
        Me.picLoop2DeThresh.Location = New System.Drawing.Point(302, 230)
        Me.picLoop2DeThresh.Name = "picLoop2DeThresh"
        Me.picLoop2DeThresh.Size = New System.Drawing.Size(17, 15)
        Me.picLoop2DeThresh.TabIndex = 1135
        Me.picLoop2DeThresh.TabStop = False
        Me.picLoop2DeThresh.Visible = False
        '
        'picLoop2OffTimeAdj
        '
        Me.picLoop2OffTimeAdj.Image = CType(resources.GetObject("picLoop2OffTimeAdj.Image"), System.Drawing.Image)
        Me.picLoop2OffTimeAdj.Location = New System.Drawing.Point(197, 133)
        Me.picLoop2OffTimeAdj.Name = "picLoop2OffTimeAdj"
        Me.picLoop2OffTimeAdj.Size = New System.Drawing.Size(17, 15)
        Me.picLoop2OffTimeAdj.TabIndex = 1134
        Me.picLoop2OffTimeAdj.TabStop = False
        Me.picLoop2OffTimeAdj.Visible = False
        '
        'picLoop2DePw
        '
        Me.picLoop2DePw.Image = CType(resources.GetObject("picLoop2DePw.Image"), System.Drawing.Image)
        Me.picLoop2DePw.Location = New System.Drawing.Point(225, 61)
        Me.picLoop2DePw.Name = "picLoop2DePw"
        Me.picLoop2DePw.Size = New System.Drawing.Size(17, 15)
        Me.picLoop2DePw.TabIndex = 1133
        Me.picLoop2DePw.TabStop = False
        Me.picLoop2DePw.Visible = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(226, 188)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(51, 15)
        Me.Label6.TabIndex = 910
        Me.Label6.Text = "Turn On"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(227, 135)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(53, 15)
        Me.Label7.TabIndex = 909
        Me.Label7.Text = "Off Time"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLoop2OffTimeAdj
        '
        Me.lblLoop2OffTimeAdj.AutoSize = True
        Me.lblLoop2OffTimeAdj.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoop2OffTimeAdj.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoop2OffTimeAdj.Location = New System.Drawing.Point(169, 151)
        Me.lblLoop2OffTimeAdj.Name = "lblLoop2OffTimeAdj"
        Me.lblLoop2OffTimeAdj.Size = New System.Drawing.Size(30, 15)
        Me.lblLoop2OffTimeAdj.TabIndex = 871
        Me.lblLoop2OffTimeAdj.Text = "0 ns"
        Me.lblLoop2OffTimeAdj.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblLoop2Vout
        '
        Me.lblLoop2Vout.AutoSize = True
        Me.lblLoop2Vout.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoop2Vout.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoop2Vout.Location = New System.Drawing.Point(227, 31)
        Me.lblLoop2Vout.Name = "lblLoop2Vout"
        Me.lblLoop2Vout.Size = New System.Drawing.Size(58, 15)
        Me.lblLoop2Vout.TabIndex = 921
        Me.lblLoop2Vout.Text = "Vout = 1V"
        Me.lblLoop2Vout.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'nudLoop2OffTimeAdj
        '
        Me.nudLoop2OffTimeAdj.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.nudLoop2OffTimeAdj.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudLoop2OffTimeAdj.Location = New System.Drawing.Point(173, 130)
        Me.nudLoop2OffTimeAdj.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.nudLoop2OffTimeAdj.Name = "nudLoop2OffTimeAdj"
        Me.nudLoop2OffTimeAdj.Size = New System.Drawing.Size(18, 21)
        Me.nudLoop2OffTimeAdj.TabIndex = 873
        Me.nudLoop2OffTimeAdj.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(227, 119)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(50, 15)
        Me.Label9.TabIndex = 872
        Me.Label9.Text = "Reduce"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLoop2Vin
        '
        Me.lblLoop2Vin.AutoSize = True
        Me.lblLoop2Vin.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoop2Vin.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoop2Vin.Location = New System.Drawing.Point(227, 16)
        Me.lblLoop2Vin.Name = "lblLoop2Vin"
        Me.lblLoop2Vin.Size = New System.Drawing.Size(58, 15)
        Me.lblLoop2Vin.TabIndex = 920
        Me.lblLoop2Vin.Text = "Vin = 12V"
        Me.lblLoop2Vin.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblLoop2PulseOn
        '
        Me.lblLoop2PulseOn.AutoSize = True
        Me.lblLoop2PulseOn.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoop2PulseOn.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoop2PulseOn.Location = New System.Drawing.Point(141, 40)
        Me.lblLoop2PulseOn.Name = "lblLoop2PulseOn"
        Me.lblLoop2PulseOn.Size = New System.Drawing.Size(88, 15)
        Me.lblLoop2PulseOn.TabIndex = 889
        Me.lblLoop2PulseOn.Text = "Pulse On Time"
        Me.lblLoop2PulseOn.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLoop2DeThresh
        '
        Me.lblLoop2DeThresh.AutoSize = True
        Me.lblLoop2DeThresh.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoop2DeThresh.Location = New System.Drawing.Point(278, 251)
        Me.lblLoop2DeThresh.Name = "lblLoop2DeThresh"
        Me.lblLoop2DeThresh.Size = New System.Drawing.Size(31, 13)
        Me.lblLoop2DeThresh.TabIndex = 903
        Me.lblLoop2DeThresh.Text = "3 mV"
        Me.lblLoop2DeThresh.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudLoop2DePw
        '
        Me.nudLoop2DePw.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.nudLoop2DePw.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudLoop2DePw.Location = New System.Drawing.Point(144, 58)
        Me.nudLoop2DePw.Maximum = New Decimal(New Integer() {7, 0, 0, 0})
        Me.nudLoop2DePw.Name = "nudLoop2DePw"
        Me.nudLoop2DePw.Size = New System.Drawing.Size(18, 21)
        Me.nudLoop2DePw.TabIndex = 890
        Me.nudLoop2DePw.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'nudLoop2DeThresh
        '
        Me.nudLoop2DeThresh.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.nudLoop2DeThresh.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudLoop2DeThresh.Location = New System.Drawing.Point(282, 228)
        Me.nudLoop2DeThresh.Maximum = New Decimal(New Integer() {7, 0, 0, 0})
        Me.nudLoop2DeThresh.Name = "nudLoop2DeThresh"
        Me.nudLoop2DeThresh.Size = New System.Drawing.Size(18, 21)
        Me.nudLoop2DeThresh.TabIndex = 902
        Me.nudLoop2DeThresh.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(188, 203)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(92, 15)
        Me.Label13.TabIndex = 901
        Me.Label13.Text = "Error Threshold"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLoop2DePw
        '
        Me.lblLoop2DePw.AutoSize = True
        Me.lblLoop2DePw.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoop2DePw.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoop2DePw.Location = New System.Drawing.Point(165, 61)
        Me.lblLoop2DePw.Name = "lblLoop2DePw"
        Me.lblLoop2DePw.Size = New System.Drawing.Size(54, 15)
        Me.lblLoop2DePw.TabIndex = 888
        Me.lblLoop2DePw.Text = "83.33 ns"
        Me.lblLoop2DePw.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'grpLoop1DE
        '
        Me.grpLoop1DE.BackColor = System.Drawing.Color.White
        Me.grpLoop1DE.BackgroundImage = CType(resources.GetObject("grpLoop1DE.BackgroundImage"), System.Drawing.Image)
        Me.grpLoop1DE.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.grpLoop1DE.Controls.Add(Me.picLoop1DeThresh)
        Me.grpLoop1DE.Controls.Add(Me.picLoop1OffTimeAdj)
        Me.grpLoop1DE.Controls.Add(Me.picLoop1DePw)
        Me.grpLoop1DE.Controls.Add(Me.lblLoop1Vout)
        Me.grpLoop1DE.Controls.Add(Me.Label4)
        Me.grpLoop1DE.Controls.Add(Me.lblLoop1Vin)
        Me.grpLoop1DE.Controls.Add(Me.Label5)
        Me.grpLoop1DE.Controls.Add(Me.lblLoop1OffTimeAdj)
        Me.grpLoop1DE.Controls.Add(Me.nudLoop1OffTimeAdj)
        Me.grpLoop1DE.Controls.Add(Me.Label545)
        Me.grpLoop1DE.Controls.Add(Me.lblLoop1PulseOn)
        Me.grpLoop1DE.Controls.Add(Me.lblLoop1DeThresh)
        Me.grpLoop1DE.Controls.Add(Me.nudLoop1DePw)
        Me.grpLoop1DE.Controls.Add(Me.nudLoop1DeThresh)
        Me.grpLoop1DE.Controls.Add(Me.Label12)
        Me.grpLoop1DE.Controls.Add(Me.lblLoop1DePw)
        Me.grpLoop1DE.Location = New System.Drawing.Point(6, 20)
        Me.grpLoop1DE.Name = "grpLoop1DE"
        Me.grpLoop1DE.Size = New System.Drawing.Size(326, 306)
        Me.grpLoop1DE.TabIndex = 909
        Me.grpLoop1DE.TabStop = False
        Me.grpLoop1DE.Text = "Loop 1"
        '
        'picLoop1DeThresh
        '
        Me.picLoop1DeThresh.Image = CType(resources.GetObject("picLoop1DeThresh.Image"), System.Drawing.Image)
        Me.picLoop1DeThresh.Location = New System.Drawing.Point(303, 230)
        Me.picLoop1DeThresh.Name = "picLoop1DeThresh"
        Me.picLoop1DeThresh.Size = New System.Drawing.Size(17, 15)
        Me.picLoop1DeThresh.TabIndex = 1134
        Me.picLoop1DeThresh.TabStop = False
        Me.picLoop1DeThresh.Visible = False
        '
        'picLoop1OffTimeAdj
        '
        Me.picLoop1OffTimeAdj.Image = CType(resources.GetObject("picLoop1OffTimeAdj.Image"), System.Drawing.Image)
        Me.picLoop1OffTimeAdj.Location = New System.Drawing.Point(197, 135)
        Me.picLoop1OffTimeAdj.Name = "picLoop1OffTimeAdj"
        Me.picLoop1OffTimeAdj.Size = New System.Drawing.Size(17, 15)
        Me.picLoop1OffTimeAdj.TabIndex = 1133
        Me.picLoop1OffTimeAdj.TabStop = False
        Me.picLoop1OffTimeAdj.Visible = False
        '
        'picLoop1DePw
        '
        Me.picLoop1DePw.Image = CType(resources.GetObject("picLoop1DePw.Image"), System.Drawing.Image)
        Me.picLoop1DePw.Location = New System.Drawing.Point(230, 80)
        Me.picLoop1DePw.Name = "picLoop1DePw"
        Me.picLoop1DePw.Size = New System.Drawing.Size(17, 15)
        Me.picLoop1DePw.TabIndex = 1132
        Me.picLoop1DePw.TabStop = False
        Me.picLoop1DePw.Visible = False
        '
        'lblLoop1Vout
        '
        Me.lblLoop1Vout.AutoSize = True
        Me.lblLoop1Vout.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoop1Vout.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoop1Vout.Location = New System.Drawing.Point(226, 31)
        Me.lblLoop1Vout.Name = "lblLoop1Vout"
        Me.lblLoop1Vout.Size = New System.Drawing.Size(58, 15)
        Me.lblLoop1Vout.TabIndex = 919
        Me.lblLoop1Vout.Text = "Vout = 1V"
        Me.lblLoop1Vout.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(226, 188)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(51, 15)
        Me.Label4.TabIndex = 910
        Me.Label4.Text = "Turn On"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLoop1Vin
        '
        Me.lblLoop1Vin.AutoSize = True
        Me.lblLoop1Vin.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoop1Vin.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoop1Vin.Location = New System.Drawing.Point(226, 16)
        Me.lblLoop1Vin.Name = "lblLoop1Vin"
        Me.lblLoop1Vin.Size = New System.Drawing.Size(58, 15)
        Me.lblLoop1Vin.TabIndex = 918
        Me.lblLoop1Vin.Text = "Vin = 12V"
        Me.lblLoop1Vin.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(227, 135)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(53, 15)
        Me.Label5.TabIndex = 909
        Me.Label5.Text = "Off Time"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLoop1OffTimeAdj
        '
        Me.lblLoop1OffTimeAdj.AutoSize = True
        Me.lblLoop1OffTimeAdj.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoop1OffTimeAdj.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoop1OffTimeAdj.Location = New System.Drawing.Point(167, 154)
        Me.lblLoop1OffTimeAdj.Name = "lblLoop1OffTimeAdj"
        Me.lblLoop1OffTimeAdj.Size = New System.Drawing.Size(30, 15)
        Me.lblLoop1OffTimeAdj.TabIndex = 871
        Me.lblLoop1OffTimeAdj.Text = "0 ns"
        Me.lblLoop1OffTimeAdj.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'nudLoop1OffTimeAdj
        '
        Me.nudLoop1OffTimeAdj.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.nudLoop1OffTimeAdj.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudLoop1OffTimeAdj.Location = New System.Drawing.Point(173, 130)
        Me.nudLoop1OffTimeAdj.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.nudLoop1OffTimeAdj.Name = "nudLoop1OffTimeAdj"
        Me.nudLoop1OffTimeAdj.Size = New System.Drawing.Size(18, 21)
        Me.nudLoop1OffTimeAdj.TabIndex = 873
        Me.nudLoop1OffTimeAdj.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label545
        '
        Me.Label545.AutoSize = True
        Me.Label545.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label545.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label545.Location = New System.Drawing.Point(227, 119)
        Me.Label545.Name = "Label545"
        Me.Label545.Size = New System.Drawing.Size(50, 15)
        Me.Label545.TabIndex = 872
        Me.Label545.Text = "Reduce"
        Me.Label545.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLoop1PulseOn
        '
        Me.lblLoop1PulseOn.AutoSize = True
        Me.lblLoop1PulseOn.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoop1PulseOn.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoop1PulseOn.Location = New System.Drawing.Point(117, 59)
        Me.lblLoop1PulseOn.Name = "lblLoop1PulseOn"
        Me.lblLoop1PulseOn.Size = New System.Drawing.Size(88, 15)
        Me.lblLoop1PulseOn.TabIndex = 889
        Me.lblLoop1PulseOn.Text = "Pulse On Time"
        Me.lblLoop1PulseOn.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLoop1DeThresh
        '
        Me.lblLoop1DeThresh.AutoSize = True
        Me.lblLoop1DeThresh.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoop1DeThresh.Location = New System.Drawing.Point(278, 251)
        Me.lblLoop1DeThresh.Name = "lblLoop1DeThresh"
        Me.lblLoop1DeThresh.Size = New System.Drawing.Size(31, 13)
        Me.lblLoop1DeThresh.TabIndex = 903
        Me.lblLoop1DeThresh.Text = "3 mV"
        Me.lblLoop1DeThresh.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudLoop1DePw
        '
        Me.nudLoop1DePw.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.nudLoop1DePw.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudLoop1DePw.Location = New System.Drawing.Point(144, 77)
        Me.nudLoop1DePw.Maximum = New Decimal(New Integer() {7, 0, 0, 0})
        Me.nudLoop1DePw.Name = "nudLoop1DePw"
        Me.nudLoop1DePw.Size = New System.Drawing.Size(18, 21)
        Me.nudLoop1DePw.TabIndex = 890
        Me.nudLoop1DePw.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'nudLoop1DeThresh
        '
        Me.nudLoop1DeThresh.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.nudLoop1DeThresh.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudLoop1DeThresh.Location = New System.Drawing.Point(282, 228)
        Me.nudLoop1DeThresh.Maximum = New Decimal(New Integer() {7, 0, 0, 0})
        Me.nudLoop1DeThresh.Name = "nudLoop1DeThresh"
        Me.nudLoop1DeThresh.Size = New System.Drawing.Size(18, 21)
        Me.nudLoop1DeThresh.TabIndex = 902
        Me.nudLoop1DeThresh.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(188, 203)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(92, 15)
        Me.Label12.TabIndex = 901
        Me.Label12.Text = "Error Threshold"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLoop1DePw
        '
        Me.lblLoop1DePw.AutoSize = True
        Me.lblLoop1DePw.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoop1DePw.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoop1DePw.Location = New System.Drawing.Point(165, 80)
        Me.lblLoop1DePw.Name = "lblLoop1DePw"
        Me.lblLoop1DePw.Size = New System.Drawing.Size(54, 15)
        Me.lblLoop1DePw.TabIndex = 888
        Me.lblLoop1DePw.Text = "83.33 ns"
        Me.lblLoop1DePw.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.picHelpPowerSavingPowerState)
        Me.TabPage3.Controls.Add(Me.grpLoop2PS)
        Me.TabPage3.Controls.Add(Me.GroupBox4)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(675, 412)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Power State"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'picHelpPowerSavingPowerState
        '
        Me.picHelpPowerSavingPowerState.Image = CType(resources.GetObject("picHelpPowerSavingPowerState.Image"), System.Drawing.Image)
        Me.picHelpPowerSavingPowerState.Location = New System.Drawing.Point(644, 380)
        Me.picHelpPowerSavingPowerState.Name = "picHelpPowerSavingPowerState"
        Me.picHelpPowerSavingPowerState.Size = New System.Drawing.Size(31, 32)
        Me.picHelpPowerSavingPowerState.TabIndex = 1123
        Me.picHelpPowerSavingPowerState.TabStop = False
        Me.picHelpPowerSavingPowerState.Tag = ""
        '
        'grpLoop2PS
        '
        Me.grpLoop2PS.BackColor = System.Drawing.Color.White
        Me.grpLoop2PS.BackgroundImage = My.Resources.Resources.Power_State_03
        Me.grpLoop2PS.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.grpLoop2PS.Controls.Add(Me.picLoop2NiThresh)
        Me.grpLoop2PS.Controls.Add(Me.picLoop2LeTh)
        Me.grpLoop2PS.Controls.Add(Me.picLoop2AutoPsMode)
        Me.grpLoop2PS.Controls.Add(Me.Label17)
        Me.grpLoop2PS.Controls.Add(Me.Label18)
        Me.grpLoop2PS.Controls.Add(Me.chkLoop2LowPowerOnDisable)
        Me.grpLoop2PS.Controls.Add(Me.nudLoop2NiThresh)
        Me.grpLoop2PS.Controls.Add(Me.Label19)
        Me.grpLoop2PS.Controls.Add(Me.lblLoop2NiThresh)
        Me.grpLoop2PS.Controls.Add(Me.nudLoop2LeTh)
        Me.grpLoop2PS.Controls.Add(Me.Label21)
        Me.grpLoop2PS.Controls.Add(Me.lblLoop2LeTh)
        Me.grpLoop2PS.Controls.Add(Me.chkLoop2AutoPsMode)
        Me.grpLoop2PS.Location = New System.Drawing.Point(120, 216)
        Me.grpLoop2PS.Name = "grpLoop2PS"
        Me.grpLoop2PS.Size = New System.Drawing.Size(435, 171)
        Me.grpLoop2PS.TabIndex = 912
        Me.grpLoop2PS.TabStop = False
        Me.grpLoop2PS.Text = "Loop 2"
        '
        'picLoop2NiThresh
        '
        Me.picLoop2NiThresh.Image = CType(resources.GetObject("picLoop2NiThresh.Image"), System.Drawing.Image)
        Me.picLoop2NiThresh.Location = New System.Drawing.Point(352, 140)
        Me.picLoop2NiThresh.Name = "picLoop2NiThresh"
        Me.picLoop2NiThresh.Size = New System.Drawing.Size(17, 15)
        Me.picLoop2NiThresh.TabIndex = 1136
        Me.picLoop2NiThresh.TabStop = False
        Me.picLoop2NiThresh.Visible = False
        '
        'picLoop2LeTh
        '
        Me.picLoop2LeTh.Image = CType(resources.GetObject("picLoop2LeTh.Image"), System.Drawing.Image)
        Me.picLoop2LeTh.Location = New System.Drawing.Point(209, 124)
        Me.picLoop2LeTh.Name = "picLoop2LeTh"
        Me.picLoop2LeTh.Size = New System.Drawing.Size(17, 15)
        Me.picLoop2LeTh.TabIndex = 1135
        Me.picLoop2LeTh.TabStop = False
        Me.picLoop2LeTh.Visible = False
        '
        'picLoop2AutoPsMode
        '
        Me.picLoop2AutoPsMode.Image = CType(resources.GetObject("picLoop2AutoPsMode.Image"), System.Drawing.Image)
        Me.picLoop2AutoPsMode.Location = New System.Drawing.Point(286, 23)
        Me.picLoop2AutoPsMode.Name = "picLoop2AutoPsMode"
        Me.picLoop2AutoPsMode.Size = New System.Drawing.Size(17, 15)
        Me.picLoop2AutoPsMode.TabIndex = 1134
        Me.picLoop2AutoPsMode.TabStop = False
        Me.picLoop2AutoPsMode.Visible = False
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label17.Location = New System.Drawing.Point(238, 140)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(43, 15)
        Me.Label17.TabIndex = 914
        Me.Label17.Text = "at PS2"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label18.Location = New System.Drawing.Point(81, 116)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(64, 15)
        Me.Label18.TabIndex = 913
        Me.Label18.Text = "All Phases"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkLoop2LowPowerOnDisable
        '
        Me.chkLoop2LowPowerOnDisable.AutoSize = True
        Me.chkLoop2LowPowerOnDisable.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.chkLoop2LowPowerOnDisable.Location = New System.Drawing.Point(0, 148)
        Me.chkLoop2LowPowerOnDisable.Name = "chkLoop2LowPowerOnDisable"
        Me.chkLoop2LowPowerOnDisable.Size = New System.Drawing.Size(205, 17)
        Me.chkLoop2LowPowerOnDisable.TabIndex = 912
        Me.chkLoop2LowPowerOnDisable.Text = "Power down digital core when EN low"
        Me.chkLoop2LowPowerOnDisable.UseVisualStyleBackColor = False
        Me.chkLoop2LowPowerOnDisable.Visible = False
        '
        'nudLoop2NiThresh
        '
        Me.nudLoop2NiThresh.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.nudLoop2NiThresh.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudLoop2NiThresh.Location = New System.Drawing.Point(285, 137)
        Me.nudLoop2NiThresh.Maximum = New Decimal(New Integer() {63, 0, 0, 0})
        Me.nudLoop2NiThresh.Name = "nudLoop2NiThresh"
        Me.nudLoop2NiThresh.Size = New System.Drawing.Size(18, 22)
        Me.nudLoop2NiThresh.TabIndex = 911
        Me.nudLoop2NiThresh.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label19.Location = New System.Drawing.Point(233, 119)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(156, 15)
        Me.Label19.TabIndex = 910
        Me.Label19.Text = "Negative Current Threshold"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLoop2NiThresh
        '
        Me.lblLoop2NiThresh.AutoSize = True
        Me.lblLoop2NiThresh.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoop2NiThresh.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoop2NiThresh.Location = New System.Drawing.Point(305, 140)
        Me.lblLoop2NiThresh.Name = "lblLoop2NiThresh"
        Me.lblLoop2NiThresh.Size = New System.Drawing.Size(41, 15)
        Me.lblLoop2NiThresh.TabIndex = 906
        Me.lblLoop2NiThresh.Text = "0.00 A"
        Me.lblLoop2NiThresh.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'nudLoop2LeTh
        '
        Me.nudLoop2LeTh.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.nudLoop2LeTh.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudLoop2LeTh.Location = New System.Drawing.Point(151, 119)
        Me.nudLoop2LeTh.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.nudLoop2LeTh.Name = "nudLoop2LeTh"
        Me.nudLoop2LeTh.Size = New System.Drawing.Size(18, 22)
        Me.nudLoop2LeTh.TabIndex = 875
        Me.nudLoop2LeTh.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label21.Location = New System.Drawing.Point(53, 131)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(92, 15)
        Me.Label21.TabIndex = 874
        Me.Label21.Text = "Error Threshold"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLoop2LeTh
        '
        Me.lblLoop2LeTh.AutoSize = True
        Me.lblLoop2LeTh.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoop2LeTh.Location = New System.Drawing.Point(172, 124)
        Me.lblLoop2LeTh.Name = "lblLoop2LeTh"
        Me.lblLoop2LeTh.Size = New System.Drawing.Size(31, 13)
        Me.lblLoop2LeTh.TabIndex = 876
        Me.lblLoop2LeTh.Text = "4 mV"
        Me.lblLoop2LeTh.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkLoop2AutoPsMode
        '
        Me.chkLoop2AutoPsMode.AutoSize = True
        Me.chkLoop2AutoPsMode.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.chkLoop2AutoPsMode.Location = New System.Drawing.Point(141, 23)
        Me.chkLoop2AutoPsMode.Name = "chkLoop2AutoPsMode"
        Me.chkLoop2AutoPsMode.Size = New System.Drawing.Size(141, 17)
        Me.chkLoop2AutoPsMode.TabIndex = 881
        Me.chkLoop2AutoPsMode.Text = "Enable auto power state"
        Me.chkLoop2AutoPsMode.UseVisualStyleBackColor = False
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.Color.White
        Me.GroupBox4.BackgroundImage = My.Resources.Resources.Power_State_03
        Me.GroupBox4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.GroupBox4.Controls.Add(Me.picLoop1NiThresh)
        Me.GroupBox4.Controls.Add(Me.picLoop1LeTh)
        Me.GroupBox4.Controls.Add(Me.picLoop1AutoPsMode)
        Me.GroupBox4.Controls.Add(Me.Label1)
        Me.GroupBox4.Controls.Add(Me.Label2)
        Me.GroupBox4.Controls.Add(Me.chkLoop1LowPowerOnDisable)
        Me.GroupBox4.Controls.Add(Me.nudLoop1NiThresh)
        Me.GroupBox4.Controls.Add(Me.Label15)
        Me.GroupBox4.Controls.Add(Me.lblLoop1NiThresh)
        Me.GroupBox4.Controls.Add(Me.nudLoop1LeTh)
        Me.GroupBox4.Controls.Add(Me.Label16)
        Me.GroupBox4.Controls.Add(Me.lblLoop1LeTh)
        Me.GroupBox4.Controls.Add(Me.chkLoop1AutoPsMode)
        Me.GroupBox4.Location = New System.Drawing.Point(120, 25)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(435, 171)
        Me.GroupBox4.TabIndex = 911
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Loop 1"
        '
        'picLoop1NiThresh
        '
        Me.picLoop1NiThresh.Image = CType(resources.GetObject("picLoop1NiThresh.Image"), System.Drawing.Image)
        Me.picLoop1NiThresh.Location = New System.Drawing.Point(352, 140)
        Me.picLoop1NiThresh.Name = "picLoop1NiThresh"
        Me.picLoop1NiThresh.Size = New System.Drawing.Size(17, 15)
        Me.picLoop1NiThresh.TabIndex = 1135
        Me.picLoop1NiThresh.TabStop = False
        Me.picLoop1NiThresh.Visible = False
        '
        'picLoop1LeTh
        '
        Me.picLoop1LeTh.Image = CType(resources.GetObject("picLoop1LeTh.Image"), System.Drawing.Image)
        Me.picLoop1LeTh.Location = New System.Drawing.Point(209, 124)
        Me.picLoop1LeTh.Name = "picLoop1LeTh"
        Me.picLoop1LeTh.Size = New System.Drawing.Size(17, 15)
        Me.picLoop1LeTh.TabIndex = 1134
        Me.picLoop1LeTh.TabStop = False
        Me.picLoop1LeTh.Visible = False
        '
        'picLoop1AutoPsMode
        '
        Me.picLoop1AutoPsMode.Image = CType(resources.GetObject("picLoop1AutoPsMode.Image"), System.Drawing.Image)
        Me.picLoop1AutoPsMode.Location = New System.Drawing.Point(286, 23)
        Me.picLoop1AutoPsMode.Name = "picLoop1AutoPsMode"
        Me.picLoop1AutoPsMode.Size = New System.Drawing.Size(17, 15)
        Me.picLoop1AutoPsMode.TabIndex = 1133
        Me.picLoop1AutoPsMode.TabStop = False
        Me.picLoop1AutoPsMode.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(238, 140)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(43, 15)
        Me.Label1.TabIndex = 914
        Me.Label1.Text = "at PS2"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(81, 116)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(64, 15)
        Me.Label2.TabIndex = 913
        Me.Label2.Text = "All Phases"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkLoop1LowPowerOnDisable
        '
        Me.chkLoop1LowPowerOnDisable.AutoSize = True
        Me.chkLoop1LowPowerOnDisable.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.chkLoop1LowPowerOnDisable.Location = New System.Drawing.Point(0, 147)
        Me.chkLoop1LowPowerOnDisable.Name = "chkLoop1LowPowerOnDisable"
        Me.chkLoop1LowPowerOnDisable.Size = New System.Drawing.Size(205, 17)
        Me.chkLoop1LowPowerOnDisable.TabIndex = 912
        Me.chkLoop1LowPowerOnDisable.Text = "Power down digital core when EN low"
        Me.chkLoop1LowPowerOnDisable.UseVisualStyleBackColor = False
        Me.chkLoop1LowPowerOnDisable.Visible = False
        '
        'nudLoop1NiThresh
        '
        Me.nudLoop1NiThresh.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.nudLoop1NiThresh.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudLoop1NiThresh.Location = New System.Drawing.Point(285, 137)
        Me.nudLoop1NiThresh.Maximum = New Decimal(New Integer() {63, 0, 0, 0})
        Me.nudLoop1NiThresh.Name = "nudLoop1NiThresh"
        Me.nudLoop1NiThresh.Size = New System.Drawing.Size(18, 22)
        Me.nudLoop1NiThresh.TabIndex = 911
        Me.nudLoop1NiThresh.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(233, 119)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(156, 15)
        Me.Label15.TabIndex = 910
        Me.Label15.Text = "Negative Current Threshold"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLoop1NiThresh
        '
        Me.lblLoop1NiThresh.AutoSize = True
        Me.lblLoop1NiThresh.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoop1NiThresh.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoop1NiThresh.Location = New System.Drawing.Point(305, 140)
        Me.lblLoop1NiThresh.Name = "lblLoop1NiThresh"
        Me.lblLoop1NiThresh.Size = New System.Drawing.Size(41, 15)
        Me.lblLoop1NiThresh.TabIndex = 906
        Me.lblLoop1NiThresh.Text = "0.00 A"
        Me.lblLoop1NiThresh.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'nudLoop1LeTh
        '
        Me.nudLoop1LeTh.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.nudLoop1LeTh.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudLoop1LeTh.Location = New System.Drawing.Point(151, 119)
        Me.nudLoop1LeTh.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.nudLoop1LeTh.Name = "nudLoop1LeTh"
        Me.nudLoop1LeTh.Size = New System.Drawing.Size(18, 22)
        Me.nudLoop1LeTh.TabIndex = 875
        Me.nudLoop1LeTh.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(53, 131)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(92, 15)
        Me.Label16.TabIndex = 874
        Me.Label16.Text = "Error Threshold"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLoop1LeTh
        '
        Me.lblLoop1LeTh.AutoSize = True
        Me.lblLoop1LeTh.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoop1LeTh.Location = New System.Drawing.Point(172, 124)
        Me.lblLoop1LeTh.Name = "lblLoop1LeTh"
        Me.lblLoop1LeTh.Size = New System.Drawing.Size(31, 13)
        Me.lblLoop1LeTh.TabIndex = 876
        Me.lblLoop1LeTh.Text = "4 mV"
        Me.lblLoop1LeTh.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkLoop1AutoPsMode
        '
        Me.chkLoop1AutoPsMode.AutoSize = True
        Me.chkLoop1AutoPsMode.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.chkLoop1AutoPsMode.Location = New System.Drawing.Point(141, 23)
        Me.chkLoop1AutoPsMode.Name = "chkLoop1AutoPsMode"
        Me.chkLoop1AutoPsMode.Size = New System.Drawing.Size(141, 17)
        Me.chkLoop1AutoPsMode.TabIndex = 881
        Me.chkLoop1AutoPsMode.Text = "Enable auto power state"
        Me.chkLoop1AutoPsMode.UseVisualStyleBackColor = False
        '
        'btnApply
        '
        Me.btnApply.Location = New System.Drawing.Point(315, 463)
        Me.btnApply.Name = "btnApply"
        Me.btnApply.Size = New System.Drawing.Size(75, 23)
        Me.btnApply.TabIndex = 888
        Me.btnApply.Text = "Apply"
        Me.btnApply.UseVisualStyleBackColor = True
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tssMessage})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 507)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(684, 22)
        Me.StatusStrip1.TabIndex = 887
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'tssMessage
        '
        Me.tssMessage.AutoSize = False
        Me.tssMessage.Name = "tssMessage"
        Me.tssMessage.Size = New System.Drawing.Size(710, 17)
        Me.tssMessage.Text = "Ready"
        Me.tssMessage.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnHelp
        '
        Me.btnHelp.Location = New System.Drawing.Point(519, 463)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(75, 23)
        Me.btnHelp.TabIndex = 886
        Me.btnHelp.Text = "Help"
        Me.btnHelp.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(213, 463)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 885
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(111, 463)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 884
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'AcadiaR2PowerSaving
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(684, 529)
        Me.Controls.Add(Me.btnApply)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.TabControl1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "AcadiaR2PowerSaving"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Acadia Power Saving"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        CType(Me.picHelpPowerSavingDynamicPhaseControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpLoop2PhaseShedding.ResumeLayout(False)
        Me.grpLoop2PhaseShedding.PerformLayout()
        CType(Me.picLoop2Phase3Delta, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLoop2Phase2Delta, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLoop2Phase1Thresh, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tkbLoop2Phase3Delta, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tkbLoop2Phase2Delta, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tkbLoop2Phase1Thresh, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpLoop1PhaseShedding.ResumeLayout(False)
        Me.grpLoop1PhaseShedding.PerformLayout()
        CType(Me.picLoop1Phase7Delta, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLoop1Phase6Delta, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLoop1Phase5Delta, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLoop1Phase4Delta, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLoop1Phase3Delta, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLoop1Phase2Delta, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLoop1Phase1Thresh, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tkbLoop1Phase7Delta, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tkbLoop1Phase6Delta, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tkbLoop1Phase5Delta, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tkbLoop1Phase4Delta, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tkbLoop1Phase3Delta, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tkbLoop1Phase2Delta, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tkbLoop1Phase1Thresh, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        CType(Me.picHelpPowerSavingDiodeEmulation, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.grpLoop2DE.ResumeLayout(False)
        Me.grpLoop2DE.PerformLayout()
        CType(Me.picLoop2DeThresh, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLoop2OffTimeAdj, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLoop2DePw, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoop2OffTimeAdj, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoop2DePw, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoop2DeThresh, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpLoop1DE.ResumeLayout(False)
        Me.grpLoop1DE.PerformLayout()
        CType(Me.picLoop1DeThresh, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLoop1OffTimeAdj, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLoop1DePw, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoop1OffTimeAdj, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoop1DePw, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoop1DeThresh, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        CType(Me.picHelpPowerSavingPowerState, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpLoop2PS.ResumeLayout(False)
        Me.grpLoop2PS.PerformLayout()
        CType(Me.picLoop2NiThresh, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLoop2LeTh, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLoop2AutoPsMode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoop2NiThresh, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoop2LeTh, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.picLoop1NiThresh, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLoop1LeTh, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLoop1AutoPsMode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoop1NiThresh, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoop1LeTh, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
