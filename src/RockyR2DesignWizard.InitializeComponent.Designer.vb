Partial Class RockyR2DesignWizard
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(RockyR2DesignWizard))
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnSaveToFile = New System.Windows.Forms.Button()
        Me.btnPrevious = New System.Windows.Forms.Button()
        Me.btnNext = New System.Windows.Forms.Button()
        Me.tabDesignWizard = New System.Windows.Forms.TabControl()
        Me.tabStartUp = New System.Windows.Forms.TabPage()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.btnStartANewDesign = New System.Windows.Forms.Button()
        Me.btnLoadExistingDesignFile = New System.Windows.Forms.Button()
        Me.tabSystemSettings = New System.Windows.Forms.TabPage()
        Me.picDeviceMode = New System.Windows.Forms.PictureBox()
        Me.pnlDeviceModeHighlight = New System.Windows.Forms.Panel()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.chkUseHalfSWCFsw = New System.Windows.Forms.CheckBox()
        Me.chkEnExtDrSWA = New System.Windows.Forms.CheckBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtDeviceName = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label104 = New System.Windows.Forms.Label()
        Me.pnlActualAddr = New System.Windows.Forms.Panel()
        Me.Label106 = New System.Windows.Forms.Label()
        Me.Label105 = New System.Windows.Forms.Label()
        Me.lblPMBus = New System.Windows.Forms.Label()
        Me.lblActualPMBusAddr = New System.Windows.Forms.Label()
        Me.lblI2C = New System.Windows.Forms.Label()
        Me.lblActualI2CAddr = New System.Windows.Forms.Label()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.pnlAddrOffset = New System.Windows.Forms.Panel()
        Me.nudAddrOffset = New System.Windows.Forms.NumericUpDown()
        Me.Label102 = New System.Windows.Forms.Label()
        Me.Label103 = New System.Windows.Forms.Label()
        Me.chkAcceptTempRange = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.nudI2cAddress = New System.Windows.Forms.NumericUpDown()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.nudPMBusAddress = New System.Windows.Forms.NumericUpDown()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.chkEnAddrOffset = New System.Windows.Forms.CheckBox()
        Me.nudFsw = New System.Windows.Forms.NumericUpDown()
        Me.lblLoop1Fsw = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.chkCDCombined = New System.Windows.Forms.CheckBox()
        Me.chkEnableInternal5VLDO = New System.Windows.Forms.CheckBox()
        Me.tabVinSettings = New System.Windows.Forms.TabPage()
        Me.Label110 = New System.Windows.Forms.Label()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.tabVinSettingsLoops = New System.Windows.Forms.TabControl()
        Me.tabSWAVinSettings = New System.Windows.Forms.TabPage()
        Me.picVinSettingsCopyAToOthers = New System.Windows.Forms.PictureBox()
        Me.btnVinSettingCopyAToOthers = New System.Windows.Forms.Button()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.lvwSWAVinSettings = New System.Windows.Forms.ListView()
        Me.ColumnHeader7 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader8 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.cboSWAVin = New System.Windows.Forms.ComboBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.cboSWAVinOVFaultResponse = New System.Windows.Forms.ComboBox()
        Me.Label115 = New System.Windows.Forms.Label()
        Me.tabSWBVinSettings = New System.Windows.Forms.TabPage()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.lvwSWBVinSettings = New System.Windows.Forms.ListView()
        Me.ColumnHeader9 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader10 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.cboSWBVin = New System.Windows.Forms.ComboBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.cboSWBVinOVFaultResponse = New System.Windows.Forms.ComboBox()
        Me.Label116 = New System.Windows.Forms.Label()
        Me.tabSWCVinSettings = New System.Windows.Forms.TabPage()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.lvwSWCVinSettings = New System.Windows.Forms.ListView()
        Me.ColumnHeader11 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader12 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.cboSWCVin = New System.Windows.Forms.ComboBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.cboSWCVinOVFaultResponse = New System.Windows.Forms.ComboBox()
        Me.Label117 = New System.Windows.Forms.Label()
        Me.tabSWDVinSettings = New System.Windows.Forms.TabPage()
        Me.lblSWDWarning = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.lvwSWDVinSettings = New System.Windows.Forms.ListView()
        Me.ColumnHeader13 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader14 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.cboSWDVin = New System.Windows.Forms.ComboBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.cboSWDVinOVFaultResponse = New System.Windows.Forms.ComboBox()
        Me.Label118 = New System.Windows.Forms.Label()
        Me.tabLDOVinSettings = New System.Windows.Forms.TabPage()
        Me.nudLDOVin = New System.Windows.Forms.NumericUpDown()
        Me.Label97 = New System.Windows.Forms.Label()
        Me.lvwLDOVinSettings = New System.Windows.Forms.ListView()
        Me.ColumnHeader15 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader16 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Label98 = New System.Windows.Forms.Label()
        Me.tabExtPSOnSWA = New System.Windows.Forms.TabPage()
        Me.lblSWAExtWarning = New System.Windows.Forms.Label()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.grpIoutSenseSettings = New System.Windows.Forms.GroupBox()
        Me.cboEXTSWAMaxIout = New System.Windows.Forms.ComboBox()
        Me.lblRdson1V8 = New System.Windows.Forms.Label()
        Me.lblSWAExtCsenUnit = New System.Windows.Forms.Label()
        Me.cboSWAExtCsen = New System.Windows.Forms.ComboBox()
        Me.lblSWAExtRsen = New System.Windows.Forms.Label()
        Me.lblSWAExtLUnit = New System.Windows.Forms.Label()
        Me.nudSWAExtInductor = New System.Windows.Forms.NumericUpDown()
        Me.lblSWAExtDCRUnit = New System.Windows.Forms.Label()
        Me.nudSWAExtDCR = New System.Windows.Forms.NumericUpDown()
        Me.lblRecommandedPS = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblPowerStages = New System.Windows.Forms.Label()
        Me.picSenseMode = New System.Windows.Forms.PictureBox()
        Me.Label132 = New System.Windows.Forms.Label()
        Me.radRdson = New System.Windows.Forms.RadioButton()
        Me.radDCR = New System.Windows.Forms.RadioButton()
        Me.Label130 = New System.Windows.Forms.Label()
        Me.Label131 = New System.Windows.Forms.Label()
        Me.tabOutputSettings = New System.Windows.Forms.TabPage()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.tabVoutLoops = New System.Windows.Forms.TabControl()
        Me.tabSWAOutput = New System.Windows.Forms.TabPage()
        Me.picSWAVoutDivider = New System.Windows.Forms.PictureBox()
        Me.lblSWAExtMaxIoutMsg = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.nudSWAMaxIout = New System.Windows.Forms.NumericUpDown()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.radSWAScaleLoop0p5 = New System.Windows.Forms.RadioButton()
        Me.radSWAScaleLoop1 = New System.Windows.Forms.RadioButton()
        Me.Label129 = New System.Windows.Forms.Label()
        Me.lvwSWAOutputSettings = New System.Windows.Forms.ListView()
        Me.clnOutputSettings = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.clnValue = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lblSWAVoutCommandUnit = New System.Windows.Forms.Label()
        Me.nudSWAVoutCommand = New System.Windows.Forms.NumericUpDown()
        Me.lblSWAVout = New System.Windows.Forms.Label()
        Me.TabSWBOutput = New System.Windows.Forms.TabPage()
        Me.picSWBVoutDivider = New System.Windows.Forms.PictureBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.nudSWBMaxIout = New System.Windows.Forms.NumericUpDown()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.radSWBScaleLoop0p5 = New System.Windows.Forms.RadioButton()
        Me.radSWBScaleLoop1 = New System.Windows.Forms.RadioButton()
        Me.Label128 = New System.Windows.Forms.Label()
        Me.lvwSWBOutputSettings = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Label11 = New System.Windows.Forms.Label()
        Me.nudSWBVoutCommand = New System.Windows.Forms.NumericUpDown()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.TabSWCOutput = New System.Windows.Forms.TabPage()
        Me.picSWCVoutDivider = New System.Windows.Forms.PictureBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.nudSWCMaxIout = New System.Windows.Forms.NumericUpDown()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.radSWCScaleLoop0p5 = New System.Windows.Forms.RadioButton()
        Me.radSWCScaleLoop1 = New System.Windows.Forms.RadioButton()
        Me.Label127 = New System.Windows.Forms.Label()
        Me.lvwSWCOutputSettings = New System.Windows.Forms.ListView()
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Label19 = New System.Windows.Forms.Label()
        Me.nudSWCVoutCommand = New System.Windows.Forms.NumericUpDown()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.TabSWDOutput = New System.Windows.Forms.TabPage()
        Me.picSWDVoutDivider = New System.Windows.Forms.PictureBox()
        Me.lblSWDCDCombinedWarning = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.nudSWDMaxIout = New System.Windows.Forms.NumericUpDown()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.radSWDScaleLoop0p5 = New System.Windows.Forms.RadioButton()
        Me.radSWDScaleLoop1 = New System.Windows.Forms.RadioButton()
        Me.Label126 = New System.Windows.Forms.Label()
        Me.lvwSWDOutputSettings = New System.Windows.Forms.ListView()
        Me.ColumnHeader5 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader6 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Label21 = New System.Windows.Forms.Label()
        Me.nudSWDVoutCommand = New System.Windows.Forms.NumericUpDown()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.tabLDOOutput = New System.Windows.Forms.TabPage()
        Me.lblLDOOutputSettings = New System.Windows.Forms.Label()
        Me.picLDOVoutDivider = New System.Windows.Forms.PictureBox()
        Me.lblLDOTrackingMode = New System.Windows.Forms.Label()
        Me.lvwLDOOutputSettings = New System.Windows.Forms.ListView()
        Me.ColumnHeader17 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader18 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chkDisableIReporting = New System.Windows.Forms.CheckBox()
        Me.chkTrackingMode = New System.Windows.Forms.CheckBox()
        Me.Label119 = New System.Windows.Forms.Label()
        Me.nudLDOTargetVout = New System.Windows.Forms.NumericUpDown()
        Me.Label120 = New System.Windows.Forms.Label()
        Me.tabOutputSequencing = New System.Windows.Forms.TabPage()
        Me.Label101 = New System.Windows.Forms.Label()
        Me.Label100 = New System.Windows.Forms.Label()
        Me.Label99 = New System.Windows.Forms.Label()
        Me.chtOSToff = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.nudLDOOSVout = New System.Windows.Forms.NumericUpDown()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.chtOSTon = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.nudSWDOSVout = New System.Windows.Forms.NumericUpDown()
        Me.nudSWCOSVout = New System.Windows.Forms.NumericUpDown()
        Me.nudSWBOSVout = New System.Windows.Forms.NumericUpDown()
        Me.nudSWAOSVout = New System.Windows.Forms.NumericUpDown()
        Me.Label121 = New System.Windows.Forms.Label()
        Me.chkLDOShow = New System.Windows.Forms.CheckBox()
        Me.lblLDOOS = New System.Windows.Forms.Label()
        Me.nudLDOTonDelay = New System.Windows.Forms.NumericUpDown()
        Me.chkSWDShow = New System.Windows.Forms.CheckBox()
        Me.chkSWCShow = New System.Windows.Forms.CheckBox()
        Me.chkSWBShow = New System.Windows.Forms.CheckBox()
        Me.nudSWDTOffFall = New System.Windows.Forms.NumericUpDown()
        Me.nudSWDTOffDelay = New System.Windows.Forms.NumericUpDown()
        Me.nudSWDTonRise = New System.Windows.Forms.NumericUpDown()
        Me.nudSWDTonDelay = New System.Windows.Forms.NumericUpDown()
        Me.lblSWDOS = New System.Windows.Forms.Label()
        Me.nudSWCTOffFall = New System.Windows.Forms.NumericUpDown()
        Me.nudSWCTOffDelay = New System.Windows.Forms.NumericUpDown()
        Me.nudSWCTonRise = New System.Windows.Forms.NumericUpDown()
        Me.nudSWCTonDelay = New System.Windows.Forms.NumericUpDown()
        Me.lblSWCOS = New System.Windows.Forms.Label()
        Me.lblSWBOS = New System.Windows.Forms.Label()
        Me.nudSWBToffFall = New System.Windows.Forms.NumericUpDown()
        Me.nudSWBToffDelay = New System.Windows.Forms.NumericUpDown()
        Me.nudSWBTonRise = New System.Windows.Forms.NumericUpDown()
        Me.nudSWBTonDelay = New System.Windows.Forms.NumericUpDown()
        Me.nudSWAToffFall = New System.Windows.Forms.NumericUpDown()
        Me.nudSWAToffDelay = New System.Windows.Forms.NumericUpDown()
        Me.nudSWATonRise = New System.Windows.Forms.NumericUpDown()
        Me.nudSWATonDelay = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDown2 = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDown1 = New System.Windows.Forms.NumericUpDown()
        Me.lblSWAOS = New System.Windows.Forms.Label()
        Me.chkSWAShow = New System.Windows.Forms.CheckBox()
        Me.chkShowAll = New System.Windows.Forms.CheckBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.tabOTProtection = New System.Windows.Forms.TabPage()
        Me.lblEXTAOTProtectionWarning = New System.Windows.Forms.Label()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.lblOTSWD = New System.Windows.Forms.Label()
        Me.lblOTSWC = New System.Windows.Forms.Label()
        Me.lblOTSWB = New System.Windows.Forms.Label()
        Me.lblOTSWA = New System.Windows.Forms.Label()
        Me.nudSWDOTFault = New System.Windows.Forms.NumericUpDown()
        Me.cboSWDOTFaultResponse = New System.Windows.Forms.ComboBox()
        Me.nudSWCOTFault = New System.Windows.Forms.NumericUpDown()
        Me.cboSWCOTFaultResponse = New System.Windows.Forms.ComboBox()
        Me.nudSWDOTWarn = New System.Windows.Forms.NumericUpDown()
        Me.nudSWAOTFault = New System.Windows.Forms.NumericUpDown()
        Me.cboSWBOTFaultResponse = New System.Windows.Forms.ComboBox()
        Me.nudSWCOTWarn = New System.Windows.Forms.NumericUpDown()
        Me.nudSWBOTFault = New System.Windows.Forms.NumericUpDown()
        Me.cboSWAOTFaultResponse = New System.Windows.Forms.ComboBox()
        Me.nudSWBOTWarn = New System.Windows.Forms.NumericUpDown()
        Me.Label74 = New System.Windows.Forms.Label()
        Me.Label77 = New System.Windows.Forms.Label()
        Me.nudSWAOTWarn = New System.Windows.Forms.NumericUpDown()
        Me.Label78 = New System.Windows.Forms.Label()
        Me.tabLoopCompensation = New System.Windows.Forms.TabPage()
        Me.btnRecomLCINT = New System.Windows.Forms.Button()
        Me.tabLC = New System.Windows.Forms.TabControl()
        Me.tabSWALC = New System.Windows.Forms.TabPage()
        Me.btnExtSWARecomLC = New System.Windows.Forms.Button()
        Me.Label108 = New System.Windows.Forms.Label()
        Me.txtSWAKi = New System.Windows.Forms.TextBox()
        Me.Label89 = New System.Windows.Forms.Label()
        Me.txtSWAKp = New System.Windows.Forms.TextBox()
        Me.Label88 = New System.Windows.Forms.Label()
        Me.Label81 = New System.Windows.Forms.Label()
        Me.txtSWALCVout = New System.Windows.Forms.TextBox()
        Me.Label80 = New System.Windows.Forms.Label()
        Me.txtSWALCVin = New System.Windows.Forms.TextBox()
        Me.lblSWALCVout = New System.Windows.Forms.Label()
        Me.lblSWALCVin = New System.Windows.Forms.Label()
        Me.picSWALCSchematics = New System.Windows.Forms.PictureBox()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.nudSWALCCap = New System.Windows.Forms.NumericUpDown()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.nudSWALCInductor = New System.Windows.Forms.NumericUpDown()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.tabSWBLC = New System.Windows.Forms.TabPage()
        Me.Label96 = New System.Windows.Forms.Label()
        Me.txtSWBKi = New System.Windows.Forms.TextBox()
        Me.Label90 = New System.Windows.Forms.Label()
        Me.txtSWBKp = New System.Windows.Forms.TextBox()
        Me.Label91 = New System.Windows.Forms.Label()
        Me.Label82 = New System.Windows.Forms.Label()
        Me.txtSWBLCVout = New System.Windows.Forms.TextBox()
        Me.Label83 = New System.Windows.Forms.Label()
        Me.txtSWBLCVin = New System.Windows.Forms.TextBox()
        Me.lblSWBLCVout = New System.Windows.Forms.Label()
        Me.lblSWBLCVin = New System.Windows.Forms.Label()
        Me.picSWBLCSchematics = New System.Windows.Forms.PictureBox()
        Me.Label84 = New System.Windows.Forms.Label()
        Me.nudSWBLCCap = New System.Windows.Forms.NumericUpDown()
        Me.Label85 = New System.Windows.Forms.Label()
        Me.Label86 = New System.Windows.Forms.Label()
        Me.nudSWBLCInductor = New System.Windows.Forms.NumericUpDown()
        Me.Label87 = New System.Windows.Forms.Label()
        Me.tabSWCLC = New System.Windows.Forms.TabPage()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.Label107 = New System.Windows.Forms.Label()
        Me.txtSWCKi = New System.Windows.Forms.TextBox()
        Me.Label92 = New System.Windows.Forms.Label()
        Me.txtSWCKp = New System.Windows.Forms.TextBox()
        Me.Label93 = New System.Windows.Forms.Label()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.txtSWCLCVout = New System.Windows.Forms.TextBox()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.txtSWCLCVin = New System.Windows.Forms.TextBox()
        Me.lblSWCLCVout = New System.Windows.Forms.Label()
        Me.lblSWCLCVin = New System.Windows.Forms.Label()
        Me.picSWCLCSchematics = New System.Windows.Forms.PictureBox()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.nudSWCLCCap = New System.Windows.Forms.NumericUpDown()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.nudSWCLCInductor = New System.Windows.Forms.NumericUpDown()
        Me.Label70 = New System.Windows.Forms.Label()
        Me.tabSWDLC = New System.Windows.Forms.TabPage()
        Me.Label75 = New System.Windows.Forms.Label()
        Me.Label79 = New System.Windows.Forms.Label()
        Me.Label109 = New System.Windows.Forms.Label()
        Me.lblSWDLCCDWarning = New System.Windows.Forms.Label()
        Me.txtSWDKi = New System.Windows.Forms.TextBox()
        Me.Label94 = New System.Windows.Forms.Label()
        Me.txtSWDKp = New System.Windows.Forms.TextBox()
        Me.Label95 = New System.Windows.Forms.Label()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.txtSWDLCVout = New System.Windows.Forms.TextBox()
        Me.Label72 = New System.Windows.Forms.Label()
        Me.txtSWDLCVin = New System.Windows.Forms.TextBox()
        Me.lblSWDLCVout = New System.Windows.Forms.Label()
        Me.lblSWDLCVin = New System.Windows.Forms.Label()
        Me.picSWDLCSchematics = New System.Windows.Forms.PictureBox()
        Me.Label73 = New System.Windows.Forms.Label()
        Me.nudSWDLCCap = New System.Windows.Forms.NumericUpDown()
        Me.Label76 = New System.Windows.Forms.Label()
        Me.nudSWDLCInductor = New System.Windows.Forms.NumericUpDown()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.tabSaveSettings = New System.Windows.Forms.TabPage()
        Me.picProgramToDevice = New System.Windows.Forms.PictureBox()
        Me.picWriteToDevice = New System.Windows.Forms.PictureBox()
        Me.picSaveToFile = New System.Windows.Forms.PictureBox()
        Me.btnProgramToDevice = New System.Windows.Forms.Button()
        Me.btnWriteToDevice = New System.Windows.Forms.Button()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.radSWDModeNeg8 = New System.Windows.Forms.RadioButton()
        Me.radSWDModeNeg9 = New System.Windows.Forms.RadioButton()
        Me.radSWDModeNeg12 = New System.Windows.Forms.RadioButton()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.radSWCModeNeg8 = New System.Windows.Forms.RadioButton()
        Me.radSWCModeNeg9 = New System.Windows.Forms.RadioButton()
        Me.radSWCModeNeg12 = New System.Windows.Forms.RadioButton()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.radSWBModeNeg8 = New System.Windows.Forms.RadioButton()
        Me.radSWBModeNeg9 = New System.Windows.Forms.RadioButton()
        Me.radSWBModeNeg12 = New System.Windows.Forms.RadioButton()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.radSWAModeNeg9 = New System.Windows.Forms.RadioButton()
        Me.radSWAModeNeg12 = New System.Windows.Forms.RadioButton()
        Me.radSWAModeNeg8 = New System.Windows.Forms.RadioButton()
        Me.Label125 = New System.Windows.Forms.Label()
        Me.Label122 = New System.Windows.Forms.Label()
        Me.Label124 = New System.Windows.Forms.Label()
        Me.Label123 = New System.Windows.Forms.Label()
        Me.tabBodePlotBackUp = New System.Windows.Forms.TabPage()
        Me.tabLoopGain = New System.Windows.Forms.TabControl()
        Me.tabLoopGainSWA = New System.Windows.Forms.TabPage()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.nudSWACap = New System.Windows.Forms.NumericUpDown()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.nudSWAL = New System.Windows.Forms.NumericUpDown()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.chtSWALC = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.tabLoopGainSWB = New System.Windows.Forms.TabPage()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.nudSWBCap = New System.Windows.Forms.NumericUpDown()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.nudSWBL = New System.Windows.Forms.NumericUpDown()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.chtSWBLC = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.tabLoopGainSWC = New System.Windows.Forms.TabPage()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.nudSWCCap = New System.Windows.Forms.NumericUpDown()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.nudSWCL = New System.Windows.Forms.NumericUpDown()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.chtSWCLC = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.tabLoopGainSWD = New System.Windows.Forms.TabPage()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.nudSWDCap = New System.Windows.Forms.NumericUpDown()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.nudSWDL = New System.Windows.Forms.NumericUpDown()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.lblSWDLCWarning = New System.Windows.Forms.Label()
        Me.chtSWDLC = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.infoWizard = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.errorWizard = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.picDesginSteps = New System.Windows.Forms.PictureBox()
        Me.btnQuit = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.chkSwitcherA = New System.Windows.Forms.CheckBox()
        Me.chkSwitcherB = New System.Windows.Forms.CheckBox()
        Me.chkSwitcherD = New System.Windows.Forms.CheckBox()
        Me.chkSwitcherC = New System.Windows.Forms.CheckBox()
        Me.chkSwitcherLDO = New System.Windows.Forms.CheckBox()
        Me.Label111 = New System.Windows.Forms.Label()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabDesignWizard.SuspendLayout()
        Me.tabStartUp.SuspendLayout()
        Me.tabSystemSettings.SuspendLayout()
        CType(Me.picDeviceMode, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.pnlActualAddr.SuspendLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlAddrOffset.SuspendLayout()
        CType(Me.nudAddrOffset, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudI2cAddress, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPMBusAddress, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudFsw, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabVinSettings.SuspendLayout()
        Me.tabVinSettingsLoops.SuspendLayout()
        Me.tabSWAVinSettings.SuspendLayout()
        CType(Me.picVinSettingsCopyAToOthers, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabSWBVinSettings.SuspendLayout()
        Me.tabSWCVinSettings.SuspendLayout()
        Me.tabSWDVinSettings.SuspendLayout()
        Me.tabLDOVinSettings.SuspendLayout()
        CType(Me.nudLDOVin, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabExtPSOnSWA.SuspendLayout()
        Me.grpIoutSenseSettings.SuspendLayout()
        CType(Me.nudSWAExtInductor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSWAExtDCR, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSenseMode, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabOutputSettings.SuspendLayout()
        Me.tabVoutLoops.SuspendLayout()
        Me.tabSWAOutput.SuspendLayout()
        CType(Me.picSWAVoutDivider, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSWAMaxIout, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSWAVoutCommand, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabSWBOutput.SuspendLayout()
        CType(Me.picSWBVoutDivider, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSWBMaxIout, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSWBVoutCommand, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabSWCOutput.SuspendLayout()
        CType(Me.picSWCVoutDivider, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSWCMaxIout, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSWCVoutCommand, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabSWDOutput.SuspendLayout()
        CType(Me.picSWDVoutDivider, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSWDMaxIout, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSWDVoutCommand, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabLDOOutput.SuspendLayout()
        CType(Me.picLDOVoutDivider, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLDOTargetVout, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabOutputSequencing.SuspendLayout()
        CType(Me.chtOSToff, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLDOOSVout, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chtOSTon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSWDOSVout, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSWCOSVout, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSWBOSVout, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSWAOSVout, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLDOTonDelay, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSWDTOffFall, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSWDTOffDelay, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSWDTonRise, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSWDTonDelay, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSWCTOffFall, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSWCTOffDelay, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSWCTonRise, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSWCTonDelay, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSWBToffFall, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSWBToffDelay, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSWBTonRise, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSWBTonDelay, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSWAToffFall, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSWAToffDelay, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSWATonRise, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSWATonDelay, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabOTProtection.SuspendLayout()
        CType(Me.nudSWDOTFault, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSWCOTFault, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSWDOTWarn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSWAOTFault, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSWCOTWarn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSWBOTFault, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSWBOTWarn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSWAOTWarn, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabLoopCompensation.SuspendLayout()
        Me.tabLC.SuspendLayout()
        Me.tabSWALC.SuspendLayout()
        CType(Me.picSWALCSchematics, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSWALCCap, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSWALCInductor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabSWBLC.SuspendLayout()
        CType(Me.picSWBLCSchematics, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSWBLCCap, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSWBLCInductor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabSWCLC.SuspendLayout()
        CType(Me.picSWCLCSchematics, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSWCLCCap, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSWCLCInductor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabSWDLC.SuspendLayout()
        CType(Me.picSWDLCSchematics, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSWDLCCap, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSWDLCInductor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabSaveSettings.SuspendLayout()
        CType(Me.picProgramToDevice, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picWriteToDevice, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSaveToFile, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage1.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.tabBodePlotBackUp.SuspendLayout()
        Me.tabLoopGain.SuspendLayout()
        Me.tabLoopGainSWA.SuspendLayout()
        CType(Me.nudSWACap, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSWAL, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chtSWALC, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabLoopGainSWB.SuspendLayout()
        CType(Me.nudSWBCap, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSWBL, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chtSWBLC, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabLoopGainSWC.SuspendLayout()
        CType(Me.nudSWCCap, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSWCL, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chtSWCLC, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabLoopGainSWD.SuspendLayout()
        CType(Me.nudSWDCap, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSWDL, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chtSWDLC, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.infoWizard, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.errorWizard, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picDesginSteps, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.BackgroundImage = CType(resources.GetObject("PictureBox1.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox1.ErrorImage = Nothing
        Me.PictureBox1.Location = New System.Drawing.Point(5, 3)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(32, 31)
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Calibri", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(37, 7)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(124, 23)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Design Wizard"
        '
        'btnSaveToFile
        '
        Me.btnSaveToFile.Font = New System.Drawing.Font("Lucida Sans", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSaveToFile.Location = New System.Drawing.Point(228, 135)
        Me.btnSaveToFile.Name = "btnSaveToFile"
        Me.btnSaveToFile.Size = New System.Drawing.Size(221, 49)
        Me.btnSaveToFile.TabIndex = 7
        Me.btnSaveToFile.Text = "Save to File"
        Me.ToolTip1.SetToolTip(Me.btnSaveToFile, "Save a PowIRCenter Design file (.pcd) for future use.")
        Me.btnSaveToFile.UseVisualStyleBackColor = True
        Me.btnSaveToFile.Visible = False
        '
        'btnPrevious
        '
        Me.btnPrevious.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPrevious.Location = New System.Drawing.Point(194, 463)
        Me.btnPrevious.Name = "btnPrevious"
        Me.btnPrevious.Size = New System.Drawing.Size(100, 34)
        Me.btnPrevious.TabIndex = 6
        Me.btnPrevious.Text = "Previous"
        Me.btnPrevious.UseVisualStyleBackColor = True
        Me.btnPrevious.Visible = False
        '
        'btnNext
        '
        Me.btnNext.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNext.Location = New System.Drawing.Point(399, 463)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(100, 34)
        Me.btnNext.TabIndex = 5
        Me.btnNext.Text = "Next"
        Me.btnNext.UseVisualStyleBackColor = True
        Me.btnNext.Visible = False
        '
        'tabDesignWizard
        '
        Me.tabDesignWizard.Controls.Add(Me.tabStartUp)
        Me.tabDesignWizard.Controls.Add(Me.tabSystemSettings)
        Me.tabDesignWizard.Controls.Add(Me.tabVinSettings)
        Me.tabDesignWizard.Controls.Add(Me.tabExtPSOnSWA)
        Me.tabDesignWizard.Controls.Add(Me.tabOutputSettings)
        Me.tabDesignWizard.Controls.Add(Me.tabOutputSequencing)
        Me.tabDesignWizard.Controls.Add(Me.tabOTProtection)
        Me.tabDesignWizard.Controls.Add(Me.tabLoopCompensation)
        Me.tabDesignWizard.Controls.Add(Me.tabSaveSettings)
        Me.tabDesignWizard.Controls.Add(Me.TabPage1)
        Me.tabDesignWizard.Controls.Add(Me.tabBodePlotBackUp)
        Me.tabDesignWizard.Location = New System.Drawing.Point(8, 48)
        Me.tabDesignWizard.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.tabDesignWizard.Multiline = True
        Me.tabDesignWizard.Name = "tabDesignWizard"
        Me.tabDesignWizard.SelectedIndex = 0
        Me.tabDesignWizard.Size = New System.Drawing.Size(682, 409)
        Me.tabDesignWizard.TabIndex = 4
        '
        'tabStartUp
        '
        Me.tabStartUp.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(237, Byte), Integer))
        Me.tabStartUp.Controls.Add(Me.Button1)
        Me.tabStartUp.Controls.Add(Me.btnStartANewDesign)
        Me.tabStartUp.Controls.Add(Me.btnLoadExistingDesignFile)
        Me.tabStartUp.Location = New System.Drawing.Point(4, 40)
        Me.tabStartUp.Name = "tabStartUp"
        Me.tabStartUp.Size = New System.Drawing.Size(674, 365)
        Me.tabStartUp.TabIndex = 11
        Me.tabStartUp.Text = "Getting Started"
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Lucida Sans", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(3, 3)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(62, 38)
        Me.Button1.TabIndex = 9
        Me.Button1.Text = "Programtest"
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        '
        'btnStartANewDesign
        '
        Me.btnStartANewDesign.Font = New System.Drawing.Font("Lucida Sans", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnStartANewDesign.Location = New System.Drawing.Point(172, 58)
        Me.btnStartANewDesign.Name = "btnStartANewDesign"
        Me.btnStartANewDesign.Size = New System.Drawing.Size(329, 71)
        Me.btnStartANewDesign.TabIndex = 8
        Me.btnStartANewDesign.Text = "Start A New Design"
        Me.btnStartANewDesign.UseVisualStyleBackColor = True
        '
        'btnLoadExistingDesignFile
        '
        Me.btnLoadExistingDesignFile.Font = New System.Drawing.Font("Lucida Sans", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLoadExistingDesignFile.Location = New System.Drawing.Point(172, 202)
        Me.btnLoadExistingDesignFile.Name = "btnLoadExistingDesignFile"
        Me.btnLoadExistingDesignFile.Size = New System.Drawing.Size(329, 71)
        Me.btnLoadExistingDesignFile.TabIndex = 7
        Me.btnLoadExistingDesignFile.Text = "Load Existing Design Files"
        Me.btnLoadExistingDesignFile.UseVisualStyleBackColor = True
        '
        'tabSystemSettings
        '
        Me.tabSystemSettings.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(237, Byte), Integer))
        Me.tabSystemSettings.Controls.Add(Me.Label111)
        Me.tabSystemSettings.Controls.Add(Me.chkSwitcherLDO)
        Me.tabSystemSettings.Controls.Add(Me.chkSwitcherD)
        Me.tabSystemSettings.Controls.Add(Me.chkSwitcherC)
        Me.tabSystemSettings.Controls.Add(Me.chkSwitcherB)
        Me.tabSystemSettings.Controls.Add(Me.chkSwitcherA)
        Me.tabSystemSettings.Controls.Add(Me.picDeviceMode)
        Me.tabSystemSettings.Controls.Add(Me.pnlDeviceModeHighlight)
        Me.tabSystemSettings.Controls.Add(Me.Label59)
        Me.tabSystemSettings.Controls.Add(Me.chkUseHalfSWCFsw)
        Me.tabSystemSettings.Controls.Add(Me.chkEnExtDrSWA)
        Me.tabSystemSettings.Controls.Add(Me.Label7)
        Me.tabSystemSettings.Controls.Add(Me.txtDeviceName)
        Me.tabSystemSettings.Controls.Add(Me.GroupBox1)
        Me.tabSystemSettings.Controls.Add(Me.nudFsw)
        Me.tabSystemSettings.Controls.Add(Me.lblLoop1Fsw)
        Me.tabSystemSettings.Controls.Add(Me.Label9)
        Me.tabSystemSettings.Controls.Add(Me.chkCDCombined)
        Me.tabSystemSettings.Controls.Add(Me.chkEnableInternal5VLDO)
        Me.tabSystemSettings.Location = New System.Drawing.Point(4, 40)
        Me.tabSystemSettings.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.tabSystemSettings.Name = "tabSystemSettings"
        Me.tabSystemSettings.Padding = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.tabSystemSettings.Size = New System.Drawing.Size(674, 365)
        Me.tabSystemSettings.TabIndex = 0
        Me.tabSystemSettings.Text = "System Settings"
        '
        'picDeviceMode
        '
        Me.picDeviceMode.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picDeviceMode.Location = New System.Drawing.Point(405, 101)
        Me.picDeviceMode.Name = "picDeviceMode"
        Me.picDeviceMode.Size = New System.Drawing.Size(266, 254)
        Me.picDeviceMode.TabIndex = 1127
        Me.picDeviceMode.TabStop = False
        '
        'pnlDeviceModeHighlight
        '
        Me.pnlDeviceModeHighlight.BackColor = System.Drawing.Color.DodgerBlue
        Me.pnlDeviceModeHighlight.Location = New System.Drawing.Point(403, 99)
        Me.pnlDeviceModeHighlight.Name = "pnlDeviceModeHighlight"
        Me.pnlDeviceModeHighlight.Size = New System.Drawing.Size(270, 258)
        Me.pnlDeviceModeHighlight.TabIndex = 1130
        Me.pnlDeviceModeHighlight.Visible = False
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Font = New System.Drawing.Font("Lucida Sans", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label59.ForeColor = System.Drawing.Color.Teal
        Me.Label59.Location = New System.Drawing.Point(227, 6)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(139, 18)
        Me.Label59.TabIndex = 1129
        Me.Label59.Text = "System Settings"
        Me.Label59.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkUseHalfSWCFsw
        '
        Me.chkUseHalfSWCFsw.AutoSize = True
        Me.chkUseHalfSWCFsw.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkUseHalfSWCFsw.Location = New System.Drawing.Point(255, 56)
        Me.chkUseHalfSWCFsw.Name = "chkUseHalfSWCFsw"
        Me.chkUseHalfSWCFsw.Size = New System.Drawing.Size(152, 19)
        Me.chkUseHalfSWCFsw.TabIndex = 1128
        Me.chkUseHalfSWCFsw.Text = "½ FSW on Switcher A"
        Me.chkUseHalfSWCFsw.UseVisualStyleBackColor = True
        '
        'chkEnExtDrSWA
        '
        Me.chkEnExtDrSWA.AutoSize = True
        Me.chkEnExtDrSWA.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkEnExtDrSWA.Location = New System.Drawing.Point(445, 53)
        Me.chkEnExtDrSWA.Name = "chkEnExtDrSWA"
        Me.chkEnExtDrSWA.Size = New System.Drawing.Size(176, 19)
        Me.chkEnExtDrSWA.TabIndex = 1126
        Me.chkEnExtDrSWA.Text = "Enable External Drive SWA "
        Me.chkEnExtDrSWA.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(26, 28)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(85, 15)
        Me.Label7.TabIndex = 1125
        Me.Label7.Text = "Device Name"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtDeviceName
        '
        Me.txtDeviceName.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDeviceName.Location = New System.Drawing.Point(117, 26)
        Me.txtDeviceName.MaxLength = 10000
        Me.txtDeviceName.Name = "txtDeviceName"
        Me.txtDeviceName.Size = New System.Drawing.Size(244, 22)
        Me.txtDeviceName.TabIndex = 1123
        Me.txtDeviceName.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label104)
        Me.GroupBox1.Controls.Add(Me.pnlActualAddr)
        Me.GroupBox1.Controls.Add(Me.PictureBox3)
        Me.GroupBox1.Controls.Add(Me.pnlAddrOffset)
        Me.GroupBox1.Controls.Add(Me.chkAcceptTempRange)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.nudI2cAddress)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.nudPMBusAddress)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.chkEnAddrOffset)
        Me.GroupBox1.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.Color.Teal
        Me.GroupBox1.Location = New System.Drawing.Point(17, 75)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(382, 281)
        Me.GroupBox1.TabIndex = 1122
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Address Settings"
        '
        'Label104
        '
        Me.Label104.AutoSize = True
        Me.Label104.BackColor = System.Drawing.Color.CadetBlue
        Me.Label104.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label104.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label104.ForeColor = System.Drawing.Color.White
        Me.Label104.Location = New System.Drawing.Point(7, 135)
        Me.Label104.Name = "Label104"
        Me.Label104.Size = New System.Drawing.Size(187, 50)
        Me.Label104.TabIndex = 1156
        Me.Label104.Text = "Offset 0, 1, 2 cannot be used " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "between -40°C to 0°C." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "If not accepted, address" &
    Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "offset will be disabled."
        '
        'pnlActualAddr
        '
        Me.pnlActualAddr.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlActualAddr.Controls.Add(Me.Label106)
        Me.pnlActualAddr.Controls.Add(Me.Label105)
        Me.pnlActualAddr.Controls.Add(Me.lblPMBus)
        Me.pnlActualAddr.Controls.Add(Me.lblActualPMBusAddr)
        Me.pnlActualAddr.Controls.Add(Me.lblI2C)
        Me.pnlActualAddr.Controls.Add(Me.lblActualI2CAddr)
        Me.pnlActualAddr.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnlActualAddr.Location = New System.Drawing.Point(7, 213)
        Me.pnlActualAddr.Name = "pnlActualAddr"
        Me.pnlActualAddr.Size = New System.Drawing.Size(185, 53)
        Me.pnlActualAddr.TabIndex = 1155
        '
        'Label106
        '
        Me.Label106.AutoSize = True
        Me.Label106.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label106.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label106.Location = New System.Drawing.Point(132, 30)
        Me.Label106.Name = "Label106"
        Me.Label106.Size = New System.Drawing.Size(22, 15)
        Me.Label106.TabIndex = 1108
        Me.Label106.Text = "0x"
        Me.Label106.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.Label106, "Reigster setting for PMBus address")
        '
        'Label105
        '
        Me.Label105.AutoSize = True
        Me.Label105.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label105.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label105.Location = New System.Drawing.Point(132, 4)
        Me.Label105.Name = "Label105"
        Me.Label105.Size = New System.Drawing.Size(22, 15)
        Me.Label105.TabIndex = 1107
        Me.Label105.Text = "0x"
        Me.Label105.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.Label105, "Reigster setting for PMBus address")
        '
        'lblPMBus
        '
        Me.lblPMBus.AutoSize = True
        Me.lblPMBus.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPMBus.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPMBus.Location = New System.Drawing.Point(8, 30)
        Me.lblPMBus.Name = "lblPMBus"
        Me.lblPMBus.Size = New System.Drawing.Size(123, 15)
        Me.lblPMBus.TabIndex = 1106
        Me.lblPMBus.Text = "Actual PMBus Addr:"
        Me.lblPMBus.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.lblPMBus, "Reigster setting for PMBus address")
        '
        'lblActualPMBusAddr
        '
        Me.lblActualPMBusAddr.AutoSize = True
        Me.lblActualPMBusAddr.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblActualPMBusAddr.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblActualPMBusAddr.Location = New System.Drawing.Point(153, 30)
        Me.lblActualPMBusAddr.Name = "lblActualPMBusAddr"
        Me.lblActualPMBusAddr.Size = New System.Drawing.Size(23, 15)
        Me.lblActualPMBusAddr.TabIndex = 1105
        Me.lblActualPMBusAddr.Text = "00"
        Me.lblActualPMBusAddr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.lblActualPMBusAddr, "Reigster setting for PMBus address")
        '
        'lblI2C
        '
        Me.lblI2C.AutoSize = True
        Me.lblI2C.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblI2C.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblI2C.Location = New System.Drawing.Point(27, 4)
        Me.lblI2C.Name = "lblI2C"
        Me.lblI2C.Size = New System.Drawing.Size(104, 15)
        Me.lblI2C.TabIndex = 1106
        Me.lblI2C.Text = "Actual i2c Addr:"
        Me.lblI2C.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.lblI2C, "Reigster setting for PMBus address")
        '
        'lblActualI2CAddr
        '
        Me.lblActualI2CAddr.AutoSize = True
        Me.lblActualI2CAddr.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblActualI2CAddr.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblActualI2CAddr.Location = New System.Drawing.Point(153, 4)
        Me.lblActualI2CAddr.Name = "lblActualI2CAddr"
        Me.lblActualI2CAddr.Size = New System.Drawing.Size(23, 15)
        Me.lblActualI2CAddr.TabIndex = 1104
        Me.lblActualI2CAddr.Text = "00"
        Me.lblActualI2CAddr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.lblActualI2CAddr, "Reigster setting for PMBus address")
        '
        'PictureBox3
        '
        Me.PictureBox3.BackgroundImage = CType(resources.GetObject("PictureBox3.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox3.Location = New System.Drawing.Point(204, 28)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(172, 243)
        Me.PictureBox3.TabIndex = 1127
        Me.PictureBox3.TabStop = False
        '
        'pnlAddrOffset
        '
        Me.pnlAddrOffset.Controls.Add(Me.nudAddrOffset)
        Me.pnlAddrOffset.Controls.Add(Me.Label102)
        Me.pnlAddrOffset.Controls.Add(Me.Label103)
        Me.pnlAddrOffset.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnlAddrOffset.Location = New System.Drawing.Point(29, 81)
        Me.pnlAddrOffset.Name = "pnlAddrOffset"
        Me.pnlAddrOffset.Size = New System.Drawing.Size(178, 26)
        Me.pnlAddrOffset.TabIndex = 1154
        '
        'nudAddrOffset
        '
        Me.nudAddrOffset.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudAddrOffset.Hexadecimal = True
        Me.nudAddrOffset.Location = New System.Drawing.Point(128, 2)
        Me.nudAddrOffset.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.nudAddrOffset.Name = "nudAddrOffset"
        Me.nudAddrOffset.Size = New System.Drawing.Size(41, 22)
        Me.nudAddrOffset.TabIndex = 1157
        Me.nudAddrOffset.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudAddrOffset.Value = New Decimal(New Integer() {15, 0, 0, 0})
        '
        'Label102
        '
        Me.Label102.AutoSize = True
        Me.Label102.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label102.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label102.Location = New System.Drawing.Point(97, 4)
        Me.Label102.Name = "Label102"
        Me.Label102.Size = New System.Drawing.Size(26, 15)
        Me.Label102.TabIndex = 1147
        Me.Label102.Text = "0 x"
        Me.Label102.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label103
        '
        Me.Label103.AutoSize = True
        Me.Label103.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label103.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label103.Location = New System.Drawing.Point(2, 5)
        Me.Label103.Name = "Label103"
        Me.Label103.Size = New System.Drawing.Size(94, 15)
        Me.Label103.TabIndex = 1150
        Me.Label103.Text = "Address Offset"
        Me.Label103.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.Label103, "Reigster setting for PMBus address")
        '
        'chkAcceptTempRange
        '
        Me.chkAcceptTempRange.AutoSize = True
        Me.chkAcceptTempRange.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAcceptTempRange.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkAcceptTempRange.Location = New System.Drawing.Point(7, 188)
        Me.chkAcceptTempRange.Name = "chkAcceptTempRange"
        Me.chkAcceptTempRange.Size = New System.Drawing.Size(147, 19)
        Me.chkAcceptTempRange.TabIndex = 1123
        Me.chkAcceptTempRange.Text = "Accept Temp Range"
        Me.chkAcceptTempRange.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(22, 28)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(109, 15)
        Me.Label2.TabIndex = 1099
        Me.Label2.Text = "I2C Base Address"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudI2cAddress
        '
        Me.nudI2cAddress.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudI2cAddress.Hexadecimal = True
        Me.nudI2cAddress.Location = New System.Drawing.Point(157, 26)
        Me.nudI2cAddress.Maximum = New Decimal(New Integer() {127, 0, 0, 0})
        Me.nudI2cAddress.Name = "nudI2cAddress"
        Me.nudI2cAddress.Size = New System.Drawing.Size(41, 22)
        Me.nudI2cAddress.TabIndex = 1097
        Me.nudI2cAddress.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudI2cAddress.Value = New Decimal(New Integer() {16, 0, 0, 0})
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.InitializeComponentPart2()
        Me.InitializeComponentPart3()
        Me.InitializeComponentPart4()
        Me.InitializeComponentPart5()
    End Sub

End Class
