Partial Class PvidWizardExtendedUC
    Inherits System.Windows.Forms.UserControl

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PvidWizardExtendedUC))
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.tabSystem = New System.Windows.Forms.TabPage()
        Me.pnlActualAddr = New System.Windows.Forms.Panel()
        Me.lblPMBus = New System.Windows.Forms.Label()
        Me.lblActualPMBusAddr = New System.Windows.Forms.Label()
        Me.lblI2C = New System.Windows.Forms.Label()
        Me.lblActualI2CAddr = New System.Windows.Forms.Label()
        Me.pnlAddrOffset = New System.Windows.Forms.Panel()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtAddrOffset = New System.Windows.Forms.TextBox()
        Me.picPMBusAddrWarning = New System.Windows.Forms.PictureBox()
        Me.lblPMBusAddr = New System.Windows.Forms.Label()
        Me.nudPMbusAddress = New System.Windows.Forms.NumericUpDown()
        Me.picI2CAddrWarning = New System.Windows.Forms.PictureBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.nudI2cAddress = New System.Windows.Forms.NumericUpDown()
        Me.cboENPinBehavior = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cboOperation = New System.Windows.Forms.ComboBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.cboStartupCondition = New System.Windows.Forms.ComboBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.cboFsw = New System.Windows.Forms.ComboBox()
        Me.lblFswUnit = New System.Windows.Forms.Label()
        Me.pnlPvidDelay = New System.Windows.Forms.Panel()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.rad2p5Delay = New System.Windows.Forms.RadioButton()
        Me.rad0Delay = New System.Windows.Forms.RadioButton()
        Me.pnlVoutSelect = New System.Windows.Forms.Panel()
        Me.radPvidVout = New System.Windows.Forms.RadioButton()
        Me.radPMBusVout = New System.Windows.Forms.RadioButton()
        Me.pnlFCCM = New System.Windows.Forms.Panel()
        Me.radDiodeEmulation = New System.Windows.Forms.RadioButton()
        Me.radFCCM = New System.Windows.Forms.RadioButton()
        Me.chkAddressOffset = New System.Windows.Forms.CheckBox()
        Me.lblFsw = New System.Windows.Forms.Label()
        Me.tabVout = New System.Windows.Forms.TabPage()
        Me.nudVboot = New System.Windows.Forms.NumericUpDown()
        Me.lblVboot = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.picMarginLowWarning = New System.Windows.Forms.PictureBox()
        Me.picMarginHighWarning = New System.Windows.Forms.PictureBox()
        Me.picVoutMaxWarning = New System.Windows.Forms.PictureBox()
        Me.picVbootWarning = New System.Windows.Forms.PictureBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.cboResolution = New System.Windows.Forms.ComboBox()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.rad0p25 = New System.Windows.Forms.RadioButton()
        Me.rad0p125 = New System.Windows.Forms.RadioButton()
        Me.rad0p5 = New System.Windows.Forms.RadioButton()
        Me.rad1 = New System.Windows.Forms.RadioButton()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.nudTransitionRate = New System.Windows.Forms.NumericUpDown()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.nudMarginLow = New System.Windows.Forms.NumericUpDown()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.nudMarginHigh = New System.Windows.Forms.NumericUpDown()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.nudVoutMax = New System.Windows.Forms.NumericUpDown()
        Me.tabProtection = New System.Windows.Forms.TabPage()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.cboOcFaultResponse = New System.Windows.Forms.ComboBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.cboOtFaultResponse = New System.Windows.Forms.ComboBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.cboUvFaultResponse = New System.Windows.Forms.ComboBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.cboOvFaultResponse = New System.Windows.Forms.ComboBox()
        Me.tabPVID = New System.Windows.Forms.TabPage()
        Me.btnVIDTable = New System.Windows.Forms.Button()
        Me.picPVID3Warning = New System.Windows.Forms.PictureBox()
        Me.picPVID2Warning = New System.Windows.Forms.PictureBox()
        Me.picPVID1Warning = New System.Windows.Forms.PictureBox()
        Me.picPVID0Warning = New System.Windows.Forms.PictureBox()
        Me.lblPvidVoltage7 = New System.Windows.Forms.Label()
        Me.lblPvidVoltage6 = New System.Windows.Forms.Label()
        Me.lblPvidVoltage5 = New System.Windows.Forms.Label()
        Me.lblPvidVoltage4 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.nudPvidVoltage7 = New System.Windows.Forms.NumericUpDown()
        Me.nudPvidVoltage6 = New System.Windows.Forms.NumericUpDown()
        Me.nudPvidVoltage5 = New System.Windows.Forms.NumericUpDown()
        Me.nudPvidVoltage4 = New System.Windows.Forms.NumericUpDown()
        Me.lblPvidVoltage3 = New System.Windows.Forms.Label()
        Me.lblPvidVoltage2 = New System.Windows.Forms.Label()
        Me.lblPvidVoltage1 = New System.Windows.Forms.Label()
        Me.lblPvidVoltage0 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.nudPvidVoltage3 = New System.Windows.Forms.NumericUpDown()
        Me.nudPvidVoltage2 = New System.Windows.Forms.NumericUpDown()
        Me.nudPvidVoltage1 = New System.Windows.Forms.NumericUpDown()
        Me.nudPvidVoltage0 = New System.Windows.Forms.NumericUpDown()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.rad10mV = New System.Windows.Forms.RadioButton()
        Me.rad5mV = New System.Windows.Forms.RadioButton()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.epWizard = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.TabControl1.SuspendLayout()
        Me.tabSystem.SuspendLayout()
        Me.pnlActualAddr.SuspendLayout()
        Me.pnlAddrOffset.SuspendLayout()
        CType(Me.picPMBusAddrWarning, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPMbusAddress, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picI2CAddrWarning, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudI2cAddress, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlPvidDelay.SuspendLayout()
        Me.pnlVoutSelect.SuspendLayout()
        Me.pnlFCCM.SuspendLayout()
        Me.tabVout.SuspendLayout()
        CType(Me.nudVboot, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picMarginLowWarning, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picMarginHighWarning, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picVoutMaxWarning, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picVbootWarning, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudTransitionRate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudMarginLow, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudMarginHigh, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudVoutMax, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabProtection.SuspendLayout()
        Me.tabPVID.SuspendLayout()
        CType(Me.picPVID3Warning, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picPVID2Warning, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picPVID1Warning, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picPVID0Warning, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPvidVoltage7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPvidVoltage6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPvidVoltage5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPvidVoltage4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPvidVoltage3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPvidVoltage2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPvidVoltage1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPvidVoltage0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.epWizard, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.tabSystem)
        Me.TabControl1.Controls.Add(Me.tabVout)
        Me.TabControl1.Controls.Add(Me.tabProtection)
        Me.TabControl1.Controls.Add(Me.tabPVID)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(431, 320)
        Me.TabControl1.TabIndex = 358
        '
        'tabSystem
        '
        Me.tabSystem.BackColor = System.Drawing.SystemColors.Control
        Me.tabSystem.Controls.Add(Me.pnlActualAddr)
        Me.tabSystem.Controls.Add(Me.pnlAddrOffset)
        Me.tabSystem.Controls.Add(Me.picPMBusAddrWarning)
        Me.tabSystem.Controls.Add(Me.lblPMBusAddr)
        Me.tabSystem.Controls.Add(Me.nudPMbusAddress)
        Me.tabSystem.Controls.Add(Me.picI2CAddrWarning)
        Me.tabSystem.Controls.Add(Me.Label1)
        Me.tabSystem.Controls.Add(Me.nudI2cAddress)
        Me.tabSystem.Controls.Add(Me.cboENPinBehavior)
        Me.tabSystem.Controls.Add(Me.Label5)
        Me.tabSystem.Controls.Add(Me.cboOperation)
        Me.tabSystem.Controls.Add(Me.Label23)
        Me.tabSystem.Controls.Add(Me.cboStartupCondition)
        Me.tabSystem.Controls.Add(Me.Label22)
        Me.tabSystem.Controls.Add(Me.cboFsw)
        Me.tabSystem.Controls.Add(Me.lblFswUnit)
        Me.tabSystem.Controls.Add(Me.pnlPvidDelay)
        Me.tabSystem.Controls.Add(Me.pnlVoutSelect)
        Me.tabSystem.Controls.Add(Me.pnlFCCM)
        Me.tabSystem.Controls.Add(Me.chkAddressOffset)
        Me.tabSystem.Controls.Add(Me.lblFsw)
        Me.tabSystem.Location = New System.Drawing.Point(4, 22)
        Me.tabSystem.Name = "tabSystem"
        Me.tabSystem.Padding = New System.Windows.Forms.Padding(3)
        Me.tabSystem.Size = New System.Drawing.Size(423, 294)
        Me.tabSystem.TabIndex = 0
        Me.tabSystem.Text = "System"
        '
        'pnlActualAddr
        '
        Me.pnlActualAddr.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlActualAddr.Controls.Add(Me.lblPMBus)
        Me.pnlActualAddr.Controls.Add(Me.lblActualPMBusAddr)
        Me.pnlActualAddr.Controls.Add(Me.lblI2C)
        Me.pnlActualAddr.Controls.Add(Me.lblActualI2CAddr)
        Me.pnlActualAddr.Location = New System.Drawing.Point(230, 148)
        Me.pnlActualAddr.Name = "pnlActualAddr"
        Me.pnlActualAddr.Size = New System.Drawing.Size(166, 53)
        Me.pnlActualAddr.TabIndex = 1154
        '
        'lblPMBus
        '
        Me.lblPMBus.AutoSize = True
        Me.lblPMBus.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPMBus.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPMBus.Location = New System.Drawing.Point(3, 30)
        Me.lblPMBus.Name = "lblPMBus"
        Me.lblPMBus.Size = New System.Drawing.Size(114, 15)
        Me.lblPMBus.TabIndex = 1106
        Me.lblPMBus.Text = "Actual PMBus Addr:"
        Me.lblPMBus.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblActualPMBusAddr
        '
        Me.lblActualPMBusAddr.AutoSize = True
        Me.lblActualPMBusAddr.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblActualPMBusAddr.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblActualPMBusAddr.Location = New System.Drawing.Point(118, 30)
        Me.lblActualPMBusAddr.Name = "lblActualPMBusAddr"
        Me.lblActualPMBusAddr.Size = New System.Drawing.Size(34, 15)
        Me.lblActualPMBusAddr.TabIndex = 1105
        Me.lblActualPMBusAddr.Text = "0x00"
        Me.lblActualPMBusAddr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblI2C
        '
        Me.lblI2C.AutoSize = True
        Me.lblI2C.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblI2C.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblI2C.Location = New System.Drawing.Point(27, 4)
        Me.lblI2C.Name = "lblI2C"
        Me.lblI2C.Size = New System.Drawing.Size(90, 15)
        Me.lblI2C.TabIndex = 1106
        Me.lblI2C.Text = "Actual i2c Addr:"
        Me.lblI2C.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblActualI2CAddr
        '
        Me.lblActualI2CAddr.AutoSize = True
        Me.lblActualI2CAddr.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblActualI2CAddr.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblActualI2CAddr.Location = New System.Drawing.Point(118, 4)
        Me.lblActualI2CAddr.Name = "lblActualI2CAddr"
        Me.lblActualI2CAddr.Size = New System.Drawing.Size(34, 15)
        Me.lblActualI2CAddr.TabIndex = 1104
        Me.lblActualI2CAddr.Text = "0x00"
        Me.lblActualI2CAddr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnlAddrOffset
        '
        Me.pnlAddrOffset.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlAddrOffset.Controls.Add(Me.Label17)
        Me.pnlAddrOffset.Controls.Add(Me.Label15)
        Me.pnlAddrOffset.Controls.Add(Me.txtAddrOffset)
        Me.pnlAddrOffset.Location = New System.Drawing.Point(230, 109)
        Me.pnlAddrOffset.Name = "pnlAddrOffset"
        Me.pnlAddrOffset.Size = New System.Drawing.Size(166, 30)
        Me.pnlAddrOffset.TabIndex = 1153
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label17.Location = New System.Drawing.Point(94, 8)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(23, 15)
        Me.Label17.TabIndex = 1147
        Me.Label17.Text = "0 x"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(8, 8)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(85, 15)
        Me.Label15.TabIndex = 1150
        Me.Label15.Text = "Address Offset"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtAddrOffset
        '
        Me.txtAddrOffset.Location = New System.Drawing.Point(123, 6)
        Me.txtAddrOffset.MaxLength = 2
        Me.txtAddrOffset.Name = "txtAddrOffset"
        Me.txtAddrOffset.Size = New System.Drawing.Size(29, 20)
        Me.txtAddrOffset.TabIndex = 1146
        Me.txtAddrOffset.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'picPMBusAddrWarning
        '
        Me.picPMBusAddrWarning.Image = CType(resources.GetObject("picPMBusAddrWarning.Image"), System.Drawing.Image)
        Me.picPMBusAddrWarning.Location = New System.Drawing.Point(194, 162)
        Me.picPMBusAddrWarning.Name = "picPMBusAddrWarning"
        Me.picPMBusAddrWarning.Size = New System.Drawing.Size(17, 15)
        Me.picPMBusAddrWarning.TabIndex = 1116
        Me.picPMBusAddrWarning.TabStop = False
        Me.picPMBusAddrWarning.Visible = False
        '
        'lblPMBusAddr
        '
        Me.lblPMBusAddr.AutoSize = True
        Me.lblPMBusAddr.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPMBusAddr.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPMBusAddr.Location = New System.Drawing.Point(21, 162)
        Me.lblPMBusAddr.Name = "lblPMBusAddr"
        Me.lblPMBusAddr.Size = New System.Drawing.Size(94, 15)
        Me.lblPMBusAddr.TabIndex = 1115
        Me.lblPMBusAddr.Text = "PMBus Address"
        Me.lblPMBusAddr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudPMbusAddress
        '
        Me.nudPMbusAddress.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudPMbusAddress.Hexadecimal = True
        Me.nudPMbusAddress.Location = New System.Drawing.Point(117, 158)
        Me.nudPMbusAddress.Maximum = New Decimal(New Integer() {127, 0, 0, 0})
        Me.nudPMbusAddress.Name = "nudPMbusAddress"
        Me.nudPMbusAddress.Size = New System.Drawing.Size(65, 22)
        Me.nudPMbusAddress.TabIndex = 1114
        Me.nudPMbusAddress.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'picI2CAddrWarning
        '
        Me.picI2CAddrWarning.Image = CType(resources.GetObject("picI2CAddrWarning.Image"), System.Drawing.Image)
        Me.picI2CAddrWarning.Location = New System.Drawing.Point(195, 136)
        Me.picI2CAddrWarning.Name = "picI2CAddrWarning"
        Me.picI2CAddrWarning.Size = New System.Drawing.Size(17, 15)
        Me.picI2CAddrWarning.TabIndex = 1113
        Me.picI2CAddrWarning.TabStop = False
        Me.picI2CAddrWarning.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(46, 136)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(70, 15)
        Me.Label1.TabIndex = 1112
        Me.Label1.Text = "i2c Address"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudI2cAddress
        '
        Me.nudI2cAddress.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudI2cAddress.Hexadecimal = True
        Me.nudI2cAddress.Location = New System.Drawing.Point(118, 132)
        Me.nudI2cAddress.Maximum = New Decimal(New Integer() {127, 0, 0, 0})
        Me.nudI2cAddress.Name = "nudI2cAddress"
        Me.nudI2cAddress.Size = New System.Drawing.Size(65, 22)
        Me.nudI2cAddress.TabIndex = 1111
        Me.nudI2cAddress.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cboENPinBehavior
        '
        Me.cboENPinBehavior.FormattingEnabled = True
        Me.cboENPinBehavior.Items.AddRange(New Object() {"Soft Off", "Hard Off"})
        Me.cboENPinBehavior.Location = New System.Drawing.Point(147, 240)
        Me.cboENPinBehavior.Name = "cboENPinBehavior"
        Me.cboENPinBehavior.Size = New System.Drawing.Size(233, 21)
        Me.cboENPinBehavior.TabIndex = 1106
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(45, 241)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(96, 15)
        Me.Label5.TabIndex = 1110
        Me.Label5.Text = "EN Pin Behavior"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboOperation
        '
        Me.cboOperation.FormattingEnabled = True
        Me.cboOperation.Items.AddRange(New Object() {"Immediate OFF", "Soft Off", "ON", "Margin Low - Ignore Fault", "Margin Low - Act On Fault", "Margin High - Ignore Fault", "Margin High - Act On Fault"})
        Me.cboOperation.Location = New System.Drawing.Point(147, 267)
        Me.cboOperation.Name = "cboOperation"
        Me.cboOperation.Size = New System.Drawing.Size(233, 21)
        Me.cboOperation.TabIndex = 1107
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label23.Location = New System.Drawing.Point(80, 270)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(61, 15)
        Me.Label23.TabIndex = 1109
        Me.Label23.Text = "Operation"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboStartupCondition
        '
        Me.cboStartupCondition.FormattingEnabled = True
        Me.cboStartupCondition.Items.AddRange(New Object() {"Start when Power present", "Respond to Operation on/off only", "Respond to EN pin only", "Respond to Operation on/off AND EN pin"})
        Me.cboStartupCondition.Location = New System.Drawing.Point(147, 213)
        Me.cboStartupCondition.Name = "cboStartupCondition"
        Me.cboStartupCondition.Size = New System.Drawing.Size(233, 21)
        Me.cboStartupCondition.TabIndex = 1105
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label22.Location = New System.Drawing.Point(40, 214)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(101, 15)
        Me.Label22.TabIndex = 1108
        Me.Label22.Text = "Startup Condition"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboFsw
        '
        Me.cboFsw.FormattingEnabled = True
        Me.cboFsw.Items.AddRange(New Object() {"166", "180", "196", "215", "239", "251", "268", "302", "306", "356", "387", "403", "414", "444", "462", "480", "505", "522", "545", "571", "607", "632", "667", "706", "762", "813", "857", "923", "978", "1021", "1091", "1171", "1333", "1454"})
        Me.cboFsw.Location = New System.Drawing.Point(117, 186)
        Me.cboFsw.Name = "cboFsw"
        Me.cboFsw.Size = New System.Drawing.Size(65, 21)
        Me.cboFsw.TabIndex = 1086
        '
        'lblFswUnit
        '
        Me.lblFswUnit.AutoSize = True
        Me.lblFswUnit.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFswUnit.Location = New System.Drawing.Point(185, 189)
        Me.lblFswUnit.Name = "lblFswUnit"
        Me.lblFswUnit.Size = New System.Drawing.Size(30, 15)
        Me.lblFswUnit.TabIndex = 1085
        Me.lblFswUnit.Text = "KHz"
        '
        'pnlPvidDelay
        '
        Me.pnlPvidDelay.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlPvidDelay.Controls.Add(Me.Label53)
        Me.pnlPvidDelay.Controls.Add(Me.rad2p5Delay)
        Me.pnlPvidDelay.Controls.Add(Me.rad0Delay)
        Me.pnlPvidDelay.Location = New System.Drawing.Point(44, 57)
        Me.pnlPvidDelay.Name = "pnlPvidDelay"
        Me.pnlPvidDelay.Size = New System.Drawing.Size(140, 43)
        Me.pnlPvidDelay.TabIndex = 1040
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label53.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label53.Location = New System.Drawing.Point(9, 2)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(115, 15)
        Me.Label53.TabIndex = 1039
        Me.Label53.Text = "Vboot to PVID Delay"
        Me.Label53.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'rad2p5Delay
        '
        Me.rad2p5Delay.AutoSize = True
        Me.rad2p5Delay.Location = New System.Drawing.Point(70, 20)
        Me.rad2p5Delay.Name = "rad2p5Delay"
        Me.rad2p5Delay.Size = New System.Drawing.Size(56, 17)
        Me.rad2p5Delay.TabIndex = 1038
        Me.rad2p5Delay.Text = "2.5 ms"
        Me.rad2p5Delay.UseVisualStyleBackColor = True
        '
        'rad0Delay
        '
        Me.rad0Delay.AutoSize = True
        Me.rad0Delay.Checked = True
        Me.rad0Delay.Location = New System.Drawing.Point(12, 21)
        Me.rad0Delay.Name = "rad0Delay"
        Me.rad0Delay.Size = New System.Drawing.Size(31, 17)
        Me.rad0Delay.TabIndex = 1037
        Me.rad0Delay.TabStop = True
        Me.rad0Delay.Text = "0"
        Me.rad0Delay.UseVisualStyleBackColor = True
        '
        'pnlVoutSelect
        '
        Me.pnlVoutSelect.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlVoutSelect.Controls.Add(Me.radPvidVout)
        Me.pnlVoutSelect.Controls.Add(Me.radPMBusVout)
        Me.pnlVoutSelect.Location = New System.Drawing.Point(230, 56)
        Me.pnlVoutSelect.Name = "pnlVoutSelect"
        Me.pnlVoutSelect.Size = New System.Drawing.Size(174, 44)
        Me.pnlVoutSelect.TabIndex = 1036
        Me.pnlVoutSelect.Visible = False
        '
        'radPvidVout
        '
        Me.radPvidVout.AutoSize = True
        Me.radPvidVout.Location = New System.Drawing.Point(3, 21)
        Me.radPvidVout.Name = "radPvidVout"
        Me.radPvidVout.Size = New System.Drawing.Size(158, 17)
        Me.radPvidVout.TabIndex = 1029
        Me.radPvidVout.Text = "Vout is set by PVID registers"
        Me.radPvidVout.UseVisualStyleBackColor = True
        '
        'radPMBusVout
        '
        Me.radPMBusVout.AutoSize = True
        Me.radPMBusVout.Checked = True
        Me.radPMBusVout.Location = New System.Drawing.Point(3, 3)
        Me.radPMBusVout.Name = "radPMBusVout"
        Me.radPMBusVout.Size = New System.Drawing.Size(174, 17)
        Me.radPMBusVout.TabIndex = 1028
        Me.radPMBusVout.TabStop = True
        Me.radPMBusVout.Text = "Vout is set by PMBus command"
        Me.radPMBusVout.UseVisualStyleBackColor = True
        '
        'pnlFCCM
        '
        Me.pnlFCCM.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlFCCM.Controls.Add(Me.radDiodeEmulation)
        Me.pnlFCCM.Controls.Add(Me.radFCCM)
        Me.pnlFCCM.Location = New System.Drawing.Point(107, 7)
        Me.pnlFCCM.Name = "pnlFCCM"
        Me.pnlFCCM.Size = New System.Drawing.Size(228, 44)
        Me.pnlFCCM.TabIndex = 1035
        '
        'radDiodeEmulation
        '
        Me.radDiodeEmulation.AutoSize = True
        Me.radDiodeEmulation.Location = New System.Drawing.Point(13, 21)
        Me.radDiodeEmulation.Name = "radDiodeEmulation"
        Me.radDiodeEmulation.Size = New System.Drawing.Size(193, 17)
        Me.radDiodeEmulation.TabIndex = 1029
        Me.radDiodeEmulation.Text = "Automatic Powersave at Light Load"
        Me.radDiodeEmulation.UseVisualStyleBackColor = True
        '
        'radFCCM
        '
        Me.radFCCM.AutoSize = True
        Me.radFCCM.Checked = True
        Me.radFCCM.Location = New System.Drawing.Point(13, 4)
        Me.radFCCM.Name = "radFCCM"
        Me.radFCCM.Size = New System.Drawing.Size(201, 17)
        Me.radFCCM.TabIndex = 1028
        Me.radFCCM.TabStop = True
        Me.radFCCM.Text = "Forced Continuous Conduction Mode"
        Me.radFCCM.UseVisualStyleBackColor = True
        '
        'chkAddressOffset
        '
        Me.chkAddressOffset.AutoSize = True
        Me.chkAddressOffset.Checked = True
        Me.chkAddressOffset.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkAddressOffset.Location = New System.Drawing.Point(80, 109)
        Me.chkAddressOffset.Name = "chkAddressOffset"
        Me.chkAddressOffset.Size = New System.Drawing.Size(135, 17)
        Me.chkAddressOffset.TabIndex = 1027
        Me.chkAddressOffset.Text = "Use Ext Address Offset"
        Me.chkAddressOffset.UseVisualStyleBackColor = True
        '
        'lblFsw
        '
        Me.lblFsw.AutoSize = True
        Me.lblFsw.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFsw.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFsw.Location = New System.Drawing.Point(11, 189)
        Me.lblFsw.Name = "lblFsw"
        Me.lblFsw.Size = New System.Drawing.Size(103, 15)
        Me.lblFsw.TabIndex = 1022
        Me.lblFsw.Text = "Switch Frequency"
        Me.lblFsw.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tabVout
        '
        Me.tabVout.Controls.Add(Me.nudVboot)
        Me.tabVout.Controls.Add(Me.lblVboot)
        Me.tabVout.Controls.Add(Me.Label6)
        Me.tabVout.Controls.Add(Me.Label8)
        Me.tabVout.Controls.Add(Me.picMarginLowWarning)
        Me.tabVout.Controls.Add(Me.picMarginHighWarning)
        Me.tabVout.Controls.Add(Me.picVoutMaxWarning)
        Me.tabVout.Controls.Add(Me.picVbootWarning)
        Me.tabVout.Controls.Add(Me.Label11)
        Me.tabVout.Controls.Add(Me.Label10)
        Me.tabVout.Controls.Add(Me.Label56)
        Me.tabVout.Controls.Add(Me.cboResolution)
        Me.tabVout.Controls.Add(Me.Label57)
        Me.tabVout.Controls.Add(Me.rad0p25)
        Me.tabVout.Controls.Add(Me.rad0p125)
        Me.tabVout.Controls.Add(Me.rad0p5)
        Me.tabVout.Controls.Add(Me.rad1)
        Me.tabVout.Controls.Add(Me.Label33)
        Me.tabVout.Controls.Add(Me.Label30)
        Me.tabVout.Controls.Add(Me.Label31)
        Me.tabVout.Controls.Add(Me.nudTransitionRate)
        Me.tabVout.Controls.Add(Me.Label28)
        Me.tabVout.Controls.Add(Me.Label29)
        Me.tabVout.Controls.Add(Me.nudMarginLow)
        Me.tabVout.Controls.Add(Me.Label26)
        Me.tabVout.Controls.Add(Me.Label27)
        Me.tabVout.Controls.Add(Me.nudMarginHigh)
        Me.tabVout.Controls.Add(Me.Label24)
        Me.tabVout.Controls.Add(Me.Label25)
        Me.tabVout.Controls.Add(Me.nudVoutMax)
        Me.tabVout.Location = New System.Drawing.Point(4, 22)
        Me.tabVout.Name = "tabVout"
        Me.tabVout.Padding = New System.Windows.Forms.Padding(3)
        Me.tabVout.Size = New System.Drawing.Size(423, 294)
        Me.tabVout.TabIndex = 2
        Me.tabVout.Text = "Vout"
        Me.tabVout.UseVisualStyleBackColor = True
        '
        'nudVboot
        '
        Me.nudVboot.Hexadecimal = True
        Me.nudVboot.Location = New System.Drawing.Point(140, 107)
        Me.nudVboot.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudVboot.Name = "nudVboot"
        Me.nudVboot.Size = New System.Drawing.Size(42, 20)
        Me.nudVboot.TabIndex = 1162
        '
        'lblVboot
        '
        Me.lblVboot.AutoSize = True
        Me.lblVboot.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVboot.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblVboot.Location = New System.Drawing.Point(188, 107)
        Me.lblVboot.Name = "lblVboot"
        Me.lblVboot.Size = New System.Drawing.Size(38, 15)
        Me.lblVboot.TabIndex = 1161
        Me.lblVboot.Text = "0.000"
        Me.lblVboot.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(223, 107)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(14, 15)
        Me.Label6.TabIndex = 1160
        Me.Label6.Text = "V"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(96, 107)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(38, 15)
        Me.Label8.TabIndex = 1159
        Me.Label8.Text = "Vboot"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'picMarginLowWarning
        '
        Me.picMarginLowWarning.Image = CType(resources.GetObject("picMarginLowWarning.Image"), System.Drawing.Image)
        Me.picMarginLowWarning.Location = New System.Drawing.Point(244, 213)
        Me.picMarginLowWarning.Name = "picMarginLowWarning"
        Me.picMarginLowWarning.Size = New System.Drawing.Size(17, 15)
        Me.picMarginLowWarning.TabIndex = 1158
        Me.picMarginLowWarning.TabStop = False
        Me.picMarginLowWarning.Visible = False
        '
        'picMarginHighWarning
        '
        Me.picMarginHighWarning.Image = CType(resources.GetObject("picMarginHighWarning.Image"), System.Drawing.Image)
        Me.picMarginHighWarning.Location = New System.Drawing.Point(244, 179)
        Me.picMarginHighWarning.Name = "picMarginHighWarning"
        Me.picMarginHighWarning.Size = New System.Drawing.Size(17, 15)
        Me.picMarginHighWarning.TabIndex = 1157
        Me.picMarginHighWarning.TabStop = False
        Me.picMarginHighWarning.Visible = False
        '
        'picVoutMaxWarning
        '
        Me.picVoutMaxWarning.Image = CType(resources.GetObject("picVoutMaxWarning.Image"), System.Drawing.Image)
        Me.picVoutMaxWarning.Location = New System.Drawing.Point(244, 139)
        Me.picVoutMaxWarning.Name = "picVoutMaxWarning"
        Me.picVoutMaxWarning.Size = New System.Drawing.Size(17, 15)
        Me.picVoutMaxWarning.TabIndex = 1156
        Me.picVoutMaxWarning.TabStop = False
        Me.picVoutMaxWarning.Visible = False
        '
        'picVbootWarning
        '
        Me.picVbootWarning.Image = CType(resources.GetObject("picVbootWarning.Image"), System.Drawing.Image)
        Me.picVbootWarning.Location = New System.Drawing.Point(244, 105)
        Me.picVbootWarning.Name = "picVbootWarning"
        Me.picVbootWarning.Size = New System.Drawing.Size(17, 15)
        Me.picVbootWarning.TabIndex = 1155
        Me.picVbootWarning.TabStop = False
        Me.picVbootWarning.Visible = False
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(211, 29)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(45, 13)
        Me.Label11.TabIndex = 1154
        Me.Label11.Text = "NOTE:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(215, 29)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(186, 26)
        Me.Label10.TabIndex = 1153
        Me.Label10.Text = "             Set feedback resistors in " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "             schematic to " & _
            "match this value"
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label56.ForeColor = System.Drawing.Color.Black
        Me.Label56.Location = New System.Drawing.Point(349, 245)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(41, 15)
        Me.Label56.TabIndex = 1152
        Me.Label56.Text = "mV/us"
        '
        'cboResolution
        '
        Me.cboResolution.FormattingEnabled = True
        Me.cboResolution.Items.AddRange(New Object() {"1", "0.5", "0.25", "0.125", "0.0625"})
        Me.cboResolution.Location = New System.Drawing.Point(297, 244)
        Me.cboResolution.Name = "cboResolution"
        Me.cboResolution.Size = New System.Drawing.Size(53, 21)
        Me.cboResolution.TabIndex = 1151
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label57.ForeColor = System.Drawing.Color.Black
        Me.Label57.Location = New System.Drawing.Point(266, 247)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(29, 15)
        Me.Label57.TabIndex = 1150
        Me.Label57.Text = "Res"
        '
        'rad0p25
        '
        Me.rad0p25.AutoSize = True
        Me.rad0p25.Location = New System.Drawing.Point(145, 61)
        Me.rad0p25.Name = "rad0p25"
        Me.rad0p25.Size = New System.Drawing.Size(46, 17)
        Me.rad0p25.TabIndex = 1149
        Me.rad0p25.Text = "0.25"
        Me.rad0p25.UseVisualStyleBackColor = True
        '
        'rad0p125
        '
        Me.rad0p125.AutoSize = True
        Me.rad0p125.Location = New System.Drawing.Point(145, 75)
        Me.rad0p125.Name = "rad0p125"
        Me.rad0p125.Size = New System.Drawing.Size(52, 17)
        Me.rad0p125.TabIndex = 1148
        Me.rad0p125.Text = "0.125"
        Me.rad0p125.UseVisualStyleBackColor = True
        '
        'rad0p5
        '
        Me.rad0p5.AutoSize = True
        Me.rad0p5.Location = New System.Drawing.Point(145, 44)
        Me.rad0p5.Name = "rad0p5"
        Me.rad0p5.Size = New System.Drawing.Size(40, 17)
        Me.rad0p5.TabIndex = 1147
        Me.rad0p5.Text = "0.5"
        Me.rad0p5.UseVisualStyleBackColor = True
        '
        'rad1
        '
        Me.rad1.AutoSize = True
        Me.rad1.Checked = True
        Me.rad1.Location = New System.Drawing.Point(145, 29)
        Me.rad1.Name = "rad1"
        Me.rad1.Size = New System.Drawing.Size(31, 17)
        Me.rad1.TabIndex = 1146
        Me.rad1.TabStop = True
        Me.rad1.Text = "1"
        Me.rad1.UseVisualStyleBackColor = True
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label33.Location = New System.Drawing.Point(42, 29)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(96, 15)
        Me.Label33.TabIndex = 1145
        Me.Label33.Text = "Vout Scale Loop"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.Color.Black
        Me.Label30.Location = New System.Drawing.Point(220, 245)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(41, 15)
        Me.Label30.TabIndex = 1144
        Me.Label30.Text = "mV/us"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label31.Location = New System.Drawing.Point(21, 246)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(117, 15)
        Me.Label31.TabIndex = 1143
        Me.Label31.Text = "Vout Transition Rate"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudTransitionRate
        '
        Me.nudTransitionRate.DecimalPlaces = 3
        Me.nudTransitionRate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudTransitionRate.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudTransitionRate.Location = New System.Drawing.Point(140, 243)
        Me.nudTransitionRate.Maximum = New Decimal(New Integer() {127875, 0, 0, 196608})
        Me.nudTransitionRate.Name = "nudTransitionRate"
        Me.nudTransitionRate.Size = New System.Drawing.Size(77, 22)
        Me.nudTransitionRate.TabIndex = 1142
        Me.nudTransitionRate.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudTransitionRate.Value = New Decimal(New Integer() {127875, 0, 0, 196608})
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.Color.Black
        Me.Label28.Location = New System.Drawing.Point(212, 213)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(14, 15)
        Me.Label28.TabIndex = 1141
        Me.Label28.Text = "V"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label29.Location = New System.Drawing.Point(66, 214)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(72, 15)
        Me.Label29.TabIndex = 1140
        Me.Label29.Text = "Margin Low"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudMarginLow
        '
        Me.nudMarginLow.DecimalPlaces = 3
        Me.nudMarginLow.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudMarginLow.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudMarginLow.Location = New System.Drawing.Point(140, 211)
        Me.nudMarginLow.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudMarginLow.Name = "nudMarginLow"
        Me.nudMarginLow.Size = New System.Drawing.Size(66, 22)
        Me.nudMarginLow.TabIndex = 1139
        Me.nudMarginLow.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudMarginLow.Value = New Decimal(New Integer() {100, 0, 0, 131072})
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.Black
        Me.Label26.Location = New System.Drawing.Point(212, 178)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(14, 15)
        Me.Label26.TabIndex = 1138
        Me.Label26.Text = "V"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label27.Location = New System.Drawing.Point(63, 179)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(75, 15)
        Me.Label27.TabIndex = 1137
        Me.Label27.Text = "Margin High"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudMarginHigh
        '
        Me.nudMarginHigh.DecimalPlaces = 3
        Me.nudMarginHigh.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudMarginHigh.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudMarginHigh.Location = New System.Drawing.Point(140, 176)
        Me.nudMarginHigh.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudMarginHigh.Name = "nudMarginHigh"
        Me.nudMarginHigh.Size = New System.Drawing.Size(66, 22)
        Me.nudMarginHigh.TabIndex = 1136
        Me.nudMarginHigh.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudMarginHigh.Value = New Decimal(New Integer() {100, 0, 0, 131072})
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.Black
        Me.Label24.Location = New System.Drawing.Point(212, 139)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(14, 15)
        Me.Label24.TabIndex = 1135
        Me.Label24.Text = "V"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label25.Location = New System.Drawing.Point(77, 139)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(61, 15)
        Me.Label25.TabIndex = 1134
        Me.Label25.Text = " Vout Max"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudVoutMax
        '
        Me.nudVoutMax.DecimalPlaces = 3
        Me.nudVoutMax.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudVoutMax.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudVoutMax.Location = New System.Drawing.Point(140, 137)
        Me.nudVoutMax.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudVoutMax.Name = "nudVoutMax"
        Me.nudVoutMax.Size = New System.Drawing.Size(66, 22)
        Me.nudVoutMax.TabIndex = 1133
        Me.nudVoutMax.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudVoutMax.Value = New Decimal(New Integer() {100, 0, 0, 131072})
        '
        'tabProtection
        '
        Me.tabProtection.Controls.Add(Me.Label54)
        Me.tabProtection.Controls.Add(Me.cboOcFaultResponse)
        Me.tabProtection.Controls.Add(Me.Label16)
        Me.tabProtection.Controls.Add(Me.cboOtFaultResponse)
        Me.tabProtection.Controls.Add(Me.Label13)
        Me.tabProtection.Controls.Add(Me.cboUvFaultResponse)
        Me.tabProtection.Controls.Add(Me.Label12)
        Me.tabProtection.Controls.Add(Me.cboOvFaultResponse)
        Me.tabProtection.Location = New System.Drawing.Point(4, 22)
        Me.tabProtection.Name = "tabProtection"
        Me.tabProtection.Padding = New System.Windows.Forms.Padding(3)
        Me.tabProtection.Size = New System.Drawing.Size(423, 294)
        Me.tabProtection.TabIndex = 1
        Me.tabProtection.Text = "Protection"
        Me.tabProtection.UseVisualStyleBackColor = True
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label54.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label54.Location = New System.Drawing.Point(22, 209)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(63, 30)
        Me.Label54.TabIndex = 1021
        Me.Label54.Text = "OC Fault" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Response"
        Me.Label54.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboOcFaultResponse
        '
        Me.cboOcFaultResponse.FormattingEnabled = True
        Me.cboOcFaultResponse.Items.AddRange(New Object() {"Pulse by pulse for 8 cycles. Followed by latch off.", "Pulse by pulse for 8 cycles. Retry after 20ms blanking."})
        Me.cboOcFaultResponse.Location = New System.Drawing.Point(86, 216)
        Me.cboOcFaultResponse.Name = "cboOcFaultResponse"
        Me.cboOcFaultResponse.Size = New System.Drawing.Size(315, 21)
        Me.cboOcFaultResponse.TabIndex = 1020
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(110, 166)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(112, 15)
        Me.Label16.TabIndex = 1016
        Me.Label16.Text = "OT Fault Response"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboOtFaultResponse
        '
        Me.cboOtFaultResponse.FormattingEnabled = True
        Me.cboOtFaultResponse.Items.AddRange(New Object() {"Ignore", "Shutdown", "Auto-start"})
        Me.cboOtFaultResponse.Location = New System.Drawing.Point(224, 163)
        Me.cboOtFaultResponse.Name = "cboOtFaultResponse"
        Me.cboOtFaultResponse.Size = New System.Drawing.Size(94, 21)
        Me.cboOtFaultResponse.TabIndex = 1015
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(110, 111)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(112, 15)
        Me.Label13.TabIndex = 1009
        Me.Label13.Text = "UV Fault Response"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboUvFaultResponse
        '
        Me.cboUvFaultResponse.FormattingEnabled = True
        Me.cboUvFaultResponse.Items.AddRange(New Object() {"Ignore", "Shutdown"})
        Me.cboUvFaultResponse.Location = New System.Drawing.Point(224, 108)
        Me.cboUvFaultResponse.Name = "cboUvFaultResponse"
        Me.cboUvFaultResponse.Size = New System.Drawing.Size(94, 21)
        Me.cboUvFaultResponse.TabIndex = 1008
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(109, 56)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(112, 15)
        Me.Label12.TabIndex = 1004
        Me.Label12.Text = "OV Fault Response"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboOvFaultResponse
        '
        Me.cboOvFaultResponse.FormattingEnabled = True
        Me.cboOvFaultResponse.Items.AddRange(New Object() {"Ignore", "Shutdown"})
        Me.cboOvFaultResponse.Location = New System.Drawing.Point(223, 53)
        Me.cboOvFaultResponse.Name = "cboOvFaultResponse"
        Me.cboOvFaultResponse.Size = New System.Drawing.Size(94, 21)
        Me.cboOvFaultResponse.TabIndex = 1003
        '
        'tabPVID
        '
        Me.tabPVID.Controls.Add(Me.btnVIDTable)
        Me.tabPVID.Controls.Add(Me.picPVID3Warning)
        Me.tabPVID.Controls.Add(Me.picPVID2Warning)
        Me.tabPVID.Controls.Add(Me.picPVID1Warning)
        Me.tabPVID.Controls.Add(Me.picPVID0Warning)
        Me.tabPVID.Controls.Add(Me.lblPvidVoltage7)
        Me.tabPVID.Controls.Add(Me.lblPvidVoltage6)
        Me.tabPVID.Controls.Add(Me.lblPvidVoltage5)
        Me.tabPVID.Controls.Add(Me.lblPvidVoltage4)
        Me.tabPVID.Controls.Add(Me.Label21)
        Me.tabPVID.Controls.Add(Me.Label32)
        Me.tabPVID.Controls.Add(Me.Label34)
        Me.tabPVID.Controls.Add(Me.Label35)
        Me.tabPVID.Controls.Add(Me.nudPvidVoltage7)
        Me.tabPVID.Controls.Add(Me.nudPvidVoltage6)
        Me.tabPVID.Controls.Add(Me.nudPvidVoltage5)
        Me.tabPVID.Controls.Add(Me.nudPvidVoltage4)
        Me.tabPVID.Controls.Add(Me.lblPvidVoltage3)
        Me.tabPVID.Controls.Add(Me.lblPvidVoltage2)
        Me.tabPVID.Controls.Add(Me.lblPvidVoltage1)
        Me.tabPVID.Controls.Add(Me.lblPvidVoltage0)
        Me.tabPVID.Controls.Add(Me.Label2)
        Me.tabPVID.Controls.Add(Me.Label3)
        Me.tabPVID.Controls.Add(Me.Label4)
        Me.tabPVID.Controls.Add(Me.Label14)
        Me.tabPVID.Controls.Add(Me.nudPvidVoltage3)
        Me.tabPVID.Controls.Add(Me.nudPvidVoltage2)
        Me.tabPVID.Controls.Add(Me.nudPvidVoltage1)
        Me.tabPVID.Controls.Add(Me.nudPvidVoltage0)
        Me.tabPVID.Controls.Add(Me.Label55)
        Me.tabPVID.Controls.Add(Me.rad10mV)
        Me.tabPVID.Controls.Add(Me.rad5mV)
        Me.tabPVID.Controls.Add(Me.Label38)
        Me.tabPVID.Controls.Add(Me.Label40)
        Me.tabPVID.Controls.Add(Me.Label42)
        Me.tabPVID.Controls.Add(Me.Label44)
        Me.tabPVID.Controls.Add(Me.Label46)
        Me.tabPVID.Controls.Add(Me.Label48)
        Me.tabPVID.Controls.Add(Me.Label50)
        Me.tabPVID.Controls.Add(Me.Label52)
        Me.tabPVID.Location = New System.Drawing.Point(4, 22)
        Me.tabPVID.Name = "tabPVID"
        Me.tabPVID.Padding = New System.Windows.Forms.Padding(3)
        Me.tabPVID.Size = New System.Drawing.Size(423, 294)
        Me.tabPVID.TabIndex = 3
        Me.tabPVID.Text = "PVID"
        Me.tabPVID.UseVisualStyleBackColor = True
        '
        'btnVIDTable
        '
        Me.btnVIDTable.Location = New System.Drawing.Point(176, 31)
        Me.btnVIDTable.Name = "btnVIDTable"
        Me.btnVIDTable.Size = New System.Drawing.Size(104, 23)
        Me.btnVIDTable.TabIndex = 1174
        Me.btnVIDTable.Text = "Check VID Table"
        Me.btnVIDTable.UseVisualStyleBackColor = True
        '
        'picPVID3Warning
        '
        Me.picPVID3Warning.Image = CType(resources.GetObject("picPVID3Warning.Image"), System.Drawing.Image)
        Me.picPVID3Warning.Location = New System.Drawing.Point(317, 150)
        Me.picPVID3Warning.Name = "picPVID3Warning"
        Me.picPVID3Warning.Size = New System.Drawing.Size(17, 15)
        Me.picPVID3Warning.TabIndex = 1173
        Me.picPVID3Warning.TabStop = False
        Me.picPVID3Warning.Visible = False
        '
        'picPVID2Warning
        '
        Me.picPVID2Warning.Image = CType(resources.GetObject("picPVID2Warning.Image"), System.Drawing.Image)
        Me.picPVID2Warning.Location = New System.Drawing.Point(317, 121)
        Me.picPVID2Warning.Name = "picPVID2Warning"
        Me.picPVID2Warning.Size = New System.Drawing.Size(17, 15)
        Me.picPVID2Warning.TabIndex = 1172
        Me.picPVID2Warning.TabStop = False
        Me.picPVID2Warning.Visible = False
        '
        'picPVID1Warning
        '
        Me.picPVID1Warning.Image = CType(resources.GetObject("picPVID1Warning.Image"), System.Drawing.Image)
        Me.picPVID1Warning.Location = New System.Drawing.Point(317, 95)
        Me.picPVID1Warning.Name = "picPVID1Warning"
        Me.picPVID1Warning.Size = New System.Drawing.Size(17, 15)
        Me.picPVID1Warning.TabIndex = 1171
        Me.picPVID1Warning.TabStop = False
        Me.picPVID1Warning.Visible = False
        '
        'picPVID0Warning
        '
        Me.picPVID0Warning.Image = CType(resources.GetObject("picPVID0Warning.Image"), System.Drawing.Image)
        Me.picPVID0Warning.Location = New System.Drawing.Point(317, 65)
        Me.picPVID0Warning.Name = "picPVID0Warning"
        Me.picPVID0Warning.Size = New System.Drawing.Size(17, 15)
        Me.picPVID0Warning.TabIndex = 1170
        Me.picPVID0Warning.TabStop = False
        Me.picPVID0Warning.Visible = False
        '
        'lblPvidVoltage7
        '
        Me.lblPvidVoltage7.AutoSize = True
        Me.lblPvidVoltage7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPvidVoltage7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPvidVoltage7.Location = New System.Drawing.Point(260, 264)
        Me.lblPvidVoltage7.Name = "lblPvidVoltage7"
        Me.lblPvidVoltage7.Size = New System.Drawing.Size(38, 15)
        Me.lblPvidVoltage7.TabIndex = 1169
        Me.lblPvidVoltage7.Text = "0.000"
        Me.lblPvidVoltage7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblPvidVoltage6
        '
        Me.lblPvidVoltage6.AutoSize = True
        Me.lblPvidVoltage6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPvidVoltage6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPvidVoltage6.Location = New System.Drawing.Point(260, 235)
        Me.lblPvidVoltage6.Name = "lblPvidVoltage6"
        Me.lblPvidVoltage6.Size = New System.Drawing.Size(38, 15)
        Me.lblPvidVoltage6.TabIndex = 1168
        Me.lblPvidVoltage6.Text = "0.000"
        Me.lblPvidVoltage6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblPvidVoltage5
        '
        Me.lblPvidVoltage5.AutoSize = True
        Me.lblPvidVoltage5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPvidVoltage5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPvidVoltage5.Location = New System.Drawing.Point(260, 209)
        Me.lblPvidVoltage5.Name = "lblPvidVoltage5"
        Me.lblPvidVoltage5.Size = New System.Drawing.Size(38, 15)
        Me.lblPvidVoltage5.TabIndex = 1167
        Me.lblPvidVoltage5.Text = "0.000"
        Me.lblPvidVoltage5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblPvidVoltage4
        '
        Me.lblPvidVoltage4.AutoSize = True
        Me.lblPvidVoltage4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPvidVoltage4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPvidVoltage4.Location = New System.Drawing.Point(260, 179)
        Me.lblPvidVoltage4.Name = "lblPvidVoltage4"
        Me.lblPvidVoltage4.Size = New System.Drawing.Size(38, 15)
        Me.lblPvidVoltage4.TabIndex = 1166
        Me.lblPvidVoltage4.Text = "0.000"
        Me.lblPvidVoltage4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.Black
        Me.Label21.Location = New System.Drawing.Point(297, 264)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(14, 15)
        Me.Label21.TabIndex = 1165
        Me.Label21.Text = "V"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.Color.Black
        Me.Label32.Location = New System.Drawing.Point(297, 235)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(14, 15)
        Me.Label32.TabIndex = 1164
        Me.Label32.Text = "V"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.ForeColor = System.Drawing.Color.Black
        Me.Label34.Location = New System.Drawing.Point(297, 209)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(14, 15)
        Me.Label34.TabIndex = 1163
        Me.Label34.Text = "V"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.ForeColor = System.Drawing.Color.Black
        Me.Label35.Location = New System.Drawing.Point(297, 179)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(14, 15)
        Me.Label35.TabIndex = 1162
        Me.Label35.Text = "V"
        '
        'nudPvidVoltage7
        '
        Me.nudPvidVoltage7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudPvidVoltage7.Hexadecimal = True
        Me.nudPvidVoltage7.Location = New System.Drawing.Point(213, 261)
        Me.nudPvidVoltage7.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudPvidVoltage7.Name = "nudPvidVoltage7"
        Me.nudPvidVoltage7.Size = New System.Drawing.Size(44, 22)
        Me.nudPvidVoltage7.TabIndex = 1161
        Me.nudPvidVoltage7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudPvidVoltage7.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'nudPvidVoltage6
        '
        Me.nudPvidVoltage6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudPvidVoltage6.Hexadecimal = True
        Me.nudPvidVoltage6.Location = New System.Drawing.Point(213, 233)
        Me.nudPvidVoltage6.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudPvidVoltage6.Name = "nudPvidVoltage6"
        Me.nudPvidVoltage6.Size = New System.Drawing.Size(44, 22)
        Me.nudPvidVoltage6.TabIndex = 1160
        Me.nudPvidVoltage6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudPvidVoltage6.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'nudPvidVoltage5
        '
        Me.nudPvidVoltage5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudPvidVoltage5.Hexadecimal = True
        Me.nudPvidVoltage5.Location = New System.Drawing.Point(213, 205)
        Me.nudPvidVoltage5.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudPvidVoltage5.Name = "nudPvidVoltage5"
        Me.nudPvidVoltage5.Size = New System.Drawing.Size(44, 22)
        Me.nudPvidVoltage5.TabIndex = 1159
        Me.nudPvidVoltage5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudPvidVoltage5.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'nudPvidVoltage4
        '
        Me.nudPvidVoltage4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudPvidVoltage4.Hexadecimal = True
        Me.nudPvidVoltage4.Location = New System.Drawing.Point(213, 177)
        Me.nudPvidVoltage4.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudPvidVoltage4.Name = "nudPvidVoltage4"
        Me.nudPvidVoltage4.Size = New System.Drawing.Size(44, 22)
        Me.nudPvidVoltage4.TabIndex = 1158
        Me.nudPvidVoltage4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudPvidVoltage4.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'lblPvidVoltage3
        '
        Me.lblPvidVoltage3.AutoSize = True
        Me.lblPvidVoltage3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPvidVoltage3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPvidVoltage3.Location = New System.Drawing.Point(260, 150)
        Me.lblPvidVoltage3.Name = "lblPvidVoltage3"
        Me.lblPvidVoltage3.Size = New System.Drawing.Size(38, 15)
        Me.lblPvidVoltage3.TabIndex = 1157
        Me.lblPvidVoltage3.Text = "0.000"
        Me.lblPvidVoltage3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblPvidVoltage2
        '
        Me.lblPvidVoltage2.AutoSize = True
        Me.lblPvidVoltage2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPvidVoltage2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPvidVoltage2.Location = New System.Drawing.Point(260, 121)
        Me.lblPvidVoltage2.Name = "lblPvidVoltage2"
        Me.lblPvidVoltage2.Size = New System.Drawing.Size(38, 15)
        Me.lblPvidVoltage2.TabIndex = 1156
        Me.lblPvidVoltage2.Text = "0.000"
        Me.lblPvidVoltage2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblPvidVoltage1
        '
        Me.lblPvidVoltage1.AutoSize = True
        Me.lblPvidVoltage1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPvidVoltage1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPvidVoltage1.Location = New System.Drawing.Point(260, 95)
        Me.lblPvidVoltage1.Name = "lblPvidVoltage1"
        Me.lblPvidVoltage1.Size = New System.Drawing.Size(38, 15)
        Me.lblPvidVoltage1.TabIndex = 1155
        Me.lblPvidVoltage1.Text = "0.000"
        Me.lblPvidVoltage1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblPvidVoltage0
        '
        Me.lblPvidVoltage0.AutoSize = True
        Me.lblPvidVoltage0.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPvidVoltage0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPvidVoltage0.Location = New System.Drawing.Point(260, 65)
        Me.lblPvidVoltage0.Name = "lblPvidVoltage0"
        Me.lblPvidVoltage0.Size = New System.Drawing.Size(38, 15)
        Me.lblPvidVoltage0.TabIndex = 1154
        Me.lblPvidVoltage0.Text = "0.000"
        Me.lblPvidVoltage0.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(297, 150)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(14, 15)
        Me.Label2.TabIndex = 1153
        Me.Label2.Text = "V"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(297, 121)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(14, 15)
        Me.Label3.TabIndex = 1152
        Me.Label3.Text = "V"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(297, 95)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(14, 15)
        Me.Label4.TabIndex = 1151
        Me.Label4.Text = "V"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Black
        Me.Label14.Location = New System.Drawing.Point(297, 65)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(14, 15)
        Me.Label14.TabIndex = 1150
        Me.Label14.Text = "V"
        '
        'nudPvidVoltage3
        '
        Me.nudPvidVoltage3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudPvidVoltage3.Hexadecimal = True
        Me.nudPvidVoltage3.Location = New System.Drawing.Point(213, 147)
        Me.nudPvidVoltage3.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudPvidVoltage3.Name = "nudPvidVoltage3"
        Me.nudPvidVoltage3.Size = New System.Drawing.Size(44, 22)
        Me.nudPvidVoltage3.TabIndex = 1149
        Me.nudPvidVoltage3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudPvidVoltage3.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'nudPvidVoltage2
        '
        Me.nudPvidVoltage2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudPvidVoltage2.Hexadecimal = True
        Me.nudPvidVoltage2.Location = New System.Drawing.Point(213, 119)
        Me.nudPvidVoltage2.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudPvidVoltage2.Name = "nudPvidVoltage2"
        Me.nudPvidVoltage2.Size = New System.Drawing.Size(44, 22)
        Me.nudPvidVoltage2.TabIndex = 1148
        Me.nudPvidVoltage2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudPvidVoltage2.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'nudPvidVoltage1
        '
        Me.nudPvidVoltage1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudPvidVoltage1.Hexadecimal = True
        Me.nudPvidVoltage1.Location = New System.Drawing.Point(213, 91)
        Me.nudPvidVoltage1.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudPvidVoltage1.Name = "nudPvidVoltage1"
        Me.nudPvidVoltage1.Size = New System.Drawing.Size(44, 22)
        Me.nudPvidVoltage1.TabIndex = 1147
        Me.nudPvidVoltage1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudPvidVoltage1.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'nudPvidVoltage0
        '
        Me.nudPvidVoltage0.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudPvidVoltage0.Hexadecimal = True
        Me.nudPvidVoltage0.Location = New System.Drawing.Point(213, 63)
        Me.nudPvidVoltage0.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudPvidVoltage0.Name = "nudPvidVoltage0"
        Me.nudPvidVoltage0.Size = New System.Drawing.Size(44, 22)
        Me.nudPvidVoltage0.TabIndex = 1146
        Me.nudPvidVoltage0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudPvidVoltage0.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label55.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label55.Location = New System.Drawing.Point(130, 13)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(54, 15)
        Me.Label55.TabIndex = 1030
        Me.Label55.Text = "VID Step"
        Me.Label55.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'rad10mV
        '
        Me.rad10mV.AutoSize = True
        Me.rad10mV.Location = New System.Drawing.Point(243, 13)
        Me.rad10mV.Name = "rad10mV"
        Me.rad10mV.Size = New System.Drawing.Size(55, 17)
        Me.rad10mV.TabIndex = 1029
        Me.rad10mV.Text = "10 mV"
        Me.rad10mV.UseVisualStyleBackColor = True
        '
        'rad5mV
        '
        Me.rad5mV.AutoSize = True
        Me.rad5mV.Checked = True
        Me.rad5mV.Location = New System.Drawing.Point(188, 13)
        Me.rad5mV.Name = "rad5mV"
        Me.rad5mV.Size = New System.Drawing.Size(49, 17)
        Me.rad5mV.TabIndex = 1028
        Me.rad5mV.TabStop = True
        Me.rad5mV.Text = "5 mV"
        Me.rad5mV.UseVisualStyleBackColor = True
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label38.Location = New System.Drawing.Point(129, 261)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(78, 15)
        Me.Label38.TabIndex = 955
        Me.Label38.Text = "PVID Value 7"
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label40.Location = New System.Drawing.Point(129, 233)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(78, 15)
        Me.Label40.TabIndex = 952
        Me.Label40.Text = "PVID Value 6"
        Me.Label40.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label42.Location = New System.Drawing.Point(129, 205)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(78, 15)
        Me.Label42.TabIndex = 949
        Me.Label42.Text = "PVID Value 5"
        Me.Label42.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label44.Location = New System.Drawing.Point(129, 177)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(78, 15)
        Me.Label44.TabIndex = 946
        Me.Label44.Text = "PVID Value 4"
        Me.Label44.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label46.Location = New System.Drawing.Point(129, 149)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(78, 15)
        Me.Label46.TabIndex = 943
        Me.Label46.Text = "PVID Value 3"
        Me.Label46.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label48.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label48.Location = New System.Drawing.Point(129, 121)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(78, 15)
        Me.Label48.TabIndex = 940
        Me.Label48.Text = "PVID Value 2"
        Me.Label48.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label50.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label50.Location = New System.Drawing.Point(129, 93)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(78, 15)
        Me.Label50.TabIndex = 937
        Me.Label50.Text = "PVID Value 1"
        Me.Label50.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label52.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label52.Location = New System.Drawing.Point(129, 65)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(78, 15)
        Me.Label52.TabIndex = 934
        Me.Label52.Text = "PVID Value 0"
        Me.Label52.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'epWizard
        '
        Me.epWizard.BlinkStyle = System.Windows.Forms.ErrorBlinkStyle.NeverBlink
        Me.epWizard.ContainerControl = Me
        Me.epWizard.Icon = CType(resources.GetObject("epWizard.Icon"), System.Drawing.Icon)
        '
        'PvidWizardExtendedUC
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TabControl1)
        Me.Name = "PvidWizardExtendedUC"
        Me.Size = New System.Drawing.Size(431, 320)
        Me.TabControl1.ResumeLayout(False)
        Me.tabSystem.ResumeLayout(False)
        Me.tabSystem.PerformLayout()
        Me.pnlActualAddr.ResumeLayout(False)
        Me.pnlActualAddr.PerformLayout()
        Me.pnlAddrOffset.ResumeLayout(False)
        Me.pnlAddrOffset.PerformLayout()
        CType(Me.picPMBusAddrWarning, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPMbusAddress, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picI2CAddrWarning, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudI2cAddress, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlPvidDelay.ResumeLayout(False)
        Me.pnlPvidDelay.PerformLayout()
        Me.pnlVoutSelect.ResumeLayout(False)
        Me.pnlVoutSelect.PerformLayout()
        Me.pnlFCCM.ResumeLayout(False)
        Me.pnlFCCM.PerformLayout()
        Me.tabVout.ResumeLayout(False)
        Me.tabVout.PerformLayout()
        CType(Me.nudVboot, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picMarginLowWarning, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picMarginHighWarning, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picVoutMaxWarning, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picVbootWarning, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudTransitionRate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudMarginLow, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudMarginHigh, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudVoutMax, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabProtection.ResumeLayout(False)
        Me.tabProtection.PerformLayout()
        Me.tabPVID.ResumeLayout(False)
        Me.tabPVID.PerformLayout()
        CType(Me.picPVID3Warning, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picPVID2Warning, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picPVID1Warning, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picPVID0Warning, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPvidVoltage7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPvidVoltage6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPvidVoltage5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPvidVoltage4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPvidVoltage3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPvidVoltage2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPvidVoltage1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPvidVoltage0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.epWizard, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
