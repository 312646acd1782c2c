Partial Public Class PvidWizardExtendedUC
    Inherits System.Windows.Forms.UserControl

    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents cboStartupCondition As System.Windows.Forms.ComboBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents picI2CAddrWarning As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents nudI2cAddress As System.Windows.Forms.NumericUpDown
    Friend WithEvents picPMBusAddrWarning As System.Windows.Forms.PictureBox
    Friend WithEvents lblPMBusAddr As System.Windows.Forms.Label
    Friend WithEvents nudPMbusAddress As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblPvidVoltage7 As System.Windows.Forms.Label
    Friend WithEvents lblPvidVoltage6 As System.Windows.Forms.Label
    Friend WithEvents lblPvidVoltage5 As System.Windows.Forms.Label
    Friend WithEvents lblPvidVoltage4 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents nudPvidVoltage7 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudPvidVoltage6 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudPvidVoltage5 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudPvidVoltage4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblPvidVoltage3 As System.Windows.Forms.Label
    Friend WithEvents lblPvidVoltage2 As System.Windows.Forms.Label
    Friend WithEvents lblPvidVoltage1 As System.Windows.Forms.Label
    Friend WithEvents lblPvidVoltage0 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents nudPvidVoltage3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudPvidVoltage2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudPvidVoltage1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudPvidVoltage0 As System.Windows.Forms.NumericUpDown
    Friend WithEvents picPVID3Warning As System.Windows.Forms.PictureBox
    Friend WithEvents picPVID2Warning As System.Windows.Forms.PictureBox
    Friend WithEvents picPVID1Warning As System.Windows.Forms.PictureBox
    Friend WithEvents picPVID0Warning As System.Windows.Forms.PictureBox
    Friend WithEvents btnVIDTable As System.Windows.Forms.Button
    Friend WithEvents pnlAddrOffset As System.Windows.Forms.Panel
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label15 As Label
    Friend WithEvents txtAddrOffset As System.Windows.Forms.TextBox
    Friend WithEvents pnlActualAddr As System.Windows.Forms.Panel
    Friend WithEvents lblPMBus As System.Windows.Forms.Label
    Friend WithEvents lblActualPMBusAddr As System.Windows.Forms.Label
    Friend WithEvents lblI2C As System.Windows.Forms.Label
    Friend WithEvents lblActualI2CAddr As System.Windows.Forms.Label
    Friend WithEvents epWizard As System.Windows.Forms.ErrorProvider

    Public Sub New()
        PicFCCM = New PicSVIDFCCMUC()
        PicDE = New PicSVIDDEUC()
        PicVbootToPVIDDelay2p5 = New PicSVIDVbootToPVIDDelay2p5UC()
        PicVbootToPVIDDelay0 = New PicSVIDVbootToPVIDDelay0UC()
        exponentLoaded = False
        i2cAddrWarningMsg = New System.Windows.Forms.ToolTip()
        pmbusAddrWarningMsg = New System.Windows.Forms.ToolTip()
        vbootWarningMsg = New System.Windows.Forms.ToolTip()
        voutTrimWarningMsg = New System.Windows.Forms.ToolTip()
        voutMaxWarningMsg = New System.Windows.Forms.ToolTip()
        marginHighWarningMsg = New System.Windows.Forms.ToolTip()
        marginLowWarningMsg = New System.Windows.Forms.ToolTip()
        pvid0WarningMsg = New System.Windows.Forms.ToolTip()
        pvid1WarningMsg = New System.Windows.Forms.ToolTip()
        pvid2WarningMsg = New System.Windows.Forms.ToolTip()
        pvid3WarningMsg = New System.Windows.Forms.ToolTip()
        InitializeComponent()

        AddHandler rad1.CheckedChanged, AddressOf VoutScaleLoopChange
        AddHandler rad0p5.CheckedChanged, AddressOf VoutScaleLoopChange
        AddHandler rad0p25.CheckedChanged, AddressOf VoutScaleLoopChange
        AddHandler rad0p125.CheckedChanged, AddressOf VoutScaleLoopChange

        AddHandler nudI2cAddress.KeyPress, AddressOf EnterKeyPress
        AddHandler nudPMbusAddress.KeyPress, AddressOf EnterKeyPress
        AddHandler nudVoutMax.KeyPress, AddressOf EnterKeyPress
        AddHandler nudVboot.KeyPress, AddressOf EnterKeyPress
        AddHandler nudMarginHigh.KeyPress, AddressOf EnterKeyPress
        AddHandler nudMarginLow.KeyPress, AddressOf EnterKeyPress
        AddHandler nudPvidVoltage0.KeyPress, AddressOf EnterKeyPress
        AddHandler nudPvidVoltage1.KeyPress, AddressOf EnterKeyPress
        AddHandler nudPvidVoltage2.KeyPress, AddressOf EnterKeyPress
        AddHandler nudPvidVoltage3.KeyPress, AddressOf EnterKeyPress
        AddHandler nudPvidVoltage4.KeyPress, AddressOf EnterKeyPress
        AddHandler nudPvidVoltage5.KeyPress, AddressOf EnterKeyPress
        AddHandler nudPvidVoltage6.KeyPress, AddressOf EnterKeyPress
        AddHandler nudPvidVoltage7.KeyPress, AddressOf EnterKeyPress

        AddHandler nudI2cAddress.Leave, AddressOf LeaveInputBox
        AddHandler nudPMbusAddress.Leave, AddressOf LeaveInputBox
        AddHandler nudVoutMax.Leave, AddressOf LeaveInputBox
        AddHandler nudVboot.Leave, AddressOf LeaveInputBox
        AddHandler nudMarginHigh.Leave, AddressOf LeaveInputBox
        AddHandler nudMarginLow.Leave, AddressOf LeaveInputBox
        AddHandler nudPvidVoltage0.Leave, AddressOf LeaveInputBox
        AddHandler nudPvidVoltage1.Leave, AddressOf LeaveInputBox
        AddHandler nudPvidVoltage2.Leave, AddressOf LeaveInputBox
        AddHandler nudPvidVoltage3.Leave, AddressOf LeaveInputBox
        AddHandler nudPvidVoltage4.Leave, AddressOf LeaveInputBox
        AddHandler nudPvidVoltage5.Leave, AddressOf LeaveInputBox
        AddHandler nudPvidVoltage6.Leave, AddressOf LeaveInputBox
        AddHandler nudPvidVoltage7.Leave, AddressOf LeaveInputBox

        AddHandler rad5mV.CheckedChanged, AddressOf nudVboot_ValueChanged
        AddHandler rad5mV.CheckedChanged, AddressOf nudPvidVoltage0_ValueChanged
        AddHandler rad5mV.CheckedChanged, AddressOf nudPvidVoltage1_ValueChanged
        AddHandler rad5mV.CheckedChanged, AddressOf nudPvidVoltage2_ValueChanged
        AddHandler rad5mV.CheckedChanged, AddressOf nudPvidVoltage3_ValueChanged
        AddHandler rad5mV.CheckedChanged, AddressOf nudPvidVoltage4_ValueChanged
        AddHandler rad5mV.CheckedChanged, AddressOf nudPvidVoltage5_ValueChanged
        AddHandler rad5mV.CheckedChanged, AddressOf nudPvidVoltage6_ValueChanged
        AddHandler rad5mV.CheckedChanged, AddressOf nudPvidVoltage7_ValueChanged

        AddHandler nudI2cAddress.ValueChanged, AddressOf UpdateActualAddress
        AddHandler nudPMbusAddress.ValueChanged, AddressOf UpdateActualAddress
        AddHandler txtAddrOffset.TextChanged, AddressOf UpdateActualAddress

        RestoreSettings()

        PicFCCM = New PicSVIDFCCMUC()
        tabSystem.Controls.Add(PicFCCM)
        PicFCCM.Location = New System.Drawing.Point(100, 30)
        PicFCCM.Visible = False

        PicDE = New PicSVIDDEUC()
        tabSystem.Controls.Add(PicDE)
        PicDE.Location = New System.Drawing.Point(100, 46)
        PicDE.Visible = False

        PicVbootToPVIDDelay2p5 = New PicSVIDVbootToPVIDDelay2p5UC()
        tabSystem.Controls.Add(PicVbootToPVIDDelay2p5)
        PicVbootToPVIDDelay2p5.Location = New System.Drawing.Point(80, 105)
        PicVbootToPVIDDelay2p5.Visible = False

        PicVbootToPVIDDelay0 = New PicSVIDVbootToPVIDDelay0UC()
        tabSystem.Controls.Add(PicVbootToPVIDDelay0)
        PicVbootToPVIDDelay0.Location = New System.Drawing.Point(80, 105)
        PicVbootToPVIDDelay0.Visible = False
    End Sub

    Private Sub PvidWizzard_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        If GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).PartNumber = "IR38263" Then
            pnlVoutSelect.Visible = True
            pnlPvidDelay.Location = New System.Drawing.Point(48, 57)
        Else
            pnlVoutSelect.Visible = False
            pnlPvidDelay.Location = New System.Drawing.Point(148, 57)
        End If

        If GlobalVariables.Board.UserLevel = "MOUNTAIN" Then
            pnlFCCM.Visible = True
        Else
            pnlFCCM.Visible = False
        End If
    End Sub
End Class
