<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainForm
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm))
        Me.cmsDevice = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tsmAddDevice = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmAcadia = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmAcadiaR0 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmIR35207 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmIR35209 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmIR35210 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmIR35212 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmIR35215 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmAcadiaR1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmIR35207R1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmIR35209R1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmIR35210R1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmIR35212R1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmIR35215R1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmAcadiaR2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmIR35209R2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmIR35210R2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmIR35212R2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmAcadiaR3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmIR35207R3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmIR35215R3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmAcadiaR4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmIR35209R4_Hide = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmIR35210R4_Hide = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmIR35212R4_Hide = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmAcadiaR5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmIR35207R5_Hide = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmIR35215R5_Hide = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmIR35207R5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmIR35209R4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmIR35210R4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmIR35212R4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmIR35215R5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmAcadie = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmXDPE11280AR0_deprecated = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmXDPE11280AR0 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmBaxter = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmIR3580 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmIR3581 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmIR3584 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmASP1257 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmIR3591 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmComanche = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmIR36021 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmIR3563B = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmIR3564B = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmIR3565B = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmIR3566B = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmIR3567B = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmIR3570B = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmIR3585B = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmIR35211 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmIR35218 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmIR3570A = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmKatahdin = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmIR3588 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmIR3596 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmLucase = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmIR3590 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmIR3595 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmIR3590B = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmIR3595B = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmM2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmIR3541 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmCHL8225G = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmCHL8228G = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmIR3536 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmManhattan = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmIR38060 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmIR38062 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmIR38063 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmIR38064 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ManhattanSVIDPOL6A35AToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmManhattanSVIDR0 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSVIDR0 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmIR38165R0 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmIR38365R0 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSVIDPMBusR0 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmIR38163R0 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmIR38363R0 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmPVIDR0 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmIR38265R0 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmPVIDPMBusR0 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmIR38263R0 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmManhattanSVIDR1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSVIDR1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmIR38165R1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmIR38365R1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSVIDPMBusR1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmIR38163R1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmIR38363R1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmPVIDR1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmIR38265R1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmPVIDPMBusR1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmIR38263R1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmManhattanSVIDR2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSVIDR2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmIR38165R2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmIR38365R2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSVIDPMBusR2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmIR38163R2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmIR38363R2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmPVIDR2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmIR38265R2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmPVIDPMBusR2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmIR38263R2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmManhattanSVIDR3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSVIDR3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmIR38165R3Old = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmIR38365R3Old = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSVIDPMBusR3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmIR38163R3Old = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmIR38363R3Old = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmPVIDR3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmIR38265R3Old = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmPVIDPMBusR3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmIR38263R3Old = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmManhattanSVIDR4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSVIDPMBusR4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmIR38164R4Old = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSVIDOnly = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmIR38165R3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmIR38365R3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSVIDPMBus = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmIR38163R3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmIR38164R4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmIR38363R3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmPVIDOnly = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmIR38265R3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmPVIDPMBus = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmIR38263R3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmRocky = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmRockyR0 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmIRPS5401R0 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmRockyR2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmIRPS5401 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSalem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmIR35201 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmIR35203 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmIR35204 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmIR35217 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmASP1405I = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmTerminator = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmTERMINATORFPGA = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmDeleteDevice = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmMoveDeviceUp = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmMoveDeviceDown = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsbEditTextAddress = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmEditTextAddress = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.mnuDesign = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmOpenDesign = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSaveDesign = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuOptions = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmForceI2cPMBusOk = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmEnableTelemetryUpdate = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmShowFloatingStatus = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmAutomaticallyWriteConfigFileAfterLoading = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmLoadPreviousDesignWhenGUIStarts = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmShowRegisterMapFirst = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuI2C = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsbI2cDebugger = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsbCRC8Calculator = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsbManhattanSVIDFileConverter = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmGenerateAutoPopulateBusTransactionFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuIntelSVID = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSvidMFEmulator = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSvidDFEmulator = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmSvidSniffer = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuAMDSVI2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmAmdSvi2Emulator = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPowerUser = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmBaxterDebug = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSaveRegisterMapInCsv = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmSvpPMBus = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSvpProtection = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAVSBus = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmAVSEmulator = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFAE = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmBravelixDDRShutdown = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFATool = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmFATool = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmUpdateFirmware = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmActivateLicense = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsbReadRegister = New System.Windows.Forms.ToolStrip()
        Me.tsbPopulateDevice = New System.Windows.Forms.ToolStripButton()
        Me.tsbReadBoard = New System.Windows.Forms.ToolStripButton()
        Me.tsbExpand = New System.Windows.Forms.ToolStripButton()
        Me.tsbNewDesign = New System.Windows.Forms.ToolStripButton()
        Me.tsbOpenDesign = New System.Windows.Forms.ToolStripButton()
        Me.tsbSaveDesign = New System.Windows.Forms.ToolStripButton()
        Me.tsbLinearFormat = New System.Windows.Forms.ToolStripButton()
        Me.tsbSequencing = New System.Windows.Forms.ToolStripButton()
        Me.tsbVout = New System.Windows.Forms.ToolStripButton()
        Me.tsbClearFault = New System.Windows.Forms.ToolStripButton()
        Me.btnProgrammer = New System.Windows.Forms.ToolStripButton()
        Me.tsbI2CBus = New System.Windows.Forms.ToolStripButton()
        Me.tsbLCRipple = New System.Windows.Forms.ToolStripButton()
        Me.tsbIRLogo = New System.Windows.Forms.ToolStripButton()
        Me.tsbFirmwareUpgrade = New System.Windows.Forms.ToolStripButton()
        Me.tsbConfigFileConverter = New System.Windows.Forms.ToolStripButton()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.tssUSB = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tssHardware = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tssFirmware = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tssBusVoltage = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tssEnable = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tssI2CSpeed = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tssLicenseDay = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tssMode = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tssMessage = New System.Windows.Forms.ToolStripStatusLabel()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.trvDeviceMgr = New System.Windows.Forms.TreeView()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.tmrLicenseWarning = New System.Windows.Forms.Timer(Me.components)
        Me.cmsDevice.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.tsbReadRegister.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmsDevice
        '
        Me.cmsDevice.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmAddDevice, Me.tsmDeleteDevice, Me.tsmMoveDeviceUp, Me.tsmMoveDeviceDown, Me.tsbEditTextAddress, Me.tsmEditTextAddress})
        Me.cmsDevice.Name = "ContextMenuStrip1"
        Me.cmsDevice.Size = New System.Drawing.Size(177, 142)
        '
        'tsmAddDevice
        '
        Me.tsmAddDevice.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmAcadia, Me.tsmAcadie, Me.tsmBaxter, Me.tsmComanche, Me.tsmKatahdin, Me.tsmLucase, Me.tsmM2, Me.tsmManhattan, Me.ManhattanSVIDPOL6A35AToolStripMenuItem, Me.tsmRocky, Me.tsmSalem, Me.tsmTerminator})
        Me.tsmAddDevice.Image = My.Resources.Resources.Add
        Me.tsmAddDevice.Name = "tsmAddDevice"
        Me.tsmAddDevice.Size = New System.Drawing.Size(176, 22)
        Me.tsmAddDevice.Text = "Add Device"
        '
        'tsmAcadia
        '
        Me.tsmAcadia.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmAcadiaR0, Me.tsmAcadiaR1, Me.tsmAcadiaR2, Me.tsmAcadiaR3, Me.tsmAcadiaR4, Me.tsmAcadiaR5, Me.tsmIR35207R5, Me.tsmIR35209R4, Me.tsmIR35210R4, Me.tsmIR35212R4, Me.tsmIR35215R5})
        Me.tsmAcadia.Image = My.Resources.Resources.Family
        Me.tsmAcadia.Name = "tsmAcadia"
        Me.tsmAcadia.Size = New System.Drawing.Size(246, 22)
        Me.tsmAcadia.Text = "Acadia - VR13"
        Me.tsmAcadia.Visible = False
        '
        'tsmAcadiaR0
        '
        Me.tsmAcadiaR0.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmIR35207, Me.tsmIR35209, Me.tsmIR35210, Me.tsmIR35212, Me.tsmIR35215})
        Me.tsmAcadiaR0.Image = CType(resources.GetObject("tsmAcadiaR0.Image"), System.Drawing.Image)
        Me.tsmAcadiaR0.Name = "tsmAcadiaR0"
        Me.tsmAcadiaR0.Size = New System.Drawing.Size(152, 22)
        Me.tsmAcadiaR0.Text = "R0"
        Me.tsmAcadiaR0.Visible = False
        '
        'tsmIR35207
        '
        Me.tsmIR35207.Image = CType(resources.GetObject("tsmIR35207.Image"), System.Drawing.Image)
        Me.tsmIR35207.Name = "tsmIR35207"
        Me.tsmIR35207.Size = New System.Drawing.Size(114, 22)
        Me.tsmIR35207.Text = "IR35207"
        '
        'tsmIR35209
        '
        Me.tsmIR35209.Image = CType(resources.GetObject("tsmIR35209.Image"), System.Drawing.Image)
        Me.tsmIR35209.Name = "tsmIR35209"
        Me.tsmIR35209.Size = New System.Drawing.Size(114, 22)
        Me.tsmIR35209.Text = "IR35209"
        '
        'tsmIR35210
        '
        Me.tsmIR35210.Image = CType(resources.GetObject("tsmIR35210.Image"), System.Drawing.Image)
        Me.tsmIR35210.Name = "tsmIR35210"
        Me.tsmIR35210.Size = New System.Drawing.Size(114, 22)
        Me.tsmIR35210.Text = "IR35210"
        '
        'tsmIR35212
        '
        Me.tsmIR35212.Image = CType(resources.GetObject("tsmIR35212.Image"), System.Drawing.Image)
        Me.tsmIR35212.Name = "tsmIR35212"
        Me.tsmIR35212.Size = New System.Drawing.Size(114, 22)
        Me.tsmIR35212.Text = "IR35212"
        '
        'tsmIR35215
        '
        Me.tsmIR35215.Image = CType(resources.GetObject("tsmIR35215.Image"), System.Drawing.Image)
        Me.tsmIR35215.Name = "tsmIR35215"
        Me.tsmIR35215.Size = New System.Drawing.Size(114, 22)
        Me.tsmIR35215.Text = "IR35215"
        '
        'tsmAcadiaR1
        '
        Me.tsmAcadiaR1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmIR35207R1, Me.tsmIR35209R1, Me.tsmIR35210R1, Me.tsmIR35212R1, Me.tsmIR35215R1})
        Me.tsmAcadiaR1.Image = CType(resources.GetObject("tsmAcadiaR1.Image"), System.Drawing.Image)
        Me.tsmAcadiaR1.Name = "tsmAcadiaR1"
        Me.tsmAcadiaR1.Size = New System.Drawing.Size(152, 22)
        Me.tsmAcadiaR1.Text = "R1"
        Me.tsmAcadiaR1.Visible = False
        '
        'tsmIR35207R1
        '
        Me.tsmIR35207R1.Image = CType(resources.GetObject("tsmIR35207R1.Image"), System.Drawing.Image)
        Me.tsmIR35207R1.Name = "tsmIR35207R1"
        Me.tsmIR35207R1.Size = New System.Drawing.Size(114, 22)
        Me.tsmIR35207R1.Text = "IR35207"
        '
        'tsmIR35209R1
        '
        Me.tsmIR35209R1.Image = CType(resources.GetObject("tsmIR35209R1.Image"), System.Drawing.Image)
        Me.tsmIR35209R1.Name = "tsmIR35209R1"
        Me.tsmIR35209R1.Size = New System.Drawing.Size(114, 22)
        Me.tsmIR35209R1.Text = "IR35209"
        '
        'tsmIR35210R1
        '
        Me.tsmIR35210R1.Image = CType(resources.GetObject("tsmIR35210R1.Image"), System.Drawing.Image)
        Me.tsmIR35210R1.Name = "tsmIR35210R1"
        Me.tsmIR35210R1.Size = New System.Drawing.Size(114, 22)
        Me.tsmIR35210R1.Text = "IR35210"
        '
        'tsmIR35212R1
        '
        Me.tsmIR35212R1.Image = CType(resources.GetObject("tsmIR35212R1.Image"), System.Drawing.Image)
        Me.tsmIR35212R1.Name = "tsmIR35212R1"
        Me.tsmIR35212R1.Size = New System.Drawing.Size(114, 22)
        Me.tsmIR35212R1.Text = "IR35212"
        '
        'tsmIR35215R1
        '
        Me.tsmIR35215R1.Image = CType(resources.GetObject("tsmIR35215R1.Image"), System.Drawing.Image)
        Me.tsmIR35215R1.Name = "tsmIR35215R1"
        Me.tsmIR35215R1.Size = New System.Drawing.Size(114, 22)
        Me.tsmIR35215R1.Text = "IR35215"
        '
        'tsmAcadiaR2
        '
        Me.tsmAcadiaR2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmIR35209R2, Me.tsmIR35210R2, Me.tsmIR35212R2})
        Me.tsmAcadiaR2.Image = CType(resources.GetObject("tsmAcadiaR2.Image"), System.Drawing.Image)
        Me.tsmAcadiaR2.Name = "tsmAcadiaR2"
        Me.tsmAcadiaR2.Size = New System.Drawing.Size(152, 22)
        Me.tsmAcadiaR2.Text = "R2"
        Me.tsmAcadiaR2.Visible = False
        '
        'tsmIR35209R2
        '
        Me.tsmIR35209R2.Image = CType(resources.GetObject("tsmIR35209R2.Image"), System.Drawing.Image)
        Me.tsmIR35209R2.Name = "tsmIR35209R2"
        Me.tsmIR35209R2.Size = New System.Drawing.Size(114, 22)
        Me.tsmIR35209R2.Text = "IR35209"
        '
        'tsmIR35210R2
        '
        Me.tsmIR35210R2.Image = CType(resources.GetObject("tsmIR35210R2.Image"), System.Drawing.Image)
        Me.tsmIR35210R2.Name = "tsmIR35210R2"
        Me.tsmIR35210R2.Size = New System.Drawing.Size(114, 22)
        Me.tsmIR35210R2.Text = "IR35210"
        '
        'tsmIR35212R2
        '
        Me.tsmIR35212R2.Image = CType(resources.GetObject("tsmIR35212R2.Image"), System.Drawing.Image)
        Me.tsmIR35212R2.Name = "tsmIR35212R2"
        Me.tsmIR35212R2.Size = New System.Drawing.Size(114, 22)
        Me.tsmIR35212R2.Text = "IR35212"
        '
        'tsmAcadiaR3
        '
        Me.tsmAcadiaR3.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmIR35207R3, Me.tsmIR35215R3})
        Me.tsmAcadiaR3.Image = CType(resources.GetObject("tsmAcadiaR3.Image"), System.Drawing.Image)
        Me.tsmAcadiaR3.Name = "tsmAcadiaR3"
        Me.tsmAcadiaR3.Size = New System.Drawing.Size(152, 22)
        Me.tsmAcadiaR3.Text = "R3"
        Me.tsmAcadiaR3.Visible = False
        '
        'tsmIR35207R3
        '
        Me.tsmIR35207R3.Image = CType(resources.GetObject("tsmIR35207R3.Image"), System.Drawing.Image)
        Me.tsmIR35207R3.Name = "tsmIR35207R3"
        Me.tsmIR35207R3.Size = New System.Drawing.Size(114, 22)
        Me.tsmIR35207R3.Text = "IR35207"
        '
        'tsmIR35215R3
        '
        Me.tsmIR35215R3.Image = CType(resources.GetObject("tsmIR35215R3.Image"), System.Drawing.Image)
        Me.tsmIR35215R3.Name = "tsmIR35215R3"
        Me.tsmIR35215R3.Size = New System.Drawing.Size(114, 22)
        Me.tsmIR35215R3.Text = "IR35215"
        '
        'tsmAcadiaR4
        '
        Me.tsmAcadiaR4.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmIR35209R4_Hide, Me.tsmIR35210R4_Hide, Me.tsmIR35212R4_Hide})
        Me.tsmAcadiaR4.Image = CType(resources.GetObject("tsmAcadiaR4.Image"), System.Drawing.Image)
        Me.tsmAcadiaR4.Name = "tsmAcadiaR4"
        Me.tsmAcadiaR4.Size = New System.Drawing.Size(152, 22)
        Me.tsmAcadiaR4.Text = "R4"
        Me.tsmAcadiaR4.Visible = False
        '
        'tsmIR35209R4_Hide
        '
        Me.tsmIR35209R4_Hide.Image = CType(resources.GetObject("tsmIR35209R4_Hide.Image"), System.Drawing.Image)
        Me.tsmIR35209R4_Hide.Name = "tsmIR35209R4_Hide"
        Me.tsmIR35209R4_Hide.Size = New System.Drawing.Size(114, 22)
        Me.tsmIR35209R4_Hide.Text = "IR35209"
        '
        'tsmIR35210R4_Hide
        '
        Me.tsmIR35210R4_Hide.Image = CType(resources.GetObject("tsmIR35210R4_Hide.Image"), System.Drawing.Image)
        Me.tsmIR35210R4_Hide.Name = "tsmIR35210R4_Hide"
        Me.tsmIR35210R4_Hide.Size = New System.Drawing.Size(114, 22)
        Me.tsmIR35210R4_Hide.Text = "IR35210"
        '
        'tsmIR35212R4_Hide
        '
        Me.tsmIR35212R4_Hide.Image = CType(resources.GetObject("tsmIR35212R4_Hide.Image"), System.Drawing.Image)
        Me.tsmIR35212R4_Hide.Name = "tsmIR35212R4_Hide"
        Me.tsmIR35212R4_Hide.Size = New System.Drawing.Size(114, 22)
        Me.tsmIR35212R4_Hide.Text = "IR35212"
        '
        'tsmAcadiaR5
        '
        Me.tsmAcadiaR5.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmIR35207R5_Hide, Me.tsmIR35215R5_Hide})
        Me.tsmAcadiaR5.Image = CType(resources.GetObject("tsmAcadiaR5.Image"), System.Drawing.Image)
        Me.tsmAcadiaR5.Name = "tsmAcadiaR5"
        Me.tsmAcadiaR5.Size = New System.Drawing.Size(152, 22)
        Me.tsmAcadiaR5.Text = "R5"
        Me.tsmAcadiaR5.Visible = False
        '
        'tsmIR35207R5_Hide
        '
        Me.tsmIR35207R5_Hide.Image = CType(resources.GetObject("tsmIR35207R5_Hide.Image"), System.Drawing.Image)
        Me.tsmIR35207R5_Hide.Name = "tsmIR35207R5_Hide"
        Me.tsmIR35207R5_Hide.Size = New System.Drawing.Size(114, 22)
        Me.tsmIR35207R5_Hide.Text = "IR35207"
        '
        'tsmIR35215R5_Hide
        '
        Me.tsmIR35215R5_Hide.Image = CType(resources.GetObject("tsmIR35215R5_Hide.Image"), System.Drawing.Image)
        Me.tsmIR35215R5_Hide.Name = "tsmIR35215R5_Hide"
        Me.tsmIR35215R5_Hide.Size = New System.Drawing.Size(114, 22)
        Me.tsmIR35215R5_Hide.Text = "IR35215"
        '
        'tsmIR35207R5
        '
        Me.tsmIR35207R5.Image = CType(resources.GetObject("tsmIR35207R5.Image"), System.Drawing.Image)
        Me.tsmIR35207R5.Name = "tsmIR35207R5"
        Me.tsmIR35207R5.Size = New System.Drawing.Size(152, 22)
        Me.tsmIR35207R5.Text = "IR35207"
        '
        'tsmIR35209R4
        '
        Me.tsmIR35209R4.Image = CType(resources.GetObject("tsmIR35209R4.Image"), System.Drawing.Image)
        Me.tsmIR35209R4.Name = "tsmIR35209R4"
        Me.tsmIR35209R4.Size = New System.Drawing.Size(152, 22)
        Me.tsmIR35209R4.Text = "IR35209"
        '
        'tsmIR35210R4
        '
        Me.tsmIR35210R4.Image = CType(resources.GetObject("tsmIR35210R4.Image"), System.Drawing.Image)
        Me.tsmIR35210R4.Name = "tsmIR35210R4"
        Me.tsmIR35210R4.Size = New System.Drawing.Size(152, 22)
        Me.tsmIR35210R4.Text = "IR35210"
        '
        'tsmIR35212R4
        '
        Me.tsmIR35212R4.Image = CType(resources.GetObject("tsmIR35212R4.Image"), System.Drawing.Image)
        Me.tsmIR35212R4.Name = "tsmIR35212R4"
        Me.tsmIR35212R4.Size = New System.Drawing.Size(152, 22)
        Me.tsmIR35212R4.Text = "IR35212"
        '
        'tsmIR35215R5
        '
        Me.tsmIR35215R5.Image = CType(resources.GetObject("tsmIR35215R5.Image"), System.Drawing.Image)
        Me.tsmIR35215R5.Name = "tsmIR35215R5"
        Me.tsmIR35215R5.Size = New System.Drawing.Size(152, 22)
        Me.tsmIR35215R5.Text = "IR35215"
        '
        'tsmAcadie
        '
        Me.tsmAcadie.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem3, Me.tsmXDPE11280AR0})
        Me.tsmAcadie.Image = My.Resources.Resources.Family
        Me.tsmAcadie.Name = "tsmAcadie"
        Me.tsmAcadie.Size = New System.Drawing.Size(246, 22)
        Me.tsmAcadie.Text = "Acadie - VR13.HC"
        Me.tsmAcadie.Visible = False
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmXDPE11280AR0_deprecated})
        Me.ToolStripMenuItem3.Image = CType(resources.GetObject("ToolStripMenuItem3.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(152, 22)
        Me.ToolStripMenuItem3.Text = "R0"
        Me.ToolStripMenuItem3.Visible = False
        '
        'tsmXDPE11280AR0_deprecated
        '
        Me.tsmXDPE11280AR0_deprecated.Image = My.Resources.Resources.Device
        Me.tsmXDPE11280AR0_deprecated.Name = "tsmXDPE11280AR0_deprecated"
        Me.tsmXDPE11280AR0_deprecated.Size = New System.Drawing.Size(140, 22)
        Me.tsmXDPE11280AR0_deprecated.Text = "XDPE11280A"
        '
        'tsmXDPE11280AR0
        '
        Me.tsmXDPE11280AR0.Image = My.Resources.Resources.Device
        Me.tsmXDPE11280AR0.Name = "tsmXDPE11280AR0"
        Me.tsmXDPE11280AR0.Size = New System.Drawing.Size(152, 22)
        Me.tsmXDPE11280AR0.Text = "XDPE11280A"
        '
        'tsmBaxter
        '
        Me.tsmBaxter.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmIR3580, Me.tsmIR3581, Me.tsmIR3584, Me.tsmASP1257, Me.tsmIR3591})
        Me.tsmBaxter.Image = My.Resources.Resources.Family
        Me.tsmBaxter.Name = "tsmBaxter"
        Me.tsmBaxter.Size = New System.Drawing.Size(246, 22)
        Me.tsmBaxter.Text = "Baxter - VR12.5 && DDR"
        Me.tsmBaxter.Visible = False
        '
        'tsmIR3580
        '
        Me.tsmIR3580.Image = CType(resources.GetObject("tsmIR3580.Image"), System.Drawing.Image)
        Me.tsmIR3580.Name = "tsmIR3580"
        Me.tsmIR3580.Size = New System.Drawing.Size(119, 22)
        Me.tsmIR3580.Text = "IR3580"
        '
        'tsmIR3581
        '
        Me.tsmIR3581.Image = CType(resources.GetObject("tsmIR3581.Image"), System.Drawing.Image)
        Me.tsmIR3581.Name = "tsmIR3581"
        Me.tsmIR3581.Size = New System.Drawing.Size(119, 22)
        Me.tsmIR3581.Text = "IR3581"
        '
        'tsmIR3584
        '
        Me.tsmIR3584.Image = CType(resources.GetObject("tsmIR3584.Image"), System.Drawing.Image)
        Me.tsmIR3584.Name = "tsmIR3584"
        Me.tsmIR3584.Size = New System.Drawing.Size(119, 22)
        Me.tsmIR3584.Text = "IR3584"
        '
        'tsmASP1257
        '
        Me.tsmASP1257.Image = CType(resources.GetObject("tsmASP1257.Image"), System.Drawing.Image)
        Me.tsmASP1257.Name = "tsmASP1257"
        Me.tsmASP1257.Size = New System.Drawing.Size(119, 22)
        Me.tsmASP1257.Text = "ASP1257"
        Me.tsmASP1257.Visible = False
        '
        'tsmIR3591
        '
        Me.tsmIR3591.Image = CType(resources.GetObject("tsmIR3591.Image"), System.Drawing.Image)
        Me.tsmIR3591.Name = "tsmIR3591"
        Me.tsmIR3591.Size = New System.Drawing.Size(119, 22)
        Me.tsmIR3591.Text = "IR3591"
        '
        'tsmComanche
        '
        Me.tsmComanche.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmIR36021, Me.tsmIR3563B, Me.tsmIR3564B, Me.tsmIR3565B, Me.tsmIR3566B, Me.tsmIR3567B, Me.tsmIR3570B, Me.tsmIR3585B, Me.tsmIR35211, Me.tsmIR35218, Me.tsmIR3570A})
        Me.tsmComanche.Image = My.Resources.Resources.Family
        Me.tsmComanche.Name = "tsmComanche"
        Me.tsmComanche.Size = New System.Drawing.Size(246, 22)
        Me.tsmComanche.Text = "Comanche - VR12.5 && SVI2"
        '
        'tsmIR36021
        '
        Me.tsmIR36021.Image = CType(resources.GetObject("tsmIR36021.Image"), System.Drawing.Image)
        Me.tsmIR36021.Name = "tsmIR36021"
        Me.tsmIR36021.Size = New System.Drawing.Size(116, 22)
        Me.tsmIR36021.Text = "IR36021"
        '
        'tsmIR3563B
        '
        Me.tsmIR3563B.Image = CType(resources.GetObject("tsmIR3563B.Image"), System.Drawing.Image)
        Me.tsmIR3563B.Name = "tsmIR3563B"
        Me.tsmIR3563B.Size = New System.Drawing.Size(116, 22)
        Me.tsmIR3563B.Text = "IR3563B"
        Me.tsmIR3563B.Visible = False
        '
        'tsmIR3564B
        '
        Me.tsmIR3564B.Image = CType(resources.GetObject("tsmIR3564B.Image"), System.Drawing.Image)
        Me.tsmIR3564B.Name = "tsmIR3564B"
        Me.tsmIR3564B.Size = New System.Drawing.Size(116, 22)
        Me.tsmIR3564B.Text = "IR3564B"
        Me.tsmIR3564B.Visible = False
        '
        'tsmIR3565B
        '
        Me.tsmIR3565B.Image = CType(resources.GetObject("tsmIR3565B.Image"), System.Drawing.Image)
        Me.tsmIR3565B.Name = "tsmIR3565B"
        Me.tsmIR3565B.Size = New System.Drawing.Size(116, 22)
        Me.tsmIR3565B.Text = "IR3565B"
        Me.tsmIR3565B.Visible = False
        '
        'tsmIR3566B
        '
        Me.tsmIR3566B.Image = CType(resources.GetObject("tsmIR3566B.Image"), System.Drawing.Image)
        Me.tsmIR3566B.Name = "tsmIR3566B"
        Me.tsmIR3566B.Size = New System.Drawing.Size(116, 22)
        Me.tsmIR3566B.Text = "IR3566B"
        Me.tsmIR3566B.Visible = False
        '
        'tsmIR3567B
        '
        Me.tsmIR3567B.Image = CType(resources.GetObject("tsmIR3567B.Image"), System.Drawing.Image)
        Me.tsmIR3567B.Name = "tsmIR3567B"
        Me.tsmIR3567B.Size = New System.Drawing.Size(116, 22)
        Me.tsmIR3567B.Text = "IR3567B"
        Me.tsmIR3567B.Visible = False
        '
        'tsmIR3570B
        '
        Me.tsmIR3570B.Image = CType(resources.GetObject("tsmIR3570B.Image"), System.Drawing.Image)
        Me.tsmIR3570B.Name = "tsmIR3570B"
        Me.tsmIR3570B.Size = New System.Drawing.Size(116, 22)
        Me.tsmIR3570B.Text = "IR3570B"
        Me.tsmIR3570B.Visible = False
        '
        'tsmIR3585B
        '
        Me.tsmIR3585B.Image = My.Resources.Resources.Device
        Me.tsmIR3585B.Name = "tsmIR3585B"
        Me.tsmIR3585B.Size = New System.Drawing.Size(116, 22)
        Me.tsmIR3585B.Text = "IR3585B"
        Me.tsmIR3585B.Visible = False
        '
        'tsmIR35211
        '
        Me.tsmIR35211.Image = My.Resources.Resources.Device
        Me.tsmIR35211.Name = "tsmIR35211"
        Me.tsmIR35211.Size = New System.Drawing.Size(116, 22)
        Me.tsmIR35211.Text = "IR35211"
        Me.tsmIR35211.Visible = False
        '
        'tsmIR35218
        '
        Me.tsmIR35218.Image = My.Resources.Resources.Device
        Me.tsmIR35218.Name = "tsmIR35218"
        Me.tsmIR35218.Size = New System.Drawing.Size(116, 22)
        Me.tsmIR35218.Text = "IR35218"
        '
        'tsmIR3570A
        '
        Me.tsmIR3570A.Image = CType(resources.GetObject("tsmIR3570A.Image"), System.Drawing.Image)
        Me.tsmIR3570A.Name = "tsmIR3570A"
        Me.tsmIR3570A.Size = New System.Drawing.Size(116, 22)
        Me.tsmIR3570A.Text = "IR3570A"
        Me.tsmIR3570A.Visible = False
        '
        'tsmKatahdin
        '
        Me.tsmKatahdin.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmIR3588, Me.tsmIR3596})
        Me.tsmKatahdin.Image = My.Resources.Resources.Family
        Me.tsmKatahdin.Name = "tsmKatahdin"
        Me.tsmKatahdin.Size = New System.Drawing.Size(246, 22)
        Me.tsmKatahdin.Text = "Katahdin - VR12.6 && DDR"
        Me.tsmKatahdin.Visible = False
        '
        'tsmIR3588
        '
        Me.tsmIR3588.Image = CType(resources.GetObject("tsmIR3588.Image"), System.Drawing.Image)
        Me.tsmIR3588.Name = "tsmIR3588"
        Me.tsmIR3588.Size = New System.Drawing.Size(108, 22)
        Me.tsmIR3588.Text = "IR3588"
        '
        'tsmIR3596
        '
        Me.tsmIR3596.Image = CType(resources.GetObject("tsmIR3596.Image"), System.Drawing.Image)
        Me.tsmIR3596.Name = "tsmIR3596"
        Me.tsmIR3596.Size = New System.Drawing.Size(108, 22)
        Me.tsmIR3596.Text = "IR3596"
        '
        'tsmLucase
        '
        Me.tsmLucase.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmIR3590, Me.tsmIR3595, Me.tsmIR3590B, Me.tsmIR3595B})
        Me.tsmLucase.Image = My.Resources.Resources.Family
        Me.tsmLucase.Name = "tsmLucase"
        Me.tsmLucase.Size = New System.Drawing.Size(246, 22)
        Me.tsmLucase.Text = "Meldara - PowerPC"
        Me.tsmLucase.Visible = False
        '
        'tsmIR3590
        '
        Me.tsmIR3590.Image = CType(resources.GetObject("tsmIR3590.Image"), System.Drawing.Image)
        Me.tsmIR3590.Name = "tsmIR3590"
        Me.tsmIR3590.Size = New System.Drawing.Size(121, 22)
        Me.tsmIR3590.Text = "IR3590/A"
        '
        'tsmIR3595
        '
        Me.tsmIR3595.Image = CType(resources.GetObject("tsmIR3595.Image"), System.Drawing.Image)
        Me.tsmIR3595.Name = "tsmIR3595"
        Me.tsmIR3595.Size = New System.Drawing.Size(121, 22)
        Me.tsmIR3595.Text = "IR3595/A"
        '
        'tsmIR3590B
        '
        Me.tsmIR3590B.Image = CType(resources.GetObject("tsmIR3590B.Image"), System.Drawing.Image)
        Me.tsmIR3590B.Name = "tsmIR3590B"
        Me.tsmIR3590B.Size = New System.Drawing.Size(121, 22)
        Me.tsmIR3590B.Text = "IR3590B"
        '
        'tsmIR3595B
        '
        Me.tsmIR3595B.Image = CType(resources.GetObject("tsmIR3595B.Image"), System.Drawing.Image)
        Me.tsmIR3595B.Name = "tsmIR3595B"
        Me.tsmIR3595B.Size = New System.Drawing.Size(121, 22)
        Me.tsmIR3595B.Text = "IR3595B"
        '
        'tsmM2
        '
        Me.tsmM2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmIR3541, Me.tsmCHL8225G, Me.tsmCHL8228G, Me.tsmIR3536})
        Me.tsmM2.Image = My.Resources.Resources.Family
        Me.tsmM2.Name = "tsmM2"
        Me.tsmM2.Size = New System.Drawing.Size(246, 22)
        Me.tsmM2.Text = "M2 - NVM GPU"
        Me.tsmM2.Visible = False
        '
        'tsmIR3541
        '
        Me.tsmIR3541.Image = My.Resources.Resources.Family
        Me.tsmIR3541.Name = "tsmIR3541"
        Me.tsmIR3541.Size = New System.Drawing.Size(129, 22)
        Me.tsmIR3541.Text = "IR3541"
        '
        'tsmCHL8225G
        '
        Me.tsmCHL8225G.Image = My.Resources.Resources.Family
        Me.tsmCHL8225G.Name = "tsmCHL8225G"
        Me.tsmCHL8225G.Size = New System.Drawing.Size(129, 22)
        Me.tsmCHL8225G.Text = "CHL8225G"
        '
        'tsmCHL8228G
        '
        Me.tsmCHL8228G.Image = My.Resources.Resources.Family
        Me.tsmCHL8228G.Name = "tsmCHL8228G"
        Me.tsmCHL8228G.Size = New System.Drawing.Size(129, 22)
        Me.tsmCHL8228G.Text = "CHL8228G"
        '
        'tsmIR3536
        '
        Me.tsmIR3536.Image = My.Resources.Resources.Family
        Me.tsmIR3536.Name = "tsmIR3536"
        Me.tsmIR3536.Size = New System.Drawing.Size(129, 22)
        Me.tsmIR3536.Text = "IR3536"
        '
        'tsmManhattan
        '
        Me.tsmManhattan.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmIR38060, Me.tsmIR38062, Me.tsmIR38063, Me.tsmIR38064})
        Me.tsmManhattan.Image = My.Resources.Resources.Family
        Me.tsmManhattan.Name = "tsmManhattan"
        Me.tsmManhattan.Size = New System.Drawing.Size(246, 22)
        Me.tsmManhattan.Text = "Manhattan - POL (6A - 35A)"
        '
        'tsmIR38060
        '
        Me.tsmIR38060.Image = CType(resources.GetObject("tsmIR38060.Image"), System.Drawing.Image)
        Me.tsmIR38060.Name = "tsmIR38060"
        Me.tsmIR38060.Size = New System.Drawing.Size(114, 22)
        Me.tsmIR38060.Text = "IR38060"
        '
        'tsmIR38062
        '
        Me.tsmIR38062.Image = CType(resources.GetObject("tsmIR38062.Image"), System.Drawing.Image)
        Me.tsmIR38062.Name = "tsmIR38062"
        Me.tsmIR38062.Size = New System.Drawing.Size(114, 22)
        Me.tsmIR38062.Text = "IR38062"
        '
        'tsmIR38063
        '
        Me.tsmIR38063.Image = CType(resources.GetObject("tsmIR38063.Image"), System.Drawing.Image)
        Me.tsmIR38063.Name = "tsmIR38063"
        Me.tsmIR38063.Size = New System.Drawing.Size(114, 22)
        Me.tsmIR38063.Text = "IR38063"
        '
        'tsmIR38064
        '
        Me.tsmIR38064.Image = CType(resources.GetObject("tsmIR38064.Image"), System.Drawing.Image)
        Me.tsmIR38064.Name = "tsmIR38064"
        Me.tsmIR38064.Size = New System.Drawing.Size(114, 22)
        Me.tsmIR38064.Text = "IR38064"
        '
        'ManhattanSVIDPOL6A35AToolStripMenuItem
        '
        Me.ManhattanSVIDPOL6A35AToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmManhattanSVIDR0, Me.tsmManhattanSVIDR1, Me.tsmManhattanSVIDR2, Me.tsmManhattanSVIDR3, Me.tsmManhattanSVIDR4, Me.tsmSVIDOnly, Me.tsmSVIDPMBus, Me.tsmPVIDOnly, Me.tsmPVIDPMBus})
        Me.ManhattanSVIDPOL6A35AToolStripMenuItem.Image = My.Resources.Resources.Family
        Me.ManhattanSVIDPOL6A35AToolStripMenuItem.Name = "ManhattanSVIDPOL6A35AToolStripMenuItem"
        Me.ManhattanSVIDPOL6A35AToolStripMenuItem.Size = New System.Drawing.Size(246, 22)
        Me.ManhattanSVIDPOL6A35AToolStripMenuItem.Text = "ManhattanSVID - POL (15A, 30A)"
        '
        'tsmManhattanSVIDR0
        '
        Me.tsmManhattanSVIDR0.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmSVIDR0, Me.tsmSVIDPMBusR0, Me.tsmPVIDR0, Me.tsmPVIDPMBusR0})
        Me.tsmManhattanSVIDR0.Image = My.Resources.Resources.Family
        Me.tsmManhattanSVIDR0.Name = "tsmManhattanSVIDR0"
        Me.tsmManhattanSVIDR0.Size = New System.Drawing.Size(153, 22)
        Me.tsmManhattanSVIDR0.Text = "R0"
        Me.tsmManhattanSVIDR0.Visible = False
        '
        'tsmSVIDR0
        '
        Me.tsmSVIDR0.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmIR38165R0, Me.tsmIR38365R0})
        Me.tsmSVIDR0.Image = My.Resources.Resources.Family
        Me.tsmSVIDR0.Name = "tsmSVIDR0"
        Me.tsmSVIDR0.Size = New System.Drawing.Size(153, 22)
        Me.tsmSVIDR0.Text = "SVID Only"
        '
        'tsmIR38165R0
        '
        Me.tsmIR38165R0.Image = CType(resources.GetObject("tsmIR38165R0.Image"), System.Drawing.Image)
        Me.tsmIR38165R0.Name = "tsmIR38165R0"
        Me.tsmIR38165R0.Size = New System.Drawing.Size(183, 22)
        Me.tsmIR38165R0.Text = "IR38165 - VCCIO 30A"
        '
        'tsmIR38365R0
        '
        Me.tsmIR38365R0.Image = CType(resources.GetObject("tsmIR38365R0.Image"), System.Drawing.Image)
        Me.tsmIR38365R0.Name = "tsmIR38365R0"
        Me.tsmIR38365R0.Size = New System.Drawing.Size(183, 22)
        Me.tsmIR38365R0.Text = "IR38365 - VMCP 15A"
        '
        'tsmSVIDPMBusR0
        '
        Me.tsmSVIDPMBusR0.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmIR38163R0, Me.tsmIR38363R0})
        Me.tsmSVIDPMBusR0.Image = My.Resources.Resources.Family
        Me.tsmSVIDPMBusR0.Name = "tsmSVIDPMBusR0"
        Me.tsmSVIDPMBusR0.Size = New System.Drawing.Size(153, 22)
        Me.tsmSVIDPMBusR0.Text = "SVID + PMBus"
        '
        'tsmIR38163R0
        '
        Me.tsmIR38163R0.Image = CType(resources.GetObject("tsmIR38163R0.Image"), System.Drawing.Image)
        Me.tsmIR38163R0.Name = "tsmIR38163R0"
        Me.tsmIR38163R0.Size = New System.Drawing.Size(183, 22)
        Me.tsmIR38163R0.Text = "IR38163 - VCCIO 30A"
        '
        'tsmIR38363R0
        '
        Me.tsmIR38363R0.Image = CType(resources.GetObject("tsmIR38363R0.Image"), System.Drawing.Image)
        Me.tsmIR38363R0.Name = "tsmIR38363R0"
        Me.tsmIR38363R0.Size = New System.Drawing.Size(183, 22)
        Me.tsmIR38363R0.Text = "IR38363 - VMCP 15A"
        '
        'tsmPVIDR0
        '
        Me.tsmPVIDR0.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmIR38265R0})
        Me.tsmPVIDR0.Image = My.Resources.Resources.Family
        Me.tsmPVIDR0.Name = "tsmPVIDR0"
        Me.tsmPVIDR0.Size = New System.Drawing.Size(153, 22)
        Me.tsmPVIDR0.Text = "PVID Only"
        '
        'tsmIR38265R0
        '
        Me.tsmIR38265R0.Image = CType(resources.GetObject("tsmIR38265R0.Image"), System.Drawing.Image)
        Me.tsmIR38265R0.Name = "tsmIR38265R0"
        Me.tsmIR38265R0.Size = New System.Drawing.Size(145, 22)
        Me.tsmIR38265R0.Text = "IR38265 - 30A"
        '
        'tsmPVIDPMBusR0
        '
        Me.tsmPVIDPMBusR0.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmIR38263R0})
        Me.tsmPVIDPMBusR0.Image = My.Resources.Resources.Family
        Me.tsmPVIDPMBusR0.Name = "tsmPVIDPMBusR0"
        Me.tsmPVIDPMBusR0.Size = New System.Drawing.Size(153, 22)
        Me.tsmPVIDPMBusR0.Text = "PVID + PMBus "
        '
        'tsmIR38263R0
        '
        Me.tsmIR38263R0.Image = CType(resources.GetObject("tsmIR38263R0.Image"), System.Drawing.Image)
        Me.tsmIR38263R0.Name = "tsmIR38263R0"
        Me.tsmIR38263R0.Size = New System.Drawing.Size(145, 22)
        Me.tsmIR38263R0.Text = "IR38263 - 30A"
        '
        'tsmManhattanSVIDR1
        '
        Me.tsmManhattanSVIDR1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmSVIDR1, Me.tsmSVIDPMBusR1, Me.tsmPVIDR1, Me.tsmPVIDPMBusR1})
        Me.tsmManhattanSVIDR1.Image = My.Resources.Resources.Family
        Me.tsmManhattanSVIDR1.Name = "tsmManhattanSVIDR1"
        Me.tsmManhattanSVIDR1.Size = New System.Drawing.Size(153, 22)
        Me.tsmManhattanSVIDR1.Text = "R1"
        Me.tsmManhattanSVIDR1.Visible = False
        '
        'tsmSVIDR1
        '
        Me.tsmSVIDR1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmIR38165R1, Me.tsmIR38365R1})
        Me.tsmSVIDR1.Image = My.Resources.Resources.Family
        Me.tsmSVIDR1.Name = "tsmSVIDR1"
        Me.tsmSVIDR1.Size = New System.Drawing.Size(153, 22)
        Me.tsmSVIDR1.Text = "SVID Only"
        '
        'tsmIR38165R1
        '
        Me.tsmIR38165R1.Image = CType(resources.GetObject("tsmIR38165R1.Image"), System.Drawing.Image)
        Me.tsmIR38165R1.Name = "tsmIR38165R1"
        Me.tsmIR38165R1.Size = New System.Drawing.Size(183, 22)
        Me.tsmIR38165R1.Text = "IR38165 - VCCIO 30A"
        '
        'tsmIR38365R1
        '
        Me.tsmIR38365R1.Image = CType(resources.GetObject("tsmIR38365R1.Image"), System.Drawing.Image)
        Me.tsmIR38365R1.Name = "tsmIR38365R1"
        Me.tsmIR38365R1.Size = New System.Drawing.Size(183, 22)
        Me.tsmIR38365R1.Text = "IR38365 - VMCP 15A"
        '
        'tsmSVIDPMBusR1
        '
        Me.tsmSVIDPMBusR1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmIR38163R1, Me.tsmIR38363R1})
        Me.tsmSVIDPMBusR1.Image = My.Resources.Resources.Family
        Me.tsmSVIDPMBusR1.Name = "tsmSVIDPMBusR1"
        Me.tsmSVIDPMBusR1.Size = New System.Drawing.Size(153, 22)
        Me.tsmSVIDPMBusR1.Text = "SVID + PMBus"
        '
        'tsmIR38163R1
        '
        Me.tsmIR38163R1.Image = CType(resources.GetObject("tsmIR38163R1.Image"), System.Drawing.Image)
        Me.tsmIR38163R1.Name = "tsmIR38163R1"
        Me.tsmIR38163R1.Size = New System.Drawing.Size(183, 22)
        Me.tsmIR38163R1.Text = "IR38163 - VCCIO 30A"
        '
        'tsmIR38363R1
        '
        Me.tsmIR38363R1.Image = CType(resources.GetObject("tsmIR38363R1.Image"), System.Drawing.Image)
        Me.tsmIR38363R1.Name = "tsmIR38363R1"
        Me.tsmIR38363R1.Size = New System.Drawing.Size(183, 22)
        Me.tsmIR38363R1.Text = "IR38363 - VMCP 15A"
        '
        'tsmPVIDR1
        '
        Me.tsmPVIDR1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmIR38265R1})
        Me.tsmPVIDR1.Image = My.Resources.Resources.Family
        Me.tsmPVIDR1.Name = "tsmPVIDR1"
        Me.tsmPVIDR1.Size = New System.Drawing.Size(153, 22)
        Me.tsmPVIDR1.Text = "PVID Only"
        '
        'tsmIR38265R1
        '
        Me.tsmIR38265R1.Image = CType(resources.GetObject("tsmIR38265R1.Image"), System.Drawing.Image)
        Me.tsmIR38265R1.Name = "tsmIR38265R1"
        Me.tsmIR38265R1.Size = New System.Drawing.Size(145, 22)
        Me.tsmIR38265R1.Text = "IR38265 - 30A"
        '
        'tsmPVIDPMBusR1
        '
        Me.tsmPVIDPMBusR1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmIR38263R1})
        Me.tsmPVIDPMBusR1.Image = My.Resources.Resources.Family
        Me.tsmPVIDPMBusR1.Name = "tsmPVIDPMBusR1"
        Me.tsmPVIDPMBusR1.Size = New System.Drawing.Size(153, 22)
        Me.tsmPVIDPMBusR1.Text = "PVID + PMBus "
        '
        'tsmIR38263R1
        '
        Me.tsmIR38263R1.Image = CType(resources.GetObject("tsmIR38263R1.Image"), System.Drawing.Image)
        Me.tsmIR38263R1.Name = "tsmIR38263R1"
        Me.tsmIR38263R1.Size = New System.Drawing.Size(145, 22)
        Me.tsmIR38263R1.Text = "IR38263 - 30A"
        '
        'tsmManhattanSVIDR2
        '
        Me.tsmManhattanSVIDR2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmSVIDR2, Me.tsmSVIDPMBusR2, Me.tsmPVIDR2, Me.tsmPVIDPMBusR2})
        Me.tsmManhattanSVIDR2.Image = CType(resources.GetObject("tsmManhattanSVIDR2.Image"), System.Drawing.Image)
        Me.tsmManhattanSVIDR2.Name = "tsmManhattanSVIDR2"
        Me.tsmManhattanSVIDR2.Size = New System.Drawing.Size(153, 22)
        Me.tsmManhattanSVIDR2.Text = "R2"
        Me.tsmManhattanSVIDR2.Visible = False
        '
        'tsmSVIDR2
        '
        Me.tsmSVIDR2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmIR38165R2, Me.tsmIR38365R2})
        Me.tsmSVIDR2.Image = My.Resources.Resources.Family
        Me.tsmSVIDR2.Name = "tsmSVIDR2"
        Me.tsmSVIDR2.Size = New System.Drawing.Size(153, 22)
        Me.tsmSVIDR2.Text = "SVID Only"
        '
        'tsmIR38165R2
        '
        Me.tsmIR38165R2.Image = CType(resources.GetObject("tsmIR38165R2.Image"), System.Drawing.Image)
        Me.tsmIR38165R2.Name = "tsmIR38165R2"
        Me.tsmIR38165R2.Size = New System.Drawing.Size(183, 22)
        Me.tsmIR38165R2.Text = "IR38165 - VCCIO 30A"
        '
        'tsmIR38365R2
        '
        Me.tsmIR38365R2.Image = CType(resources.GetObject("tsmIR38365R2.Image"), System.Drawing.Image)
        Me.tsmIR38365R2.Name = "tsmIR38365R2"
        Me.tsmIR38365R2.Size = New System.Drawing.Size(183, 22)
        Me.tsmIR38365R2.Text = "IR38365 - VMCP 15A"
        '
        'tsmSVIDPMBusR2
        '
        Me.tsmSVIDPMBusR2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmIR38163R2, Me.tsmIR38363R2})
        Me.tsmSVIDPMBusR2.Image = My.Resources.Resources.Family
        Me.tsmSVIDPMBusR2.Name = "tsmSVIDPMBusR2"
        Me.tsmSVIDPMBusR2.Size = New System.Drawing.Size(153, 22)
        Me.tsmSVIDPMBusR2.Text = "SVID + PMBus"
        '
        'tsmIR38163R2
        '
        Me.tsmIR38163R2.Image = CType(resources.GetObject("tsmIR38163R2.Image"), System.Drawing.Image)
        Me.tsmIR38163R2.Name = "tsmIR38163R2"
        Me.tsmIR38163R2.Size = New System.Drawing.Size(183, 22)
        Me.tsmIR38163R2.Text = "IR38163 - VCCIO 30A"
        '
        'tsmIR38363R2
        '
        Me.tsmIR38363R2.Image = CType(resources.GetObject("tsmIR38363R2.Image"), System.Drawing.Image)
        Me.tsmIR38363R2.Name = "tsmIR38363R2"
        Me.tsmIR38363R2.Size = New System.Drawing.Size(183, 22)
        Me.tsmIR38363R2.Text = "IR38363 - VMCP 15A"
        '
        'tsmPVIDR2
        '
        Me.tsmPVIDR2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmIR38265R2})
        Me.tsmPVIDR2.Image = My.Resources.Resources.Family
        Me.tsmPVIDR2.Name = "tsmPVIDR2"
        Me.tsmPVIDR2.Size = New System.Drawing.Size(153, 22)
        Me.tsmPVIDR2.Text = "PVID Only"
        '
        'tsmIR38265R2
        '
        Me.tsmIR38265R2.Image = CType(resources.GetObject("tsmIR38265R2.Image"), System.Drawing.Image)
        Me.tsmIR38265R2.Name = "tsmIR38265R2"
        Me.tsmIR38265R2.Size = New System.Drawing.Size(145, 22)
        Me.tsmIR38265R2.Text = "IR38265 - 30A"
        '
        'tsmPVIDPMBusR2
        '
        Me.tsmPVIDPMBusR2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmIR38263R2})
        Me.tsmPVIDPMBusR2.Image = My.Resources.Resources.Family
        Me.tsmPVIDPMBusR2.Name = "tsmPVIDPMBusR2"
        Me.tsmPVIDPMBusR2.Size = New System.Drawing.Size(153, 22)
        Me.tsmPVIDPMBusR2.Text = "PVID + PMBus "
        '
        'tsmIR38263R2
        '
        Me.tsmIR38263R2.Image = CType(resources.GetObject("tsmIR38263R2.Image"), System.Drawing.Image)
        Me.tsmIR38263R2.Name = "tsmIR38263R2"
        Me.tsmIR38263R2.Size = New System.Drawing.Size(145, 22)
        Me.tsmIR38263R2.Text = "IR38263 - 30A"
        '
        'tsmManhattanSVIDR3
        '
        Me.tsmManhattanSVIDR3.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmSVIDR3, Me.tsmSVIDPMBusR3, Me.tsmPVIDR3, Me.tsmPVIDPMBusR3})
        Me.tsmManhattanSVIDR3.Image = CType(resources.GetObject("tsmManhattanSVIDR3.Image"), System.Drawing.Image)
        Me.tsmManhattanSVIDR3.Name = "tsmManhattanSVIDR3"
        Me.tsmManhattanSVIDR3.Size = New System.Drawing.Size(153, 22)
        Me.tsmManhattanSVIDR3.Text = "R3"
        Me.tsmManhattanSVIDR3.Visible = False
        '
        'tsmSVIDR3
        '
        Me.tsmSVIDR3.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmIR38165R3Old, Me.tsmIR38365R3Old})
        Me.tsmSVIDR3.Image = My.Resources.Resources.Family
        Me.tsmSVIDR3.Name = "tsmSVIDR3"
        Me.tsmSVIDR3.Size = New System.Drawing.Size(153, 22)
        Me.tsmSVIDR3.Text = "SVID Only"
        '
        'tsmIR38165R3Old
        '
        Me.tsmIR38165R3Old.Image = CType(resources.GetObject("tsmIR38165R3Old.Image"), System.Drawing.Image)
        Me.tsmIR38165R3Old.Name = "tsmIR38165R3Old"
        Me.tsmIR38165R3Old.Size = New System.Drawing.Size(183, 22)
        Me.tsmIR38165R3Old.Text = "IR38165 - VCCIO 30A"
        '
        'tsmIR38365R3Old
        '
        Me.tsmIR38365R3Old.Image = CType(resources.GetObject("tsmIR38365R3Old.Image"), System.Drawing.Image)
        Me.tsmIR38365R3Old.Name = "tsmIR38365R3Old"
        Me.tsmIR38365R3Old.Size = New System.Drawing.Size(183, 22)
        Me.tsmIR38365R3Old.Text = "IR38365 - VMCP 15A"
        '
        'tsmSVIDPMBusR3
        '
        Me.tsmSVIDPMBusR3.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmIR38163R3Old, Me.tsmIR38363R3Old})
        Me.tsmSVIDPMBusR3.Image = My.Resources.Resources.Family
        Me.tsmSVIDPMBusR3.Name = "tsmSVIDPMBusR3"
        Me.tsmSVIDPMBusR3.Size = New System.Drawing.Size(153, 22)
        Me.tsmSVIDPMBusR3.Text = "SVID + PMBus"
        '
        'tsmIR38163R3Old
        '
        Me.tsmIR38163R3Old.Image = CType(resources.GetObject("tsmIR38163R3Old.Image"), System.Drawing.Image)
        Me.tsmIR38163R3Old.Name = "tsmIR38163R3Old"
        Me.tsmIR38163R3Old.Size = New System.Drawing.Size(183, 22)
        Me.tsmIR38163R3Old.Text = "IR38163 - VCCIO 30A"
        '
        'tsmIR38363R3Old
        '
        Me.tsmIR38363R3Old.Image = CType(resources.GetObject("tsmIR38363R3Old.Image"), System.Drawing.Image)
        Me.tsmIR38363R3Old.Name = "tsmIR38363R3Old"
        Me.tsmIR38363R3Old.Size = New System.Drawing.Size(183, 22)
        Me.tsmIR38363R3Old.Text = "IR38363 - VMCP 15A"
        '
        'tsmPVIDR3
        '
        Me.tsmPVIDR3.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmIR38265R3Old})
        Me.tsmPVIDR3.Image = My.Resources.Resources.Family
        Me.tsmPVIDR3.Name = "tsmPVIDR3"
        Me.tsmPVIDR3.Size = New System.Drawing.Size(153, 22)
        Me.tsmPVIDR3.Text = "PVID Only"
        '
        'tsmIR38265R3Old
        '
        Me.tsmIR38265R3Old.Image = CType(resources.GetObject("tsmIR38265R3Old.Image"), System.Drawing.Image)
        Me.tsmIR38265R3Old.Name = "tsmIR38265R3Old"
        Me.tsmIR38265R3Old.Size = New System.Drawing.Size(145, 22)
        Me.tsmIR38265R3Old.Text = "IR38265 - 30A"
        '
        'tsmPVIDPMBusR3
        '
        Me.tsmPVIDPMBusR3.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmIR38263R3Old})
        Me.tsmPVIDPMBusR3.Image = My.Resources.Resources.Family
        Me.tsmPVIDPMBusR3.Name = "tsmPVIDPMBusR3"
        Me.tsmPVIDPMBusR3.Size = New System.Drawing.Size(153, 22)
        Me.tsmPVIDPMBusR3.Text = "PVID + PMBus "
        '
        'tsmIR38263R3Old
        '
        Me.tsmIR38263R3Old.Image = CType(resources.GetObject("tsmIR38263R3Old.Image"), System.Drawing.Image)
        Me.tsmIR38263R3Old.Name = "tsmIR38263R3Old"
        Me.tsmIR38263R3Old.Size = New System.Drawing.Size(145, 22)
        Me.tsmIR38263R3Old.Text = "IR38263 - 30A"
        '
        'tsmManhattanSVIDR4
        '
        Me.tsmManhattanSVIDR4.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmSVIDPMBusR4})
        Me.tsmManhattanSVIDR4.Image = My.Resources.Resources.Family
        Me.tsmManhattanSVIDR4.Name = "tsmManhattanSVIDR4"
        Me.tsmManhattanSVIDR4.Size = New System.Drawing.Size(153, 22)
        Me.tsmManhattanSVIDR4.Text = "R4"
        Me.tsmManhattanSVIDR4.Visible = False
        '
        'tsmSVIDPMBusR4
        '
        Me.tsmSVIDPMBusR4.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmIR38164R4Old})
        Me.tsmSVIDPMBusR4.Image = My.Resources.Resources.Family
        Me.tsmSVIDPMBusR4.Name = "tsmSVIDPMBusR4"
        Me.tsmSVIDPMBusR4.Size = New System.Drawing.Size(143, 22)
        Me.tsmSVIDPMBusR4.Text = "SVID+PMBus"
        '
        'tsmIR38164R4Old
        '
        Me.tsmIR38164R4Old.Image = My.Resources.Resources.Device
        Me.tsmIR38164R4Old.Name = "tsmIR38164R4Old"
        Me.tsmIR38164R4Old.Size = New System.Drawing.Size(183, 22)
        Me.tsmIR38164R4Old.Text = "IR38164 - VCCIO 30A"
        '
        'tsmSVIDOnly
        '
        Me.tsmSVIDOnly.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmIR38165R3, Me.tsmIR38365R3})
        Me.tsmSVIDOnly.Image = My.Resources.Resources.Family
        Me.tsmSVIDOnly.Name = "tsmSVIDOnly"
        Me.tsmSVIDOnly.Size = New System.Drawing.Size(153, 22)
        Me.tsmSVIDOnly.Text = "SVID Only"
        '
        'tsmIR38165R3
        '
        Me.tsmIR38165R3.Image = CType(resources.GetObject("tsmIR38165R3.Image"), System.Drawing.Image)
        Me.tsmIR38165R3.Name = "tsmIR38165R3"
        Me.tsmIR38165R3.Size = New System.Drawing.Size(183, 22)
        Me.tsmIR38165R3.Text = "IR38165 - VCCIO 30A"
        '
        'tsmIR38365R3
        '
        Me.tsmIR38365R3.Image = CType(resources.GetObject("tsmIR38365R3.Image"), System.Drawing.Image)
        Me.tsmIR38365R3.Name = "tsmIR38365R3"
        Me.tsmIR38365R3.Size = New System.Drawing.Size(183, 22)
        Me.tsmIR38365R3.Text = "IR38365 - VMCP 15A"
        '
        'tsmSVIDPMBus
        '
        Me.tsmSVIDPMBus.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmIR38163R3, Me.tsmIR38164R4, Me.tsmIR38363R3})
        Me.tsmSVIDPMBus.Image = My.Resources.Resources.Family
        Me.tsmSVIDPMBus.Name = "tsmSVIDPMBus"
        Me.tsmSVIDPMBus.Size = New System.Drawing.Size(153, 22)
        Me.tsmSVIDPMBus.Text = "SVID + PMBus"
        '
        'tsmIR38163R3
        '
        Me.tsmIR38163R3.Image = CType(resources.GetObject("tsmIR38163R3.Image"), System.Drawing.Image)
        Me.tsmIR38163R3.Name = "tsmIR38163R3"
        Me.tsmIR38163R3.Size = New System.Drawing.Size(183, 22)
        Me.tsmIR38163R3.Text = "IR38163 - VCCIO 30A"
        '
        'tsmIR38164R4
        '
        Me.tsmIR38164R4.Image = My.Resources.Resources.Device
        Me.tsmIR38164R4.Name = "tsmIR38164R4"
        Me.tsmIR38164R4.Size = New System.Drawing.Size(183, 22)
        Me.tsmIR38164R4.Text = "IR38164 - VCCIO 30A"
        '
        'tsmIR38363R3
        '
        Me.tsmIR38363R3.Image = CType(resources.GetObject("tsmIR38363R3.Image"), System.Drawing.Image)
        Me.tsmIR38363R3.Name = "tsmIR38363R3"
        Me.tsmIR38363R3.Size = New System.Drawing.Size(183, 22)
        Me.tsmIR38363R3.Text = "IR38363 - VMCP 15A"
        '
        'tsmPVIDOnly
        '
        Me.tsmPVIDOnly.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmIR38265R3})
        Me.tsmPVIDOnly.Image = My.Resources.Resources.Family
        Me.tsmPVIDOnly.Name = "tsmPVIDOnly"
        Me.tsmPVIDOnly.Size = New System.Drawing.Size(153, 22)
        Me.tsmPVIDOnly.Text = "PVID Only"
        '
        'tsmIR38265R3
        '
        Me.tsmIR38265R3.Image = CType(resources.GetObject("tsmIR38265R3.Image"), System.Drawing.Image)
        Me.tsmIR38265R3.Name = "tsmIR38265R3"
        Me.tsmIR38265R3.Size = New System.Drawing.Size(145, 22)
        Me.tsmIR38265R3.Text = "IR38265 - 30A"
        '
        'tsmPVIDPMBus
        '
        Me.tsmPVIDPMBus.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmIR38263R3})
        Me.tsmPVIDPMBus.Image = My.Resources.Resources.Family
        Me.tsmPVIDPMBus.Name = "tsmPVIDPMBus"
        Me.tsmPVIDPMBus.Size = New System.Drawing.Size(153, 22)
        Me.tsmPVIDPMBus.Text = "PVID + PMBus "
        '
        'tsmIR38263R3
        '
        Me.tsmIR38263R3.Image = CType(resources.GetObject("tsmIR38263R3.Image"), System.Drawing.Image)
        Me.tsmIR38263R3.Name = "tsmIR38263R3"
        Me.tsmIR38263R3.Size = New System.Drawing.Size(145, 22)
        Me.tsmIR38263R3.Text = "IR38263 - 30A"
        '
        'tsmRocky
        '
        Me.tsmRocky.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmRockyR0, Me.tsmRockyR2})
        Me.tsmRocky.Image = My.Resources.Resources.Family
        Me.tsmRocky.Name = "tsmRocky"
        Me.tsmRocky.Size = New System.Drawing.Size(246, 22)
        Me.tsmRocky.Text = "Rocky - 5 Output PMIC"
        '
        'tsmRockyR0
        '
        Me.tsmRockyR0.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmIRPS5401R0})
        Me.tsmRockyR0.Image = CType(resources.GetObject("tsmRockyR0.Image"), System.Drawing.Image)
        Me.tsmRockyR0.Name = "tsmRockyR0"
        Me.tsmRockyR0.Size = New System.Drawing.Size(152, 22)
        Me.tsmRockyR0.Text = "R0"
        Me.tsmRockyR0.Visible = False
        '
        'tsmIRPS5401R0
        '
        Me.tsmIRPS5401R0.Image = CType(resources.GetObject("tsmIRPS5401R0.Image"), System.Drawing.Image)
        Me.tsmIRPS5401R0.Name = "tsmIRPS5401R0"
        Me.tsmIRPS5401R0.Size = New System.Drawing.Size(121, 22)
        Me.tsmIRPS5401R0.Text = "IRPS5401"
        '
        'tsmRockyR2
        '
        Me.tsmRockyR2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmIRPS5401})
        Me.tsmRockyR2.Image = CType(resources.GetObject("tsmRockyR2.Image"), System.Drawing.Image)
        Me.tsmRockyR2.Name = "tsmRockyR2"
        Me.tsmRockyR2.Size = New System.Drawing.Size(152, 22)
        Me.tsmRockyR2.Text = "R2/R3"
        '
        'tsmIRPS5401
        '
        Me.tsmIRPS5401.Image = CType(resources.GetObject("tsmIRPS5401.Image"), System.Drawing.Image)
        Me.tsmIRPS5401.Name = "tsmIRPS5401"
        Me.tsmIRPS5401.Size = New System.Drawing.Size(152, 22)
        Me.tsmIRPS5401.Text = "IRPS5401"
        '
        'tsmSalem
        '
        Me.tsmSalem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmIR35201, Me.tsmIR35203, Me.tsmIR35204, Me.tsmIR35217, Me.tsmASP1405I})
        Me.tsmSalem.Image = My.Resources.Resources.Family
        Me.tsmSalem.Name = "tsmSalem"
        Me.tsmSalem.Size = New System.Drawing.Size(246, 22)
        Me.tsmSalem.Text = "Salem - IMVP8 && SVI2"
        Me.tsmSalem.Visible = False
        '
        'tsmIR35201
        '
        Me.tsmIR35201.Image = CType(resources.GetObject("tsmIR35201.Image"), System.Drawing.Image)
        Me.tsmIR35201.Name = "tsmIR35201"
        Me.tsmIR35201.Size = New System.Drawing.Size(122, 22)
        Me.tsmIR35201.Text = "IR35201"
        '
        'tsmIR35203
        '
        Me.tsmIR35203.Image = CType(resources.GetObject("tsmIR35203.Image"), System.Drawing.Image)
        Me.tsmIR35203.Name = "tsmIR35203"
        Me.tsmIR35203.Size = New System.Drawing.Size(122, 22)
        Me.tsmIR35203.Text = "IR35203"
        '
        'tsmIR35204
        '
        Me.tsmIR35204.Image = CType(resources.GetObject("tsmIR35204.Image"), System.Drawing.Image)
        Me.tsmIR35204.Name = "tsmIR35204"
        Me.tsmIR35204.Size = New System.Drawing.Size(122, 22)
        Me.tsmIR35204.Text = "IR35204"
        '
        'tsmIR35217
        '
        Me.tsmIR35217.Image = My.Resources.Resources.Device
        Me.tsmIR35217.Name = "tsmIR35217"
        Me.tsmIR35217.Size = New System.Drawing.Size(122, 22)
        Me.tsmIR35217.Text = "IR35217"
        '
        'tsmASP1405I
        '
        Me.tsmASP1405I.Image = CType(resources.GetObject("tsmASP1405I.Image"), System.Drawing.Image)
        Me.tsmASP1405I.Name = "tsmASP1405I"
        Me.tsmASP1405I.Size = New System.Drawing.Size(122, 22)
        Me.tsmASP1405I.Text = "ASP1405I"
        Me.tsmASP1405I.Visible = False
        '
        'tsmTerminator
        '
        Me.tsmTerminator.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmTERMINATORFPGA})
        Me.tsmTerminator.Name = "tsmTerminator"
        Me.tsmTerminator.Size = New System.Drawing.Size(246, 22)
        Me.tsmTerminator.Text = "Terminator - TestProject"
        Me.tsmTerminator.Visible = False
        '
        'tsmTERMINATORFPGA
        '
        Me.tsmTERMINATORFPGA.Name = "tsmTERMINATORFPGA"
        Me.tsmTERMINATORFPGA.Size = New System.Drawing.Size(171, 22)
        Me.tsmTERMINATORFPGA.Text = "Terminator Build 0"
        '
        'tsmDeleteDevice
        '
        Me.tsmDeleteDevice.Image = My.Resources.Resources.Delete
        Me.tsmDeleteDevice.Name = "tsmDeleteDevice"
        Me.tsmDeleteDevice.Size = New System.Drawing.Size(176, 22)
        Me.tsmDeleteDevice.Text = "Delete Device"
        '
        'tsmMoveDeviceUp
        '
        Me.tsmMoveDeviceUp.Image = My.Resources.Resources.MoveUp
        Me.tsmMoveDeviceUp.Name = "tsmMoveDeviceUp"
        Me.tsmMoveDeviceUp.Size = New System.Drawing.Size(176, 22)
        Me.tsmMoveDeviceUp.Text = "Move Device Up"
        '
        'tsmMoveDeviceDown
        '
        Me.tsmMoveDeviceDown.Image = My.Resources.Resources.MoveDwon
        Me.tsmMoveDeviceDown.Name = "tsmMoveDeviceDown"
        Me.tsmMoveDeviceDown.Size = New System.Drawing.Size(176, 22)
        Me.tsmMoveDeviceDown.Text = "Move Device Down"
        '
        'tsbEditTextAddress
        '
        Me.tsbEditTextAddress.Name = "tsbEditTextAddress"
        Me.tsbEditTextAddress.Size = New System.Drawing.Size(173, 6)
        '
        'tsmEditTextAddress
        '
        Me.tsmEditTextAddress.Image = My.Resources.Resources.Edit
        Me.tsmEditTextAddress.Name = "tsmEditTextAddress"
        Me.tsmEditTextAddress.Size = New System.Drawing.Size(176, 22)
        Me.tsmEditTextAddress.Text = "Edit Text/Address"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.BackColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(202, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuDesign, Me.mnuOptions, Me.mnuI2C, Me.mnuIntelSVID, Me.mnuAMDSVI2, Me.mnuPowerUser, Me.mnuAVSBus, Me.mnuFAE, Me.mnuFATool, Me.HelpToolStripMenuItem})
        Me.MenuStrip1.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(939, 24)
        Me.MenuStrip1.TabIndex = 3
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'mnuDesign
        '
        Me.mnuDesign.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.mnuDesign.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmOpenDesign, Me.tsmSaveDesign})
        Me.mnuDesign.ForeColor = System.Drawing.Color.Black
        Me.mnuDesign.ImageTransparentColor = System.Drawing.Color.DimGray
        Me.mnuDesign.Name = "mnuDesign"
        Me.mnuDesign.Size = New System.Drawing.Size(37, 20)
        Me.mnuDesign.Text = "File"
        '
        'tsmOpenDesign
        '
        Me.tsmOpenDesign.Name = "tsmOpenDesign"
        Me.tsmOpenDesign.Size = New System.Drawing.Size(185, 22)
        Me.tsmOpenDesign.Text = "Open Board Design..."
        '
        'tsmSaveDesign
        '
        Me.tsmSaveDesign.Name = "tsmSaveDesign"
        Me.tsmSaveDesign.Size = New System.Drawing.Size(185, 22)
        Me.tsmSaveDesign.Text = "Save Board Design..."
        '
        'mnuOptions
        '
        Me.mnuOptions.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmForceI2cPMBusOk, Me.ToolStripSeparator2, Me.tsmEnableTelemetryUpdate, Me.ToolStripSeparator3, Me.tsmShowFloatingStatus, Me.ToolStripSeparator5, Me.tsmAutomaticallyWriteConfigFileAfterLoading, Me.tsmLoadPreviousDesignWhenGUIStarts, Me.tsmShowRegisterMapFirst})
        Me.mnuOptions.Name = "mnuOptions"
        Me.mnuOptions.Size = New System.Drawing.Size(61, 20)
        Me.mnuOptions.Text = "Options"
        '
        'tsmForceI2cPMBusOk
        '
        Me.tsmForceI2cPMBusOk.CheckOnClick = True
        Me.tsmForceI2cPMBusOk.Name = "tsmForceI2cPMBusOk"
        Me.tsmForceI2cPMBusOk.Size = New System.Drawing.Size(314, 22)
        Me.tsmForceI2cPMBusOk.Text = "Force i2c/PMBus OK"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(311, 6)
        '
        'tsmEnableTelemetryUpdate
        '
        Me.tsmEnableTelemetryUpdate.Checked = True
        Me.tsmEnableTelemetryUpdate.CheckOnClick = True
        Me.tsmEnableTelemetryUpdate.CheckState = System.Windows.Forms.CheckState.Checked
        Me.tsmEnableTelemetryUpdate.Name = "tsmEnableTelemetryUpdate"
        Me.tsmEnableTelemetryUpdate.Size = New System.Drawing.Size(314, 22)
        Me.tsmEnableTelemetryUpdate.Text = "Enable Telemetry Update"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(311, 6)
        '
        'tsmShowFloatingStatus
        '
        Me.tsmShowFloatingStatus.CheckOnClick = True
        Me.tsmShowFloatingStatus.Name = "tsmShowFloatingStatus"
        Me.tsmShowFloatingStatus.Size = New System.Drawing.Size(314, 22)
        Me.tsmShowFloatingStatus.Text = "Show Floating Status"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(311, 6)
        '
        'tsmAutomaticallyWriteConfigFileAfterLoading
        '
        Me.tsmAutomaticallyWriteConfigFileAfterLoading.CheckOnClick = True
        Me.tsmAutomaticallyWriteConfigFileAfterLoading.Name = "tsmAutomaticallyWriteConfigFileAfterLoading"
        Me.tsmAutomaticallyWriteConfigFileAfterLoading.Size = New System.Drawing.Size(314, 22)
        Me.tsmAutomaticallyWriteConfigFileAfterLoading.Text = "Automatically Write Config File After Loading"
        '
        'tsmLoadPreviousDesignWhenGUIStarts
        '
        Me.tsmLoadPreviousDesignWhenGUIStarts.CheckOnClick = True
        Me.tsmLoadPreviousDesignWhenGUIStarts.Name = "tsmLoadPreviousDesignWhenGUIStarts"
        Me.tsmLoadPreviousDesignWhenGUIStarts.Size = New System.Drawing.Size(314, 22)
        Me.tsmLoadPreviousDesignWhenGUIStarts.Text = "Load Previous Design When GUI Starts"
        '
        'tsmShowRegisterMapFirst
        '
        Me.tsmShowRegisterMapFirst.CheckOnClick = True
        Me.tsmShowRegisterMapFirst.Name = "tsmShowRegisterMapFirst"
        Me.tsmShowRegisterMapFirst.Size = New System.Drawing.Size(314, 22)
        Me.tsmShowRegisterMapFirst.Text = "Show Register Map First When Click a Device"
        '
        'mnuI2C
        '
        Me.mnuI2C.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbI2cDebugger, Me.tsbCRC8Calculator, Me.tsbManhattanSVIDFileConverter, Me.tsmGenerateAutoPopulateBusTransactionFile})
        Me.mnuI2C.Name = "mnuI2C"
        Me.mnuI2C.Size = New System.Drawing.Size(34, 20)
        Me.mnuI2C.Text = "i2c"
        Me.mnuI2C.Visible = False
        '
        'tsbI2cDebugger
        '
        Me.tsbI2cDebugger.Name = "tsbI2cDebugger"
        Me.tsbI2cDebugger.Size = New System.Drawing.Size(304, 22)
        Me.tsbI2cDebugger.Text = "i2c Debugger"
        '
        'tsbCRC8Calculator
        '
        Me.tsbCRC8Calculator.Name = "tsbCRC8Calculator"
        Me.tsbCRC8Calculator.Size = New System.Drawing.Size(304, 22)
        Me.tsbCRC8Calculator.Text = "CRC8 Calculator"
        Me.tsbCRC8Calculator.Visible = False
        '
        'tsbManhattanSVIDFileConverter
        '
        Me.tsbManhattanSVIDFileConverter.Name = "tsbManhattanSVIDFileConverter"
        Me.tsbManhattanSVIDFileConverter.Size = New System.Drawing.Size(304, 22)
        Me.tsbManhattanSVIDFileConverter.Text = "Manhattan SVID Config File Converter"
        Me.tsbManhattanSVIDFileConverter.Visible = False
        '
        'tsmGenerateAutoPopulateBusTransactionFile
        '
        Me.tsmGenerateAutoPopulateBusTransactionFile.CheckOnClick = True
        Me.tsmGenerateAutoPopulateBusTransactionFile.Name = "tsmGenerateAutoPopulateBusTransactionFile"
        Me.tsmGenerateAutoPopulateBusTransactionFile.Size = New System.Drawing.Size(304, 22)
        Me.tsmGenerateAutoPopulateBusTransactionFile.Text = "Generate AutoPopulate Bus Transaction File"
        '
        'mnuIntelSVID
        '
        Me.mnuIntelSVID.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmSvidMFEmulator, Me.tsmSvidDFEmulator, Me.ToolStripSeparator4, Me.tsmSvidSniffer, Me.ToolStripMenuItem1})
        Me.mnuIntelSVID.Name = "mnuIntelSVID"
        Me.mnuIntelSVID.Size = New System.Drawing.Size(69, 20)
        Me.mnuIntelSVID.Text = "Intel SVID"
        Me.mnuIntelSVID.Visible = False
        '
        'tsmSvidMFEmulator
        '
        Me.tsmSvidMFEmulator.Name = "tsmSvidMFEmulator"
        Me.tsmSvidMFEmulator.Size = New System.Drawing.Size(226, 22)
        Me.tsmSvidMFEmulator.Text = "SVID Multi Frame Emulator"
        '
        'tsmSvidDFEmulator
        '
        Me.tsmSvidDFEmulator.Name = "tsmSvidDFEmulator"
        Me.tsmSvidDFEmulator.Size = New System.Drawing.Size(226, 22)
        Me.tsmSvidDFEmulator.Text = "SVID Double Frame Emulator"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(223, 6)
        '
        'tsmSvidSniffer
        '
        Me.tsmSvidSniffer.Name = "tsmSvidSniffer"
        Me.tsmSvidSniffer.Size = New System.Drawing.Size(226, 22)
        Me.tsmSvidSniffer.Text = "Intel SVID Sniffer"
        Me.tsmSvidSniffer.Visible = False
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(223, 6)
        '
        'mnuAMDSVI2
        '
        Me.mnuAMDSVI2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmAmdSvi2Emulator})
        Me.mnuAMDSVI2.Name = "mnuAMDSVI2"
        Me.mnuAMDSVI2.Size = New System.Drawing.Size(71, 20)
        Me.mnuAMDSVI2.Text = "AMD SVI2"
        Me.mnuAMDSVI2.Visible = False
        '
        'tsmAmdSvi2Emulator
        '
        Me.tsmAmdSvi2Emulator.Name = "tsmAmdSvi2Emulator"
        Me.tsmAmdSvi2Emulator.Size = New System.Drawing.Size(177, 22)
        Me.tsmAmdSvi2Emulator.Text = "AMD SVI2 Emulator"
        '
        'mnuPowerUser
        '
        Me.mnuPowerUser.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmBaxterDebug, Me.tsmSaveRegisterMapInCsv, Me.ToolStripSeparator1, Me.tsmSvpPMBus, Me.tsmSvpProtection})
        Me.mnuPowerUser.Name = "mnuPowerUser"
        Me.mnuPowerUser.Size = New System.Drawing.Size(78, 20)
        Me.mnuPowerUser.Text = "Power User"
        Me.mnuPowerUser.Visible = False
        '
        'tsmBaxterDebug
        '
        Me.tsmBaxterDebug.Name = "tsmBaxterDebug"
        Me.tsmBaxterDebug.Size = New System.Drawing.Size(203, 22)
        Me.tsmBaxterDebug.Text = "Baxter Debug"
        '
        'tsmSaveRegisterMapInCsv
        '
        Me.tsmSaveRegisterMapInCsv.Name = "tsmSaveRegisterMapInCsv"
        Me.tsmSaveRegisterMapInCsv.Size = New System.Drawing.Size(203, 22)
        Me.tsmSaveRegisterMapInCsv.Text = "Save Register Map in csv"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(200, 6)
        '
        'tsmSvpPMBus
        '
        Me.tsmSvpPMBus.Name = "tsmSvpPMBus"
        Me.tsmSvpPMBus.Size = New System.Drawing.Size(203, 22)
        Me.tsmSvpPMBus.Text = "SVP - PMBus"
        '
        'tsmSvpProtection
        '
        Me.tsmSvpProtection.Name = "tsmSvpProtection"
        Me.tsmSvpProtection.Size = New System.Drawing.Size(203, 22)
        Me.tsmSvpProtection.Text = "SVP - Protection"
        '
        'mnuAVSBus
        '
        Me.mnuAVSBus.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmAVSEmulator})
        Me.mnuAVSBus.Name = "mnuAVSBus"
        Me.mnuAVSBus.Size = New System.Drawing.Size(61, 20)
        Me.mnuAVSBus.Text = "AVS Bus"
        Me.mnuAVSBus.Visible = False
        '
        'tsmAVSEmulator
        '
        Me.tsmAVSEmulator.Name = "tsmAVSEmulator"
        Me.tsmAVSEmulator.Size = New System.Drawing.Size(145, 22)
        Me.tsmAVSEmulator.Text = "AVS Emulator"
        '
        'mnuFAE
        '
        Me.mnuFAE.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmBravelixDDRShutdown})
        Me.mnuFAE.Name = "mnuFAE"
        Me.mnuFAE.Size = New System.Drawing.Size(38, 20)
        Me.mnuFAE.Text = "FAE"
        Me.mnuFAE.Visible = False
        '
        'tsmBravelixDDRShutdown
        '
        Me.tsmBravelixDDRShutdown.Name = "tsmBravelixDDRShutdown"
        Me.tsmBravelixDDRShutdown.Size = New System.Drawing.Size(181, 22)
        Me.tsmBravelixDDRShutdown.Text = "Bravelix DDR Shutdown"
        '
        'mnuFATool
        '
        Me.mnuFATool.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmFATool})
        Me.mnuFATool.Name = "mnuFATool"
        Me.mnuFATool.Size = New System.Drawing.Size(100, 20)
        Me.mnuFATool.Text = "Failure Analysis"
        Me.mnuFATool.Visible = False
        '
        'tsmFATool
        '
        Me.tsmFATool.Name = "tsmFATool"
        Me.tsmFATool.Size = New System.Drawing.Size(181, 22)
        Me.tsmFATool.Text = "Failure Analysis Tool"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmUpdateFirmware, Me.tsmActivateLicense})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.HelpToolStripMenuItem.Text = "Help"
        '
        'tsmUpdateFirmware
        '
        Me.tsmUpdateFirmware.Name = "tsmUpdateFirmware"
        Me.tsmUpdateFirmware.Size = New System.Drawing.Size(173, 22)
        Me.tsmUpdateFirmware.Text = "Update Firmware..."
        '
        'tsmActivateLicense
        '
        Me.tsmActivateLicense.Name = "tsmActivateLicense"
        Me.tsmActivateLicense.Size = New System.Drawing.Size(173, 22)
        Me.tsmActivateLicense.Text = "Activate License"
        '
        'tsbReadRegister
        '
        Me.tsbReadRegister.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbPopulateDevice, Me.tsbReadBoard, Me.tsbExpand, Me.tsbNewDesign, Me.tsbOpenDesign, Me.tsbSaveDesign, Me.tsbLinearFormat, Me.tsbSequencing, Me.tsbVout, Me.tsbClearFault, Me.btnProgrammer, Me.tsbI2CBus, Me.tsbLCRipple, Me.tsbIRLogo, Me.tsbFirmwareUpgrade, Me.tsbConfigFileConverter})
        Me.tsbReadRegister.Location = New System.Drawing.Point(0, 24)
        Me.tsbReadRegister.Name = "tsbReadRegister"
        Me.tsbReadRegister.Size = New System.Drawing.Size(939, 40)
        Me.tsbReadRegister.TabIndex = 5
        Me.tsbReadRegister.Text = "ToolStrip1"
        '
        'tsbPopulateDevice
        '
        Me.tsbPopulateDevice.AutoSize = False
        Me.tsbPopulateDevice.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbPopulateDevice.Image = My.Resources.Resources.AutoPopulate
        Me.tsbPopulateDevice.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbPopulateDevice.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbPopulateDevice.Name = "tsbPopulateDevice"
        Me.tsbPopulateDevice.Size = New System.Drawing.Size(37, 37)
        Me.tsbPopulateDevice.Text = "ToolStripButton1"
        Me.tsbPopulateDevice.ToolTipText = "Auto Populate Devices"
        '
        'tsbReadBoard
        '
        Me.tsbReadBoard.AutoSize = False
        Me.tsbReadBoard.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbReadBoard.Image = My.Resources.Resources.ReadRegister
        Me.tsbReadBoard.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbReadBoard.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbReadBoard.Name = "tsbReadBoard"
        Me.tsbReadBoard.Size = New System.Drawing.Size(37, 37)
        Me.tsbReadBoard.Text = "ToolStripButton1"
        Me.tsbReadBoard.ToolTipText = "Read registers from all devices"
        '
        'tsbExpand
        '
        Me.tsbExpand.AutoSize = False
        Me.tsbExpand.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbExpand.Image = My.Resources.Resources.ExpandCollapse
        Me.tsbExpand.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbExpand.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbExpand.Name = "tsbExpand"
        Me.tsbExpand.Size = New System.Drawing.Size(37, 37)
        Me.tsbExpand.Text = "ToolStripButton1"
        Me.tsbExpand.ToolTipText = "Collapse tree view"
        '
        'tsbNewDesign
        '
        Me.tsbNewDesign.AutoSize = False
        Me.tsbNewDesign.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbNewDesign.Image = My.Resources.Resources.NewDesign
        Me.tsbNewDesign.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbNewDesign.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbNewDesign.Name = "tsbNewDesign"
        Me.tsbNewDesign.Size = New System.Drawing.Size(37, 37)
        Me.tsbNewDesign.Text = "ToolStripButton1"
        Me.tsbNewDesign.ToolTipText = "Create a new board design"
        '
        'tsbOpenDesign
        '
        Me.tsbOpenDesign.AutoSize = False
        Me.tsbOpenDesign.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbOpenDesign.Image = My.Resources.Resources.OpenFile
        Me.tsbOpenDesign.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbOpenDesign.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbOpenDesign.Name = "tsbOpenDesign"
        Me.tsbOpenDesign.Size = New System.Drawing.Size(37, 37)
        Me.tsbOpenDesign.Text = "ToolStripButton1"
        Me.tsbOpenDesign.ToolTipText = "Open board design"
        '
        'tsbSaveDesign
        '
        Me.tsbSaveDesign.AutoSize = False
        Me.tsbSaveDesign.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbSaveDesign.Image = My.Resources.Resources.SaveAs
        Me.tsbSaveDesign.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbSaveDesign.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSaveDesign.Name = "tsbSaveDesign"
        Me.tsbSaveDesign.Size = New System.Drawing.Size(37, 37)
        Me.tsbSaveDesign.Text = "ToolStripButton1"
        Me.tsbSaveDesign.ToolTipText = "Save board design"
        '
        'tsbLinearFormat
        '
        Me.tsbLinearFormat.AutoSize = False
        Me.tsbLinearFormat.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbLinearFormat.Image = My.Resources.Resources.LinearFormat
        Me.tsbLinearFormat.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbLinearFormat.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbLinearFormat.Name = "tsbLinearFormat"
        Me.tsbLinearFormat.Size = New System.Drawing.Size(37, 37)
        Me.tsbLinearFormat.Text = "Linear Data Format Calculator"
        Me.tsbLinearFormat.ToolTipText = "Linear format calculator"
        '
        'tsbSequencing
        '
        Me.tsbSequencing.AutoSize = False
        Me.tsbSequencing.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbSequencing.Image = My.Resources.Resources.Sequencing
        Me.tsbSequencing.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbSequencing.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSequencing.Name = "tsbSequencing"
        Me.tsbSequencing.Size = New System.Drawing.Size(37, 37)
        Me.tsbSequencing.Text = "Start-Up / Shut-Down Sequencing"
        Me.tsbSequencing.ToolTipText = "Group Sequencing"
        '
        'tsbVout
        '
        Me.tsbVout.AutoSize = False
        Me.tsbVout.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbVout.Image = My.Resources.Resources.Vout
        Me.tsbVout.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbVout.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbVout.Name = "tsbVout"
        Me.tsbVout.Size = New System.Drawing.Size(37, 37)
        Me.tsbVout.Text = "Vout Control"
        Me.tsbVout.ToolTipText = "Group Vout commands"
        '
        'tsbClearFault
        '
        Me.tsbClearFault.AutoSize = False
        Me.tsbClearFault.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbClearFault.Image = My.Resources.Resources.ClearAlarm
        Me.tsbClearFault.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbClearFault.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbClearFault.Name = "tsbClearFault"
        Me.tsbClearFault.Size = New System.Drawing.Size(37, 37)
        Me.tsbClearFault.Text = "Clear Faults"
        Me.tsbClearFault.ToolTipText = "Clear i2c and PMBus faults"
        '
        'btnProgrammer
        '
        Me.btnProgrammer.AutoSize = False
        Me.btnProgrammer.BackColor = System.Drawing.Color.White
        Me.btnProgrammer.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnProgrammer.Font = New System.Drawing.Font("Arial Narrow", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnProgrammer.Image = My.Resources.Resources.ProgramDevice
        Me.btnProgrammer.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnProgrammer.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnProgrammer.Name = "btnProgrammer"
        Me.btnProgrammer.Size = New System.Drawing.Size(37, 37)
        Me.btnProgrammer.Text = "Multi-Device Programmer"
        Me.btnProgrammer.ToolTipText = "Multi Device Programmer"
        '
        'tsbI2CBus
        '
        Me.tsbI2CBus.AutoSize = False
        Me.tsbI2CBus.BackColor = System.Drawing.Color.Transparent
        Me.tsbI2CBus.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbI2CBus.Font = New System.Drawing.Font("Arial Narrow", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsbI2CBus.Image = My.Resources.Resources.i2cBus
        Me.tsbI2CBus.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbI2CBus.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbI2CBus.Name = "tsbI2CBus"
        Me.tsbI2CBus.Size = New System.Drawing.Size(37, 37)
        Me.tsbI2CBus.Text = "I2C Bus Scanner"
        Me.tsbI2CBus.ToolTipText = "i2c scan address and bus speed"
        '
        'tsbLCRipple
        '
        Me.tsbLCRipple.AutoSize = False
        Me.tsbLCRipple.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbLCRipple.Image = My.Resources.Resources.LC
        Me.tsbLCRipple.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbLCRipple.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbLCRipple.Name = "tsbLCRipple"
        Me.tsbLCRipple.Size = New System.Drawing.Size(37, 37)
        Me.tsbLCRipple.Text = "Inductor && Capacitor Ripple Simulator"
        Me.tsbLCRipple.ToolTipText = "Inductor and capacitor ripple simulator"
        '
        'tsbIRLogo
        '
        Me.tsbIRLogo.AutoSize = False
        Me.tsbIRLogo.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbIRLogo.Image = My.Resources.Resources.IR_DPDC
        Me.tsbIRLogo.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbIRLogo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbIRLogo.Name = "tsbIRLogo"
        Me.tsbIRLogo.Size = New System.Drawing.Size(37, 37)
        Me.tsbIRLogo.Text = "ToolStripButton1"
        Me.tsbIRLogo.ToolTipText = "IC Designer Login"
        '
        'tsbFirmwareUpgrade
        '
        Me.tsbFirmwareUpgrade.AutoSize = False
        Me.tsbFirmwareUpgrade.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbFirmwareUpgrade.Image = My.Resources.Resources.Upgrade
        Me.tsbFirmwareUpgrade.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbFirmwareUpgrade.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbFirmwareUpgrade.Name = "tsbFirmwareUpgrade"
        Me.tsbFirmwareUpgrade.Size = New System.Drawing.Size(37, 37)
        Me.tsbFirmwareUpgrade.ToolTipText = "Update firmware"
        Me.tsbFirmwareUpgrade.Visible = False
        '
        'tsbConfigFileConverter
        '
        Me.tsbConfigFileConverter.AutoSize = False
        Me.tsbConfigFileConverter.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbConfigFileConverter.Image = My.Resources.Resources.CheckI2C
        Me.tsbConfigFileConverter.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbConfigFileConverter.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbConfigFileConverter.Name = "tsbConfigFileConverter"
        Me.tsbConfigFileConverter.Size = New System.Drawing.Size(37, 37)
        Me.tsbConfigFileConverter.Visible = False
        '
        'StatusStrip1
        '
        Me.StatusStrip1.BackColor = System.Drawing.Color.White
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tssUSB, Me.tssHardware, Me.tssFirmware, Me.tssBusVoltage, Me.tssEnable, Me.tssI2CSpeed, Me.tssLicenseDay, Me.tssMode, Me.tssMessage})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 629)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(939, 25)
        Me.StatusStrip1.SizingGrip = False
        Me.StatusStrip1.TabIndex = 6
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'tssUSB
        '
        Me.tssUSB.AutoSize = False
        Me.tssUSB.BackColor = System.Drawing.Color.Transparent
        Me.tssUSB.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.tssUSB.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tssUSB.Image = My.Resources.Resources.USB_Red
        Me.tssUSB.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tssUSB.Margin = New System.Windows.Forms.Padding(0)
        Me.tssUSB.Name = "tssUSB"
        Me.tssUSB.Size = New System.Drawing.Size(35, 25)
        '
        'tssHardware
        '
        Me.tssHardware.AutoSize = False
        Me.tssHardware.BackColor = System.Drawing.Color.White
        Me.tssHardware.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.tssHardware.Margin = New System.Windows.Forms.Padding(0)
        Me.tssHardware.Name = "tssHardware"
        Me.tssHardware.Size = New System.Drawing.Size(90, 25)
        Me.tssHardware.Text = "HW: USBxxx"
        '
        'tssFirmware
        '
        Me.tssFirmware.AutoSize = False
        Me.tssFirmware.BackColor = System.Drawing.Color.White
        Me.tssFirmware.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.tssFirmware.Margin = New System.Windows.Forms.Padding(0)
        Me.tssFirmware.Name = "tssFirmware"
        Me.tssFirmware.Size = New System.Drawing.Size(70, 25)
        Me.tssFirmware.Text = "FW : ver x.xx"
        '
        'tssBusVoltage
        '
        Me.tssBusVoltage.AutoSize = False
        Me.tssBusVoltage.BackColor = System.Drawing.SystemColors.Control
        Me.tssBusVoltage.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.tssBusVoltage.Margin = New System.Windows.Forms.Padding(0)
        Me.tssBusVoltage.Name = "tssBusVoltage"
        Me.tssBusVoltage.Size = New System.Drawing.Size(30, 25)
        Me.tssBusVoltage.Text = "0.0V"
        '
        'tssEnable
        '
        Me.tssEnable.AutoSize = False
        Me.tssEnable.BackColor = System.Drawing.SystemColors.Control
        Me.tssEnable.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.tssEnable.Margin = New System.Windows.Forms.Padding(0)
        Me.tssEnable.Name = "tssEnable"
        Me.tssEnable.Size = New System.Drawing.Size(35, 25)
        '
        'tssI2CSpeed
        '
        Me.tssI2CSpeed.AutoSize = False
        Me.tssI2CSpeed.BackColor = System.Drawing.Color.White
        Me.tssI2CSpeed.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.tssI2CSpeed.Margin = New System.Windows.Forms.Padding(0)
        Me.tssI2CSpeed.Name = "tssI2CSpeed"
        Me.tssI2CSpeed.Size = New System.Drawing.Size(60, 25)
        Me.tssI2CSpeed.Text = "100 KHz"
        '
        'tssLicenseDay
        '
        Me.tssLicenseDay.AutoSize = False
        Me.tssLicenseDay.BackColor = System.Drawing.Color.White
        Me.tssLicenseDay.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.tssLicenseDay.Margin = New System.Windows.Forms.Padding(0)
        Me.tssLicenseDay.Name = "tssLicenseDay"
        Me.tssLicenseDay.Size = New System.Drawing.Size(66, 25)
        Me.tssLicenseDay.Text = "0 Day"
        '
        'tssMode
        '
        Me.tssMode.AutoSize = False
        Me.tssMode.BackColor = System.Drawing.Color.White
        Me.tssMode.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.tssMode.Margin = New System.Windows.Forms.Padding(0)
        Me.tssMode.Name = "tssMode"
        Me.tssMode.Size = New System.Drawing.Size(80, 25)
        Me.tssMode.Text = "Online Mode"
        '
        'tssMessage
        '
        Me.tssMessage.AutoSize = False
        Me.tssMessage.BackColor = System.Drawing.SystemColors.Control
        Me.tssMessage.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.tssMessage.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tssMessage.Margin = New System.Windows.Forms.Padding(0)
        Me.tssMessage.Name = "tssMessage"
        Me.tssMessage.Size = New System.Drawing.Size(458, 25)
        Me.tssMessage.Spring = True
        Me.tssMessage.Text = "Ready"
        Me.tssMessage.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 64)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.trvDeviceMgr)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.BackColor = System.Drawing.Color.White
        Me.SplitContainer1.Size = New System.Drawing.Size(938, 562)
        Me.SplitContainer1.SplitterDistance = 215
        Me.SplitContainer1.TabIndex = 7
        '
        'trvDeviceMgr
        '
        Me.trvDeviceMgr.AllowDrop = True
        Me.trvDeviceMgr.BackColor = System.Drawing.Color.White
        Me.trvDeviceMgr.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.trvDeviceMgr.ContextMenuStrip = Me.cmsDevice
        Me.trvDeviceMgr.Dock = System.Windows.Forms.DockStyle.Fill
        Me.trvDeviceMgr.DrawMode = System.Windows.Forms.TreeViewDrawMode.OwnerDrawText
        Me.trvDeviceMgr.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.trvDeviceMgr.ForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(143, Byte), Integer), CType(CType(213, Byte), Integer))
        Me.trvDeviceMgr.HideSelection = False
        Me.trvDeviceMgr.ItemHeight = 20
        Me.trvDeviceMgr.Location = New System.Drawing.Point(0, 0)
        Me.trvDeviceMgr.Name = "trvDeviceMgr"
        Me.trvDeviceMgr.ShowNodeToolTips = True
        Me.trvDeviceMgr.ShowRootLines = False
        Me.trvDeviceMgr.Size = New System.Drawing.Size(215, 562)
        Me.trvDeviceMgr.TabIndex = 456
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 500
        '
        'MainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(939, 654)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.tsbReadRegister)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "MainForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "IXLAVO PowIRCenter"
        Me.cmsDevice.ResumeLayout(False)
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.tsbReadRegister.ResumeLayout(False)
        Me.tsbReadRegister.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
