<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SvidR1WizardExtendedUC
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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

    'Required by the Control Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SvidR1WizardExtendedUC))
        Me.tabSVID = New System.Windows.Forms.TabControl()
        Me.tabSystem = New System.Windows.Forms.TabPage()
        Me.pnlActualAddr = New System.Windows.Forms.Panel()
        Me.lblPMBus = New System.Windows.Forms.Label()
        Me.lblActualPMBusAddr = New System.Windows.Forms.Label()
        Me.lblI2C = New System.Windows.Forms.Label()
        Me.lblActualI2CAddr = New System.Windows.Forms.Label()
        Me.pnlAddrOffset = New System.Windows.Forms.Panel()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtAddrOffset = New System.Windows.Forms.TextBox()
        Me.cboENPinBehavior = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cboOperation = New System.Windows.Forms.ComboBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.cboStartupCondition = New System.Windows.Forms.ComboBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.picPMBusAddrWarning = New System.Windows.Forms.PictureBox()
        Me.picI2CAddrWarning = New System.Windows.Forms.PictureBox()
        Me.cboFsw = New System.Windows.Forms.ComboBox()
        Me.pnlFCCM = New System.Windows.Forms.Panel()
        Me.radDiodeEmulation = New System.Windows.Forms.RadioButton()
        Me.radFCCM = New System.Windows.Forms.RadioButton()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.nudTonRise = New System.Windows.Forms.NumericUpDown()
        Me.lblLoop1Fsw = New System.Windows.Forms.Label()
        Me.chkAddressOffset = New System.Windows.Forms.CheckBox()
        Me.lblI2CAddr = New System.Windows.Forms.Label()
        Me.nudI2cAddress = New System.Windows.Forms.NumericUpDown()
        Me.lblPMBusAddr = New System.Windows.Forms.Label()
        Me.nudPMbusAddress = New System.Windows.Forms.NumericUpDown()
        Me.Label9 = New System.Windows.Forms.Label()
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
        Me.picIoutOCFaultLimitWarning = New System.Windows.Forms.PictureBox()
        Me.nudOCPFaultLimit = New System.Windows.Forms.NumericUpDown()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cboOCPFaultLimit = New System.Windows.Forms.ComboBox()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.cboOcFaultResponse = New System.Windows.Forms.ComboBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.cboOtFaultResponse = New System.Windows.Forms.ComboBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.cboUvFaultResponse = New System.Windows.Forms.ComboBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.cboOvFaultResponse = New System.Windows.Forms.ComboBox()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.picIccWarning = New System.Windows.Forms.PictureBox()
        Me.lblAlertDelay = New System.Windows.Forms.Label()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.nudTempMax = New System.Windows.Forms.NumericUpDown()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.nudAlertDelay = New System.Windows.Forms.NumericUpDown()
        Me.chkAllCallF = New System.Windows.Forms.CheckBox()
        Me.chkAllCallE = New System.Windows.Forms.CheckBox()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.nudSvidAddress = New System.Windows.Forms.NumericUpDown()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.nudPinMax = New System.Windows.Forms.NumericUpDown()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.nudIccMax = New System.Windows.Forms.NumericUpDown()
        Me.cboSlewRateSlow = New System.Windows.Forms.ComboBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.cboSlewRateFast = New System.Windows.Forms.ComboBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.radVR13 = New System.Windows.Forms.RadioButton()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.rad10mV = New System.Windows.Forms.RadioButton()
        Me.rad5mV = New System.Windows.Forms.RadioButton()
        Me.epWizard = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.tabSVID.SuspendLayout()
        Me.tabSystem.SuspendLayout()
        Me.pnlActualAddr.SuspendLayout()
        Me.pnlAddrOffset.SuspendLayout()
        CType(Me.picPMBusAddrWarning, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picI2CAddrWarning, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlFCCM.SuspendLayout()
        CType(Me.nudTonRise, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudI2cAddress, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPMbusAddress, System.ComponentModel.ISupportInitialize).BeginInit()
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
        CType(Me.picIoutOCFaultLimitWarning, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudOCPFaultLimit, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage4.SuspendLayout()
        CType(Me.picIccWarning, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudTempMax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudAlertDelay, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSvidAddress, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPinMax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudIccMax, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.epWizard, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tabSVID
        '
        Me.tabSVID.Controls.Add(Me.tabSystem)
        Me.tabSVID.Controls.Add(Me.tabVout)
        Me.tabSVID.Controls.Add(Me.tabProtection)
        Me.tabSVID.Controls.Add(Me.TabPage4)
        Me.tabSVID.Dock = System.Windows.Forms.DockStyle.Top
        Me.tabSVID.Location = New System.Drawing.Point(0, 0)
        Me.tabSVID.Name = "tabSVID"
        Me.tabSVID.SelectedIndex = 0
        Me.tabSVID.Size = New System.Drawing.Size(431, 320)
        Me.tabSVID.TabIndex = 358
        '
        'tabSystem
        '
        Me.tabSystem.Controls.Add(Me.pnlActualAddr)
        Me.tabSystem.Controls.Add(Me.pnlAddrOffset)
        Me.tabSystem.Controls.Add(Me.cboENPinBehavior)
        Me.tabSystem.Controls.Add(Me.Label5)
        Me.tabSystem.Controls.Add(Me.cboOperation)
        Me.tabSystem.Controls.Add(Me.Label23)
        Me.tabSystem.Controls.Add(Me.cboStartupCondition)
        Me.tabSystem.Controls.Add(Me.Label22)
        Me.tabSystem.Controls.Add(Me.picPMBusAddrWarning)
        Me.tabSystem.Controls.Add(Me.picI2CAddrWarning)
        Me.tabSystem.Controls.Add(Me.cboFsw)
        Me.tabSystem.Controls.Add(Me.pnlFCCM)
        Me.tabSystem.Controls.Add(Me.Label19)
        Me.tabSystem.Controls.Add(Me.nudTonRise)
        Me.tabSystem.Controls.Add(Me.lblLoop1Fsw)
        Me.tabSystem.Controls.Add(Me.chkAddressOffset)
        Me.tabSystem.Controls.Add(Me.lblI2CAddr)
        Me.tabSystem.Controls.Add(Me.nudI2cAddress)
        Me.tabSystem.Controls.Add(Me.lblPMBusAddr)
        Me.tabSystem.Controls.Add(Me.nudPMbusAddress)
        Me.tabSystem.Controls.Add(Me.Label9)
        Me.tabSystem.Location = New System.Drawing.Point(4, 22)
        Me.tabSystem.Name = "tabSystem"
        Me.tabSystem.Padding = New System.Windows.Forms.Padding(3)
        Me.tabSystem.Size = New System.Drawing.Size(423, 294)
        Me.tabSystem.TabIndex = 0
        Me.tabSystem.Text = "System"
        Me.tabSystem.UseVisualStyleBackColor = True
        '
        'pnlActualAddr
        '
        Me.pnlActualAddr.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlActualAddr.Controls.Add(Me.lblPMBus)
        Me.pnlActualAddr.Controls.Add(Me.lblActualPMBusAddr)
        Me.pnlActualAddr.Controls.Add(Me.lblI2C)
        Me.pnlActualAddr.Controls.Add(Me.lblActualI2CAddr)
        Me.pnlActualAddr.Location = New System.Drawing.Point(221, 130)
        Me.pnlActualAddr.Name = "pnlActualAddr"
        Me.pnlActualAddr.Size = New System.Drawing.Size(165, 53)
        Me.pnlActualAddr.TabIndex = 1157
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
        Me.pnlAddrOffset.Controls.Add(Me.Label3)
        Me.pnlAddrOffset.Controls.Add(Me.txtAddrOffset)
        Me.pnlAddrOffset.Location = New System.Drawing.Point(221, 97)
        Me.pnlAddrOffset.Name = "pnlAddrOffset"
        Me.pnlAddrOffset.Size = New System.Drawing.Size(165, 31)
        Me.pnlAddrOffset.TabIndex = 1155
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
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(8, 8)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(85, 15)
        Me.Label3.TabIndex = 1150
        Me.Label3.Text = "Address Offset"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtAddrOffset
        '
        Me.txtAddrOffset.Location = New System.Drawing.Point(123, 6)
        Me.txtAddrOffset.MaxLength = 2
        Me.txtAddrOffset.Name = "txtAddrOffset"
        Me.txtAddrOffset.Size = New System.Drawing.Size(36, 20)
        Me.txtAddrOffset.TabIndex = 1146
        Me.txtAddrOffset.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cboENPinBehavior
        '
        Me.cboENPinBehavior.FormattingEnabled = True
        Me.cboENPinBehavior.Items.AddRange(New Object() {"Soft Off", "Hard Off"})
        Me.cboENPinBehavior.Location = New System.Drawing.Point(148, 222)
        Me.cboENPinBehavior.Name = "cboENPinBehavior"
        Me.cboENPinBehavior.Size = New System.Drawing.Size(233, 21)
        Me.cboENPinBehavior.TabIndex = 1100
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(46, 223)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(96, 15)
        Me.Label5.TabIndex = 1104
        Me.Label5.Text = "EN Pin Behavior"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboOperation
        '
        Me.cboOperation.FormattingEnabled = True
        Me.cboOperation.Items.AddRange(New Object() {"Immediate OFF", "Soft Off", "ON", "Margin Low - Ignore Fault", "Margin Low - Act On Fault", "Margin High - Ignore Fault", "Margin High - Act On Fault"})
        Me.cboOperation.Location = New System.Drawing.Point(148, 249)
        Me.cboOperation.Name = "cboOperation"
        Me.cboOperation.Size = New System.Drawing.Size(233, 21)
        Me.cboOperation.TabIndex = 1101
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label23.Location = New System.Drawing.Point(81, 252)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(61, 15)
        Me.Label23.TabIndex = 1103
        Me.Label23.Text = "Operation"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboStartupCondition
        '
        Me.cboStartupCondition.FormattingEnabled = True
        Me.cboStartupCondition.Items.AddRange(New Object() {"Start when Power present", "Respond to Operation on/off only", "Respond to EN pin only", "Respond to Operation on/off AND EN pin"})
        Me.cboStartupCondition.Location = New System.Drawing.Point(148, 195)
        Me.cboStartupCondition.Name = "cboStartupCondition"
        Me.cboStartupCondition.Size = New System.Drawing.Size(233, 21)
        Me.cboStartupCondition.TabIndex = 1099
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label22.Location = New System.Drawing.Point(41, 196)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(101, 15)
        Me.Label22.TabIndex = 1102
        Me.Label22.Text = "Startup Condition"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'picPMBusAddrWarning
        '
        Me.picPMBusAddrWarning.Image = CType(resources.GetObject("picPMBusAddrWarning.Image"), System.Drawing.Image)
        Me.picPMBusAddrWarning.Location = New System.Drawing.Point(194, 104)
        Me.picPMBusAddrWarning.Name = "picPMBusAddrWarning"
        Me.picPMBusAddrWarning.Size = New System.Drawing.Size(17, 15)
        Me.picPMBusAddrWarning.TabIndex = 1098
        Me.picPMBusAddrWarning.TabStop = False
        Me.picPMBusAddrWarning.Visible = False
        '
        'picI2CAddrWarning
        '
        Me.picI2CAddrWarning.Image = CType(resources.GetObject("picI2CAddrWarning.Image"), System.Drawing.Image)
        Me.picI2CAddrWarning.Location = New System.Drawing.Point(194, 76)
        Me.picI2CAddrWarning.Name = "picI2CAddrWarning"
        Me.picI2CAddrWarning.Size = New System.Drawing.Size(17, 15)
        Me.picI2CAddrWarning.TabIndex = 1097
        Me.picI2CAddrWarning.TabStop = False
        Me.picI2CAddrWarning.Visible = False
        '
        'cboFsw
        '
        Me.cboFsw.FormattingEnabled = True
        Me.cboFsw.Items.AddRange(New Object() {"166", "180", "196", "215", "239", "251", "268", "302", "306", "356", "387", "403", "414", "444", "462", "480", "505", "522", "545", "571", "607", "632", "667", "706", "762", "813", "857", "923", "978", "1021", "1091", "1171", "1333", "1454"})
        Me.cboFsw.Location = New System.Drawing.Point(117, 128)
        Me.cboFsw.Name = "cboFsw"
        Me.cboFsw.Size = New System.Drawing.Size(65, 21)
        Me.cboFsw.TabIndex = 1096
        '
        'pnlFCCM
        '
        Me.pnlFCCM.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlFCCM.Controls.Add(Me.radDiodeEmulation)
        Me.pnlFCCM.Controls.Add(Me.radFCCM)
        Me.pnlFCCM.Location = New System.Drawing.Point(101, 8)
        Me.pnlFCCM.Name = "pnlFCCM"
        Me.pnlFCCM.Size = New System.Drawing.Size(221, 52)
        Me.pnlFCCM.TabIndex = 1037
        '
        'radDiodeEmulation
        '
        Me.radDiodeEmulation.AutoSize = True
        Me.radDiodeEmulation.Location = New System.Drawing.Point(13, 24)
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
        Me.radFCCM.Location = New System.Drawing.Point(13, 7)
        Me.radFCCM.Name = "radFCCM"
        Me.radFCCM.Size = New System.Drawing.Size(201, 17)
        Me.radFCCM.TabIndex = 1028
        Me.radFCCM.TabStop = True
        Me.radFCCM.Text = "Forced Continuous Conduction Mode"
        Me.radFCCM.UseVisualStyleBackColor = True
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label19.Location = New System.Drawing.Point(59, 158)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(56, 15)
        Me.Label19.TabIndex = 1034
        Me.Label19.Text = "Ton Rise"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudTonRise
        '
        Me.nudTonRise.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudTonRise.Location = New System.Drawing.Point(117, 155)
        Me.nudTonRise.Maximum = New Decimal(New Integer() {127, 0, 0, 0})
        Me.nudTonRise.Name = "nudTonRise"
        Me.nudTonRise.Size = New System.Drawing.Size(65, 22)
        Me.nudTonRise.TabIndex = 1033
        Me.nudTonRise.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblLoop1Fsw
        '
        Me.lblLoop1Fsw.AutoSize = True
        Me.lblLoop1Fsw.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoop1Fsw.Location = New System.Drawing.Point(185, 131)
        Me.lblLoop1Fsw.Name = "lblLoop1Fsw"
        Me.lblLoop1Fsw.Size = New System.Drawing.Size(30, 15)
        Me.lblLoop1Fsw.TabIndex = 1032
        Me.lblLoop1Fsw.Text = "KHz"
        '
        'chkAddressOffset
        '
        Me.chkAddressOffset.AutoSize = True
        Me.chkAddressOffset.Checked = True
        Me.chkAddressOffset.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkAddressOffset.Location = New System.Drawing.Point(246, 74)
        Me.chkAddressOffset.Name = "chkAddressOffset"
        Me.chkAddressOffset.Size = New System.Drawing.Size(135, 17)
        Me.chkAddressOffset.TabIndex = 1027
        Me.chkAddressOffset.Text = "Use Ext Address Offset"
        Me.chkAddressOffset.UseVisualStyleBackColor = True
        '
        'lblI2CAddr
        '
        Me.lblI2CAddr.AutoSize = True
        Me.lblI2CAddr.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblI2CAddr.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblI2CAddr.Location = New System.Drawing.Point(45, 76)
        Me.lblI2CAddr.Name = "lblI2CAddr"
        Me.lblI2CAddr.Size = New System.Drawing.Size(70, 15)
        Me.lblI2CAddr.TabIndex = 1026
        Me.lblI2CAddr.Text = "i2c Address"
        Me.lblI2CAddr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudI2cAddress
        '
        Me.nudI2cAddress.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudI2cAddress.Hexadecimal = True
        Me.nudI2cAddress.Location = New System.Drawing.Point(117, 72)
        Me.nudI2cAddress.Maximum = New Decimal(New Integer() {127, 0, 0, 0})
        Me.nudI2cAddress.Name = "nudI2cAddress"
        Me.nudI2cAddress.Size = New System.Drawing.Size(65, 22)
        Me.nudI2cAddress.TabIndex = 1025
        Me.nudI2cAddress.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblPMBusAddr
        '
        Me.lblPMBusAddr.AutoSize = True
        Me.lblPMBusAddr.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPMBusAddr.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPMBusAddr.Location = New System.Drawing.Point(21, 104)
        Me.lblPMBusAddr.Name = "lblPMBusAddr"
        Me.lblPMBusAddr.Size = New System.Drawing.Size(94, 15)
        Me.lblPMBusAddr.TabIndex = 1024
        Me.lblPMBusAddr.Text = "PMBus Address"
        Me.lblPMBusAddr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudPMbusAddress
        '
        Me.nudPMbusAddress.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudPMbusAddress.Hexadecimal = True
        Me.nudPMbusAddress.Location = New System.Drawing.Point(117, 100)
        Me.nudPMbusAddress.Maximum = New Decimal(New Integer() {127, 0, 0, 0})
        Me.nudPMbusAddress.Name = "nudPMbusAddress"
        Me.nudPMbusAddress.Size = New System.Drawing.Size(65, 22)
        Me.nudPMbusAddress.TabIndex = 1023
        Me.nudPMbusAddress.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(12, 129)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(103, 15)
        Me.Label9.TabIndex = 1022
        Me.Label9.Text = "Switch Frequency"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tabVout
        '
        Me.tabVout.BackColor = System.Drawing.SystemColors.Control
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
        '
        'nudVboot
        '
        Me.nudVboot.Hexadecimal = True
        Me.nudVboot.Location = New System.Drawing.Point(156, 104)
        Me.nudVboot.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudVboot.Name = "nudVboot"
        Me.nudVboot.Size = New System.Drawing.Size(42, 20)
        Me.nudVboot.TabIndex = 1132
        '
        'lblVboot
        '
        Me.lblVboot.AutoSize = True
        Me.lblVboot.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVboot.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblVboot.Location = New System.Drawing.Point(204, 104)
        Me.lblVboot.Name = "lblVboot"
        Me.lblVboot.Size = New System.Drawing.Size(38, 15)
        Me.lblVboot.TabIndex = 1131
        Me.lblVboot.Text = "0.000"
        Me.lblVboot.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(239, 104)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(14, 15)
        Me.Label6.TabIndex = 1130
        Me.Label6.Text = "V"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(112, 104)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(38, 15)
        Me.Label8.TabIndex = 1129
        Me.Label8.Text = "Vboot"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'picMarginLowWarning
        '
        Me.picMarginLowWarning.Image = CType(resources.GetObject("picMarginLowWarning.Image"), System.Drawing.Image)
        Me.picMarginLowWarning.Location = New System.Drawing.Point(260, 210)
        Me.picMarginLowWarning.Name = "picMarginLowWarning"
        Me.picMarginLowWarning.Size = New System.Drawing.Size(17, 15)
        Me.picMarginLowWarning.TabIndex = 1096
        Me.picMarginLowWarning.TabStop = False
        Me.picMarginLowWarning.Visible = False
        '
        'picMarginHighWarning
        '
        Me.picMarginHighWarning.Image = CType(resources.GetObject("picMarginHighWarning.Image"), System.Drawing.Image)
        Me.picMarginHighWarning.Location = New System.Drawing.Point(260, 176)
        Me.picMarginHighWarning.Name = "picMarginHighWarning"
        Me.picMarginHighWarning.Size = New System.Drawing.Size(17, 15)
        Me.picMarginHighWarning.TabIndex = 1095
        Me.picMarginHighWarning.TabStop = False
        Me.picMarginHighWarning.Visible = False
        '
        'picVoutMaxWarning
        '
        Me.picVoutMaxWarning.Image = CType(resources.GetObject("picVoutMaxWarning.Image"), System.Drawing.Image)
        Me.picVoutMaxWarning.Location = New System.Drawing.Point(260, 136)
        Me.picVoutMaxWarning.Name = "picVoutMaxWarning"
        Me.picVoutMaxWarning.Size = New System.Drawing.Size(17, 15)
        Me.picVoutMaxWarning.TabIndex = 1094
        Me.picVoutMaxWarning.TabStop = False
        Me.picVoutMaxWarning.Visible = False
        '
        'picVbootWarning
        '
        Me.picVbootWarning.Image = CType(resources.GetObject("picVbootWarning.Image"), System.Drawing.Image)
        Me.picVbootWarning.Location = New System.Drawing.Point(260, 102)
        Me.picVbootWarning.Name = "picVbootWarning"
        Me.picVbootWarning.Size = New System.Drawing.Size(17, 15)
        Me.picVbootWarning.TabIndex = 1093
        Me.picVbootWarning.TabStop = False
        Me.picVbootWarning.Visible = False
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(227, 26)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(45, 13)
        Me.Label11.TabIndex = 1092
        Me.Label11.Text = "NOTE:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(231, 26)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(186, 26)
        Me.Label10.TabIndex = 1091
        Me.Label10.Text = "             Set feedback resistors in " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "             schematic to match this value"
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label56.ForeColor = System.Drawing.Color.Black
        Me.Label56.Location = New System.Drawing.Point(365, 242)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(41, 15)
        Me.Label56.TabIndex = 1072
        Me.Label56.Text = "mV/us"
        '
        'cboResolution
        '
        Me.cboResolution.FormattingEnabled = True
        Me.cboResolution.Items.AddRange(New Object() {"1", "0.5", "0.25", "0.125", "0.0625"})
        Me.cboResolution.Location = New System.Drawing.Point(313, 241)
        Me.cboResolution.Name = "cboResolution"
        Me.cboResolution.Size = New System.Drawing.Size(53, 21)
        Me.cboResolution.TabIndex = 1071
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label57.ForeColor = System.Drawing.Color.Black
        Me.Label57.Location = New System.Drawing.Point(282, 244)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(29, 15)
        Me.Label57.TabIndex = 1070
        Me.Label57.Text = "Res"
        '
        'rad0p25
        '
        Me.rad0p25.AutoSize = True
        Me.rad0p25.Location = New System.Drawing.Point(161, 58)
        Me.rad0p25.Name = "rad0p25"
        Me.rad0p25.Size = New System.Drawing.Size(46, 17)
        Me.rad0p25.TabIndex = 1057
        Me.rad0p25.Text = "0.25"
        Me.rad0p25.UseVisualStyleBackColor = True
        '
        'rad0p125
        '
        Me.rad0p125.AutoSize = True
        Me.rad0p125.Location = New System.Drawing.Point(161, 72)
        Me.rad0p125.Name = "rad0p125"
        Me.rad0p125.Size = New System.Drawing.Size(52, 17)
        Me.rad0p125.TabIndex = 1056
        Me.rad0p125.Text = "0.125"
        Me.rad0p125.UseVisualStyleBackColor = True
        '
        'rad0p5
        '
        Me.rad0p5.AutoSize = True
        Me.rad0p5.Location = New System.Drawing.Point(161, 41)
        Me.rad0p5.Name = "rad0p5"
        Me.rad0p5.Size = New System.Drawing.Size(40, 17)
        Me.rad0p5.TabIndex = 1055
        Me.rad0p5.Text = "0.5"
        Me.rad0p5.UseVisualStyleBackColor = True
        '
        'rad1
        '
        Me.rad1.AutoSize = True
        Me.rad1.Checked = True
        Me.rad1.Location = New System.Drawing.Point(161, 26)
        Me.rad1.Name = "rad1"
        Me.rad1.Size = New System.Drawing.Size(31, 17)
        Me.rad1.TabIndex = 1054
        Me.rad1.TabStop = True
        Me.rad1.Text = "1"
        Me.rad1.UseVisualStyleBackColor = True
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label33.Location = New System.Drawing.Point(58, 26)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(96, 15)
        Me.Label33.TabIndex = 1053
        Me.Label33.Text = "Vout Scale Loop"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.Color.Black
        Me.Label30.Location = New System.Drawing.Point(236, 242)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(41, 15)
        Me.Label30.TabIndex = 1051
        Me.Label30.Text = "mV/us"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label31.Location = New System.Drawing.Point(37, 243)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(117, 15)
        Me.Label31.TabIndex = 1050
        Me.Label31.Text = "Vout Transition Rate"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudTransitionRate
        '
        Me.nudTransitionRate.DecimalPlaces = 3
        Me.nudTransitionRate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudTransitionRate.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudTransitionRate.Location = New System.Drawing.Point(156, 240)
        Me.nudTransitionRate.Maximum = New Decimal(New Integer() {127875, 0, 0, 196608})
        Me.nudTransitionRate.Name = "nudTransitionRate"
        Me.nudTransitionRate.Size = New System.Drawing.Size(77, 22)
        Me.nudTransitionRate.TabIndex = 1049
        Me.nudTransitionRate.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudTransitionRate.Value = New Decimal(New Integer() {127875, 0, 0, 196608})
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.Color.Black
        Me.Label28.Location = New System.Drawing.Point(228, 210)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(14, 15)
        Me.Label28.TabIndex = 1048
        Me.Label28.Text = "V"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label29.Location = New System.Drawing.Point(82, 211)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(72, 15)
        Me.Label29.TabIndex = 1047
        Me.Label29.Text = "Margin Low"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudMarginLow
        '
        Me.nudMarginLow.DecimalPlaces = 3
        Me.nudMarginLow.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudMarginLow.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudMarginLow.Location = New System.Drawing.Point(156, 208)
        Me.nudMarginLow.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudMarginLow.Name = "nudMarginLow"
        Me.nudMarginLow.Size = New System.Drawing.Size(66, 22)
        Me.nudMarginLow.TabIndex = 1046
        Me.nudMarginLow.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudMarginLow.Value = New Decimal(New Integer() {100, 0, 0, 131072})
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.Black
        Me.Label26.Location = New System.Drawing.Point(228, 175)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(14, 15)
        Me.Label26.TabIndex = 1045
        Me.Label26.Text = "V"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label27.Location = New System.Drawing.Point(79, 176)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(75, 15)
        Me.Label27.TabIndex = 1044
        Me.Label27.Text = "Margin High"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudMarginHigh
        '
        Me.nudMarginHigh.DecimalPlaces = 3
        Me.nudMarginHigh.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudMarginHigh.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudMarginHigh.Location = New System.Drawing.Point(156, 173)
        Me.nudMarginHigh.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudMarginHigh.Name = "nudMarginHigh"
        Me.nudMarginHigh.Size = New System.Drawing.Size(66, 22)
        Me.nudMarginHigh.TabIndex = 1043
        Me.nudMarginHigh.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudMarginHigh.Value = New Decimal(New Integer() {100, 0, 0, 131072})
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.Black
        Me.Label24.Location = New System.Drawing.Point(228, 136)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(14, 15)
        Me.Label24.TabIndex = 1042
        Me.Label24.Text = "V"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label25.Location = New System.Drawing.Point(93, 136)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(61, 15)
        Me.Label25.TabIndex = 1041
        Me.Label25.Text = " Vout Max"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudVoutMax
        '
        Me.nudVoutMax.DecimalPlaces = 3
        Me.nudVoutMax.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudVoutMax.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudVoutMax.Location = New System.Drawing.Point(156, 134)
        Me.nudVoutMax.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudVoutMax.Name = "nudVoutMax"
        Me.nudVoutMax.Size = New System.Drawing.Size(66, 22)
        Me.nudVoutMax.TabIndex = 1040
        Me.nudVoutMax.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudVoutMax.Value = New Decimal(New Integer() {100, 0, 0, 131072})
        '
        'tabProtection
        '
        Me.tabProtection.Controls.Add(Me.picIoutOCFaultLimitWarning)
        Me.tabProtection.Controls.Add(Me.nudOCPFaultLimit)
        Me.tabProtection.Controls.Add(Me.Label1)
        Me.tabProtection.Controls.Add(Me.Label7)
        Me.tabProtection.Controls.Add(Me.cboOCPFaultLimit)
        Me.tabProtection.Controls.Add(Me.Label52)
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
        'picIoutOCFaultLimitWarning
        '
        Me.picIoutOCFaultLimitWarning.Image = CType(resources.GetObject("picIoutOCFaultLimitWarning.Image"), System.Drawing.Image)
        Me.picIoutOCFaultLimitWarning.Location = New System.Drawing.Point(311, 183)
        Me.picIoutOCFaultLimitWarning.Name = "picIoutOCFaultLimitWarning"
        Me.picIoutOCFaultLimitWarning.Size = New System.Drawing.Size(17, 15)
        Me.picIoutOCFaultLimitWarning.TabIndex = 1117
        Me.picIoutOCFaultLimitWarning.TabStop = False
        Me.picIoutOCFaultLimitWarning.Visible = False
        '
        'nudOCPFaultLimit
        '
        Me.nudOCPFaultLimit.DecimalPlaces = 1
        Me.nudOCPFaultLimit.Increment = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.nudOCPFaultLimit.Location = New System.Drawing.Point(221, 183)
        Me.nudOCPFaultLimit.Maximum = New Decimal(New Integer() {118, 0, 0, 0})
        Me.nudOCPFaultLimit.Name = "nudOCPFaultLimit"
        Me.nudOCPFaultLimit.Size = New System.Drawing.Size(64, 20)
        Me.nudOCPFaultLimit.TabIndex = 1116
        Me.nudOCPFaultLimit.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudOCPFaultLimit.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(132, 183)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(84, 15)
        Me.Label1.TabIndex = 1027
        Me.Label1.Text = "OC Fault Limit"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(291, 183)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(14, 15)
        Me.Label7.TabIndex = 1026
        Me.Label7.Text = "A"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboOCPFaultLimit
        '
        Me.cboOCPFaultLimit.FormattingEnabled = True
        Me.cboOCPFaultLimit.Items.AddRange(New Object() {"12", "16", "20", "24", "28", "32", "36", "40", "44", "48", "52", "56"})
        Me.cboOCPFaultLimit.Location = New System.Drawing.Point(222, 182)
        Me.cboOCPFaultLimit.Name = "cboOCPFaultLimit"
        Me.cboOCPFaultLimit.Size = New System.Drawing.Size(63, 21)
        Me.cboOCPFaultLimit.TabIndex = 1025
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label52.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label52.Location = New System.Drawing.Point(22, 227)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(63, 30)
        Me.Label52.TabIndex = 1021
        Me.Label52.Text = "OC Fault" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Response"
        Me.Label52.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboOcFaultResponse
        '
        Me.cboOcFaultResponse.FormattingEnabled = True
        Me.cboOcFaultResponse.Items.AddRange(New Object() {"Pulse by pulse for 8 cycles. Followed by latch off.", "Pulse by pulse for 8 cycles. Retry after 20ms blanking."})
        Me.cboOcFaultResponse.Location = New System.Drawing.Point(86, 234)
        Me.cboOcFaultResponse.Name = "cboOcFaultResponse"
        Me.cboOcFaultResponse.Size = New System.Drawing.Size(315, 21)
        Me.cboOcFaultResponse.TabIndex = 1020
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(108, 150)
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
        Me.cboOtFaultResponse.Location = New System.Drawing.Point(222, 147)
        Me.cboOtFaultResponse.Name = "cboOtFaultResponse"
        Me.cboOtFaultResponse.Size = New System.Drawing.Size(94, 21)
        Me.cboOtFaultResponse.TabIndex = 1015
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(108, 95)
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
        Me.cboUvFaultResponse.Location = New System.Drawing.Point(222, 92)
        Me.cboUvFaultResponse.Name = "cboUvFaultResponse"
        Me.cboUvFaultResponse.Size = New System.Drawing.Size(94, 21)
        Me.cboUvFaultResponse.TabIndex = 1008
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(107, 40)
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
        Me.cboOvFaultResponse.Location = New System.Drawing.Point(221, 37)
        Me.cboOvFaultResponse.Name = "cboOvFaultResponse"
        Me.cboOvFaultResponse.Size = New System.Drawing.Size(94, 21)
        Me.cboOvFaultResponse.TabIndex = 1003
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.picIccWarning)
        Me.TabPage4.Controls.Add(Me.lblAlertDelay)
        Me.TabPage4.Controls.Add(Me.Label50)
        Me.TabPage4.Controls.Add(Me.Label51)
        Me.TabPage4.Controls.Add(Me.nudTempMax)
        Me.TabPage4.Controls.Add(Me.Label48)
        Me.TabPage4.Controls.Add(Me.Label49)
        Me.TabPage4.Controls.Add(Me.nudAlertDelay)
        Me.TabPage4.Controls.Add(Me.chkAllCallF)
        Me.TabPage4.Controls.Add(Me.chkAllCallE)
        Me.TabPage4.Controls.Add(Me.Label44)
        Me.TabPage4.Controls.Add(Me.Label45)
        Me.TabPage4.Controls.Add(Me.nudSvidAddress)
        Me.TabPage4.Controls.Add(Me.Label41)
        Me.TabPage4.Controls.Add(Me.Label42)
        Me.TabPage4.Controls.Add(Me.nudPinMax)
        Me.TabPage4.Controls.Add(Me.Label40)
        Me.TabPage4.Controls.Add(Me.Label39)
        Me.TabPage4.Controls.Add(Me.nudIccMax)
        Me.TabPage4.Controls.Add(Me.cboSlewRateSlow)
        Me.TabPage4.Controls.Add(Me.Label38)
        Me.TabPage4.Controls.Add(Me.Label37)
        Me.TabPage4.Controls.Add(Me.cboSlewRateFast)
        Me.TabPage4.Controls.Add(Me.GroupBox2)
        Me.TabPage4.Controls.Add(Me.GroupBox1)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(423, 294)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "SVID"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'picIccWarning
        '
        Me.picIccWarning.Image = CType(resources.GetObject("picIccWarning.Image"), System.Drawing.Image)
        Me.picIccWarning.Location = New System.Drawing.Point(243, 101)
        Me.picIccWarning.Name = "picIccWarning"
        Me.picIccWarning.Size = New System.Drawing.Size(17, 15)
        Me.picIccWarning.TabIndex = 1108
        Me.picIccWarning.TabStop = False
        Me.picIccWarning.Visible = False
        '
        'lblAlertDelay
        '
        Me.lblAlertDelay.AutoSize = True
        Me.lblAlertDelay.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAlertDelay.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblAlertDelay.Location = New System.Drawing.Point(212, 184)
        Me.lblAlertDelay.Name = "lblAlertDelay"
        Me.lblAlertDelay.Size = New System.Drawing.Size(24, 15)
        Me.lblAlertDelay.TabIndex = 1067
        Me.lblAlertDelay.Text = "0.0"
        Me.lblAlertDelay.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label50.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label50.Location = New System.Drawing.Point(227, 156)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(15, 15)
        Me.Label50.TabIndex = 1066
        Me.Label50.Text = "C"
        Me.Label50.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label51.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label51.Location = New System.Drawing.Point(93, 156)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(66, 15)
        Me.Label51.TabIndex = 1065
        Me.Label51.Text = "Temp Max"
        Me.Label51.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudTempMax
        '
        Me.nudTempMax.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudTempMax.Location = New System.Drawing.Point(160, 152)
        Me.nudTempMax.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudTempMax.Name = "nudTempMax"
        Me.nudTempMax.Size = New System.Drawing.Size(65, 22)
        Me.nudTempMax.TabIndex = 1064
        Me.nudTempMax.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudTempMax.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label48.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label48.Location = New System.Drawing.Point(233, 184)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(20, 15)
        Me.Label48.TabIndex = 1063
        Me.Label48.Text = "us"
        Me.Label48.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label49.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label49.Location = New System.Drawing.Point(94, 184)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(65, 15)
        Me.Label49.TabIndex = 1062
        Me.Label49.Text = "Alert Delay"
        Me.Label49.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudAlertDelay
        '
        Me.nudAlertDelay.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudAlertDelay.Location = New System.Drawing.Point(161, 180)
        Me.nudAlertDelay.Maximum = New Decimal(New Integer() {63, 0, 0, 0})
        Me.nudAlertDelay.Name = "nudAlertDelay"
        Me.nudAlertDelay.Size = New System.Drawing.Size(45, 22)
        Me.nudAlertDelay.TabIndex = 1061
        Me.nudAlertDelay.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'chkAllCallF
        '
        Me.chkAllCallF.AutoSize = True
        Me.chkAllCallF.Checked = True
        Me.chkAllCallF.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkAllCallF.Location = New System.Drawing.Point(201, 76)
        Me.chkAllCallF.Name = "chkAllCallF"
        Me.chkAllCallF.Size = New System.Drawing.Size(32, 17)
        Me.chkAllCallF.TabIndex = 1060
        Me.chkAllCallF.Text = "F"
        Me.chkAllCallF.UseVisualStyleBackColor = True
        '
        'chkAllCallE
        '
        Me.chkAllCallE.AutoSize = True
        Me.chkAllCallE.Location = New System.Drawing.Point(162, 76)
        Me.chkAllCallE.Name = "chkAllCallE"
        Me.chkAllCallE.Size = New System.Drawing.Size(33, 17)
        Me.chkAllCallE.TabIndex = 1059
        Me.chkAllCallE.Text = "E"
        Me.chkAllCallE.UseVisualStyleBackColor = True
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label44.Location = New System.Drawing.Point(68, 75)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(91, 15)
        Me.Label44.TabIndex = 1058
        Me.Label44.Text = "All Call Address"
        Me.Label44.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label45.Location = New System.Drawing.Point(78, 46)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(81, 15)
        Me.Label45.TabIndex = 1056
        Me.Label45.Text = "SVID Address"
        Me.Label45.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudSvidAddress
        '
        Me.nudSvidAddress.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudSvidAddress.Hexadecimal = True
        Me.nudSvidAddress.Location = New System.Drawing.Point(161, 42)
        Me.nudSvidAddress.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.nudSvidAddress.Name = "nudSvidAddress"
        Me.nudSvidAddress.Size = New System.Drawing.Size(45, 22)
        Me.nudSvidAddress.TabIndex = 1055
        Me.nudSvidAddress.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudSvidAddress.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label41.Location = New System.Drawing.Point(227, 129)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(18, 15)
        Me.Label41.TabIndex = 1049
        Me.Label41.Text = "W"
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label42.Location = New System.Drawing.Point(106, 129)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(52, 15)
        Me.Label42.TabIndex = 1048
        Me.Label42.Text = "Pin Max"
        Me.Label42.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudPinMax
        '
        Me.nudPinMax.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudPinMax.Location = New System.Drawing.Point(160, 125)
        Me.nudPinMax.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudPinMax.Name = "nudPinMax"
        Me.nudPinMax.Size = New System.Drawing.Size(65, 22)
        Me.nudPinMax.TabIndex = 1047
        Me.nudPinMax.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudPinMax.Value = New Decimal(New Integer() {30, 0, 0, 0})
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label40.Location = New System.Drawing.Point(227, 101)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(14, 15)
        Me.Label40.TabIndex = 1046
        Me.Label40.Text = "A"
        Me.Label40.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label39.Location = New System.Drawing.Point(109, 101)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(49, 15)
        Me.Label39.TabIndex = 1045
        Me.Label39.Text = "Icc Max"
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudIccMax
        '
        Me.nudIccMax.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudIccMax.Location = New System.Drawing.Point(160, 97)
        Me.nudIccMax.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudIccMax.Name = "nudIccMax"
        Me.nudIccMax.Size = New System.Drawing.Size(65, 22)
        Me.nudIccMax.TabIndex = 1044
        Me.nudIccMax.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudIccMax.Value = New Decimal(New Integer() {30, 0, 0, 0})
        '
        'cboSlewRateSlow
        '
        Me.cboSlewRateSlow.FormattingEnabled = True
        Me.cboSlewRateSlow.Items.AddRange(New Object() {"5 mV/us", "2.5 mV/us", "1.25 mV/us", "0.625 mV/us"})
        Me.cboSlewRateSlow.Location = New System.Drawing.Point(161, 234)
        Me.cboSlewRateSlow.Name = "cboSlewRateSlow"
        Me.cboSlewRateSlow.Size = New System.Drawing.Size(93, 21)
        Me.cboSlewRateSlow.TabIndex = 1043
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label38.Location = New System.Drawing.Point(65, 235)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(93, 15)
        Me.Label38.TabIndex = 1042
        Me.Label38.Text = "Slew Rate Slow"
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label37.Location = New System.Drawing.Point(69, 208)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(89, 15)
        Me.Label37.TabIndex = 1041
        Me.Label37.Text = "Slew Rate Fast"
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboSlewRateFast
        '
        Me.cboSlewRateFast.FormattingEnabled = True
        Me.cboSlewRateFast.Items.AddRange(New Object() {"10 mV/us", "15 mV/us", "20 mV/us", "25 mV/us", "30 mV/us", "35 mV/us", "40 mV/us", "45 mV/us", "50 mV/us", "55 mV/us", "60 mV/us", "65 mV/us", "70 mV/us", "80 mV/us", "85 mV/us", "95 mV/us"})
        Me.cboSlewRateFast.Location = New System.Drawing.Point(160, 207)
        Me.cboSlewRateFast.Name = "cboSlewRateFast"
        Me.cboSlewRateFast.Size = New System.Drawing.Size(93, 21)
        Me.cboSlewRateFast.TabIndex = 1040
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.radVR13)
        Me.GroupBox2.Location = New System.Drawing.Point(266, 38)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(91, 52)
        Me.GroupBox2.TabIndex = 1039
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Mode"
        '
        'radVR13
        '
        Me.radVR13.AutoSize = True
        Me.radVR13.Checked = True
        Me.radVR13.Location = New System.Drawing.Point(15, 21)
        Me.radVR13.Name = "radVR13"
        Me.radVR13.Size = New System.Drawing.Size(52, 17)
        Me.radVR13.TabIndex = 1030
        Me.radVR13.TabStop = True
        Me.radVR13.Text = "VR13"
        Me.radVR13.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.rad10mV)
        Me.GroupBox1.Controls.Add(Me.rad5mV)
        Me.GroupBox1.Location = New System.Drawing.Point(266, 112)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(91, 64)
        Me.GroupBox1.TabIndex = 1038
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "VID Step"
        '
        'rad10mV
        '
        Me.rad10mV.AutoSize = True
        Me.rad10mV.Location = New System.Drawing.Point(15, 38)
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
        Me.rad5mV.Location = New System.Drawing.Point(15, 19)
        Me.rad5mV.Name = "rad5mV"
        Me.rad5mV.Size = New System.Drawing.Size(49, 17)
        Me.rad5mV.TabIndex = 1028
        Me.rad5mV.TabStop = True
        Me.rad5mV.Text = "5 mV"
        Me.rad5mV.UseVisualStyleBackColor = True
        '
        'epWizard
        '
        Me.epWizard.BlinkStyle = System.Windows.Forms.ErrorBlinkStyle.NeverBlink
        Me.epWizard.ContainerControl = Me
        Me.epWizard.Icon = CType(resources.GetObject("epWizard.Icon"), System.Drawing.Icon)
        '
        'SvidR1WizardExtendedUC
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.tabSVID)
        Me.Name = "SvidR1WizardExtendedUC"
        Me.Size = New System.Drawing.Size(431, 320)
        Me.tabSVID.ResumeLayout(False)
        Me.tabSystem.ResumeLayout(False)
        Me.tabSystem.PerformLayout()
        Me.pnlActualAddr.ResumeLayout(False)
        Me.pnlActualAddr.PerformLayout()
        Me.pnlAddrOffset.ResumeLayout(False)
        Me.pnlAddrOffset.PerformLayout()
        CType(Me.picPMBusAddrWarning, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picI2CAddrWarning, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlFCCM.ResumeLayout(False)
        Me.pnlFCCM.PerformLayout()
        CType(Me.nudTonRise, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudI2cAddress, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPMbusAddress, System.ComponentModel.ISupportInitialize).EndInit()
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
        CType(Me.picIoutOCFaultLimitWarning, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudOCPFaultLimit, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        CType(Me.picIccWarning, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudTempMax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudAlertDelay, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSvidAddress, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPinMax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudIccMax, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.epWizard, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tabSVID As System.Windows.Forms.TabControl
    Friend WithEvents tabSystem As System.Windows.Forms.TabPage
    Friend WithEvents pnlFCCM As System.Windows.Forms.Panel
    Friend WithEvents radDiodeEmulation As System.Windows.Forms.RadioButton
    Friend WithEvents radFCCM As System.Windows.Forms.RadioButton
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents lblLoop1Fsw As System.Windows.Forms.Label
    Friend WithEvents chkAddressOffset As System.Windows.Forms.CheckBox
    Friend WithEvents lblI2CAddr As System.Windows.Forms.Label
    Friend WithEvents nudI2cAddress As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblPMBusAddr As System.Windows.Forms.Label
    Friend WithEvents nudPMbusAddress As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents tabProtection As System.Windows.Forms.TabPage
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents cboOcFaultResponse As System.Windows.Forms.ComboBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents cboOtFaultResponse As System.Windows.Forms.ComboBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents cboUvFaultResponse As System.Windows.Forms.ComboBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents cboOvFaultResponse As System.Windows.Forms.ComboBox
    Friend WithEvents tabVout As System.Windows.Forms.TabPage
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents cboResolution As System.Windows.Forms.ComboBox
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents rad0p25 As System.Windows.Forms.RadioButton
    Friend WithEvents rad0p125 As System.Windows.Forms.RadioButton
    Friend WithEvents rad0p5 As System.Windows.Forms.RadioButton
    Friend WithEvents rad1 As System.Windows.Forms.RadioButton
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents nudTransitionRate As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents nudMarginLow As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents nudMarginHigh As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents nudVoutMax As System.Windows.Forms.NumericUpDown
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents nudTempMax As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents nudAlertDelay As System.Windows.Forms.NumericUpDown
    Friend WithEvents chkAllCallF As System.Windows.Forms.CheckBox
    Friend WithEvents chkAllCallE As System.Windows.Forms.CheckBox
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents nudSvidAddress As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents nudPinMax As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents nudIccMax As System.Windows.Forms.NumericUpDown
    Friend WithEvents cboSlewRateSlow As System.Windows.Forms.ComboBox
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents cboSlewRateFast As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents radVR13 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents rad10mV As System.Windows.Forms.RadioButton
    Friend WithEvents rad5mV As System.Windows.Forms.RadioButton
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents cboFsw As System.Windows.Forms.ComboBox
    Friend WithEvents picPMBusAddrWarning As System.Windows.Forms.PictureBox
    Friend WithEvents picI2CAddrWarning As System.Windows.Forms.PictureBox
    Friend WithEvents picMarginLowWarning As System.Windows.Forms.PictureBox
    Friend WithEvents picMarginHighWarning As System.Windows.Forms.PictureBox
    Friend WithEvents picVoutMaxWarning As System.Windows.Forms.PictureBox
    Friend WithEvents picVbootWarning As System.Windows.Forms.PictureBox
    Friend WithEvents cboENPinBehavior As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cboOperation As System.Windows.Forms.ComboBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents cboStartupCondition As System.Windows.Forms.ComboBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents lblVboot As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents nudVboot As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudTonRise As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblAlertDelay As System.Windows.Forms.Label
    Friend WithEvents picIccWarning As System.Windows.Forms.PictureBox
    Friend WithEvents pnlAddrOffset As System.Windows.Forms.Panel
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtAddrOffset As System.Windows.Forms.TextBox
    Friend WithEvents pnlActualAddr As System.Windows.Forms.Panel
    Friend WithEvents lblPMBus As System.Windows.Forms.Label
    Friend WithEvents lblActualPMBusAddr As System.Windows.Forms.Label
    Friend WithEvents lblI2C As System.Windows.Forms.Label
    Friend WithEvents lblActualI2CAddr As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cboOCPFaultLimit As System.Windows.Forms.ComboBox
    Friend WithEvents nudOCPFaultLimit As System.Windows.Forms.NumericUpDown
    Friend WithEvents picIoutOCFaultLimitWarning As System.Windows.Forms.PictureBox
    Friend WithEvents epWizard As System.Windows.Forms.ErrorProvider

End Class
