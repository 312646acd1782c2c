Partial Class AcadiaR2Protection
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AcadiaR2Protection))
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.tssMessage = New System.Windows.Forms.ToolStripStatusLabel()
        Me.btnApply = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.tbcProtection = New System.Windows.Forms.TabControl()
        Me.tabSummary = New System.Windows.Forms.TabPage()
        Me.picHelpProtectionSummary = New System.Windows.Forms.PictureBox()
        Me.grpVaux = New System.Windows.Forms.GroupBox()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.lblEnVauxUVFault = New System.Windows.Forms.Label()
        Me.lblEnVaux = New System.Windows.Forms.Label()
        Me.lblVauxUVOffThreshold = New System.Windows.Forms.Label()
        Me.lblVauxUVOnThreshold = New System.Windows.Forms.Label()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.lblL1PhaseCurrentLimit = New System.Windows.Forms.Label()
        Me.lblL2PhaseCurrentLimit = New System.Windows.Forms.Label()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.lblL1OCPMode = New System.Windows.Forms.Label()
        Me.lblL2OCPMode = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.lblL1OCP = New System.Windows.Forms.Label()
        Me.lblL2OCP = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.lblL1ICCMax = New System.Windows.Forms.Label()
        Me.lblL2ICCMax = New System.Windows.Forms.Label()
        Me.grpVinOVP = New System.Windows.Forms.GroupBox()
        Me.label = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.lblL1VinOVResp = New System.Windows.Forms.Label()
        Me.lblL2VinOVResp = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.lblL1VinOVThr = New System.Windows.Forms.Label()
        Me.lblL2VinOVThr = New System.Windows.Forms.Label()
        Me.grpVinUVP = New System.Windows.Forms.GroupBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.lblL1UVHighThr = New System.Windows.Forms.Label()
        Me.lblL2UVLowThr = New System.Windows.Forms.Label()
        Me.lblEnVinUVP = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.lblL1UVLowThr = New System.Windows.Forms.Label()
        Me.lblL2UVHighThr = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.grpOTP = New System.Windows.Forms.GroupBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.lblL1OTP = New System.Windows.Forms.Label()
        Me.lblL2VRHOT = New System.Windows.Forms.Label()
        Me.lblTSENS2 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.lblL1VRHOT = New System.Windows.Forms.Label()
        Me.lblL2OTP = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.grpVoutOVP = New System.Windows.Forms.GroupBox()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.lblL1RelativeOVPThrEn = New System.Windows.Forms.Label()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.lblL2RelativeOVPThrEn = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.lblFixedOVPThr = New System.Windows.Forms.Label()
        Me.lblL1OVPThr = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.lblL2OVPThr = New System.Windows.Forms.Label()
        Me.grpVoutUVP = New System.Windows.Forms.GroupBox()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.lblL1RelativeUVPThrEn = New System.Windows.Forms.Label()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.lblL2RelativeUVPThrEn = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.lblL1UVPThr = New System.Windows.Forms.Label()
        Me.lblL2UVPThr = New System.Windows.Forms.Label()
        Me.tabVoutUVPOVP = New System.Windows.Forms.TabPage()
        Me.picHelpProtectionVoutUVPOVP = New System.Windows.Forms.PictureBox()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.picLoop2UvpThreshold = New System.Windows.Forms.PictureBox()
        Me.picLoop1UvpThreshold = New System.Windows.Forms.PictureBox()
        Me.picLoop2RelativeUVPThrEn = New System.Windows.Forms.PictureBox()
        Me.picLoop1RelativeUVPThrEn = New System.Windows.Forms.PictureBox()
        Me.cboLoop2RelativeUVPThrEn = New System.Windows.Forms.ComboBox()
        Me.cboLoop1RelativeUVPThrEn = New System.Windows.Forms.ComboBox()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.cboLoop2UvpThreshold = New System.Windows.Forms.ComboBox()
        Me.cboLoop1UvpThreshold = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.grpUvpAcLoad = New System.Windows.Forms.GroupBox()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.picFixedOVPThreshold = New System.Windows.Forms.PictureBox()
        Me.picLoop2OvpThreshold = New System.Windows.Forms.PictureBox()
        Me.picLoop1OvpThreshold = New System.Windows.Forms.PictureBox()
        Me.picLoop2RelativeOVPThrEn = New System.Windows.Forms.PictureBox()
        Me.picLoop1RelativeOVPThrEn = New System.Windows.Forms.PictureBox()
        Me.cboLoop2RelativeOVPThrEn = New System.Windows.Forms.ComboBox()
        Me.cboLoop1RelativeOVPThrEn = New System.Windows.Forms.ComboBox()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cboLoop2OvpThreshold = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cboFixedOVPThreshold = New System.Windows.Forms.ComboBox()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.lblHsMosfet = New System.Windows.Forms.Label()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cboLoop1OvpThreshold = New System.Windows.Forms.ComboBox()
        Me.tabVinOVPUVP = New System.Windows.Forms.TabPage()
        Me.picHelpProtectionVinOVPUVP = New System.Windows.Forms.PictureBox()
        Me.grpLoop2Vin = New System.Windows.Forms.GroupBox()
        Me.picVin2UVWarnLimit = New System.Windows.Forms.PictureBox()
        Me.lblVin2UVWarnLimit = New System.Windows.Forms.Label()
        Me.trkVin2UVWarnLimit = New System.Windows.Forms.TrackBar()
        Me.picVin2OVResponse = New System.Windows.Forms.PictureBox()
        Me.picVin2Off = New System.Windows.Forms.PictureBox()
        Me.picVin2On = New System.Windows.Forms.PictureBox()
        Me.picVin2OVFaultLimit = New System.Windows.Forms.PictureBox()
        Me.cboVin2OVResponse = New System.Windows.Forms.ComboBox()
        Me.lblVin2OVFaultResponse = New System.Windows.Forms.Label()
        Me.lblVin2OVFaultLimit = New System.Windows.Forms.Label()
        Me.trkVin2OVFaultLimit = New System.Windows.Forms.TrackBar()
        Me.lblVin2On = New System.Windows.Forms.Label()
        Me.lblVin2Off = New System.Windows.Forms.Label()
        Me.trkVin2On = New System.Windows.Forms.TrackBar()
        Me.trkVin2Off = New System.Windows.Forms.TrackBar()
        Me.grpLoop1Vin = New System.Windows.Forms.GroupBox()
        Me.picVin1UVWarnLimit = New System.Windows.Forms.PictureBox()
        Me.lblVin1UVWarnLimit = New System.Windows.Forms.Label()
        Me.trkVin1UVWarnLimit = New System.Windows.Forms.TrackBar()
        Me.picVin1OVResponse = New System.Windows.Forms.PictureBox()
        Me.picVin1Off = New System.Windows.Forms.PictureBox()
        Me.picVin1On = New System.Windows.Forms.PictureBox()
        Me.picVin1OVFaultLimit = New System.Windows.Forms.PictureBox()
        Me.cboVin1OVResponse = New System.Windows.Forms.ComboBox()
        Me.lblVin1OVFaultResponse = New System.Windows.Forms.Label()
        Me.lblVin1OVFaultLimit = New System.Windows.Forms.Label()
        Me.trkVin1OVFaultLimit = New System.Windows.Forms.TrackBar()
        Me.lblVin1Off = New System.Windows.Forms.Label()
        Me.lblVin1On = New System.Windows.Forms.Label()
        Me.trkVin1On = New System.Windows.Forms.TrackBar()
        Me.trkVin1Off = New System.Windows.Forms.TrackBar()
        Me.chkVinEnableUVP = New System.Windows.Forms.CheckBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.tabOTP = New System.Windows.Forms.TabPage()
        Me.picLoop2OvtpThresh = New System.Windows.Forms.PictureBox()
        Me.picLoop2MaxTemp = New System.Windows.Forms.PictureBox()
        Me.picTsen2En = New System.Windows.Forms.PictureBox()
        Me.picLoop1OvtpThresh = New System.Windows.Forms.PictureBox()
        Me.picLoop1MaxTemp = New System.Windows.Forms.PictureBox()
        Me.picHelpProtectionOTP = New System.Windows.Forms.PictureBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblLoop2MaxTemp = New System.Windows.Forms.Label()
        Me.lblLoop2OvtpThresh = New System.Windows.Forms.Label()
        Me.trkLoop2MaxTemp = New System.Windows.Forms.TrackBar()
        Me.trkLoop2OvtpThresh = New System.Windows.Forms.TrackBar()
        Me.chkTsen2En = New System.Windows.Forms.CheckBox()
        Me.lblLoop1MaxTemp = New System.Windows.Forms.Label()
        Me.lblLoop1OvtpThresh = New System.Windows.Forms.Label()
        Me.trkLoop1MaxTemp = New System.Windows.Forms.TrackBar()
        Me.trkLoop1OvtpThresh = New System.Windows.Forms.TrackBar()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.tabOCP = New System.Windows.Forms.TabPage()
        Me.picHelpProtectionOCP = New System.Windows.Forms.PictureBox()
        Me.grpLoop2OCP = New System.Windows.Forms.GroupBox()
        Me.picLoop2PhaseCurrentLimit = New System.Windows.Forms.PictureBox()
        Me.picLoop2OCPMode = New System.Windows.Forms.PictureBox()
        Me.picLoop2OCP = New System.Windows.Forms.PictureBox()
        Me.picLoop2IccMax = New System.Windows.Forms.PictureBox()
        Me.cboLoop2OCPMode = New System.Windows.Forms.ComboBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.lblLoop2PhaseCurrentLimit = New System.Windows.Forms.Label()
        Me.nudLoop2PhaseCurrentLimit = New System.Windows.Forms.NumericUpDown()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lblLoop2FastOCP = New System.Windows.Forms.Label()
        Me.nudLoop2OCP = New System.Windows.Forms.NumericUpDown()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.nudLoop2IccMax = New System.Windows.Forms.NumericUpDown()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.grpLoop1OCP = New System.Windows.Forms.GroupBox()
        Me.picLoop1PhaseCurrentLimit = New System.Windows.Forms.PictureBox()
        Me.picLoop1OCPMode = New System.Windows.Forms.PictureBox()
        Me.picLoop1OCP = New System.Windows.Forms.PictureBox()
        Me.picLoop1IccMax = New System.Windows.Forms.PictureBox()
        Me.cboLoop1OCPMode = New System.Windows.Forms.ComboBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.lblLoop1PhaseCurrentLimit = New System.Windows.Forms.Label()
        Me.nudLoop1PhaseCurrentLimit = New System.Windows.Forms.NumericUpDown()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.lblLoop1FastOCP = New System.Windows.Forms.Label()
        Me.nudLoop1OCP = New System.Windows.Forms.NumericUpDown()
        Me.Label545 = New System.Windows.Forms.Label()
        Me.nudLoop1IccMax = New System.Windows.Forms.NumericUpDown()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.tabVaux = New System.Windows.Forms.TabPage()
        Me.picVauxEn = New System.Windows.Forms.PictureBox()
        Me.picHelpProtectionVaux = New System.Windows.Forms.PictureBox()
        Me.grpVauxUVFault = New System.Windows.Forms.GroupBox()
        Me.picVauxUVOffThr = New System.Windows.Forms.PictureBox()
        Me.picVauxUVOnThr = New System.Windows.Forms.PictureBox()
        Me.picEnVauxUVFault = New System.Windows.Forms.PictureBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.chkEnVauxUVFault = New System.Windows.Forms.CheckBox()
        Me.nudVauxUVOnThr = New System.Windows.Forms.NumericUpDown()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.lblVauxUVOnThr = New System.Windows.Forms.Label()
        Me.lblVauxUVOffThr = New System.Windows.Forms.Label()
        Me.nudVauxUVOffThr = New System.Windows.Forms.NumericUpDown()
        Me.chkVauxEn = New System.Windows.Forms.CheckBox()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.StatusStrip1.SuspendLayout()
        Me.tbcProtection.SuspendLayout()
        Me.tabSummary.SuspendLayout()
        CType(Me.picHelpProtectionSummary, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpVaux.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.grpVinOVP.SuspendLayout()
        Me.grpVinUVP.SuspendLayout()
        Me.grpOTP.SuspendLayout()
        Me.grpVoutOVP.SuspendLayout()
        Me.grpVoutUVP.SuspendLayout()
        Me.tabVoutUVPOVP.SuspendLayout()
        CType(Me.picHelpProtectionVoutUVPOVP, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox8.SuspendLayout()
        CType(Me.picLoop2UvpThreshold, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picLoop1UvpThreshold, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picLoop2RelativeUVPThrEn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picLoop1RelativeUVPThrEn, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.picFixedOVPThreshold, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picLoop2OvpThreshold, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picLoop1OvpThreshold, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picLoop2RelativeOVPThrEn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picLoop1RelativeOVPThrEn, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabVinOVPUVP.SuspendLayout()
        CType(Me.picHelpProtectionVinOVPUVP, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpLoop2Vin.SuspendLayout()
        CType(Me.picVin2UVWarnLimit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.trkVin2UVWarnLimit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picVin2OVResponse, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picVin2Off, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picVin2On, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picVin2OVFaultLimit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.trkVin2OVFaultLimit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.trkVin2On, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.trkVin2Off, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpLoop1Vin.SuspendLayout()
        CType(Me.picVin1UVWarnLimit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.trkVin1UVWarnLimit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picVin1OVResponse, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picVin1Off, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picVin1On, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picVin1OVFaultLimit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.trkVin1OVFaultLimit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.trkVin1On, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.trkVin1Off, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabOTP.SuspendLayout()
        CType(Me.picLoop2OvtpThresh, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picLoop2MaxTemp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picTsen2En, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picLoop1OvtpThresh, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picLoop1MaxTemp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picHelpProtectionOTP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.trkLoop2MaxTemp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.trkLoop2OvtpThresh, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.trkLoop1MaxTemp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.trkLoop1OvtpThresh, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabOCP.SuspendLayout()
        CType(Me.picHelpProtectionOCP, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpLoop2OCP.SuspendLayout()
        CType(Me.picLoop2PhaseCurrentLimit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picLoop2OCPMode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picLoop2OCP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picLoop2IccMax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoop2PhaseCurrentLimit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoop2OCP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoop2IccMax, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpLoop1OCP.SuspendLayout()
        CType(Me.picLoop1PhaseCurrentLimit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picLoop1OCPMode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picLoop1OCP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picLoop1IccMax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoop1PhaseCurrentLimit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoop1OCP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoop1IccMax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabVaux.SuspendLayout()
        CType(Me.picVauxEn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picHelpProtectionVaux, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpVauxUVFault.SuspendLayout()
        CType(Me.picVauxUVOffThr, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picVauxUVOnThr, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picEnVauxUVFault, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudVauxUVOnThr, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudVauxUVOffThr, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        'StatusStrip1
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tssMessage})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 579)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(614, 22)
        Me.StatusStrip1.TabIndex = 884
        Me.StatusStrip1.Text = "StatusStrip1"
        'tssMessage
        Me.tssMessage.AutoSize = False
        Me.tssMessage.Name = "tssMessage"
        Me.tssMessage.Size = New System.Drawing.Size(560, 17)
        Me.tssMessage.Text = "Ready"
        Me.tssMessage.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'btnApply
        Me.btnApply.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnApply.Location = New System.Drawing.Point(373, 543)
        Me.btnApply.Name = "btnApply"
        Me.btnApply.Size = New System.Drawing.Size(75, 23)
        Me.btnApply.TabIndex = 883
        Me.btnApply.Text = "Apply"
        Me.btnApply.UseVisualStyleBackColor = True
        'btnCancel
        Me.btnCancel.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnCancel.Location = New System.Drawing.Point(262, 543)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 882
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        'btnOK
        Me.btnOK.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnOK.Location = New System.Drawing.Point(144, 543)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 881
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        'tbcProtection
        Me.tbcProtection.Controls.Add(Me.tabSummary)
        Me.tbcProtection.Controls.Add(Me.tabVoutUVPOVP)
        Me.tbcProtection.Controls.Add(Me.tabVinOVPUVP)
        Me.tbcProtection.Controls.Add(Me.tabOTP)
        Me.tbcProtection.Controls.Add(Me.tabOCP)
        Me.tbcProtection.Controls.Add(Me.tabVaux)
        Me.tbcProtection.Location = New System.Drawing.Point(4, 3)
        Me.tbcProtection.Name = "tbcProtection"
        Me.tbcProtection.SelectedIndex = 0
        Me.tbcProtection.Size = New System.Drawing.Size(610, 527)
        Me.tbcProtection.TabIndex = 885
        'tabSummary
        Me.tabSummary.Controls.Add(Me.picHelpProtectionSummary)
        Me.tabSummary.Controls.Add(Me.grpVaux)
        Me.tabSummary.Controls.Add(Me.GroupBox2)
        Me.tabSummary.Controls.Add(Me.grpVinOVP)
        Me.tabSummary.Controls.Add(Me.grpVinUVP)
        Me.tabSummary.Controls.Add(Me.grpOTP)
        Me.tabSummary.Controls.Add(Me.grpVoutOVP)
        Me.tabSummary.Controls.Add(Me.grpVoutUVP)
        Me.tabSummary.Location = New System.Drawing.Point(4, 22)
        Me.tabSummary.Name = "tabSummary"
        Me.tabSummary.Size = New System.Drawing.Size(602, 501)
        Me.tabSummary.TabIndex = 5
        Me.tabSummary.Text = "Summary"
        Me.tabSummary.UseVisualStyleBackColor = True
        'picHelpProtectionSummary
        Me.picHelpProtectionSummary.Image = CType(resources.GetObject("picHelpProtectionSummary.Image"), System.Drawing.Image)
        Me.picHelpProtectionSummary.Location = New System.Drawing.Point(571, 469)
        Me.picHelpProtectionSummary.Name = "picHelpProtectionSummary"
        Me.picHelpProtectionSummary.Size = New System.Drawing.Size(31, 32)
        Me.picHelpProtectionSummary.TabIndex = 1124
        Me.picHelpProtectionSummary.TabStop = False
        Me.picHelpProtectionSummary.Tag = ""
        'grpVaux
        Me.grpVaux.Controls.Add(Me.Label48)
        Me.grpVaux.Controls.Add(Me.Label49)
        Me.grpVaux.Controls.Add(Me.lblEnVauxUVFault)
        Me.grpVaux.Controls.Add(Me.lblEnVaux)
        Me.grpVaux.Controls.Add(Me.lblVauxUVOffThreshold)
        Me.grpVaux.Controls.Add(Me.lblVauxUVOnThreshold)
        Me.grpVaux.Controls.Add(Me.Label58)
        Me.grpVaux.Controls.Add(Me.Label59)
        Me.grpVaux.Location = New System.Drawing.Point(284, 259)
        Me.grpVaux.Name = "grpVaux"
        Me.grpVaux.Size = New System.Drawing.Size(258, 102)
        Me.grpVaux.TabIndex = 781
        Me.grpVaux.TabStop = False
        Me.grpVaux.Text = "Vaux"
        'Label48
        Me.Label48.AutoSize = True
        Me.Label48.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label48.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label48.Location = New System.Drawing.Point(8, 78)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(135, 15)
        Me.Label48.TabIndex = 767
        Me.Label48.Text = "Vaux UV Off Threshold :"
        Me.Label48.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label49
        Me.Label49.AutoSize = True
        Me.Label49.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label49.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label49.Location = New System.Drawing.Point(8, 56)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(136, 15)
        Me.Label49.TabIndex = 769
        Me.Label49.Text = "Vaux UV On Threshold :"
        Me.Label49.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'lblEnVauxUVFault
        Me.lblEnVauxUVFault.AutoSize = True
        Me.lblEnVauxUVFault.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEnVauxUVFault.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblEnVauxUVFault.Location = New System.Drawing.Point(150, 35)
        Me.lblEnVauxUVFault.Name = "lblEnVauxUVFault"
        Me.lblEnVauxUVFault.Size = New System.Drawing.Size(53, 15)
        Me.lblEnVauxUVFault.TabIndex = 766
        Me.lblEnVauxUVFault.Text = "Enabled"
        Me.lblEnVauxUVFault.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'lblEnVaux
        Me.lblEnVaux.AutoSize = True
        Me.lblEnVaux.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEnVaux.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblEnVaux.Location = New System.Drawing.Point(48, 16)
        Me.lblEnVaux.Name = "lblEnVaux"
        Me.lblEnVaux.Size = New System.Drawing.Size(53, 15)
        Me.lblEnVaux.TabIndex = 764
        Me.lblEnVaux.Text = "Enabled"
        Me.lblEnVaux.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'lblVauxUVOffThreshold
        Me.lblVauxUVOffThreshold.AutoSize = True
        Me.lblVauxUVOffThreshold.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVauxUVOffThreshold.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblVauxUVOffThreshold.Location = New System.Drawing.Point(142, 78)
        Me.lblVauxUVOffThreshold.Name = "lblVauxUVOffThreshold"
        Me.lblVauxUVOffThreshold.Size = New System.Drawing.Size(31, 15)
        Me.lblVauxUVOffThreshold.TabIndex = 768
        Me.lblVauxUVOffThreshold.Text = "12 V"
        Me.lblVauxUVOffThreshold.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'lblVauxUVOnThreshold
        Me.lblVauxUVOnThreshold.AutoSize = True
        Me.lblVauxUVOnThreshold.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVauxUVOnThreshold.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblVauxUVOnThreshold.Location = New System.Drawing.Point(142, 56)
        Me.lblVauxUVOnThreshold.Name = "lblVauxUVOnThreshold"
        Me.lblVauxUVOnThreshold.Size = New System.Drawing.Size(31, 15)
        Me.lblVauxUVOnThreshold.TabIndex = 770
        Me.lblVauxUVOnThreshold.Text = "12 V"
        Me.lblVauxUVOnThreshold.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label58
        Me.Label58.AutoSize = True
        Me.Label58.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label58.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label58.Location = New System.Drawing.Point(8, 16)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(40, 15)
        Me.Label58.TabIndex = 763
        Me.Label58.Text = "Vaux: "
        Me.Label58.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label59
        Me.Label59.AutoSize = True
        Me.Label59.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label59.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label59.Location = New System.Drawing.Point(8, 35)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(147, 15)
        Me.Label59.TabIndex = 765
        Me.Label59.Text = "Vaux UV Fault Protection: "
        Me.Label59.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'GroupBox2
        Me.GroupBox2.Controls.Add(Me.Label40)
        Me.GroupBox2.Controls.Add(Me.Label43)
        Me.GroupBox2.Controls.Add(Me.lblL1PhaseCurrentLimit)
        Me.GroupBox2.Controls.Add(Me.lblL2PhaseCurrentLimit)
        Me.GroupBox2.Controls.Add(Me.Label50)
        Me.GroupBox2.Controls.Add(Me.Label51)
        Me.GroupBox2.Controls.Add(Me.lblL1OCPMode)
        Me.GroupBox2.Controls.Add(Me.lblL2OCPMode)
        Me.GroupBox2.Controls.Add(Me.Label16)
        Me.GroupBox2.Controls.Add(Me.Label22)
        Me.GroupBox2.Controls.Add(Me.lblL1OCP)
        Me.GroupBox2.Controls.Add(Me.lblL2OCP)
        Me.GroupBox2.Controls.Add(Me.Label46)
        Me.GroupBox2.Controls.Add(Me.Label47)
        Me.GroupBox2.Controls.Add(Me.lblL1ICCMax)
        Me.GroupBox2.Controls.Add(Me.lblL2ICCMax)
        Me.GroupBox2.Location = New System.Drawing.Point(284, 98)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(272, 155)
        Me.GroupBox2.TabIndex = 783
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "OCP"
        'Label40
        Me.Label40.AutoSize = True
        Me.Label40.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label40.Location = New System.Drawing.Point(7, 130)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(138, 15)
        Me.Label40.TabIndex = 765
        Me.Label40.Text = "L2 Phase Current Limit :"
        Me.Label40.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label43
        Me.Label43.AutoSize = True
        Me.Label43.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label43.Location = New System.Drawing.Point(7, 110)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(138, 15)
        Me.Label43.TabIndex = 763
        Me.Label43.Text = "L1 Phase Current Limit :"
        Me.Label43.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'lblL1PhaseCurrentLimit
        Me.lblL1PhaseCurrentLimit.AutoSize = True
        Me.lblL1PhaseCurrentLimit.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblL1PhaseCurrentLimit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblL1PhaseCurrentLimit.Location = New System.Drawing.Point(151, 110)
        Me.lblL1PhaseCurrentLimit.Name = "lblL1PhaseCurrentLimit"
        Me.lblL1PhaseCurrentLimit.Size = New System.Drawing.Size(38, 15)
        Me.lblL1PhaseCurrentLimit.TabIndex = 764
        Me.lblL1PhaseCurrentLimit.Text = "100 A"
        Me.lblL1PhaseCurrentLimit.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'lblL2PhaseCurrentLimit
        Me.lblL2PhaseCurrentLimit.AutoSize = True
        Me.lblL2PhaseCurrentLimit.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblL2PhaseCurrentLimit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblL2PhaseCurrentLimit.Location = New System.Drawing.Point(151, 130)
        Me.lblL2PhaseCurrentLimit.Name = "lblL2PhaseCurrentLimit"
        Me.lblL2PhaseCurrentLimit.Size = New System.Drawing.Size(38, 15)
        Me.lblL2PhaseCurrentLimit.TabIndex = 766
        Me.lblL2PhaseCurrentLimit.Text = "100 A"
        Me.lblL2PhaseCurrentLimit.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label50
        Me.Label50.AutoSize = True
        Me.Label50.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label50.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label50.Location = New System.Drawing.Point(7, 88)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(90, 15)
        Me.Label50.TabIndex = 761
        Me.Label50.Text = "L2 OCP Mode :"
        Me.Label50.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label51
        Me.Label51.AutoSize = True
        Me.Label51.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label51.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label51.Location = New System.Drawing.Point(7, 64)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(90, 15)
        Me.Label51.TabIndex = 759
        Me.Label51.Text = "L1 OCP Mode :"
        Me.Label51.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'lblL1OCPMode
        Me.lblL1OCPMode.AutoSize = True
        Me.lblL1OCPMode.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblL1OCPMode.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblL1OCPMode.Location = New System.Drawing.Point(94, 64)
        Me.lblL1OCPMode.Name = "lblL1OCPMode"
        Me.lblL1OCPMode.Size = New System.Drawing.Size(62, 15)
        Me.lblL1OCPMode.TabIndex = 760
        Me.lblL1OCPMode.Text = "Shutdown"
        Me.lblL1OCPMode.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'lblL2OCPMode
        Me.lblL2OCPMode.AutoSize = True
        Me.lblL2OCPMode.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblL2OCPMode.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblL2OCPMode.Location = New System.Drawing.Point(94, 88)
        Me.lblL2OCPMode.Name = "lblL2OCPMode"
        Me.lblL2OCPMode.Size = New System.Drawing.Size(62, 15)
        Me.lblL2OCPMode.TabIndex = 762
        Me.lblL2OCPMode.Text = "Shutdown"
        Me.lblL2OCPMode.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label16
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(152, 39)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(55, 15)
        Me.Label16.TabIndex = 757
        Me.Label16.Text = "L2 OCP :"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label22
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label22.Location = New System.Drawing.Point(151, 19)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(55, 15)
        Me.Label22.TabIndex = 755
        Me.Label22.Text = "L1 OCP :"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'lblL1OCP
        Me.lblL1OCP.AutoSize = True
        Me.lblL1OCP.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblL1OCP.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblL1OCP.Location = New System.Drawing.Point(203, 19)
        Me.lblL1OCP.Name = "lblL1OCP"
        Me.lblL1OCP.Size = New System.Drawing.Size(38, 15)
        Me.lblL1OCP.TabIndex = 756
        Me.lblL1OCP.Text = "100 A"
        Me.lblL1OCP.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'lblL2OCP
        Me.lblL2OCP.AutoSize = True
        Me.lblL2OCP.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblL2OCP.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblL2OCP.Location = New System.Drawing.Point(204, 39)
        Me.lblL2OCP.Name = "lblL2OCP"
        Me.lblL2OCP.Size = New System.Drawing.Size(38, 15)
        Me.lblL2OCP.TabIndex = 758
        Me.lblL2OCP.Text = "100 A"
        Me.lblL2OCP.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label46
        Me.Label46.AutoSize = True
        Me.Label46.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label46.Location = New System.Drawing.Point(7, 36)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(78, 15)
        Me.Label46.TabIndex = 753
        Me.Label46.Text = "L2 ICC MAX :"
        Me.Label46.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label47
        Me.Label47.AutoSize = True
        Me.Label47.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label47.Location = New System.Drawing.Point(7, 15)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(78, 15)
        Me.Label47.TabIndex = 751
        Me.Label47.Text = "L1 ICC MAX :"
        Me.Label47.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'lblL1ICCMax
        Me.lblL1ICCMax.AutoSize = True
        Me.lblL1ICCMax.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblL1ICCMax.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblL1ICCMax.Location = New System.Drawing.Point(82, 15)
        Me.lblL1ICCMax.Name = "lblL1ICCMax"
        Me.lblL1ICCMax.Size = New System.Drawing.Size(38, 15)
        Me.lblL1ICCMax.TabIndex = 752
        Me.lblL1ICCMax.Text = "100 A"
        Me.lblL1ICCMax.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'lblL2ICCMax
        Me.lblL2ICCMax.AutoSize = True
        Me.lblL2ICCMax.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblL2ICCMax.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblL2ICCMax.Location = New System.Drawing.Point(83, 38)
        Me.lblL2ICCMax.Name = "lblL2ICCMax"
        Me.lblL2ICCMax.Size = New System.Drawing.Size(38, 15)
        Me.lblL2ICCMax.TabIndex = 754
        Me.lblL2ICCMax.Text = "100 A"
        Me.lblL2ICCMax.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'grpVinOVP
        Me.grpVinOVP.Controls.Add(Me.label)
        Me.grpVinOVP.Controls.Add(Me.Label42)
        Me.grpVinOVP.Controls.Add(Me.lblL1VinOVResp)
        Me.grpVinOVP.Controls.Add(Me.lblL2VinOVResp)
        Me.grpVinOVP.Controls.Add(Me.Label36)
        Me.grpVinOVP.Controls.Add(Me.Label38)
        Me.grpVinOVP.Controls.Add(Me.lblL1VinOVThr)
        Me.grpVinOVP.Controls.Add(Me.lblL2VinOVThr)
        Me.grpVinOVP.Location = New System.Drawing.Point(17, 358)
        Me.grpVinOVP.Name = "grpVinOVP"
        Me.grpVinOVP.Size = New System.Drawing.Size(199, 97)
        Me.grpVinOVP.TabIndex = 782
        Me.grpVinOVP.TabStop = False
        Me.grpVinOVP.Text = "Vin OVP"
        'label
        Me.label.AutoSize = True
        Me.label.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label.ForeColor = System.Drawing.SystemColors.ControlText
        Me.label.Location = New System.Drawing.Point(9, 70)
        Me.label.Name = "label"
        Me.label.Size = New System.Drawing.Size(113, 15)
        Me.label.TabIndex = 757
        Me.label.Text = "L2 OVP Response :"
        Me.label.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label42
        Me.Label42.AutoSize = True
        Me.Label42.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label42.Location = New System.Drawing.Point(8, 55)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(113, 15)
        Me.Label42.TabIndex = 755
        Me.Label42.Text = "L1 OVP Response :"
        Me.Label42.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'lblL1VinOVResp
        Me.lblL1VinOVResp.AutoSize = True
        Me.lblL1VinOVResp.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblL1VinOVResp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblL1VinOVResp.Location = New System.Drawing.Point(118, 55)
        Me.lblL1VinOVResp.Name = "lblL1VinOVResp"
        Me.lblL1VinOVResp.Size = New System.Drawing.Size(62, 15)
        Me.lblL1VinOVResp.TabIndex = 756
        Me.lblL1VinOVResp.Text = "Shutdown"
        Me.lblL1VinOVResp.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'lblL2VinOVResp
        Me.lblL2VinOVResp.AutoSize = True
        Me.lblL2VinOVResp.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblL2VinOVResp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblL2VinOVResp.Location = New System.Drawing.Point(119, 70)
        Me.lblL2VinOVResp.Name = "lblL2VinOVResp"
        Me.lblL2VinOVResp.Size = New System.Drawing.Size(62, 15)
        Me.lblL2VinOVResp.TabIndex = 758
        Me.lblL2VinOVResp.Text = "Shutdown"
        Me.lblL2VinOVResp.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label36
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label36.Location = New System.Drawing.Point(8, 37)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(112, 15)
        Me.Label36.TabIndex = 753
        Me.Label36.Text = "L2 OVP Threshold :"
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label38
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label38.Location = New System.Drawing.Point(8, 21)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(112, 15)
        Me.Label38.TabIndex = 751
        Me.Label38.Text = "L1 OVP Threshold :"
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'lblL1VinOVThr
        Me.lblL1VinOVThr.AutoSize = True
        Me.lblL1VinOVThr.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblL1VinOVThr.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblL1VinOVThr.Location = New System.Drawing.Point(117, 22)
        Me.lblL1VinOVThr.Name = "lblL1VinOVThr"
        Me.lblL1VinOVThr.Size = New System.Drawing.Size(42, 15)
        Me.lblL1VinOVThr.TabIndex = 752
        Me.lblL1VinOVThr.Text = "50 mV"
        Me.lblL1VinOVThr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'lblL2VinOVThr
        Me.lblL2VinOVThr.AutoSize = True
        Me.lblL2VinOVThr.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblL2VinOVThr.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblL2VinOVThr.Location = New System.Drawing.Point(117, 38)
        Me.lblL2VinOVThr.Name = "lblL2VinOVThr"
        Me.lblL2VinOVThr.Size = New System.Drawing.Size(42, 15)
        Me.lblL2VinOVThr.TabIndex = 754
        Me.lblL2VinOVThr.Text = "50 mV"
        Me.lblL2VinOVThr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'grpVinUVP
        Me.grpVinUVP.Controls.Add(Me.Label31)
        Me.grpVinUVP.Controls.Add(Me.Label34)
        Me.grpVinUVP.Controls.Add(Me.lblL1UVHighThr)
        Me.grpVinUVP.Controls.Add(Me.lblL2UVLowThr)
        Me.grpVinUVP.Controls.Add(Me.lblEnVinUVP)
        Me.grpVinUVP.Controls.Add(Me.Label41)
        Me.grpVinUVP.Controls.Add(Me.lblL1UVLowThr)
        Me.grpVinUVP.Controls.Add(Me.lblL2UVHighThr)
        Me.grpVinUVP.Controls.Add(Me.Label44)
        Me.grpVinUVP.Controls.Add(Me.Label45)
        Me.grpVinUVP.Location = New System.Drawing.Point(17, 227)
        Me.grpVinUVP.Name = "grpVinUVP"
        Me.grpVinUVP.Size = New System.Drawing.Size(199, 125)
        Me.grpVinUVP.TabIndex = 780
        Me.grpVinUVP.TabStop = False
        Me.grpVinUVP.Text = "Vin UVP"
        'Label31
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label31.Location = New System.Drawing.Point(13, 75)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(130, 15)
        Me.Label31.TabIndex = 767
        Me.Label31.Text = "L1 UV Low Threshold :"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label34
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label34.Location = New System.Drawing.Point(10, 56)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(133, 15)
        Me.Label34.TabIndex = 769
        Me.Label34.Text = "L2 UV High Threshold :"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'lblL1UVHighThr
        Me.lblL1UVHighThr.AutoSize = True
        Me.lblL1UVHighThr.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblL1UVHighThr.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblL1UVHighThr.Location = New System.Drawing.Point(140, 38)
        Me.lblL1UVHighThr.Name = "lblL1UVHighThr"
        Me.lblL1UVHighThr.Size = New System.Drawing.Size(31, 15)
        Me.lblL1UVHighThr.TabIndex = 766
        Me.lblL1UVHighThr.Text = "12 V"
        Me.lblL1UVHighThr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'lblL2UVLowThr
        Me.lblL2UVLowThr.AutoSize = True
        Me.lblL2UVLowThr.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblL2UVLowThr.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblL2UVLowThr.Location = New System.Drawing.Point(140, 94)
        Me.lblL2UVLowThr.Name = "lblL2UVLowThr"
        Me.lblL2UVLowThr.Size = New System.Drawing.Size(31, 15)
        Me.lblL2UVLowThr.TabIndex = 772
        Me.lblL2UVLowThr.Text = "12 V"
        Me.lblL2UVLowThr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'lblEnVinUVP
        Me.lblEnVinUVP.AutoSize = True
        Me.lblEnVinUVP.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEnVinUVP.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblEnVinUVP.Location = New System.Drawing.Point(127, 16)
        Me.lblEnVinUVP.Name = "lblEnVinUVP"
        Me.lblEnVinUVP.Size = New System.Drawing.Size(53, 15)
        Me.lblEnVinUVP.TabIndex = 764
        Me.lblEnVinUVP.Text = "Enabled"
        Me.lblEnVinUVP.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label41
        Me.Label41.AutoSize = True
        Me.Label41.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label41.Location = New System.Drawing.Point(13, 94)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(130, 15)
        Me.Label41.TabIndex = 771
        Me.Label41.Text = "L2 UV Low Threshold :"
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'lblL1UVLowThr
        Me.lblL1UVLowThr.AutoSize = True
        Me.lblL1UVLowThr.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblL1UVLowThr.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblL1UVLowThr.Location = New System.Drawing.Point(140, 75)
        Me.lblL1UVLowThr.Name = "lblL1UVLowThr"
        Me.lblL1UVLowThr.Size = New System.Drawing.Size(31, 15)
        Me.lblL1UVLowThr.TabIndex = 768
        Me.lblL1UVLowThr.Text = "12 V"
        Me.lblL1UVLowThr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'lblL2UVHighThr
        Me.lblL2UVHighThr.AutoSize = True
        Me.lblL2UVHighThr.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblL2UVHighThr.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblL2UVHighThr.Location = New System.Drawing.Point(140, 56)
        Me.lblL2UVHighThr.Name = "lblL2UVHighThr"
        Me.lblL2UVHighThr.Size = New System.Drawing.Size(31, 15)
        Me.lblL2UVHighThr.TabIndex = 770
        Me.lblL2UVHighThr.Text = "12 V"
        Me.lblL2UVHighThr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label44
        Me.Label44.AutoSize = True
        Me.Label44.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label44.Location = New System.Drawing.Point(64, 16)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(57, 15)
        Me.Label44.TabIndex = 763
        Me.Label44.Text = "Vin UVP :"
        Me.Label44.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label45
        Me.Label45.AutoSize = True
        Me.Label45.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label45.Location = New System.Drawing.Point(10, 38)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(133, 15)
        Me.Label45.TabIndex = 765
        Me.Label45.Text = "L1 UV High Threshold :"
        Me.Label45.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'grpOTP
        Me.grpOTP.Controls.Add(Me.Label35)
        Me.grpOTP.Controls.Add(Me.Label37)
        Me.grpOTP.Controls.Add(Me.lblL1OTP)
        Me.grpOTP.Controls.Add(Me.lblL2VRHOT)
        Me.grpOTP.Controls.Add(Me.lblTSENS2)
        Me.grpOTP.Controls.Add(Me.Label39)
        Me.grpOTP.Controls.Add(Me.lblL1VRHOT)
        Me.grpOTP.Controls.Add(Me.lblL2OTP)
        Me.grpOTP.Controls.Add(Me.Label29)
        Me.grpOTP.Controls.Add(Me.Label27)
        Me.grpOTP.Location = New System.Drawing.Point(284, 13)
        Me.grpOTP.Name = "grpOTP"
        Me.grpOTP.Size = New System.Drawing.Size(268, 79)
        Me.grpOTP.TabIndex = 779
        Me.grpOTP.TabStop = False
        Me.grpOTP.Text = "OTP"
        'Label35
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label35.Location = New System.Drawing.Point(136, 35)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(71, 15)
        Me.Label35.TabIndex = 767
        Me.Label35.Text = "L1 VRHOT :"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label37
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label37.Location = New System.Drawing.Point(20, 56)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(54, 15)
        Me.Label37.TabIndex = 769
        Me.Label37.Text = "L2 OTP :"
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'lblL1OTP
        Me.lblL1OTP.AutoSize = True
        Me.lblL1OTP.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblL1OTP.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblL1OTP.Location = New System.Drawing.Point(76, 36)
        Me.lblL1OTP.Name = "lblL1OTP"
        Me.lblL1OTP.Size = New System.Drawing.Size(32, 15)
        Me.lblL1OTP.TabIndex = 766
        Me.lblL1OTP.Text = "64 C"
        Me.lblL1OTP.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'lblL2VRHOT
        Me.lblL2VRHOT.AutoSize = True
        Me.lblL2VRHOT.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblL2VRHOT.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblL2VRHOT.Location = New System.Drawing.Point(207, 56)
        Me.lblL2VRHOT.Name = "lblL2VRHOT"
        Me.lblL2VRHOT.Size = New System.Drawing.Size(32, 15)
        Me.lblL2VRHOT.TabIndex = 772
        Me.lblL2VRHOT.Text = "64 C"
        Me.lblL2VRHOT.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'lblTSENS2
        Me.lblTSENS2.AutoSize = True
        Me.lblTSENS2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTSENS2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTSENS2.Location = New System.Drawing.Point(75, 16)
        Me.lblTSENS2.Name = "lblTSENS2"
        Me.lblTSENS2.Size = New System.Drawing.Size(53, 15)
        Me.lblTSENS2.TabIndex = 764
        Me.lblTSENS2.Text = "Enabled"
        Me.lblTSENS2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label39
        Me.Label39.AutoSize = True
        Me.Label39.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label39.Location = New System.Drawing.Point(136, 56)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(71, 15)
        Me.Label39.TabIndex = 771
        Me.Label39.Text = "L2 VRHOT :"
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'lblL1VRHOT
        Me.lblL1VRHOT.AutoSize = True
        Me.lblL1VRHOT.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblL1VRHOT.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblL1VRHOT.Location = New System.Drawing.Point(207, 35)
        Me.lblL1VRHOT.Name = "lblL1VRHOT"
        Me.lblL1VRHOT.Size = New System.Drawing.Size(32, 15)
        Me.lblL1VRHOT.TabIndex = 768
        Me.lblL1VRHOT.Text = "64 C"
        Me.lblL1VRHOT.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'lblL2OTP
        Me.lblL2OTP.AutoSize = True
        Me.lblL2OTP.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblL2OTP.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblL2OTP.Location = New System.Drawing.Point(75, 56)
        Me.lblL2OTP.Name = "lblL2OTP"
        Me.lblL2OTP.Size = New System.Drawing.Size(32, 15)
        Me.lblL2OTP.TabIndex = 770
        Me.lblL2OTP.Text = "64 C"
        Me.lblL2OTP.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label29
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label29.Location = New System.Drawing.Point(23, 16)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(52, 15)
        Me.Label29.TabIndex = 763
        Me.Label29.Text = "TSEN2 :"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label27
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label27.Location = New System.Drawing.Point(21, 35)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(54, 15)
        Me.Label27.TabIndex = 765
        Me.Label27.Text = "L1 OTP :"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'grpVoutOVP
        Me.grpVoutOVP.Controls.Add(Me.Label57)
        Me.grpVoutOVP.Controls.Add(Me.lblL1RelativeOVPThrEn)
        Me.grpVoutOVP.Controls.Add(Me.Label55)
        Me.grpVoutOVP.Controls.Add(Me.lblL2RelativeOVPThrEn)
        Me.grpVoutOVP.Controls.Add(Me.Label32)
        Me.grpVoutOVP.Controls.Add(Me.Label30)
        Me.grpVoutOVP.Controls.Add(Me.lblFixedOVPThr)
        Me.grpVoutOVP.Controls.Add(Me.lblL1OVPThr)
        Me.grpVoutOVP.Controls.Add(Me.Label33)
        Me.grpVoutOVP.Controls.Add(Me.lblL2OVPThr)
        Me.grpVoutOVP.Location = New System.Drawing.Point(17, 111)
        Me.grpVoutOVP.Name = "grpVoutOVP"
        Me.grpVoutOVP.Size = New System.Drawing.Size(199, 110)
        Me.grpVoutOVP.TabIndex = 778
        Me.grpVoutOVP.TabStop = False
        Me.grpVoutOVP.Text = "Vout OVP"
        'Label57
        Me.Label57.AutoSize = True
        Me.Label57.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label57.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label57.Location = New System.Drawing.Point(18, 16)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(119, 15)
        Me.Label57.TabIndex = 763
        Me.Label57.Text = "L1 Relative OVP Thr:"
        Me.Label57.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'lblL1RelativeOVPThrEn
        Me.lblL1RelativeOVPThrEn.AutoSize = True
        Me.lblL1RelativeOVPThrEn.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblL1RelativeOVPThrEn.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblL1RelativeOVPThrEn.Location = New System.Drawing.Point(134, 16)
        Me.lblL1RelativeOVPThrEn.Name = "lblL1RelativeOVPThrEn"
        Me.lblL1RelativeOVPThrEn.Size = New System.Drawing.Size(46, 15)
        Me.lblL1RelativeOVPThrEn.TabIndex = 764
        Me.lblL1RelativeOVPThrEn.Text = "Enable"
        Me.lblL1RelativeOVPThrEn.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label55
        Me.Label55.AutoSize = True
        Me.Label55.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label55.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label55.Location = New System.Drawing.Point(18, 34)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(119, 15)
        Me.Label55.TabIndex = 761
        Me.Label55.Text = "L2 Relative OVP Thr:"
        Me.Label55.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'lblL2RelativeOVPThrEn
        Me.lblL2RelativeOVPThrEn.AutoSize = True
        Me.lblL2RelativeOVPThrEn.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblL2RelativeOVPThrEn.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblL2RelativeOVPThrEn.Location = New System.Drawing.Point(134, 34)
        Me.lblL2RelativeOVPThrEn.Name = "lblL2RelativeOVPThrEn"
        Me.lblL2RelativeOVPThrEn.Size = New System.Drawing.Size(46, 15)
        Me.lblL2RelativeOVPThrEn.TabIndex = 762
        Me.lblL2RelativeOVPThrEn.Text = "Enable"
        Me.lblL2RelativeOVPThrEn.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label32
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label32.Location = New System.Drawing.Point(25, 71)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(112, 15)
        Me.Label32.TabIndex = 757
        Me.Label32.Text = "L2 OVP Threshold :"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label30
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label30.Location = New System.Drawing.Point(25, 52)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(112, 15)
        Me.Label30.TabIndex = 755
        Me.Label30.Text = "L1 OVP Threshold :"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'lblFixedOVPThr
        Me.lblFixedOVPThr.AutoSize = True
        Me.lblFixedOVPThr.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFixedOVPThr.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFixedOVPThr.Location = New System.Drawing.Point(134, 91)
        Me.lblFixedOVPThr.Name = "lblFixedOVPThr"
        Me.lblFixedOVPThr.Size = New System.Drawing.Size(42, 15)
        Me.lblFixedOVPThr.TabIndex = 760
        Me.lblFixedOVPThr.Text = "50 mV"
        Me.lblFixedOVPThr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'lblL1OVPThr
        Me.lblL1OVPThr.AutoSize = True
        Me.lblL1OVPThr.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblL1OVPThr.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblL1OVPThr.Location = New System.Drawing.Point(134, 52)
        Me.lblL1OVPThr.Name = "lblL1OVPThr"
        Me.lblL1OVPThr.Size = New System.Drawing.Size(42, 15)
        Me.lblL1OVPThr.TabIndex = 756
        Me.lblL1OVPThr.Text = "50 mV"
        Me.lblL1OVPThr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label33
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label33.Location = New System.Drawing.Point(9, 91)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(128, 15)
        Me.Label33.TabIndex = 759
        Me.Label33.Text = "Fixed OVP Threshold :"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'lblL2OVPThr
        Me.lblL2OVPThr.AutoSize = True
        Me.lblL2OVPThr.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblL2OVPThr.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblL2OVPThr.Location = New System.Drawing.Point(134, 71)
        Me.lblL2OVPThr.Name = "lblL2OVPThr"
        Me.lblL2OVPThr.Size = New System.Drawing.Size(42, 15)
        Me.lblL2OVPThr.TabIndex = 758
        Me.lblL2OVPThr.Text = "50 mV"
        Me.lblL2OVPThr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'grpVoutUVP
        Me.grpVoutUVP.Controls.Add(Me.Label54)
        Me.grpVoutUVP.Controls.Add(Me.lblL1RelativeUVPThrEn)
        Me.grpVoutUVP.Controls.Add(Me.Label60)
        Me.grpVoutUVP.Controls.Add(Me.lblL2RelativeUVPThrEn)
        Me.grpVoutUVP.Controls.Add(Me.Label28)
        Me.grpVoutUVP.Controls.Add(Me.Label26)
        Me.grpVoutUVP.Controls.Add(Me.lblL1UVPThr)
        Me.grpVoutUVP.Controls.Add(Me.lblL2UVPThr)
        Me.grpVoutUVP.Location = New System.Drawing.Point(18, 13)
        Me.grpVoutUVP.Name = "grpVoutUVP"
        Me.grpVoutUVP.Size = New System.Drawing.Size(198, 92)
        Me.grpVoutUVP.TabIndex = 777
        Me.grpVoutUVP.TabStop = False
        Me.grpVoutUVP.Text = "Vout UVP"
        'Label54
        Me.Label54.AutoSize = True
        Me.Label54.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label54.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label54.Location = New System.Drawing.Point(10, 16)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(119, 15)
        Me.Label54.TabIndex = 767
        Me.Label54.Text = "L1 Relative UVP Thr:"
        Me.Label54.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'lblL1RelativeUVPThrEn
        Me.lblL1RelativeUVPThrEn.AutoSize = True
        Me.lblL1RelativeUVPThrEn.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblL1RelativeUVPThrEn.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblL1RelativeUVPThrEn.Location = New System.Drawing.Point(126, 16)
        Me.lblL1RelativeUVPThrEn.Name = "lblL1RelativeUVPThrEn"
        Me.lblL1RelativeUVPThrEn.Size = New System.Drawing.Size(46, 15)
        Me.lblL1RelativeUVPThrEn.TabIndex = 768
        Me.lblL1RelativeUVPThrEn.Text = "Enable"
        Me.lblL1RelativeUVPThrEn.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label60
        Me.Label60.AutoSize = True
        Me.Label60.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label60.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label60.Location = New System.Drawing.Point(10, 33)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(119, 15)
        Me.Label60.TabIndex = 765
        Me.Label60.Text = "L2 Relative UVP Thr:"
        Me.Label60.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'lblL2RelativeUVPThrEn
        Me.lblL2RelativeUVPThrEn.AutoSize = True
        Me.lblL2RelativeUVPThrEn.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblL2RelativeUVPThrEn.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblL2RelativeUVPThrEn.Location = New System.Drawing.Point(126, 33)
        Me.lblL2RelativeUVPThrEn.Name = "lblL2RelativeUVPThrEn"
        Me.lblL2RelativeUVPThrEn.Size = New System.Drawing.Size(46, 15)
        Me.lblL2RelativeUVPThrEn.TabIndex = 766
        Me.lblL2RelativeUVPThrEn.Text = "Enable"
        Me.lblL2RelativeUVPThrEn.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label28
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label28.Location = New System.Drawing.Point(17, 68)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(112, 15)
        Me.Label28.TabIndex = 753
        Me.Label28.Text = "L2 UVP Threshold :"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label26
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label26.Location = New System.Drawing.Point(17, 50)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(112, 15)
        Me.Label26.TabIndex = 751
        Me.Label26.Text = "L1 UVP Threshold :"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'lblL1UVPThr
        Me.lblL1UVPThr.AutoSize = True
        Me.lblL1UVPThr.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblL1UVPThr.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblL1UVPThr.Location = New System.Drawing.Point(126, 51)
        Me.lblL1UVPThr.Name = "lblL1UVPThr"
        Me.lblL1UVPThr.Size = New System.Drawing.Size(42, 15)
        Me.lblL1UVPThr.TabIndex = 752
        Me.lblL1UVPThr.Text = "50 mV"
        Me.lblL1UVPThr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'lblL2UVPThr
        Me.lblL2UVPThr.AutoSize = True
        Me.lblL2UVPThr.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblL2UVPThr.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblL2UVPThr.Location = New System.Drawing.Point(126, 69)
        Me.lblL2UVPThr.Name = "lblL2UVPThr"
        Me.lblL2UVPThr.Size = New System.Drawing.Size(42, 15)
        Me.lblL2UVPThr.TabIndex = 754
        Me.lblL2UVPThr.Text = "50 mV"
        Me.lblL2UVPThr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'tabVoutUVPOVP
        Me.tabVoutUVPOVP.Controls.Add(Me.picHelpProtectionVoutUVPOVP)
        Me.tabVoutUVPOVP.Controls.Add(Me.GroupBox8)
        Me.tabVoutUVPOVP.Controls.Add(Me.GroupBox1)
        Me.tabVoutUVPOVP.Location = New System.Drawing.Point(4, 22)
        Me.tabVoutUVPOVP.Name = "tabVoutUVPOVP"
        Me.tabVoutUVPOVP.Padding = New System.Windows.Forms.Padding(3)
        Me.tabVoutUVPOVP.Size = New System.Drawing.Size(602, 501)
        Me.tabVoutUVPOVP.TabIndex = 0
        Me.tabVoutUVPOVP.Text = "Vout UVP/OVP"
        Me.tabVoutUVPOVP.UseVisualStyleBackColor = True
        'picHelpProtectionVoutUVPOVP
        Me.picHelpProtectionVoutUVPOVP.Image = CType(resources.GetObject("picHelpProtectionVoutUVPOVP.Image"), System.Drawing.Image)
        Me.picHelpProtectionVoutUVPOVP.Location = New System.Drawing.Point(571, 469)
        Me.picHelpProtectionVoutUVPOVP.Name = "picHelpProtectionVoutUVPOVP"
        Me.picHelpProtectionVoutUVPOVP.Size = New System.Drawing.Size(31, 32)
        Me.picHelpProtectionVoutUVPOVP.TabIndex = 1122
        Me.picHelpProtectionVoutUVPOVP.TabStop = False
        Me.picHelpProtectionVoutUVPOVP.Tag = ""
        'GroupBox8
        Me.GroupBox8.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox8.Controls.Add(Me.picLoop2UvpThreshold)
        Me.GroupBox8.Controls.Add(Me.picLoop1UvpThreshold)
        Me.GroupBox8.Controls.Add(Me.picLoop2RelativeUVPThrEn)
        Me.GroupBox8.Controls.Add(Me.picLoop1RelativeUVPThrEn)
        Me.GroupBox8.Controls.Add(Me.cboLoop2RelativeUVPThrEn)
        Me.GroupBox8.Controls.Add(Me.cboLoop1RelativeUVPThrEn)
        Me.GroupBox8.Controls.Add(Me.Label52)
        Me.GroupBox8.Controls.Add(Me.Label18)
        Me.GroupBox8.Controls.Add(Me.Label17)
        Me.GroupBox8.Controls.Add(Me.cboLoop2UvpThreshold)
        Me.GroupBox8.Controls.Add(Me.cboLoop1UvpThreshold)
        Me.GroupBox8.Controls.Add(Me.Label11)
        Me.GroupBox8.Controls.Add(Me.grpUvpAcLoad)
        Me.GroupBox8.Controls.Add(Me.GroupBox10)
        Me.GroupBox8.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(292, 458)
        Me.GroupBox8.TabIndex = 804
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Under Voltage Protection"
        'picLoop2UvpThreshold
        Me.picLoop2UvpThreshold.Image = CType(resources.GetObject("picLoop2UvpThreshold.Image"), System.Drawing.Image)
        Me.picLoop2UvpThreshold.Location = New System.Drawing.Point(271, 60)
        Me.picLoop2UvpThreshold.Name = "picLoop2UvpThreshold"
        Me.picLoop2UvpThreshold.Size = New System.Drawing.Size(17, 15)
        Me.picLoop2UvpThreshold.TabIndex = 1135
        Me.picLoop2UvpThreshold.TabStop = False
        Me.picLoop2UvpThreshold.Visible = False
        'picLoop1UvpThreshold
        Me.picLoop1UvpThreshold.Image = CType(resources.GetObject("picLoop1UvpThreshold.Image"), System.Drawing.Image)
        Me.picLoop1UvpThreshold.Location = New System.Drawing.Point(181, 60)
        Me.picLoop1UvpThreshold.Name = "picLoop1UvpThreshold"
        Me.picLoop1UvpThreshold.Size = New System.Drawing.Size(17, 15)
        Me.picLoop1UvpThreshold.TabIndex = 1134
        Me.picLoop1UvpThreshold.TabStop = False
        Me.picLoop1UvpThreshold.Visible = False
        'picLoop2RelativeUVPThrEn
        Me.picLoop2RelativeUVPThrEn.Image = CType(resources.GetObject("picLoop2RelativeUVPThrEn.Image"), System.Drawing.Image)
        Me.picLoop2RelativeUVPThrEn.Location = New System.Drawing.Point(271, 35)
        Me.picLoop2RelativeUVPThrEn.Name = "picLoop2RelativeUVPThrEn"
        Me.picLoop2RelativeUVPThrEn.Size = New System.Drawing.Size(17, 15)
        Me.picLoop2RelativeUVPThrEn.TabIndex = 1133
        Me.picLoop2RelativeUVPThrEn.TabStop = False
        Me.picLoop2RelativeUVPThrEn.Visible = False
        'picLoop1RelativeUVPThrEn
        Me.picLoop1RelativeUVPThrEn.Image = CType(resources.GetObject("picLoop1RelativeUVPThrEn.Image"), System.Drawing.Image)
        Me.picLoop1RelativeUVPThrEn.Location = New System.Drawing.Point(181, 35)
        Me.picLoop1RelativeUVPThrEn.Name = "picLoop1RelativeUVPThrEn"
        Me.picLoop1RelativeUVPThrEn.Size = New System.Drawing.Size(17, 15)
        Me.picLoop1RelativeUVPThrEn.TabIndex = 1132
        Me.picLoop1RelativeUVPThrEn.TabStop = False
        Me.picLoop1RelativeUVPThrEn.Visible = False
        'cboLoop2RelativeUVPThrEn
        Me.cboLoop2RelativeUVPThrEn.BackColor = System.Drawing.Color.White
        Me.cboLoop2RelativeUVPThrEn.FormattingEnabled = True
        Me.cboLoop2RelativeUVPThrEn.Items.AddRange(New Object() {"Disable", "Enable"})
        Me.cboLoop2RelativeUVPThrEn.Location = New System.Drawing.Point(202, 31)
        Me.cboLoop2RelativeUVPThrEn.Name = "cboLoop2RelativeUVPThrEn"
        Me.cboLoop2RelativeUVPThrEn.Size = New System.Drawing.Size(63, 21)
        Me.cboLoop2RelativeUVPThrEn.TabIndex = 793
        'cboLoop1RelativeUVPThrEn
        Me.cboLoop1RelativeUVPThrEn.BackColor = System.Drawing.Color.White
        Me.cboLoop1RelativeUVPThrEn.FormattingEnabled = True
        Me.cboLoop1RelativeUVPThrEn.Items.AddRange(New Object() {"Disable", "Enable"})
        Me.cboLoop1RelativeUVPThrEn.Location = New System.Drawing.Point(112, 31)
        Me.cboLoop1RelativeUVPThrEn.Name = "cboLoop1RelativeUVPThrEn"
        Me.cboLoop1RelativeUVPThrEn.Size = New System.Drawing.Size(63, 21)
        Me.cboLoop1RelativeUVPThrEn.TabIndex = 792
        'Label52
        Me.Label52.AutoSize = True
        Me.Label52.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label52.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label52.Location = New System.Drawing.Point(7, 35)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(99, 15)
        Me.Label52.TabIndex = 791
        Me.Label52.Text = "Relative UVP Thr" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.Label52.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label18
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label18.Location = New System.Drawing.Point(211, 16)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(45, 15)
        Me.Label18.TabIndex = 785
        Me.Label18.Text = "Loop 2"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label17
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label17.Location = New System.Drawing.Point(125, 16)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(45, 15)
        Me.Label17.TabIndex = 784
        Me.Label17.Text = "Loop 1"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'cboLoop2UvpThreshold
        Me.cboLoop2UvpThreshold.BackColor = System.Drawing.Color.White
        Me.cboLoop2UvpThreshold.FormattingEnabled = True
        Me.cboLoop2UvpThreshold.Items.AddRange(New Object() {"50 mV", "100 mV", "150 mV", "200 mV", "250 mV", "300 mV", "350 mV", "400 mV"})
        Me.cboLoop2UvpThreshold.Location = New System.Drawing.Point(202, 58)
        Me.cboLoop2UvpThreshold.Name = "cboLoop2UvpThreshold"
        Me.cboLoop2UvpThreshold.Size = New System.Drawing.Size(63, 21)
        Me.cboLoop2UvpThreshold.TabIndex = 784
        'cboLoop1UvpThreshold
        Me.cboLoop1UvpThreshold.BackColor = System.Drawing.Color.White
        Me.cboLoop1UvpThreshold.FormattingEnabled = True
        Me.cboLoop1UvpThreshold.Items.AddRange(New Object() {"50 mV", "100 mV", "150 mV", "200 mV", "250 mV", "300 mV", "350 mV", "400 mV"})
        Me.cboLoop1UvpThreshold.Location = New System.Drawing.Point(112, 58)
        Me.cboLoop1UvpThreshold.Name = "cboLoop1UvpThreshold"
        Me.cboLoop1UvpThreshold.Size = New System.Drawing.Size(63, 21)
        Me.cboLoop1UvpThreshold.TabIndex = 789
        'Label11
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(17, 60)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(89, 15)
        Me.Label11.TabIndex = 790
        Me.Label11.Text = "UVP Threshold"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'grpUvpAcLoad
        Me.grpUvpAcLoad.BackColor = System.Drawing.Color.White
        Me.grpUvpAcLoad.BackgroundImage = CType(resources.GetObject("grpUvpAcLoad.BackgroundImage"), System.Drawing.Image)
        Me.grpUvpAcLoad.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.grpUvpAcLoad.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpUvpAcLoad.ForeColor = System.Drawing.Color.Blue
        Me.grpUvpAcLoad.Location = New System.Drawing.Point(12, 286)
        Me.grpUvpAcLoad.Name = "grpUvpAcLoad"
        Me.grpUvpAcLoad.Size = New System.Drawing.Size(252, 163)
        Me.grpUvpAcLoad.TabIndex = 780
        Me.grpUvpAcLoad.TabStop = False
        Me.grpUvpAcLoad.Text = "AC Load"
        'GroupBox10
        Me.GroupBox10.BackColor = System.Drawing.Color.White
        Me.GroupBox10.BackgroundImage = My.Resources.Resources.UVP_DVID
        Me.GroupBox10.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.GroupBox10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox10.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox10.Location = New System.Drawing.Point(12, 108)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(252, 160)
        Me.GroupBox10.TabIndex = 779
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "Startup && DVID"
        'GroupBox1
        Me.GroupBox1.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox1.Controls.Add(Me.picFixedOVPThreshold)
        Me.GroupBox1.Controls.Add(Me.picLoop2OvpThreshold)
        Me.GroupBox1.Controls.Add(Me.picLoop1OvpThreshold)
        Me.GroupBox1.Controls.Add(Me.picLoop2RelativeOVPThrEn)
        Me.GroupBox1.Controls.Add(Me.picLoop1RelativeOVPThrEn)
        Me.GroupBox1.Controls.Add(Me.cboLoop2RelativeOVPThrEn)
        Me.GroupBox1.Controls.Add(Me.cboLoop1RelativeOVPThrEn)
        Me.GroupBox1.Controls.Add(Me.Label53)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.cboLoop2OvpThreshold)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.cboFixedOVPThreshold)
        Me.GroupBox1.Controls.Add(Me.GroupBox7)
        Me.GroupBox1.Controls.Add(Me.lblHsMosfet)
        Me.GroupBox1.Controls.Add(Me.GroupBox6)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.cboLoop1OvpThreshold)
        Me.GroupBox1.Location = New System.Drawing.Point(307, 6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(292, 458)
        Me.GroupBox1.TabIndex = 803
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Over Voltage Protection"
        'picFixedOVPThreshold
        Me.picFixedOVPThreshold.Image = CType(resources.GetObject("picFixedOVPThreshold.Image"), System.Drawing.Image)
        Me.picFixedOVPThreshold.Location = New System.Drawing.Point(233, 87)
        Me.picFixedOVPThreshold.Name = "picFixedOVPThreshold"
        Me.picFixedOVPThreshold.Size = New System.Drawing.Size(17, 15)
        Me.picFixedOVPThreshold.TabIndex = 1138
        Me.picFixedOVPThreshold.TabStop = False
        Me.picFixedOVPThreshold.Visible = False
        'picLoop2OvpThreshold
        Me.picLoop2OvpThreshold.Image = CType(resources.GetObject("picLoop2OvpThreshold.Image"), System.Drawing.Image)
        Me.picLoop2OvpThreshold.Location = New System.Drawing.Point(275, 60)
        Me.picLoop2OvpThreshold.Name = "picLoop2OvpThreshold"
        Me.picLoop2OvpThreshold.Size = New System.Drawing.Size(17, 15)
        Me.picLoop2OvpThreshold.TabIndex = 1137
        Me.picLoop2OvpThreshold.TabStop = False
        Me.picLoop2OvpThreshold.Visible = False
        'picLoop1OvpThreshold
        Me.picLoop1OvpThreshold.Image = CType(resources.GetObject("picLoop1OvpThreshold.Image"), System.Drawing.Image)
        Me.picLoop1OvpThreshold.Location = New System.Drawing.Point(185, 60)
        Me.picLoop1OvpThreshold.Name = "picLoop1OvpThreshold"
        Me.picLoop1OvpThreshold.Size = New System.Drawing.Size(17, 15)
        Me.picLoop1OvpThreshold.TabIndex = 1136
        Me.picLoop1OvpThreshold.TabStop = False
        Me.picLoop1OvpThreshold.Visible = False
        'picLoop2RelativeOVPThrEn
        Me.picLoop2RelativeOVPThrEn.Image = CType(resources.GetObject("picLoop2RelativeOVPThrEn.Image"), System.Drawing.Image)
        Me.picLoop2RelativeOVPThrEn.Location = New System.Drawing.Point(275, 35)
        Me.picLoop2RelativeOVPThrEn.Name = "picLoop2RelativeOVPThrEn"
        Me.picLoop2RelativeOVPThrEn.Size = New System.Drawing.Size(17, 15)
        Me.picLoop2RelativeOVPThrEn.TabIndex = 1135
        Me.picLoop2RelativeOVPThrEn.TabStop = False
        Me.picLoop2RelativeOVPThrEn.Visible = False
        'picLoop1RelativeOVPThrEn
        Me.picLoop1RelativeOVPThrEn.Image = CType(resources.GetObject("picLoop1RelativeOVPThrEn.Image"), System.Drawing.Image)
        Me.picLoop1RelativeOVPThrEn.Location = New System.Drawing.Point(185, 35)
        Me.picLoop1RelativeOVPThrEn.Name = "picLoop1RelativeOVPThrEn"
        Me.picLoop1RelativeOVPThrEn.Size = New System.Drawing.Size(17, 15)
        Me.picLoop1RelativeOVPThrEn.TabIndex = 1134
        Me.picLoop1RelativeOVPThrEn.TabStop = False
        Me.picLoop1RelativeOVPThrEn.Visible = False
        'cboLoop2RelativeOVPThrEn
        Me.cboLoop2RelativeOVPThrEn.BackColor = System.Drawing.Color.White
        Me.cboLoop2RelativeOVPThrEn.FormattingEnabled = True
        Me.cboLoop2RelativeOVPThrEn.Items.AddRange(New Object() {"Disable", "Enable"})
        Me.cboLoop2RelativeOVPThrEn.Location = New System.Drawing.Point(206, 31)
        Me.cboLoop2RelativeOVPThrEn.Name = "cboLoop2RelativeOVPThrEn"
        Me.cboLoop2RelativeOVPThrEn.Size = New System.Drawing.Size(63, 21)
        Me.cboLoop2RelativeOVPThrEn.TabIndex = 796
        'cboLoop1RelativeOVPThrEn
        Me.cboLoop1RelativeOVPThrEn.BackColor = System.Drawing.Color.White
        Me.cboLoop1RelativeOVPThrEn.FormattingEnabled = True
        Me.cboLoop1RelativeOVPThrEn.Items.AddRange(New Object() {"Disable", "Enable"})
        Me.cboLoop1RelativeOVPThrEn.Location = New System.Drawing.Point(116, 31)
        Me.cboLoop1RelativeOVPThrEn.Name = "cboLoop1RelativeOVPThrEn"
        Me.cboLoop1RelativeOVPThrEn.Size = New System.Drawing.Size(63, 21)
        Me.cboLoop1RelativeOVPThrEn.TabIndex = 795
        'Label53
        Me.Label53.AutoSize = True
        Me.Label53.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label53.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label53.Location = New System.Drawing.Point(11, 35)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(99, 15)
        Me.Label53.TabIndex = 794
        Me.Label53.Text = "Relative OVP Thr" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.Label53.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label8
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(214, 16)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(45, 15)
        Me.Label8.TabIndex = 783
        Me.Label8.Text = "Loop 2"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'cboLoop2OvpThreshold
        Me.cboLoop2OvpThreshold.BackColor = System.Drawing.Color.White
        Me.cboLoop2OvpThreshold.FormattingEnabled = True
        Me.cboLoop2OvpThreshold.Items.AddRange(New Object() {"50 mV", "100 mV", "150 mV", "200 mV", "250 mV", "300 mV", "350 mV", "400 mV"})
        Me.cboLoop2OvpThreshold.Location = New System.Drawing.Point(206, 58)
        Me.cboLoop2OvpThreshold.Name = "cboLoop2OvpThreshold"
        Me.cboLoop2OvpThreshold.Size = New System.Drawing.Size(63, 21)
        Me.cboLoop2OvpThreshold.TabIndex = 782
        'Label7
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(124, 16)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(45, 15)
        Me.Label7.TabIndex = 781
        Me.Label7.Text = "Loop 1"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'cboFixedOVPThreshold
        Me.cboFixedOVPThreshold.BackColor = System.Drawing.Color.White
        Me.cboFixedOVPThreshold.FormattingEnabled = True
        Me.cboFixedOVPThreshold.Items.AddRange(New Object() {"2.600 V", "1.200 V", "1.275 V", "1.350 V"})
        Me.cboFixedOVPThreshold.Location = New System.Drawing.Point(164, 84)
        Me.cboFixedOVPThreshold.Name = "cboFixedOVPThreshold"
        Me.cboFixedOVPThreshold.Size = New System.Drawing.Size(63, 21)
        Me.cboFixedOVPThreshold.TabIndex = 749
        'GroupBox7
        Me.GroupBox7.BackColor = System.Drawing.Color.White
        Me.GroupBox7.BackgroundImage = My.Resources.Resources.OVP_GT_1V
        Me.GroupBox7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.GroupBox7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox7.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox7.Location = New System.Drawing.Point(12, 286)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(252, 163)
        Me.GroupBox7.TabIndex = 780
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Vboot > 1V"
        'lblHsMosfet
        Me.lblHsMosfet.AutoSize = True
        Me.lblHsMosfet.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHsMosfet.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblHsMosfet.Location = New System.Drawing.Point(40, 86)
        Me.lblHsMosfet.Name = "lblHsMosfet"
        Me.lblHsMosfet.Size = New System.Drawing.Size(122, 15)
        Me.lblHsMosfet.TabIndex = 750
        Me.lblHsMosfet.Text = "Fixed OVP Threshold"
        Me.lblHsMosfet.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'GroupBox6
        Me.GroupBox6.BackColor = System.Drawing.Color.White
        Me.GroupBox6.BackgroundImage = My.Resources.Resources.OVP_LT_1V
        Me.GroupBox6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.GroupBox6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox6.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox6.Location = New System.Drawing.Point(12, 108)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(252, 160)
        Me.GroupBox6.TabIndex = 779
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Vboot < 1V"
        'Label5
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(21, 59)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(89, 15)
        Me.Label5.TabIndex = 772
        Me.Label5.Text = "OVP Threshold"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'cboLoop1OvpThreshold
        Me.cboLoop1OvpThreshold.BackColor = System.Drawing.Color.White
        Me.cboLoop1OvpThreshold.FormattingEnabled = True
        Me.cboLoop1OvpThreshold.Items.AddRange(New Object() {"50 mV", "100 mV", "150 mV", "200 mV", "250 mV", "300 mV", "350 mV", "400 mV"})
        Me.cboLoop1OvpThreshold.Location = New System.Drawing.Point(116, 58)
        Me.cboLoop1OvpThreshold.Name = "cboLoop1OvpThreshold"
        Me.cboLoop1OvpThreshold.Size = New System.Drawing.Size(63, 21)
        Me.cboLoop1OvpThreshold.TabIndex = 771
        'tabVinOVPUVP
        Me.tabVinOVPUVP.BackColor = System.Drawing.SystemColors.Control
        Me.tabVinOVPUVP.Controls.Add(Me.picHelpProtectionVinOVPUVP)
        Me.tabVinOVPUVP.Controls.Add(Me.grpLoop2Vin)
        Me.tabVinOVPUVP.Controls.Add(Me.grpLoop1Vin)
        Me.tabVinOVPUVP.Controls.Add(Me.chkVinEnableUVP)
        Me.tabVinOVPUVP.Controls.Add(Me.PictureBox2)
        Me.tabVinOVPUVP.Location = New System.Drawing.Point(4, 22)
        Me.tabVinOVPUVP.Name = "tabVinOVPUVP"
        Me.tabVinOVPUVP.Padding = New System.Windows.Forms.Padding(3)
        Me.tabVinOVPUVP.Size = New System.Drawing.Size(602, 501)
        Me.tabVinOVPUVP.TabIndex = 3
        Me.tabVinOVPUVP.Text = "Vin OVP/UVP"
        'picHelpProtectionVinOVPUVP
        Me.picHelpProtectionVinOVPUVP.Image = CType(resources.GetObject("picHelpProtectionVinOVPUVP.Image"), System.Drawing.Image)
        Me.picHelpProtectionVinOVPUVP.Location = New System.Drawing.Point(571, 469)
        Me.picHelpProtectionVinOVPUVP.Name = "picHelpProtectionVinOVPUVP"
        Me.picHelpProtectionVinOVPUVP.Size = New System.Drawing.Size(31, 32)
        Me.picHelpProtectionVinOVPUVP.TabIndex = 1123
        Me.picHelpProtectionVinOVPUVP.TabStop = False
        Me.picHelpProtectionVinOVPUVP.Tag = ""
        'grpLoop2Vin
        Me.grpLoop2Vin.BackColor = System.Drawing.Color.White
        Me.grpLoop2Vin.Controls.Add(Me.picVin2UVWarnLimit)
        Me.grpLoop2Vin.Controls.Add(Me.lblVin2UVWarnLimit)
        Me.grpLoop2Vin.Controls.Add(Me.trkVin2UVWarnLimit)
        Me.grpLoop2Vin.Controls.Add(Me.picVin2OVResponse)
        Me.grpLoop2Vin.Controls.Add(Me.picVin2Off)
        Me.grpLoop2Vin.Controls.Add(Me.picVin2On)
        Me.grpLoop2Vin.Controls.Add(Me.picVin2OVFaultLimit)
        Me.grpLoop2Vin.Controls.Add(Me.cboVin2OVResponse)
        Me.grpLoop2Vin.Controls.Add(Me.lblVin2OVFaultResponse)
        Me.grpLoop2Vin.Controls.Add(Me.lblVin2OVFaultLimit)
        Me.grpLoop2Vin.Controls.Add(Me.trkVin2OVFaultLimit)
        Me.grpLoop2Vin.Controls.Add(Me.lblVin2On)
        Me.grpLoop2Vin.Controls.Add(Me.lblVin2Off)
        Me.grpLoop2Vin.Controls.Add(Me.trkVin2On)
        Me.grpLoop2Vin.Controls.Add(Me.trkVin2Off)
        Me.grpLoop2Vin.Location = New System.Drawing.Point(304, 247)
        Me.grpLoop2Vin.Name = "grpLoop2Vin"
        Me.grpLoop2Vin.Size = New System.Drawing.Size(290, 248)
        Me.grpLoop2Vin.TabIndex = 814
        Me.grpLoop2Vin.TabStop = False
        Me.grpLoop2Vin.Text = "Loop 2"
        'picVin2UVWarnLimit
        Me.picVin2UVWarnLimit.BackColor = System.Drawing.Color.Transparent
        Me.picVin2UVWarnLimit.Image = CType(resources.GetObject("picVin2UVWarnLimit.Image"), System.Drawing.Image)
        Me.picVin2UVWarnLimit.Location = New System.Drawing.Point(242, 127)
        Me.picVin2UVWarnLimit.Name = "picVin2UVWarnLimit"
        Me.picVin2UVWarnLimit.Size = New System.Drawing.Size(17, 15)
        Me.picVin2UVWarnLimit.TabIndex = 1142
        Me.picVin2UVWarnLimit.TabStop = False
        Me.picVin2UVWarnLimit.Visible = False
        'lblVin2UVWarnLimit
        Me.lblVin2UVWarnLimit.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblVin2UVWarnLimit.AutoSize = True
        Me.lblVin2UVWarnLimit.BackColor = System.Drawing.Color.Transparent
        Me.lblVin2UVWarnLimit.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVin2UVWarnLimit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblVin2UVWarnLimit.Location = New System.Drawing.Point(28, 127)
        Me.lblVin2UVWarnLimit.Name = "lblVin2UVWarnLimit"
        Me.lblVin2UVWarnLimit.Size = New System.Drawing.Size(208, 15)
        Me.lblVin2UVWarnLimit.TabIndex = 1141
        Me.lblVin2UVWarnLimit.Text = "UV Set Warning Threshold : 12.000 V"
        Me.lblVin2UVWarnLimit.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'trkVin2UVWarnLimit
        Me.trkVin2UVWarnLimit.AutoSize = False
        Me.trkVin2UVWarnLimit.BackColor = System.Drawing.Color.Goldenrod
        Me.trkVin2UVWarnLimit.Location = New System.Drawing.Point(24, 106)
        Me.trkVin2UVWarnLimit.Maximum = 1023
        Me.trkVin2UVWarnLimit.Name = "trkVin2UVWarnLimit"
        Me.trkVin2UVWarnLimit.Size = New System.Drawing.Size(242, 40)
        Me.trkVin2UVWarnLimit.TabIndex = 1140
        Me.trkVin2UVWarnLimit.TickStyle = System.Windows.Forms.TickStyle.None
        Me.trkVin2UVWarnLimit.Value = 53
        'picVin2OVResponse
        Me.picVin2OVResponse.BackColor = System.Drawing.Color.Transparent
        Me.picVin2OVResponse.Image = CType(resources.GetObject("picVin2OVResponse.Image"), System.Drawing.Image)
        Me.picVin2OVResponse.Location = New System.Drawing.Point(249, 26)
        Me.picVin2OVResponse.Name = "picVin2OVResponse"
        Me.picVin2OVResponse.Size = New System.Drawing.Size(17, 15)
        Me.picVin2OVResponse.TabIndex = 1134
        Me.picVin2OVResponse.TabStop = False
        Me.picVin2OVResponse.Visible = False
        'picVin2Off
        Me.picVin2Off.Image = CType(resources.GetObject("picVin2Off.Image"), System.Drawing.Image)
        Me.picVin2Off.Location = New System.Drawing.Point(240, 218)
        Me.picVin2Off.Name = "picVin2Off"
        Me.picVin2Off.Size = New System.Drawing.Size(17, 15)
        Me.picVin2Off.TabIndex = 1136
        Me.picVin2Off.TabStop = False
        Me.picVin2Off.Visible = False
        'picVin2On
        Me.picVin2On.BackColor = System.Drawing.Color.Transparent
        Me.picVin2On.Image = CType(resources.GetObject("picVin2On.Image"), System.Drawing.Image)
        Me.picVin2On.Location = New System.Drawing.Point(240, 173)
        Me.picVin2On.Name = "picVin2On"
        Me.picVin2On.Size = New System.Drawing.Size(17, 15)
        Me.picVin2On.TabIndex = 1135
        Me.picVin2On.TabStop = False
        Me.picVin2On.Visible = False
        'picVin2OVFaultLimit
        Me.picVin2OVFaultLimit.BackColor = System.Drawing.Color.Transparent
        Me.picVin2OVFaultLimit.Image = CType(resources.GetObject("picVin2OVFaultLimit.Image"), System.Drawing.Image)
        Me.picVin2OVFaultLimit.Location = New System.Drawing.Point(240, 75)
        Me.picVin2OVFaultLimit.Name = "picVin2OVFaultLimit"
        Me.picVin2OVFaultLimit.Size = New System.Drawing.Size(17, 15)
        Me.picVin2OVFaultLimit.TabIndex = 1134
        Me.picVin2OVFaultLimit.TabStop = False
        Me.picVin2OVFaultLimit.Visible = False
        'cboVin2OVResponse
        Me.cboVin2OVResponse.FormattingEnabled = True
        Me.cboVin2OVResponse.Items.AddRange(New Object() {"Ignore", "Shutdown"})
        Me.cboVin2OVResponse.Location = New System.Drawing.Point(165, 26)
        Me.cboVin2OVResponse.Name = "cboVin2OVResponse"
        Me.cboVin2OVResponse.Size = New System.Drawing.Size(78, 21)
        Me.cboVin2OVResponse.TabIndex = 817
        'lblVin2OVFaultResponse
        Me.lblVin2OVFaultResponse.AutoSize = True
        Me.lblVin2OVFaultResponse.BackColor = System.Drawing.Color.Transparent
        Me.lblVin2OVFaultResponse.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVin2OVFaultResponse.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblVin2OVFaultResponse.Location = New System.Drawing.Point(53, 26)
        Me.lblVin2OVFaultResponse.Name = "lblVin2OVFaultResponse"
        Me.lblVin2OVFaultResponse.Size = New System.Drawing.Size(106, 15)
        Me.lblVin2OVFaultResponse.TabIndex = 816
        Me.lblVin2OVFaultResponse.Text = "OV Fault Reponse"
        Me.lblVin2OVFaultResponse.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'lblVin2OVFaultLimit
        Me.lblVin2OVFaultLimit.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblVin2OVFaultLimit.AutoSize = True
        Me.lblVin2OVFaultLimit.BackColor = System.Drawing.Color.Transparent
        Me.lblVin2OVFaultLimit.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVin2OVFaultLimit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblVin2OVFaultLimit.Location = New System.Drawing.Point(45, 75)
        Me.lblVin2OVFaultLimit.Name = "lblVin2OVFaultLimit"
        Me.lblVin2OVFaultLimit.Size = New System.Drawing.Size(167, 15)
        Me.lblVin2OVFaultLimit.TabIndex = 814
        Me.lblVin2OVFaultLimit.Text = "OV High Threshold : 12.000 V"
        Me.lblVin2OVFaultLimit.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'trkVin2OVFaultLimit
        Me.trkVin2OVFaultLimit.AutoSize = False
        Me.trkVin2OVFaultLimit.BackColor = System.Drawing.Color.DarkGoldenrod
        Me.trkVin2OVFaultLimit.Location = New System.Drawing.Point(22, 54)
        Me.trkVin2OVFaultLimit.Maximum = 269
        Me.trkVin2OVFaultLimit.Name = "trkVin2OVFaultLimit"
        Me.trkVin2OVFaultLimit.Size = New System.Drawing.Size(242, 40)
        Me.trkVin2OVFaultLimit.TabIndex = 813
        Me.trkVin2OVFaultLimit.TickStyle = System.Windows.Forms.TickStyle.None
        Me.trkVin2OVFaultLimit.Value = 64
        'lblVin2On
        Me.lblVin2On.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblVin2On.AutoSize = True
        Me.lblVin2On.BackColor = System.Drawing.Color.Transparent
        Me.lblVin2On.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVin2On.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblVin2On.Location = New System.Drawing.Point(34, 173)
        Me.lblVin2On.Name = "lblVin2On"
        Me.lblVin2On.Size = New System.Drawing.Size(200, 15)
        Me.lblVin2On.TabIndex = 811
        Me.lblVin2On.Text = "UV Clear Fault Threshold : 12.000 V"
        Me.lblVin2On.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'lblVin2Off
        Me.lblVin2Off.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblVin2Off.AutoSize = True
        Me.lblVin2Off.BackColor = System.Drawing.Color.Transparent
        Me.lblVin2Off.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVin2Off.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblVin2Off.Location = New System.Drawing.Point(45, 218)
        Me.lblVin2Off.Name = "lblVin2Off"
        Me.lblVin2Off.Size = New System.Drawing.Size(189, 15)
        Me.lblVin2Off.TabIndex = 812
        Me.lblVin2Off.Text = "UV Set Fault Threshold : 12.000 V"
        Me.lblVin2Off.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        'trkVin2On
        Me.trkVin2On.AutoSize = False
        Me.trkVin2On.BackColor = System.Drawing.Color.Goldenrod
        Me.trkVin2On.Location = New System.Drawing.Point(22, 152)
        Me.trkVin2On.Maximum = 55
        Me.trkVin2On.Name = "trkVin2On"
        Me.trkVin2On.Size = New System.Drawing.Size(242, 40)
        Me.trkVin2On.TabIndex = 808
        Me.trkVin2On.TickStyle = System.Windows.Forms.TickStyle.None
        Me.trkVin2On.Value = 53
        'trkVin2Off
        Me.trkVin2Off.AutoSize = False
        Me.trkVin2Off.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.trkVin2Off.Location = New System.Drawing.Point(22, 198)
        Me.trkVin2Off.Maximum = 53
        Me.trkVin2Off.Name = "trkVin2Off"
        Me.trkVin2Off.Size = New System.Drawing.Size(242, 40)
        Me.trkVin2Off.TabIndex = 809
        Me.trkVin2Off.TickStyle = System.Windows.Forms.TickStyle.None
        Me.trkVin2Off.Value = 53
        'grpLoop1Vin
        Me.grpLoop1Vin.BackColor = System.Drawing.Color.White
        Me.grpLoop1Vin.Controls.Add(Me.picVin1UVWarnLimit)
        Me.grpLoop1Vin.Controls.Add(Me.lblVin1UVWarnLimit)
        Me.grpLoop1Vin.Controls.Add(Me.trkVin1UVWarnLimit)
        Me.grpLoop1Vin.Controls.Add(Me.picVin1OVResponse)
        Me.grpLoop1Vin.Controls.Add(Me.picVin1Off)
        Me.grpLoop1Vin.Controls.Add(Me.picVin1On)
        Me.grpLoop1Vin.Controls.Add(Me.picVin1OVFaultLimit)
        Me.grpLoop1Vin.Controls.Add(Me.cboVin1OVResponse)
        Me.grpLoop1Vin.Controls.Add(Me.lblVin1OVFaultResponse)
        Me.grpLoop1Vin.Controls.Add(Me.lblVin1OVFaultLimit)
        Me.grpLoop1Vin.Controls.Add(Me.trkVin1OVFaultLimit)
        Me.grpLoop1Vin.Controls.Add(Me.lblVin1Off)
        Me.grpLoop1Vin.Controls.Add(Me.lblVin1On)
        Me.grpLoop1Vin.Controls.Add(Me.trkVin1On)
        Me.grpLoop1Vin.Controls.Add(Me.trkVin1Off)
        Me.grpLoop1Vin.Location = New System.Drawing.Point(6, 247)
        Me.grpLoop1Vin.Name = "grpLoop1Vin"
        Me.grpLoop1Vin.Size = New System.Drawing.Size(290, 248)
        Me.grpLoop1Vin.TabIndex = 813
        Me.grpLoop1Vin.TabStop = False
        Me.grpLoop1Vin.Text = "Loop 1"
        'picVin1UVWarnLimit
        Me.picVin1UVWarnLimit.BackColor = System.Drawing.Color.Transparent
        Me.picVin1UVWarnLimit.Image = CType(resources.GetObject("picVin1UVWarnLimit.Image"), System.Drawing.Image)
        Me.picVin1UVWarnLimit.Location = New System.Drawing.Point(240, 127)
        Me.picVin1UVWarnLimit.Name = "picVin1UVWarnLimit"
        Me.picVin1UVWarnLimit.Size = New System.Drawing.Size(17, 15)
        Me.picVin1UVWarnLimit.TabIndex = 1139
        Me.picVin1UVWarnLimit.TabStop = False
        Me.picVin1UVWarnLimit.Visible = False
        'lblVin1UVWarnLimit
        Me.lblVin1UVWarnLimit.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblVin1UVWarnLimit.AutoSize = True
        Me.lblVin1UVWarnLimit.BackColor = System.Drawing.Color.Transparent
        Me.lblVin1UVWarnLimit.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVin1UVWarnLimit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblVin1UVWarnLimit.Location = New System.Drawing.Point(26, 127)
        Me.lblVin1UVWarnLimit.Name = "lblVin1UVWarnLimit"
        Me.lblVin1UVWarnLimit.Size = New System.Drawing.Size(208, 15)
        Me.lblVin1UVWarnLimit.TabIndex = 1138
        Me.lblVin1UVWarnLimit.Text = "UV Set Warning Threshold : 12.000 V"
        Me.lblVin1UVWarnLimit.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'trkVin1UVWarnLimit
        Me.trkVin1UVWarnLimit.AutoSize = False
        Me.trkVin1UVWarnLimit.BackColor = System.Drawing.Color.Goldenrod
        Me.trkVin1UVWarnLimit.Location = New System.Drawing.Point(22, 106)
        Me.trkVin1UVWarnLimit.Maximum = 1023
        Me.trkVin1UVWarnLimit.Name = "trkVin1UVWarnLimit"
        Me.trkVin1UVWarnLimit.Size = New System.Drawing.Size(242, 40)
        Me.trkVin1UVWarnLimit.TabIndex = 1137
        Me.trkVin1UVWarnLimit.TickStyle = System.Windows.Forms.TickStyle.None
        Me.trkVin1UVWarnLimit.Value = 53
        'picVin1OVResponse
        Me.picVin1OVResponse.BackColor = System.Drawing.Color.Transparent
        Me.picVin1OVResponse.Image = CType(resources.GetObject("picVin1OVResponse.Image"), System.Drawing.Image)
        Me.picVin1OVResponse.Location = New System.Drawing.Point(256, 26)
        Me.picVin1OVResponse.Name = "picVin1OVResponse"
        Me.picVin1OVResponse.Size = New System.Drawing.Size(17, 15)
        Me.picVin1OVResponse.TabIndex = 1136
        Me.picVin1OVResponse.TabStop = False
        Me.picVin1OVResponse.Visible = False
        'picVin1Off
        Me.picVin1Off.BackColor = System.Drawing.Color.Transparent
        Me.picVin1Off.Image = CType(resources.GetObject("picVin1Off.Image"), System.Drawing.Image)
        Me.picVin1Off.Location = New System.Drawing.Point(240, 218)
        Me.picVin1Off.Name = "picVin1Off"
        Me.picVin1Off.Size = New System.Drawing.Size(17, 15)
        Me.picVin1Off.TabIndex = 1135
        Me.picVin1Off.TabStop = False
        Me.picVin1Off.Visible = False
        'picVin1On
        Me.picVin1On.BackColor = System.Drawing.Color.Transparent
        Me.picVin1On.Image = CType(resources.GetObject("picVin1On.Image"), System.Drawing.Image)
        Me.picVin1On.Location = New System.Drawing.Point(240, 173)
        Me.picVin1On.Name = "picVin1On"
        Me.picVin1On.Size = New System.Drawing.Size(17, 15)
        Me.picVin1On.TabIndex = 1134
        Me.picVin1On.TabStop = False
        Me.picVin1On.Visible = False
        'picVin1OVFaultLimit
        Me.picVin1OVFaultLimit.BackColor = System.Drawing.Color.Transparent
        Me.picVin1OVFaultLimit.Image = CType(resources.GetObject("picVin1OVFaultLimit.Image"), System.Drawing.Image)
        Me.picVin1OVFaultLimit.Location = New System.Drawing.Point(240, 75)
        Me.picVin1OVFaultLimit.Name = "picVin1OVFaultLimit"
        Me.picVin1OVFaultLimit.Size = New System.Drawing.Size(17, 15)
        Me.picVin1OVFaultLimit.TabIndex = 1133
        Me.picVin1OVFaultLimit.TabStop = False
        Me.picVin1OVFaultLimit.Visible = False
        'cboVin1OVResponse
        Me.cboVin1OVResponse.FormattingEnabled = True
        Me.cboVin1OVResponse.Items.AddRange(New Object() {"Ignore", "Shutdown"})
        Me.cboVin1OVResponse.Location = New System.Drawing.Point(172, 26)
        Me.cboVin1OVResponse.Name = "cboVin1OVResponse"
        Me.cboVin1OVResponse.Size = New System.Drawing.Size(78, 21)
        Me.cboVin1OVResponse.TabIndex = 816
        'lblVin1OVFaultResponse
        Me.lblVin1OVFaultResponse.AutoSize = True
        Me.lblVin1OVFaultResponse.BackColor = System.Drawing.Color.Transparent
        Me.lblVin1OVFaultResponse.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVin1OVFaultResponse.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblVin1OVFaultResponse.Location = New System.Drawing.Point(53, 26)
        Me.lblVin1OVFaultResponse.Name = "lblVin1OVFaultResponse"
        Me.lblVin1OVFaultResponse.Size = New System.Drawing.Size(112, 15)
        Me.lblVin1OVFaultResponse.TabIndex = 815
        Me.lblVin1OVFaultResponse.Text = "OV Fault Response"
        Me.lblVin1OVFaultResponse.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'lblVin1OVFaultLimit
        Me.lblVin1OVFaultLimit.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblVin1OVFaultLimit.AutoSize = True
        Me.lblVin1OVFaultLimit.BackColor = System.Drawing.Color.Transparent
        Me.lblVin1OVFaultLimit.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVin1OVFaultLimit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblVin1OVFaultLimit.Location = New System.Drawing.Point(45, 75)
        Me.lblVin1OVFaultLimit.Name = "lblVin1OVFaultLimit"
        Me.lblVin1OVFaultLimit.Size = New System.Drawing.Size(189, 15)
        Me.lblVin1OVFaultLimit.TabIndex = 814
        Me.lblVin1OVFaultLimit.Text = "OV Set Fault Threshold : 12.000 V"
        Me.lblVin1OVFaultLimit.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'trkVin1OVFaultLimit
        Me.trkVin1OVFaultLimit.AutoSize = False
        Me.trkVin1OVFaultLimit.BackColor = System.Drawing.Color.DarkGoldenrod
        Me.trkVin1OVFaultLimit.Location = New System.Drawing.Point(22, 54)
        Me.trkVin1OVFaultLimit.Maximum = 269
        Me.trkVin1OVFaultLimit.Name = "trkVin1OVFaultLimit"
        Me.trkVin1OVFaultLimit.Size = New System.Drawing.Size(242, 40)
        Me.trkVin1OVFaultLimit.TabIndex = 813
        Me.trkVin1OVFaultLimit.TickStyle = System.Windows.Forms.TickStyle.None
        Me.trkVin1OVFaultLimit.Value = 64
        'lblVin1Off
        Me.lblVin1Off.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblVin1Off.AutoSize = True
        Me.lblVin1Off.BackColor = System.Drawing.Color.Transparent
        Me.lblVin1Off.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVin1Off.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblVin1Off.Location = New System.Drawing.Point(45, 218)
        Me.lblVin1Off.Name = "lblVin1Off"
        Me.lblVin1Off.Size = New System.Drawing.Size(189, 15)
        Me.lblVin1Off.TabIndex = 812
        Me.lblVin1Off.Text = "UV Set Fault Threshold : 12.000 V"
        Me.lblVin1Off.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        'lblVin1On
        Me.lblVin1On.AutoSize = True
        Me.lblVin1On.BackColor = System.Drawing.Color.Transparent
        Me.lblVin1On.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVin1On.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblVin1On.Location = New System.Drawing.Point(34, 173)
        Me.lblVin1On.Name = "lblVin1On"
        Me.lblVin1On.Size = New System.Drawing.Size(200, 15)
        Me.lblVin1On.TabIndex = 811
        Me.lblVin1On.Text = "UV Clear Fault Threshold : 12.000 V"
        Me.lblVin1On.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'trkVin1On
        Me.trkVin1On.AutoSize = False
        Me.trkVin1On.BackColor = System.Drawing.Color.Goldenrod
        Me.trkVin1On.Location = New System.Drawing.Point(22, 152)
        Me.trkVin1On.Maximum = 53
        Me.trkVin1On.Name = "trkVin1On"
        Me.trkVin1On.Size = New System.Drawing.Size(242, 40)
        Me.trkVin1On.TabIndex = 808
        Me.trkVin1On.TickStyle = System.Windows.Forms.TickStyle.None
        Me.trkVin1On.Value = 53
        'trkVin1Off
        Me.trkVin1Off.AutoSize = False
        Me.trkVin1Off.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.trkVin1Off.Location = New System.Drawing.Point(22, 198)
        Me.trkVin1Off.Maximum = 53
        Me.trkVin1Off.Name = "trkVin1Off"
        Me.trkVin1Off.Size = New System.Drawing.Size(242, 40)
        Me.trkVin1Off.TabIndex = 809
        Me.trkVin1Off.TickStyle = System.Windows.Forms.TickStyle.None
        Me.trkVin1Off.Value = 53
        'chkVinEnableUVP
        Me.chkVinEnableUVP.AutoSize = True
        Me.chkVinEnableUVP.Checked = True
        Me.chkVinEnableUVP.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkVinEnableUVP.Location = New System.Drawing.Point(249, 14)
        Me.chkVinEnableUVP.Name = "chkVinEnableUVP"
        Me.chkVinEnableUVP.Size = New System.Drawing.Size(102, 17)
        Me.chkVinEnableUVP.TabIndex = 780
        Me.chkVinEnableUVP.Text = "Enable Vin UVP"
        Me.chkVinEnableUVP.UseVisualStyleBackColor = True
        'PictureBox2
        Me.PictureBox2.BackColor = System.Drawing.Color.White
        Me.PictureBox2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox2.Image = My.Resources.Resources._12V_OVP
        Me.PictureBox2.Location = New System.Drawing.Point(90, 37)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(402, 204)
        Me.PictureBox2.TabIndex = 810
        Me.PictureBox2.TabStop = False
        'tabOTP
        Me.tabOTP.BackColor = System.Drawing.SystemColors.Control
        Me.tabOTP.Controls.Add(Me.picLoop2OvtpThresh)
        Me.tabOTP.Controls.Add(Me.picLoop2MaxTemp)
        Me.tabOTP.Controls.Add(Me.picTsen2En)
        Me.tabOTP.Controls.Add(Me.picLoop1OvtpThresh)
        Me.tabOTP.Controls.Add(Me.picLoop1MaxTemp)
        Me.tabOTP.Controls.Add(Me.picHelpProtectionOTP)
        Me.tabOTP.Controls.Add(Me.Label14)
        Me.tabOTP.Controls.Add(Me.Label3)
        Me.tabOTP.Controls.Add(Me.lblLoop2MaxTemp)
        Me.tabOTP.Controls.Add(Me.lblLoop2OvtpThresh)
        Me.tabOTP.Controls.Add(Me.trkLoop2MaxTemp)
        Me.tabOTP.Controls.Add(Me.trkLoop2OvtpThresh)
        Me.tabOTP.Controls.Add(Me.chkTsen2En)
        Me.tabOTP.Controls.Add(Me.lblLoop1MaxTemp)
        Me.tabOTP.Controls.Add(Me.lblLoop1OvtpThresh)
        Me.tabOTP.Controls.Add(Me.trkLoop1MaxTemp)
        Me.tabOTP.Controls.Add(Me.trkLoop1OvtpThresh)
        Me.tabOTP.Controls.Add(Me.PictureBox1)
        Me.tabOTP.Location = New System.Drawing.Point(4, 22)
        Me.tabOTP.Name = "tabOTP"
        Me.tabOTP.Padding = New System.Windows.Forms.Padding(3)
        Me.tabOTP.Size = New System.Drawing.Size(602, 501)
        Me.tabOTP.TabIndex = 1
        Me.tabOTP.Text = "OTP"
        'picLoop2OvtpThresh
        Me.picLoop2OvtpThresh.Image = CType(resources.GetObject("picLoop2OvtpThresh.Image"), System.Drawing.Image)
        Me.picLoop2OvtpThresh.Location = New System.Drawing.Point(476, 166)
        Me.picLoop2OvtpThresh.Name = "picLoop2OvtpThresh"
        Me.picLoop2OvtpThresh.Size = New System.Drawing.Size(17, 15)
        Me.picLoop2OvtpThresh.TabIndex = 1138
        Me.picLoop2OvtpThresh.TabStop = False
        Me.picLoop2OvtpThresh.Visible = False
        'picLoop2MaxTemp
        Me.picLoop2MaxTemp.Image = CType(resources.GetObject("picLoop2MaxTemp.Image"), System.Drawing.Image)
        Me.picLoop2MaxTemp.Location = New System.Drawing.Point(476, 111)
        Me.picLoop2MaxTemp.Name = "picLoop2MaxTemp"
        Me.picLoop2MaxTemp.Size = New System.Drawing.Size(17, 15)
        Me.picLoop2MaxTemp.TabIndex = 1137
        Me.picLoop2MaxTemp.TabStop = False
        Me.picLoop2MaxTemp.Visible = False
        'picTsen2En
        Me.picTsen2En.Image = CType(resources.GetObject("picTsen2En.Image"), System.Drawing.Image)
        Me.picTsen2En.Location = New System.Drawing.Point(392, 17)
        Me.picTsen2En.Name = "picTsen2En"
        Me.picTsen2En.Size = New System.Drawing.Size(17, 15)
        Me.picTsen2En.TabIndex = 1136
        Me.picTsen2En.TabStop = False
        Me.picTsen2En.Visible = False
        'picLoop1OvtpThresh
        Me.picLoop1OvtpThresh.Image = CType(resources.GetObject("picLoop1OvtpThresh.Image"), System.Drawing.Image)
        Me.picLoop1OvtpThresh.Location = New System.Drawing.Point(205, 166)
        Me.picLoop1OvtpThresh.Name = "picLoop1OvtpThresh"
        Me.picLoop1OvtpThresh.Size = New System.Drawing.Size(17, 15)
        Me.picLoop1OvtpThresh.TabIndex = 1135
        Me.picLoop1OvtpThresh.TabStop = False
        Me.picLoop1OvtpThresh.Visible = False
        'picLoop1MaxTemp
        Me.picLoop1MaxTemp.Image = CType(resources.GetObject("picLoop1MaxTemp.Image"), System.Drawing.Image)
        Me.picLoop1MaxTemp.Location = New System.Drawing.Point(205, 111)
        Me.picLoop1MaxTemp.Name = "picLoop1MaxTemp"
        Me.picLoop1MaxTemp.Size = New System.Drawing.Size(17, 15)
        Me.picLoop1MaxTemp.TabIndex = 1134
        Me.picLoop1MaxTemp.TabStop = False
        Me.picLoop1MaxTemp.Visible = False
        'picHelpProtectionOTP
        Me.picHelpProtectionOTP.Image = CType(resources.GetObject("picHelpProtectionOTP.Image"), System.Drawing.Image)
        Me.picHelpProtectionOTP.Location = New System.Drawing.Point(571, 469)
        Me.picHelpProtectionOTP.Name = "picHelpProtectionOTP"
        Me.picHelpProtectionOTP.Size = New System.Drawing.Size(31, 32)
        Me.picHelpProtectionOTP.TabIndex = 1123
        Me.picHelpProtectionOTP.TabStop = False
        Me.picHelpProtectionOTP.Tag = ""
        'Label14
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(375, 74)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(101, 13)
        Me.Label14.TabIndex = 817
        Me.Label14.Text = "Loop 2 OTP Control"
        'Label3
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(104, 74)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(101, 13)
        Me.Label3.TabIndex = 816
        Me.Label3.Text = "Loop 1 OTP Control"
        'lblLoop2MaxTemp
        Me.lblLoop2MaxTemp.AutoSize = True
        Me.lblLoop2MaxTemp.BackColor = System.Drawing.Color.LemonChiffon
        Me.lblLoop2MaxTemp.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoop2MaxTemp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoop2MaxTemp.Location = New System.Drawing.Point(387, 111)
        Me.lblLoop2MaxTemp.Name = "lblLoop2MaxTemp"
        Me.lblLoop2MaxTemp.Size = New System.Drawing.Size(65, 15)
        Me.lblLoop2MaxTemp.TabIndex = 813
        Me.lblLoop2MaxTemp.Text = "OTP : 64 C"
        Me.lblLoop2MaxTemp.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'lblLoop2OvtpThresh
        Me.lblLoop2OvtpThresh.AutoSize = True
        Me.lblLoop2OvtpThresh.BackColor = System.Drawing.Color.LemonChiffon
        Me.lblLoop2OvtpThresh.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoop2OvtpThresh.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoop2OvtpThresh.Location = New System.Drawing.Point(375, 166)
        Me.lblLoop2OvtpThresh.Name = "lblLoop2OvtpThresh"
        Me.lblLoop2OvtpThresh.Size = New System.Drawing.Size(89, 15)
        Me.lblLoop2OvtpThresh.TabIndex = 815
        Me.lblLoop2OvtpThresh.Text = "VR_HOT : 64 C"
        Me.lblLoop2OvtpThresh.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'trkLoop2MaxTemp
        Me.trkLoop2MaxTemp.AutoSize = False
        Me.trkLoop2MaxTemp.BackColor = System.Drawing.Color.Goldenrod
        Me.trkLoop2MaxTemp.Location = New System.Drawing.Point(297, 90)
        Me.trkLoop2MaxTemp.Maximum = 255
        Me.trkLoop2MaxTemp.Name = "trkLoop2MaxTemp"
        Me.trkLoop2MaxTemp.Size = New System.Drawing.Size(242, 40)
        Me.trkLoop2MaxTemp.TabIndex = 812
        Me.trkLoop2MaxTemp.TickStyle = System.Windows.Forms.TickStyle.None
        'trkLoop2OvtpThresh
        Me.trkLoop2OvtpThresh.AutoSize = False
        Me.trkLoop2OvtpThresh.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.trkLoop2OvtpThresh.Location = New System.Drawing.Point(297, 146)
        Me.trkLoop2OvtpThresh.Maximum = 255
        Me.trkLoop2OvtpThresh.Name = "trkLoop2OvtpThresh"
        Me.trkLoop2OvtpThresh.Size = New System.Drawing.Size(242, 40)
        Me.trkLoop2OvtpThresh.TabIndex = 814
        Me.trkLoop2OvtpThresh.TickStyle = System.Windows.Forms.TickStyle.None
        'chkTsen2En
        Me.chkTsen2En.AutoSize = True
        Me.chkTsen2En.Checked = True
        Me.chkTsen2En.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkTsen2En.Location = New System.Drawing.Point(191, 17)
        Me.chkTsen2En.Name = "chkTsen2En"
        Me.chkTsen2En.Size = New System.Drawing.Size(195, 17)
        Me.chkTsen2En.TabIndex = 811
        Me.chkTsen2En.Text = "Enable Second Temperature Sense"
        Me.chkTsen2En.UseVisualStyleBackColor = True
        'lblLoop1MaxTemp
        Me.lblLoop1MaxTemp.AutoSize = True
        Me.lblLoop1MaxTemp.BackColor = System.Drawing.Color.LemonChiffon
        Me.lblLoop1MaxTemp.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoop1MaxTemp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoop1MaxTemp.Location = New System.Drawing.Point(116, 111)
        Me.lblLoop1MaxTemp.Name = "lblLoop1MaxTemp"
        Me.lblLoop1MaxTemp.Size = New System.Drawing.Size(65, 15)
        Me.lblLoop1MaxTemp.TabIndex = 806
        Me.lblLoop1MaxTemp.Text = "OTP : 64 C"
        Me.lblLoop1MaxTemp.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'lblLoop1OvtpThresh
        Me.lblLoop1OvtpThresh.AutoSize = True
        Me.lblLoop1OvtpThresh.BackColor = System.Drawing.Color.LemonChiffon
        Me.lblLoop1OvtpThresh.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoop1OvtpThresh.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoop1OvtpThresh.Location = New System.Drawing.Point(104, 166)
        Me.lblLoop1OvtpThresh.Name = "lblLoop1OvtpThresh"
        Me.lblLoop1OvtpThresh.Size = New System.Drawing.Size(89, 15)
        Me.lblLoop1OvtpThresh.TabIndex = 808
        Me.lblLoop1OvtpThresh.Text = "VR_HOT : 64 C"
        Me.lblLoop1OvtpThresh.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'trkLoop1MaxTemp
        Me.trkLoop1MaxTemp.AutoSize = False
        Me.trkLoop1MaxTemp.BackColor = System.Drawing.Color.Goldenrod
        Me.trkLoop1MaxTemp.Location = New System.Drawing.Point(26, 90)
        Me.trkLoop1MaxTemp.Maximum = 255
        Me.trkLoop1MaxTemp.Name = "trkLoop1MaxTemp"
        Me.trkLoop1MaxTemp.Size = New System.Drawing.Size(242, 40)
        Me.trkLoop1MaxTemp.TabIndex = 805
        Me.trkLoop1MaxTemp.TickStyle = System.Windows.Forms.TickStyle.None
        'trkLoop1OvtpThresh
        Me.trkLoop1OvtpThresh.AutoSize = False
        Me.trkLoop1OvtpThresh.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.trkLoop1OvtpThresh.Location = New System.Drawing.Point(26, 146)
        Me.trkLoop1OvtpThresh.Maximum = 255
        Me.trkLoop1OvtpThresh.Name = "trkLoop1OvtpThresh"
        Me.trkLoop1OvtpThresh.Size = New System.Drawing.Size(242, 40)
        Me.trkLoop1OvtpThresh.TabIndex = 807
        Me.trkLoop1OvtpThresh.TickStyle = System.Windows.Forms.TickStyle.None
        'PictureBox1
        Me.PictureBox1.BackColor = System.Drawing.Color.White
        Me.PictureBox1.BackgroundImage = CType(resources.GetObject("PictureBox1.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox1.Location = New System.Drawing.Point(108, 211)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(356, 228)
        Me.PictureBox1.TabIndex = 809
        Me.PictureBox1.TabStop = False
        'tabOCP
        Me.tabOCP.BackColor = System.Drawing.SystemColors.Control
        Me.tabOCP.Controls.Add(Me.picHelpProtectionOCP)
        Me.tabOCP.Controls.Add(Me.grpLoop2OCP)
        Me.tabOCP.Controls.Add(Me.grpLoop1OCP)
        Me.tabOCP.Controls.Add(Me.PictureBox3)
        Me.tabOCP.Location = New System.Drawing.Point(4, 22)
        Me.tabOCP.Name = "tabOCP"
        Me.tabOCP.Padding = New System.Windows.Forms.Padding(3)
        Me.tabOCP.Size = New System.Drawing.Size(602, 501)
        Me.tabOCP.TabIndex = 2
        Me.tabOCP.Text = "OCP"
        'picHelpProtectionOCP
        Me.picHelpProtectionOCP.Image = CType(resources.GetObject("picHelpProtectionOCP.Image"), System.Drawing.Image)
        Me.picHelpProtectionOCP.Location = New System.Drawing.Point(571, 469)
        Me.picHelpProtectionOCP.Name = "picHelpProtectionOCP"
        Me.picHelpProtectionOCP.Size = New System.Drawing.Size(31, 32)
        Me.picHelpProtectionOCP.TabIndex = 1123
        Me.picHelpProtectionOCP.TabStop = False
        Me.picHelpProtectionOCP.Tag = ""
        'grpLoop2OCP
        Me.grpLoop2OCP.BackColor = System.Drawing.Color.White
        Me.grpLoop2OCP.Controls.Add(Me.picLoop2PhaseCurrentLimit)
        Me.grpLoop2OCP.Controls.Add(Me.picLoop2OCPMode)
        Me.grpLoop2OCP.Controls.Add(Me.picLoop2OCP)
        Me.grpLoop2OCP.Controls.Add(Me.picLoop2IccMax)
        Me.grpLoop2OCP.Controls.Add(Me.cboLoop2OCPMode)
        Me.grpLoop2OCP.Controls.Add(Me.Label24)
        Me.grpLoop2OCP.Controls.Add(Me.lblLoop2PhaseCurrentLimit)
        Me.grpLoop2OCP.Controls.Add(Me.nudLoop2PhaseCurrentLimit)
        Me.grpLoop2OCP.Controls.Add(Me.Label23)
        Me.grpLoop2OCP.Controls.Add(Me.Label4)
        Me.grpLoop2OCP.Controls.Add(Me.Label6)
        Me.grpLoop2OCP.Controls.Add(Me.lblLoop2FastOCP)
        Me.grpLoop2OCP.Controls.Add(Me.nudLoop2OCP)
        Me.grpLoop2OCP.Controls.Add(Me.Label9)
        Me.grpLoop2OCP.Controls.Add(Me.nudLoop2IccMax)
        Me.grpLoop2OCP.Controls.Add(Me.Label10)
        Me.grpLoop2OCP.Controls.Add(Me.Label12)
        Me.grpLoop2OCP.Location = New System.Drawing.Point(304, 255)
        Me.grpLoop2OCP.Name = "grpLoop2OCP"
        Me.grpLoop2OCP.Size = New System.Drawing.Size(283, 174)
        Me.grpLoop2OCP.TabIndex = 800
        Me.grpLoop2OCP.TabStop = False
        Me.grpLoop2OCP.Text = "Loop 2"
        'picLoop2PhaseCurrentLimit
        Me.picLoop2PhaseCurrentLimit.Image = CType(resources.GetObject("picLoop2PhaseCurrentLimit.Image"), System.Drawing.Image)
        Me.picLoop2PhaseCurrentLimit.Location = New System.Drawing.Point(236, 138)
        Me.picLoop2PhaseCurrentLimit.Name = "picLoop2PhaseCurrentLimit"
        Me.picLoop2PhaseCurrentLimit.Size = New System.Drawing.Size(17, 15)
        Me.picLoop2PhaseCurrentLimit.TabIndex = 1142
        Me.picLoop2PhaseCurrentLimit.TabStop = False
        Me.picLoop2PhaseCurrentLimit.Visible = False
        'picLoop2OCPMode
        Me.picLoop2OCPMode.Image = CType(resources.GetObject("picLoop2OCPMode.Image"), System.Drawing.Image)
        Me.picLoop2OCPMode.Location = New System.Drawing.Point(236, 112)
        Me.picLoop2OCPMode.Name = "picLoop2OCPMode"
        Me.picLoop2OCPMode.Size = New System.Drawing.Size(17, 15)
        Me.picLoop2OCPMode.TabIndex = 1141
        Me.picLoop2OCPMode.TabStop = False
        Me.picLoop2OCPMode.Visible = False
        'picLoop2OCP
        Me.picLoop2OCP.Image = CType(resources.GetObject("picLoop2OCP.Image"), System.Drawing.Image)
        Me.picLoop2OCP.Location = New System.Drawing.Point(236, 88)
        Me.picLoop2OCP.Name = "picLoop2OCP"
        Me.picLoop2OCP.Size = New System.Drawing.Size(17, 15)
        Me.picLoop2OCP.TabIndex = 1140
        Me.picLoop2OCP.TabStop = False
        Me.picLoop2OCP.Visible = False
        'picLoop2IccMax
        Me.picLoop2IccMax.Image = CType(resources.GetObject("picLoop2IccMax.Image"), System.Drawing.Image)
        Me.picLoop2IccMax.Location = New System.Drawing.Point(236, 42)
        Me.picLoop2IccMax.Name = "picLoop2IccMax"
        Me.picLoop2IccMax.Size = New System.Drawing.Size(17, 15)
        Me.picLoop2IccMax.TabIndex = 1139
        Me.picLoop2IccMax.TabStop = False
        Me.picLoop2IccMax.Visible = False
        'cboLoop2OCPMode
        Me.cboLoop2OCPMode.FormattingEnabled = True
        Me.cboLoop2OCPMode.Items.AddRange(New Object() {"Shutdown", "Hiccup forever", "Hiccup 6 times, then shutdown"})
        Me.cboLoop2OCPMode.Location = New System.Drawing.Point(82, 110)
        Me.cboLoop2OCPMode.Name = "cboLoop2OCPMode"
        Me.cboLoop2OCPMode.Size = New System.Drawing.Size(148, 21)
        Me.cboLoop2OCPMode.TabIndex = 838
        'Label24
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label24.Location = New System.Drawing.Point(18, 112)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(67, 15)
        Me.Label24.TabIndex = 837
        Me.Label24.Text = "OCP Mode"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'lblLoop2PhaseCurrentLimit
        Me.lblLoop2PhaseCurrentLimit.AutoSize = True
        Me.lblLoop2PhaseCurrentLimit.BackColor = System.Drawing.SystemColors.Control
        Me.lblLoop2PhaseCurrentLimit.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoop2PhaseCurrentLimit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoop2PhaseCurrentLimit.Location = New System.Drawing.Point(216, 137)
        Me.lblLoop2PhaseCurrentLimit.Name = "lblLoop2PhaseCurrentLimit"
        Me.lblLoop2PhaseCurrentLimit.Size = New System.Drawing.Size(14, 15)
        Me.lblLoop2PhaseCurrentLimit.TabIndex = 834
        Me.lblLoop2PhaseCurrentLimit.Text = "A"
        Me.lblLoop2PhaseCurrentLimit.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'nudLoop2PhaseCurrentLimit
        Me.nudLoop2PhaseCurrentLimit.DecimalPlaces = 1
        Me.nudLoop2PhaseCurrentLimit.Increment = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.nudLoop2PhaseCurrentLimit.Location = New System.Drawing.Point(157, 135)
        Me.nudLoop2PhaseCurrentLimit.Maximum = New Decimal(New Integer() {1275, 0, 0, 65536})
        Me.nudLoop2PhaseCurrentLimit.Name = "nudLoop2PhaseCurrentLimit"
        Me.nudLoop2PhaseCurrentLimit.Size = New System.Drawing.Size(59, 20)
        Me.nudLoop2PhaseCurrentLimit.TabIndex = 836
        Me.nudLoop2PhaseCurrentLimit.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoop2PhaseCurrentLimit.Value = New Decimal(New Integer() {15, 0, 0, 0})
        'Label23
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label23.Location = New System.Drawing.Point(36, 137)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(115, 15)
        Me.Label23.TabIndex = 835
        Me.Label23.Text = "Phase Current Limit"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label4
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Blue
        Me.Label4.Location = New System.Drawing.Point(138, 64)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(92, 18)
        Me.Label4.TabIndex = 833
        Me.Label4.Text = "Trigger Level"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label6
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Blue
        Me.Label6.Location = New System.Drawing.Point(129, 19)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(101, 18)
        Me.Label6.TabIndex = 832
        Me.Label6.Text = "Warning Level"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'lblLoop2FastOCP
        Me.lblLoop2FastOCP.AutoSize = True
        Me.lblLoop2FastOCP.BackColor = System.Drawing.SystemColors.Control
        Me.lblLoop2FastOCP.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoop2FastOCP.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoop2FastOCP.Location = New System.Drawing.Point(216, 89)
        Me.lblLoop2FastOCP.Name = "lblLoop2FastOCP"
        Me.lblLoop2FastOCP.Size = New System.Drawing.Size(14, 15)
        Me.lblLoop2FastOCP.TabIndex = 826
        Me.lblLoop2FastOCP.Text = "A"
        Me.lblLoop2FastOCP.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'nudLoop2OCP
        Me.nudLoop2OCP.Location = New System.Drawing.Point(157, 87)
        Me.nudLoop2OCP.Maximum = New Decimal(New Integer() {512, 0, 0, 0})
        Me.nudLoop2OCP.Name = "nudLoop2OCP"
        Me.nudLoop2OCP.Size = New System.Drawing.Size(59, 20)
        Me.nudLoop2OCP.TabIndex = 828
        Me.nudLoop2OCP.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoop2OCP.Value = New Decimal(New Integer() {15, 0, 0, 0})
        'Label9
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(18, 89)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(133, 15)
        Me.Label9.TabIndex = 827
        Me.Label9.Text = "Over Current Protection"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'nudLoop2IccMax
        Me.nudLoop2IccMax.Location = New System.Drawing.Point(157, 40)
        Me.nudLoop2IccMax.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudLoop2IccMax.Name = "nudLoop2IccMax"
        Me.nudLoop2IccMax.Size = New System.Drawing.Size(58, 20)
        Me.nudLoop2IccMax.TabIndex = 831
        Me.nudLoop2IccMax.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoop2IccMax.Value = New Decimal(New Integer() {5, 0, 0, 0})
        'Label10
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(216, 42)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(14, 15)
        Me.Label10.TabIndex = 829
        Me.Label10.Text = "A"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label12
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(106, 42)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(49, 15)
        Me.Label12.TabIndex = 830
        Me.Label12.Text = "Icc Max"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'grpLoop1OCP
        Me.grpLoop1OCP.BackColor = System.Drawing.Color.White
        Me.grpLoop1OCP.Controls.Add(Me.picLoop1PhaseCurrentLimit)
        Me.grpLoop1OCP.Controls.Add(Me.picLoop1OCPMode)
        Me.grpLoop1OCP.Controls.Add(Me.picLoop1OCP)
        Me.grpLoop1OCP.Controls.Add(Me.picLoop1IccMax)
        Me.grpLoop1OCP.Controls.Add(Me.cboLoop1OCPMode)
        Me.grpLoop1OCP.Controls.Add(Me.Label25)
        Me.grpLoop1OCP.Controls.Add(Me.lblLoop1PhaseCurrentLimit)
        Me.grpLoop1OCP.Controls.Add(Me.nudLoop1PhaseCurrentLimit)
        Me.grpLoop1OCP.Controls.Add(Me.Label20)
        Me.grpLoop1OCP.Controls.Add(Me.Label15)
        Me.grpLoop1OCP.Controls.Add(Me.Label13)
        Me.grpLoop1OCP.Controls.Add(Me.lblLoop1FastOCP)
        Me.grpLoop1OCP.Controls.Add(Me.nudLoop1OCP)
        Me.grpLoop1OCP.Controls.Add(Me.Label545)
        Me.grpLoop1OCP.Controls.Add(Me.nudLoop1IccMax)
        Me.grpLoop1OCP.Controls.Add(Me.Label2)
        Me.grpLoop1OCP.Controls.Add(Me.Label1)
        Me.grpLoop1OCP.Location = New System.Drawing.Point(15, 255)
        Me.grpLoop1OCP.Name = "grpLoop1OCP"
        Me.grpLoop1OCP.Size = New System.Drawing.Size(283, 174)
        Me.grpLoop1OCP.TabIndex = 799
        Me.grpLoop1OCP.TabStop = False
        Me.grpLoop1OCP.Text = "Loop 1"
        'picLoop1PhaseCurrentLimit
        Me.picLoop1PhaseCurrentLimit.Image = CType(resources.GetObject("picLoop1PhaseCurrentLimit.Image"), System.Drawing.Image)
        Me.picLoop1PhaseCurrentLimit.Location = New System.Drawing.Point(242, 138)
        Me.picLoop1PhaseCurrentLimit.Name = "picLoop1PhaseCurrentLimit"
        Me.picLoop1PhaseCurrentLimit.Size = New System.Drawing.Size(17, 15)
        Me.picLoop1PhaseCurrentLimit.TabIndex = 1138
        Me.picLoop1PhaseCurrentLimit.TabStop = False
        Me.picLoop1PhaseCurrentLimit.Visible = False
        'picLoop1OCPMode
        Me.picLoop1OCPMode.Image = CType(resources.GetObject("picLoop1OCPMode.Image"), System.Drawing.Image)
        Me.picLoop1OCPMode.Location = New System.Drawing.Point(242, 112)
        Me.picLoop1OCPMode.Name = "picLoop1OCPMode"
        Me.picLoop1OCPMode.Size = New System.Drawing.Size(17, 15)
        Me.picLoop1OCPMode.TabIndex = 1137
        Me.picLoop1OCPMode.TabStop = False
        Me.picLoop1OCPMode.Visible = False
        'picLoop1OCP
        Me.picLoop1OCP.Image = CType(resources.GetObject("picLoop1OCP.Image"), System.Drawing.Image)
        Me.picLoop1OCP.Location = New System.Drawing.Point(242, 88)
        Me.picLoop1OCP.Name = "picLoop1OCP"
        Me.picLoop1OCP.Size = New System.Drawing.Size(17, 15)
        Me.picLoop1OCP.TabIndex = 1136
        Me.picLoop1OCP.TabStop = False
        Me.picLoop1OCP.Visible = False
        'picLoop1IccMax
        Me.picLoop1IccMax.Image = CType(resources.GetObject("picLoop1IccMax.Image"), System.Drawing.Image)
        Me.picLoop1IccMax.Location = New System.Drawing.Point(242, 42)
        Me.picLoop1IccMax.Name = "picLoop1IccMax"
        Me.picLoop1IccMax.Size = New System.Drawing.Size(17, 15)
        Me.picLoop1IccMax.TabIndex = 1135
        Me.picLoop1IccMax.TabStop = False
        Me.picLoop1IccMax.Visible = False
        'cboLoop1OCPMode
        Me.cboLoop1OCPMode.FormattingEnabled = True
        Me.cboLoop1OCPMode.Items.AddRange(New Object() {"Shutdown", "Hiccup forever", "Hiccup 6 times, then shutdown"})
        Me.cboLoop1OCPMode.Location = New System.Drawing.Point(89, 111)
        Me.cboLoop1OCPMode.Name = "cboLoop1OCPMode"
        Me.cboLoop1OCPMode.Size = New System.Drawing.Size(147, 21)
        Me.cboLoop1OCPMode.TabIndex = 840
        'Label25
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label25.Location = New System.Drawing.Point(24, 112)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(67, 15)
        Me.Label25.TabIndex = 839
        Me.Label25.Text = "OCP Mode"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'lblLoop1PhaseCurrentLimit
        Me.lblLoop1PhaseCurrentLimit.AutoSize = True
        Me.lblLoop1PhaseCurrentLimit.BackColor = System.Drawing.SystemColors.Control
        Me.lblLoop1PhaseCurrentLimit.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoop1PhaseCurrentLimit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoop1PhaseCurrentLimit.Location = New System.Drawing.Point(222, 138)
        Me.lblLoop1PhaseCurrentLimit.Name = "lblLoop1PhaseCurrentLimit"
        Me.lblLoop1PhaseCurrentLimit.Size = New System.Drawing.Size(14, 15)
        Me.lblLoop1PhaseCurrentLimit.TabIndex = 836
        Me.lblLoop1PhaseCurrentLimit.Text = "A"
        Me.lblLoop1PhaseCurrentLimit.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'nudLoop1PhaseCurrentLimit
        Me.nudLoop1PhaseCurrentLimit.DecimalPlaces = 1
        Me.nudLoop1PhaseCurrentLimit.Increment = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.nudLoop1PhaseCurrentLimit.Location = New System.Drawing.Point(163, 136)
        Me.nudLoop1PhaseCurrentLimit.Maximum = New Decimal(New Integer() {1275, 0, 0, 65536})
        Me.nudLoop1PhaseCurrentLimit.Name = "nudLoop1PhaseCurrentLimit"
        Me.nudLoop1PhaseCurrentLimit.Size = New System.Drawing.Size(58, 20)
        Me.nudLoop1PhaseCurrentLimit.TabIndex = 838
        Me.nudLoop1PhaseCurrentLimit.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoop1PhaseCurrentLimit.Value = New Decimal(New Integer() {15, 0, 0, 0})
        'Label20
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label20.Location = New System.Drawing.Point(42, 138)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(115, 15)
        Me.Label20.TabIndex = 837
        Me.Label20.Text = "Phase Current Limit"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label15
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Blue
        Me.Label15.Location = New System.Drawing.Point(144, 65)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(92, 18)
        Me.Label15.TabIndex = 835
        Me.Label15.Text = "Trigger Level"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label13
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Blue
        Me.Label13.Location = New System.Drawing.Point(135, 19)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(101, 18)
        Me.Label13.TabIndex = 834
        Me.Label13.Text = "Warning Level"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'lblLoop1FastOCP
        Me.lblLoop1FastOCP.AutoSize = True
        Me.lblLoop1FastOCP.BackColor = System.Drawing.SystemColors.Control
        Me.lblLoop1FastOCP.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoop1FastOCP.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoop1FastOCP.Location = New System.Drawing.Point(222, 86)
        Me.lblLoop1FastOCP.Name = "lblLoop1FastOCP"
        Me.lblLoop1FastOCP.Size = New System.Drawing.Size(14, 15)
        Me.lblLoop1FastOCP.TabIndex = 828
        Me.lblLoop1FastOCP.Text = "A"
        Me.lblLoop1FastOCP.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'nudLoop1OCP
        Me.nudLoop1OCP.Location = New System.Drawing.Point(163, 86)
        Me.nudLoop1OCP.Maximum = New Decimal(New Integer() {512, 0, 0, 0})
        Me.nudLoop1OCP.Name = "nudLoop1OCP"
        Me.nudLoop1OCP.Size = New System.Drawing.Size(58, 20)
        Me.nudLoop1OCP.TabIndex = 830
        Me.nudLoop1OCP.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoop1OCP.Value = New Decimal(New Integer() {15, 0, 0, 0})
        'Label545
        Me.Label545.AutoSize = True
        Me.Label545.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label545.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label545.Location = New System.Drawing.Point(24, 88)
        Me.Label545.Name = "Label545"
        Me.Label545.Size = New System.Drawing.Size(133, 15)
        Me.Label545.TabIndex = 829
        Me.Label545.Text = "Over Current Protection"
        Me.Label545.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'nudLoop1IccMax
        Me.nudLoop1IccMax.Location = New System.Drawing.Point(163, 39)
        Me.nudLoop1IccMax.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudLoop1IccMax.Name = "nudLoop1IccMax"
        Me.nudLoop1IccMax.Size = New System.Drawing.Size(58, 20)
        Me.nudLoop1IccMax.TabIndex = 833
        Me.nudLoop1IccMax.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoop1IccMax.Value = New Decimal(New Integer() {5, 0, 0, 0})
        'Label2
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(222, 41)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(14, 15)
        Me.Label2.TabIndex = 831
        Me.Label2.Text = "A"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label1
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(112, 41)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(49, 15)
        Me.Label1.TabIndex = 832
        Me.Label1.Text = "Icc Max"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'PictureBox3
        Me.PictureBox3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox3.Image = My.Resources.Resources.OCPAcadia
        Me.PictureBox3.Location = New System.Drawing.Point(128, 18)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(317, 202)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox3.TabIndex = 762
        Me.PictureBox3.TabStop = False
        'tabVaux
        Me.tabVaux.BackColor = System.Drawing.SystemColors.Control
        Me.tabVaux.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.tabVaux.Controls.Add(Me.picVauxEn)
        Me.tabVaux.Controls.Add(Me.picHelpProtectionVaux)
        Me.tabVaux.Controls.Add(Me.grpVauxUVFault)
        Me.tabVaux.Controls.Add(Me.chkVauxEn)
        Me.tabVaux.Controls.Add(Me.PictureBox4)
        Me.tabVaux.Location = New System.Drawing.Point(4, 22)
        Me.tabVaux.Name = "tabVaux"
        Me.tabVaux.Padding = New System.Windows.Forms.Padding(3)
        Me.tabVaux.Size = New System.Drawing.Size(602, 501)
        Me.tabVaux.TabIndex = 4
        Me.tabVaux.Text = "Vaux"
        'picVauxEn
        Me.picVauxEn.Image = CType(resources.GetObject("picVauxEn.Image"), System.Drawing.Image)
        Me.picVauxEn.Location = New System.Drawing.Point(373, 3)
        Me.picVauxEn.Name = "picVauxEn"
        Me.picVauxEn.Size = New System.Drawing.Size(17, 15)
        Me.picVauxEn.TabIndex = 1136
        Me.picVauxEn.TabStop = False
        Me.picVauxEn.Visible = False
        'picHelpProtectionVaux
        Me.picHelpProtectionVaux.Image = CType(resources.GetObject("picHelpProtectionVaux.Image"), System.Drawing.Image)
        Me.picHelpProtectionVaux.Location = New System.Drawing.Point(571, 469)
        Me.picHelpProtectionVaux.Name = "picHelpProtectionVaux"
        Me.picHelpProtectionVaux.Size = New System.Drawing.Size(31, 32)
        Me.picHelpProtectionVaux.TabIndex = 1123
        Me.picHelpProtectionVaux.TabStop = False
        Me.picHelpProtectionVaux.Tag = ""
        'grpVauxUVFault
        Me.grpVauxUVFault.Controls.Add(Me.picVauxUVOffThr)
        Me.grpVauxUVFault.Controls.Add(Me.picVauxUVOnThr)
        Me.grpVauxUVFault.Controls.Add(Me.picEnVauxUVFault)
        Me.grpVauxUVFault.Controls.Add(Me.Label21)
        Me.grpVauxUVFault.Controls.Add(Me.chkEnVauxUVFault)
        Me.grpVauxUVFault.Controls.Add(Me.nudVauxUVOnThr)
        Me.grpVauxUVFault.Controls.Add(Me.Label19)
        Me.grpVauxUVFault.Controls.Add(Me.lblVauxUVOnThr)
        Me.grpVauxUVFault.Controls.Add(Me.lblVauxUVOffThr)
        Me.grpVauxUVFault.Controls.Add(Me.nudVauxUVOffThr)
        Me.grpVauxUVFault.Location = New System.Drawing.Point(146, 18)
        Me.grpVauxUVFault.Name = "grpVauxUVFault"
        Me.grpVauxUVFault.Size = New System.Drawing.Size(284, 88)
        Me.grpVauxUVFault.TabIndex = 821
        Me.grpVauxUVFault.TabStop = False
        Me.grpVauxUVFault.Text = "Vaux UV Fault"
        'picVauxUVOffThr
        Me.picVauxUVOffThr.Image = CType(resources.GetObject("picVauxUVOffThr.Image"), System.Drawing.Image)
        Me.picVauxUVOffThr.Location = New System.Drawing.Point(261, 66)
        Me.picVauxUVOffThr.Name = "picVauxUVOffThr"
        Me.picVauxUVOffThr.Size = New System.Drawing.Size(17, 15)
        Me.picVauxUVOffThr.TabIndex = 1139
        Me.picVauxUVOffThr.TabStop = False
        Me.picVauxUVOffThr.Visible = False
        'picVauxUVOnThr
        Me.picVauxUVOnThr.Image = CType(resources.GetObject("picVauxUVOnThr.Image"), System.Drawing.Image)
        Me.picVauxUVOnThr.Location = New System.Drawing.Point(261, 40)
        Me.picVauxUVOnThr.Name = "picVauxUVOnThr"
        Me.picVauxUVOnThr.Size = New System.Drawing.Size(17, 15)
        Me.picVauxUVOnThr.TabIndex = 1138
        Me.picVauxUVOnThr.TabStop = False
        Me.picVauxUVOnThr.Visible = False
        'picEnVauxUVFault
        Me.picEnVauxUVFault.Image = CType(resources.GetObject("picEnVauxUVFault.Image"), System.Drawing.Image)
        Me.picEnVauxUVFault.Location = New System.Drawing.Point(261, 17)
        Me.picEnVauxUVFault.Name = "picEnVauxUVFault"
        Me.picEnVauxUVFault.Size = New System.Drawing.Size(17, 15)
        Me.picEnVauxUVFault.TabIndex = 1137
        Me.picEnVauxUVFault.TabStop = False
        Me.picEnVauxUVFault.Visible = False
        'Label21
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label21.Location = New System.Drawing.Point(16, 40)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(130, 15)
        Me.Label21.TabIndex = 818
        Me.Label21.Text = "Vaux UV On Threshold"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'chkEnVauxUVFault
        Me.chkEnVauxUVFault.AutoSize = True
        Me.chkEnVauxUVFault.Checked = True
        Me.chkEnVauxUVFault.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkEnVauxUVFault.Location = New System.Drawing.Point(20, 15)
        Me.chkEnVauxUVFault.Name = "chkEnVauxUVFault"
        Me.chkEnVauxUVFault.Size = New System.Drawing.Size(224, 17)
        Me.chkEnVauxUVFault.TabIndex = 813
        Me.chkEnVauxUVFault.Text = "Enable Vaux undervoltage fault protection"
        Me.chkEnVauxUVFault.UseVisualStyleBackColor = True
        'nudVauxUVOnThr
        Me.nudVauxUVOnThr.Location = New System.Drawing.Point(152, 38)
        Me.nudVauxUVOnThr.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudVauxUVOnThr.Name = "nudVauxUVOnThr"
        Me.nudVauxUVOnThr.Size = New System.Drawing.Size(53, 20)
        Me.nudVauxUVOnThr.TabIndex = 819
        Me.nudVauxUVOnThr.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'Label19
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label19.Location = New System.Drawing.Point(17, 68)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(129, 15)
        Me.Label19.TabIndex = 815
        Me.Label19.Text = "Vaux UV Off Threshold"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'lblVauxUVOnThr
        Me.lblVauxUVOnThr.AutoSize = True
        Me.lblVauxUVOnThr.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVauxUVOnThr.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblVauxUVOnThr.Location = New System.Drawing.Point(211, 40)
        Me.lblVauxUVOnThr.Name = "lblVauxUVOnThr"
        Me.lblVauxUVOnThr.Size = New System.Drawing.Size(48, 15)
        Me.lblVauxUVOnThr.TabIndex = 817
        Me.lblVauxUVOnThr.Text = "0.031 V"
        Me.lblVauxUVOnThr.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'lblVauxUVOffThr
        Me.lblVauxUVOffThr.AutoSize = True
        Me.lblVauxUVOffThr.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVauxUVOffThr.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblVauxUVOffThr.Location = New System.Drawing.Point(211, 66)
        Me.lblVauxUVOffThr.Name = "lblVauxUVOffThr"
        Me.lblVauxUVOffThr.Size = New System.Drawing.Size(48, 15)
        Me.lblVauxUVOffThr.TabIndex = 814
        Me.lblVauxUVOffThr.Text = "0.031 V"
        Me.lblVauxUVOffThr.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'nudVauxUVOffThr
        Me.nudVauxUVOffThr.Location = New System.Drawing.Point(152, 64)
        Me.nudVauxUVOffThr.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudVauxUVOffThr.Name = "nudVauxUVOffThr"
        Me.nudVauxUVOffThr.Size = New System.Drawing.Size(53, 20)
        Me.nudVauxUVOffThr.TabIndex = 816
        Me.nudVauxUVOffThr.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'chkVauxEn
        Me.chkVauxEn.AutoSize = True
        Me.chkVauxEn.Checked = True
        Me.chkVauxEn.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkVauxEn.Location = New System.Drawing.Point(208, 3)
        Me.chkVauxEn.Name = "chkVauxEn"
        Me.chkVauxEn.Size = New System.Drawing.Size(159, 17)
        Me.chkVauxEn.TabIndex = 812
        Me.chkVauxEn.Text = "Enable observation of Vaux "
        Me.chkVauxEn.UseVisualStyleBackColor = True
        'PictureBox4
        Me.PictureBox4.BackColor = System.Drawing.Color.White
        Me.PictureBox4.Image = My.Resources.Resources.VauxAcadiaR2
        Me.PictureBox4.Location = New System.Drawing.Point(56, 112)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(461, 352)
        Me.PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox4.TabIndex = 0
        Me.PictureBox4.TabStop = False
        'AcadiaR2Protection
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(614, 601)
        Me.Controls.Add(Me.tbcProtection)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.btnApply)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "AcadiaR2Protection"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Acadia Protection"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.tbcProtection.ResumeLayout(False)
        Me.tabSummary.ResumeLayout(False)
        CType(Me.picHelpProtectionSummary, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpVaux.ResumeLayout(False)
        Me.grpVaux.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.grpVinOVP.ResumeLayout(False)
        Me.grpVinOVP.PerformLayout()
        Me.grpVinUVP.ResumeLayout(False)
        Me.grpVinUVP.PerformLayout()
        Me.grpOTP.ResumeLayout(False)
        Me.grpOTP.PerformLayout()
        Me.grpVoutOVP.ResumeLayout(False)
        Me.grpVoutOVP.PerformLayout()
        Me.grpVoutUVP.ResumeLayout(False)
        Me.grpVoutUVP.PerformLayout()
        Me.tabVoutUVPOVP.ResumeLayout(False)
        CType(Me.picHelpProtectionVoutUVPOVP, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        CType(Me.picLoop2UvpThreshold, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLoop1UvpThreshold, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLoop2RelativeUVPThrEn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLoop1RelativeUVPThrEn, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.picFixedOVPThreshold, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLoop2OvpThreshold, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLoop1OvpThreshold, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLoop2RelativeOVPThrEn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLoop1RelativeOVPThrEn, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabVinOVPUVP.ResumeLayout(False)
        Me.tabVinOVPUVP.PerformLayout()
        CType(Me.picHelpProtectionVinOVPUVP, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpLoop2Vin.ResumeLayout(False)
        Me.grpLoop2Vin.PerformLayout()
        CType(Me.picVin2UVWarnLimit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.trkVin2UVWarnLimit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picVin2OVResponse, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picVin2Off, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picVin2On, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picVin2OVFaultLimit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.trkVin2OVFaultLimit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.trkVin2On, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.trkVin2Off, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpLoop1Vin.ResumeLayout(False)
        Me.grpLoop1Vin.PerformLayout()
        CType(Me.picVin1UVWarnLimit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.trkVin1UVWarnLimit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picVin1OVResponse, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picVin1Off, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picVin1On, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picVin1OVFaultLimit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.trkVin1OVFaultLimit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.trkVin1On, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.trkVin1Off, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabOTP.ResumeLayout(False)
        Me.tabOTP.PerformLayout()
        CType(Me.picLoop2OvtpThresh, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLoop2MaxTemp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picTsen2En, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLoop1OvtpThresh, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLoop1MaxTemp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picHelpProtectionOTP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.trkLoop2MaxTemp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.trkLoop2OvtpThresh, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.trkLoop1MaxTemp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.trkLoop1OvtpThresh, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabOCP.ResumeLayout(False)
        CType(Me.picHelpProtectionOCP, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpLoop2OCP.ResumeLayout(False)
        Me.grpLoop2OCP.PerformLayout()
        CType(Me.picLoop2PhaseCurrentLimit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLoop2OCPMode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLoop2OCP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLoop2IccMax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoop2PhaseCurrentLimit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoop2OCP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoop2IccMax, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpLoop1OCP.ResumeLayout(False)
        Me.grpLoop1OCP.PerformLayout()
        CType(Me.picLoop1PhaseCurrentLimit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLoop1OCPMode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLoop1OCP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLoop1IccMax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoop1PhaseCurrentLimit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoop1OCP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoop1IccMax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabVaux.ResumeLayout(False)
        Me.tabVaux.PerformLayout()
        CType(Me.picVauxEn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picHelpProtectionVaux, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpVauxUVFault.ResumeLayout(False)
        Me.grpVauxUVFault.PerformLayout()
        CType(Me.picVauxUVOffThr, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picVauxUVOnThr, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picEnVauxUVFault, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudVauxUVOnThr, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudVauxUVOffThr, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
