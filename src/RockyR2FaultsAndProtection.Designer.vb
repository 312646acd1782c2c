<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RockyR2FaultsAndProtection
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
        Me.components = New System.ComponentModel.Container()
        Me.btnApply = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.tssMessage = New System.Windows.Forms.ToolStripStatusLabel()
        Me.cboLSFETRelease = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblExtCurrentSenseScale = New System.Windows.Forms.Label()
        Me.cboSWAOVPFixedThr = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.cboVdriveUVEn = New System.Windows.Forms.ComboBox()
        Me.cboVccUVEn = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.nudExtCurrentSenseScale = New System.Windows.Forms.NumericUpDown()
        Me.txtExtCurrentSenseScaleUnit = New System.Windows.Forms.Label()
        Me.grpCommon = New System.Windows.Forms.GroupBox()
        Me.tabSW = New System.Windows.Forms.TabControl()
        Me.tabSWA = New System.Windows.Forms.TabPage()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.cboExtCurrentSenseGain = New System.Windows.Forms.ComboBox()
        Me.lblExtCurrentSenseGain = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.cboSWAVinUVEn = New System.Windows.Forms.ComboBox()
        Me.tabSWB = New System.Windows.Forms.TabPage()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cboSWBOVPFixedThr = New System.Windows.Forms.ComboBox()
        Me.cboSWBVinUVEn = New System.Windows.Forms.ComboBox()
        Me.tabSWC = New System.Windows.Forms.TabPage()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cboSWCOVPFixedThr = New System.Windows.Forms.ComboBox()
        Me.cboSWCVinUVEn = New System.Windows.Forms.ComboBox()
        Me.tabSWD = New System.Windows.Forms.TabPage()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.cboSWDOVPFixedThr = New System.Windows.Forms.ComboBox()
        Me.cboSWDVinUVEn = New System.Windows.Forms.ComboBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.StatusStrip1.SuspendLayout()
        CType(Me.nudExtCurrentSenseScale, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpCommon.SuspendLayout()
        Me.tabSW.SuspendLayout()
        Me.tabSWA.SuspendLayout()
        Me.tabSWB.SuspendLayout()
        Me.tabSWC.SuspendLayout()
        Me.tabSWD.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnApply
        '
        Me.btnApply.Location = New System.Drawing.Point(262, 339)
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
        Me.btnCancel.Location = New System.Drawing.Point(156, 339)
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
        Me.btnOK.Location = New System.Drawing.Point(54, 339)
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
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 379)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Padding = New System.Windows.Forms.Padding(1, 0, 16, 0)
        Me.StatusStrip1.Size = New System.Drawing.Size(385, 26)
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
        'cboLSFETRelease
        '
        Me.cboLSFETRelease.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboLSFETRelease.FormattingEnabled = True
        Me.cboLSFETRelease.Items.AddRange(New Object() {"Don't Release", "Release"})
        Me.cboLSFETRelease.Location = New System.Drawing.Point(216, 15)
        Me.cboLSFETRelease.Name = "cboLSFETRelease"
        Me.cboLSFETRelease.Size = New System.Drawing.Size(114, 24)
        Me.cboLSFETRelease.TabIndex = 906
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(95, 18)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(105, 16)
        Me.Label2.TabIndex = 905
        Me.Label2.Text = "LSFET Release"
        '
        'lblExtCurrentSenseScale
        '
        Me.lblExtCurrentSenseScale.AutoSize = True
        Me.lblExtCurrentSenseScale.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblExtCurrentSenseScale.ForeColor = System.Drawing.Color.Black
        Me.lblExtCurrentSenseScale.Location = New System.Drawing.Point(18, 109)
        Me.lblExtCurrentSenseScale.Name = "lblExtCurrentSenseScale"
        Me.lblExtCurrentSenseScale.Size = New System.Drawing.Size(181, 16)
        Me.lblExtCurrentSenseScale.TabIndex = 903
        Me.lblExtCurrentSenseScale.Text = "External Current Sense Scale"
        '
        'cboSWAOVPFixedThr
        '
        Me.cboSWAOVPFixedThr.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboSWAOVPFixedThr.FormattingEnabled = True
        Me.cboSWAOVPFixedThr.Items.AddRange(New Object() {"1.375", "2.75"})
        Me.cboSWAOVPFixedThr.Location = New System.Drawing.Point(212, 47)
        Me.cboSWAOVPFixedThr.Name = "cboSWAOVPFixedThr"
        Me.cboSWAOVPFixedThr.Size = New System.Drawing.Size(84, 24)
        Me.cboSWAOVPFixedThr.TabIndex = 906
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(11, 50)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(185, 16)
        Me.Label3.TabIndex = 905
        Me.Label3.Text = "Start-up OVP Fixed Threshold"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(99, 76)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(101, 16)
        Me.Label10.TabIndex = 921
        Me.Label10.Text = "Vdrive UV Fault"
        '
        'cboVdriveUVEn
        '
        Me.cboVdriveUVEn.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboVdriveUVEn.FormattingEnabled = True
        Me.cboVdriveUVEn.Items.AddRange(New Object() {"Disabled", "Enabled"})
        Me.cboVdriveUVEn.Location = New System.Drawing.Point(216, 73)
        Me.cboVdriveUVEn.Name = "cboVdriveUVEn"
        Me.cboVdriveUVEn.Size = New System.Drawing.Size(114, 24)
        Me.cboVdriveUVEn.TabIndex = 922
        '
        'cboVccUVEn
        '
        Me.cboVccUVEn.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboVccUVEn.FormattingEnabled = True
        Me.cboVccUVEn.Items.AddRange(New Object() {"Disabled", "Enabled"})
        Me.cboVccUVEn.Location = New System.Drawing.Point(216, 44)
        Me.cboVccUVEn.Name = "cboVccUVEn"
        Me.cboVccUVEn.Size = New System.Drawing.Size(114, 24)
        Me.cboVccUVEn.TabIndex = 924
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(114, 48)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(85, 16)
        Me.Label11.TabIndex = 923
        Me.Label11.Text = "Vcc UV Fault"
        '
        'nudExtCurrentSenseScale
        '
        Me.nudExtCurrentSenseScale.DecimalPlaces = 4
        Me.nudExtCurrentSenseScale.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudExtCurrentSenseScale.Increment = New Decimal(New Integer() {9765625, 0, 0, 458752})
        Me.nudExtCurrentSenseScale.Location = New System.Drawing.Point(212, 107)
        Me.nudExtCurrentSenseScale.Maximum = New Decimal(New Integer() {-1804732921, 0, 0, 458752})
        Me.nudExtCurrentSenseScale.Name = "nudExtCurrentSenseScale"
        Me.nudExtCurrentSenseScale.Size = New System.Drawing.Size(74, 22)
        Me.nudExtCurrentSenseScale.TabIndex = 925
        '
        'txtExtCurrentSenseScaleUnit
        '
        Me.txtExtCurrentSenseScaleUnit.AutoSize = True
        Me.txtExtCurrentSenseScaleUnit.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtExtCurrentSenseScaleUnit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtExtCurrentSenseScaleUnit.Location = New System.Drawing.Point(292, 109)
        Me.txtExtCurrentSenseScaleUnit.Name = "txtExtCurrentSenseScaleUnit"
        Me.txtExtCurrentSenseScaleUnit.Size = New System.Drawing.Size(28, 16)
        Me.txtExtCurrentSenseScaleUnit.TabIndex = 926
        Me.txtExtCurrentSenseScaleUnit.Text = "mA"
        '
        'grpCommon
        '
        Me.grpCommon.Controls.Add(Me.cboVdriveUVEn)
        Me.grpCommon.Controls.Add(Me.Label2)
        Me.grpCommon.Controls.Add(Me.cboLSFETRelease)
        Me.grpCommon.Controls.Add(Me.Label10)
        Me.grpCommon.Controls.Add(Me.Label11)
        Me.grpCommon.Controls.Add(Me.cboVccUVEn)
        Me.grpCommon.ForeColor = System.Drawing.Color.Blue
        Me.grpCommon.Location = New System.Drawing.Point(16, 12)
        Me.grpCommon.Name = "grpCommon"
        Me.grpCommon.Size = New System.Drawing.Size(357, 114)
        Me.grpCommon.TabIndex = 929
        Me.grpCommon.TabStop = False
        Me.grpCommon.Text = "Common"
        '
        'tabSW
        '
        Me.tabSW.Controls.Add(Me.tabSWA)
        Me.tabSW.Controls.Add(Me.tabSWB)
        Me.tabSW.Controls.Add(Me.tabSWC)
        Me.tabSW.Controls.Add(Me.tabSWD)
        Me.tabSW.Location = New System.Drawing.Point(16, 161)
        Me.tabSW.Name = "tabSW"
        Me.tabSW.SelectedIndex = 0
        Me.tabSW.Size = New System.Drawing.Size(357, 172)
        Me.tabSW.TabIndex = 930
        '
        'tabSWA
        '
        Me.tabSWA.Controls.Add(Me.Label23)
        Me.tabSWA.Controls.Add(Me.cboExtCurrentSenseGain)
        Me.tabSWA.Controls.Add(Me.txtExtCurrentSenseScaleUnit)
        Me.tabSWA.Controls.Add(Me.lblExtCurrentSenseGain)
        Me.tabSWA.Controls.Add(Me.Label13)
        Me.tabSWA.Controls.Add(Me.lblExtCurrentSenseScale)
        Me.tabSWA.Controls.Add(Me.Label3)
        Me.tabSWA.Controls.Add(Me.nudExtCurrentSenseScale)
        Me.tabSWA.Controls.Add(Me.cboSWAOVPFixedThr)
        Me.tabSWA.Controls.Add(Me.cboSWAVinUVEn)
        Me.tabSWA.Location = New System.Drawing.Point(4, 24)
        Me.tabSWA.Name = "tabSWA"
        Me.tabSWA.Padding = New System.Windows.Forms.Padding(3)
        Me.tabSWA.Size = New System.Drawing.Size(349, 144)
        Me.tabSWA.TabIndex = 0
        Me.tabSWA.Text = "Switcher A"
        Me.tabSWA.UseVisualStyleBackColor = True
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Lucida Sans", 9.75!)
        Me.Label23.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label23.Location = New System.Drawing.Point(302, 51)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(16, 15)
        Me.Label23.TabIndex = 929
        Me.Label23.Text = "V"
        '
        'cboExtCurrentSenseGain
        '
        Me.cboExtCurrentSenseGain.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboExtCurrentSenseGain.FormattingEnabled = True
        Me.cboExtCurrentSenseGain.Items.AddRange(New Object() {"10", "20", "30", "40", "50", "Reserved", "Reserved", "Reserved"})
        Me.cboExtCurrentSenseGain.Location = New System.Drawing.Point(212, 77)
        Me.cboExtCurrentSenseGain.Name = "cboExtCurrentSenseGain"
        Me.cboExtCurrentSenseGain.Size = New System.Drawing.Size(114, 24)
        Me.cboExtCurrentSenseGain.TabIndex = 908
        '
        'lblExtCurrentSenseGain
        '
        Me.lblExtCurrentSenseGain.AutoSize = True
        Me.lblExtCurrentSenseGain.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblExtCurrentSenseGain.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblExtCurrentSenseGain.Location = New System.Drawing.Point(22, 80)
        Me.lblExtCurrentSenseGain.Name = "lblExtCurrentSenseGain"
        Me.lblExtCurrentSenseGain.Size = New System.Drawing.Size(174, 16)
        Me.lblExtCurrentSenseGain.TabIndex = 909
        Me.lblExtCurrentSenseGain.Text = "External Current Sense Gain"
        Me.ToolTip1.SetToolTip(Me.lblExtCurrentSenseGain, "Available for setting if External Driver is enabled")
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Black
        Me.Label13.Location = New System.Drawing.Point(115, 21)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(81, 16)
        Me.Label13.TabIndex = 925
        Me.Label13.Text = "Vin UV Fault"
        '
        'cboSWAVinUVEn
        '
        Me.cboSWAVinUVEn.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboSWAVinUVEn.FormattingEnabled = True
        Me.cboSWAVinUVEn.Items.AddRange(New Object() {"Disabled", "Enabled"})
        Me.cboSWAVinUVEn.Location = New System.Drawing.Point(212, 18)
        Me.cboSWAVinUVEn.Name = "cboSWAVinUVEn"
        Me.cboSWAVinUVEn.Size = New System.Drawing.Size(114, 24)
        Me.cboSWAVinUVEn.TabIndex = 926
        '
        'tabSWB
        '
        Me.tabSWB.Controls.Add(Me.Label6)
        Me.tabSWB.Controls.Add(Me.Label7)
        Me.tabSWB.Controls.Add(Me.cboSWBOVPFixedThr)
        Me.tabSWB.Controls.Add(Me.cboSWBVinUVEn)
        Me.tabSWB.Location = New System.Drawing.Point(4, 24)
        Me.tabSWB.Name = "tabSWB"
        Me.tabSWB.Padding = New System.Windows.Forms.Padding(3)
        Me.tabSWB.Size = New System.Drawing.Size(349, 144)
        Me.tabSWB.TabIndex = 1
        Me.tabSWB.Text = "Switcher B"
        Me.tabSWB.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(118, 38)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(81, 16)
        Me.Label6.TabIndex = 931
        Me.Label6.Text = "Vin UV Fault"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(14, 67)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(185, 16)
        Me.Label7.TabIndex = 929
        Me.Label7.Text = "Start-up OVP Fixed Threshold"
        '
        'cboSWBOVPFixedThr
        '
        Me.cboSWBOVPFixedThr.FormattingEnabled = True
        Me.cboSWBOVPFixedThr.Items.AddRange(New Object() {"1.375", "2.75"})
        Me.cboSWBOVPFixedThr.Location = New System.Drawing.Point(212, 65)
        Me.cboSWBOVPFixedThr.Name = "cboSWBOVPFixedThr"
        Me.cboSWBOVPFixedThr.Size = New System.Drawing.Size(114, 23)
        Me.cboSWBOVPFixedThr.TabIndex = 930
        '
        'cboSWBVinUVEn
        '
        Me.cboSWBVinUVEn.FormattingEnabled = True
        Me.cboSWBVinUVEn.Items.AddRange(New Object() {"Disabled", "Enabled"})
        Me.cboSWBVinUVEn.Location = New System.Drawing.Point(212, 36)
        Me.cboSWBVinUVEn.Name = "cboSWBVinUVEn"
        Me.cboSWBVinUVEn.Size = New System.Drawing.Size(114, 23)
        Me.cboSWBVinUVEn.TabIndex = 932
        '
        'tabSWC
        '
        Me.tabSWC.Controls.Add(Me.Label1)
        Me.tabSWC.Controls.Add(Me.Label4)
        Me.tabSWC.Controls.Add(Me.cboSWCOVPFixedThr)
        Me.tabSWC.Controls.Add(Me.cboSWCVinUVEn)
        Me.tabSWC.Location = New System.Drawing.Point(4, 24)
        Me.tabSWC.Name = "tabSWC"
        Me.tabSWC.Size = New System.Drawing.Size(349, 144)
        Me.tabSWC.TabIndex = 2
        Me.tabSWC.Text = "Switcher C"
        Me.tabSWC.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(118, 38)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(81, 16)
        Me.Label1.TabIndex = 944
        Me.Label1.Text = "Vin UV Fault"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(14, 67)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(185, 16)
        Me.Label4.TabIndex = 943
        Me.Label4.Text = "Start-up OVP Fixed Threshold"
        '
        'cboSWCOVPFixedThr
        '
        Me.cboSWCOVPFixedThr.FormattingEnabled = True
        Me.cboSWCOVPFixedThr.Items.AddRange(New Object() {"1.375", "2.75"})
        Me.cboSWCOVPFixedThr.Location = New System.Drawing.Point(212, 65)
        Me.cboSWCOVPFixedThr.Name = "cboSWCOVPFixedThr"
        Me.cboSWCOVPFixedThr.Size = New System.Drawing.Size(114, 23)
        Me.cboSWCOVPFixedThr.TabIndex = 937
        '
        'cboSWCVinUVEn
        '
        Me.cboSWCVinUVEn.FormattingEnabled = True
        Me.cboSWCVinUVEn.Items.AddRange(New Object() {"Disabled", "Enabled"})
        Me.cboSWCVinUVEn.Location = New System.Drawing.Point(212, 36)
        Me.cboSWCVinUVEn.Name = "cboSWCVinUVEn"
        Me.cboSWCVinUVEn.Size = New System.Drawing.Size(114, 23)
        Me.cboSWCVinUVEn.TabIndex = 939
        '
        'tabSWD
        '
        Me.tabSWD.Controls.Add(Me.Label15)
        Me.tabSWD.Controls.Add(Me.Label16)
        Me.tabSWD.Controls.Add(Me.cboSWDOVPFixedThr)
        Me.tabSWD.Controls.Add(Me.cboSWDVinUVEn)
        Me.tabSWD.Location = New System.Drawing.Point(4, 24)
        Me.tabSWD.Name = "tabSWD"
        Me.tabSWD.Size = New System.Drawing.Size(349, 144)
        Me.tabSWD.TabIndex = 3
        Me.tabSWD.Text = "Switcher D"
        Me.tabSWD.UseVisualStyleBackColor = True
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Black
        Me.Label15.Location = New System.Drawing.Point(118, 38)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(81, 16)
        Me.Label15.TabIndex = 944
        Me.Label15.Text = "Vin UV Fault"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.Black
        Me.Label16.Location = New System.Drawing.Point(14, 67)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(185, 16)
        Me.Label16.TabIndex = 943
        Me.Label16.Text = "Start-up OVP Fixed Threshold"
        '
        'cboSWDOVPFixedThr
        '
        Me.cboSWDOVPFixedThr.FormattingEnabled = True
        Me.cboSWDOVPFixedThr.Items.AddRange(New Object() {"1.375", "2.75"})
        Me.cboSWDOVPFixedThr.Location = New System.Drawing.Point(212, 65)
        Me.cboSWDOVPFixedThr.Name = "cboSWDOVPFixedThr"
        Me.cboSWDOVPFixedThr.Size = New System.Drawing.Size(114, 23)
        Me.cboSWDOVPFixedThr.TabIndex = 937
        '
        'cboSWDVinUVEn
        '
        Me.cboSWDVinUVEn.FormattingEnabled = True
        Me.cboSWDVinUVEn.Items.AddRange(New Object() {"Disabled", "Enabled"})
        Me.cboSWDVinUVEn.Location = New System.Drawing.Point(212, 36)
        Me.cboSWDVinUVEn.Name = "cboSWDVinUVEn"
        Me.cboSWDVinUVEn.Size = New System.Drawing.Size(114, 23)
        Me.cboSWDVinUVEn.TabIndex = 939
        '
        'RockyR2FaultsAndProtection
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(385, 405)
        Me.Controls.Add(Me.tabSW)
        Me.Controls.Add(Me.grpCommon)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.btnApply)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "RockyR2FaultsAndProtection"
        Me.Text = "Rocky R2 Faults and Protection"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        CType(Me.nudExtCurrentSenseScale, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpCommon.ResumeLayout(False)
        Me.grpCommon.PerformLayout()
        Me.tabSW.ResumeLayout(False)
        Me.tabSWA.ResumeLayout(False)
        Me.tabSWA.PerformLayout()
        Me.tabSWB.ResumeLayout(False)
        Me.tabSWB.PerformLayout()
        Me.tabSWC.ResumeLayout(False)
        Me.tabSWC.PerformLayout()
        Me.tabSWD.ResumeLayout(False)
        Me.tabSWD.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnApply As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents tssMessage As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lblExtCurrentSenseScale As System.Windows.Forms.Label
    Friend WithEvents cboLSFETRelease As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cboSWAOVPFixedThr As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents cboVdriveUVEn As System.Windows.Forms.ComboBox
    Friend WithEvents cboVccUVEn As System.Windows.Forms.ComboBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents nudExtCurrentSenseScale As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtExtCurrentSenseScaleUnit As System.Windows.Forms.Label
    Friend WithEvents grpCommon As System.Windows.Forms.GroupBox
    Friend WithEvents tabSW As System.Windows.Forms.TabControl
    Friend WithEvents tabSWA As System.Windows.Forms.TabPage
    Friend WithEvents cboExtCurrentSenseGain As System.Windows.Forms.ComboBox
    Friend WithEvents lblExtCurrentSenseGain As System.Windows.Forms.Label
    Friend WithEvents tabSWB As System.Windows.Forms.TabPage
    Friend WithEvents tabSWC As System.Windows.Forms.TabPage
    Friend WithEvents tabSWD As System.Windows.Forms.TabPage
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cboSWBOVPFixedThr As System.Windows.Forms.ComboBox
    Friend WithEvents cboSWBVinUVEn As System.Windows.Forms.ComboBox
    Friend WithEvents cboSWCOVPFixedThr As System.Windows.Forms.ComboBox
    Friend WithEvents cboSWCVinUVEn As System.Windows.Forms.ComboBox
    Friend WithEvents cboSWDOVPFixedThr As System.Windows.Forms.ComboBox
    Friend WithEvents cboSWDVinUVEn As System.Windows.Forms.ComboBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents cboSWAVinUVEn As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
End Class
