''' <summary>
''' Construction, loading and the remaining handlers of the R1 PVID wizard page, as
''' PvidWizardExtendedUC builds them, with the R1 pictures and part numbers.
''' </summary>
Partial Public Class PvidR1WizardExtendedUC

    ''' <summary>
    ''' The tooltips are created before InitializeComponent because
    ''' cboOCPFaultLimit_SelectedIndexChanged uses ioutOCFaultLimitMsg. That handler is wired by
    ''' Handles, so it can run as soon as the combo box exists and its selection changes.
    ''' </summary>
    Public Sub New()
        PicFCCM = New PicSVIDR1FCCMUC()
        PicDE = New PicSVIDR1DEUC()
        PicVbootToPVIDDelay2p5 = New PicSVIDR1VbootToPVIDDelay2p5UC()
        PicVbootToPVIDDelay0 = New PicSVIDR1VbootToPVIDDelay0UC()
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
        ioutOCFaultLimitMsg = New System.Windows.Forms.ToolTip()
        InitializeComponent()

        ' All four scale buttons share VoutScaleLoopChange. CheckedChanged fires on the button
        ' being unchecked as well as on the one being checked, so a single switch runs the handler
        ' twice.
        AddHandler rad1.CheckedChanged, AddressOf VoutScaleLoopChange
        AddHandler rad0p5.CheckedChanged, AddressOf VoutScaleLoopChange
        AddHandler rad0p25.CheckedChanged, AddressOf VoutScaleLoopChange
        AddHandler rad0p125.CheckedChanged, AddressOf VoutScaleLoopChange

        ' Every numeric entry box gets the same key-press handler and, below, the same leave
        ' handler. A box added to the page needs both lines to behave like the others.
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

        ' Each value handler runs whenever rad5mV is checked or unchecked. Anything those handlers
        ' derive from the VID step therefore follows the radio choice without the number itself
        ' being edited.
        AddHandler rad5mV.CheckedChanged, AddressOf nudVboot_ValueChanged
        AddHandler rad5mV.CheckedChanged, AddressOf nudPvidVoltage0_ValueChanged
        AddHandler rad5mV.CheckedChanged, AddressOf nudPvidVoltage1_ValueChanged
        AddHandler rad5mV.CheckedChanged, AddressOf nudPvidVoltage2_ValueChanged
        AddHandler rad5mV.CheckedChanged, AddressOf nudPvidVoltage3_ValueChanged
        AddHandler rad5mV.CheckedChanged, AddressOf nudPvidVoltage4_ValueChanged
        AddHandler rad5mV.CheckedChanged, AddressOf nudPvidVoltage5_ValueChanged
        AddHandler rad5mV.CheckedChanged, AddressOf nudPvidVoltage6_ValueChanged
        AddHandler rad5mV.CheckedChanged, AddressOf nudPvidVoltage7_ValueChanged

        ' UpdateActualAddress takes no parameters; Visual Basic's relaxed delegate conversion lets
        ' it stand in for the event handlers. Changing either base address or the offset text
        ' redraws both actual-address labels.
        AddHandler nudI2cAddress.ValueChanged, AddressOf UpdateActualAddress
        AddHandler nudPMbusAddress.ValueChanged, AddressOf UpdateActualAddress
        AddHandler txtAddrOffset.TextChanged, AddressOf UpdateActualAddress

        ' RestoreSettings runs after all handlers are attached, so any value it sets goes through
        ' them as if typed.
        RestoreSettings()

        ' These new instances replace the ones made at the top of the constructor. These are the
        ' ones placed on tabSystem, and each starts hidden.
        PicFCCM = New PicSVIDR1FCCMUC()
        tabSystem.Controls.Add(PicFCCM)
        PicFCCM.Location = New System.Drawing.Point(100, 30)
        PicFCCM.Visible = False

        PicDE = New PicSVIDR1DEUC()
        tabSystem.Controls.Add(PicDE)
        PicDE.Location = New System.Drawing.Point(100, 46)
        PicDE.Visible = False

        PicVbootToPVIDDelay2p5 = New PicSVIDR1VbootToPVIDDelay2p5UC()
        tabSystem.Controls.Add(PicVbootToPVIDDelay2p5)
        ' Both delay pictures use the same position, so they lie on top of each other and only the
        ' visible one shows.
        PicVbootToPVIDDelay2p5.Location = New System.Drawing.Point(80, 105)
        PicVbootToPVIDDelay2p5.Visible = False

        PicVbootToPVIDDelay0 = New PicSVIDR1VbootToPVIDDelay0UC()
        tabSystem.Controls.Add(PicVbootToPVIDDelay0)
        PicVbootToPVIDDelay0.Location = New System.Drawing.Point(80, 105)
        PicVbootToPVIDDelay0.Visible = False
    End Sub

    ''' <summary>
    ''' Only the IR38263R1 shows pnlVoutSelect. For other parts pnlPvidDelay moves 100 pixels right
    ''' to x = 148.
    ''' </summary>
    Private Sub PvidWizzard_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        If GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).PartNumber = "IR38263R1" Then
            pnlVoutSelect.Visible = True
            pnlPvidDelay.Location = New System.Drawing.Point(48, 57)
        Else
            pnlVoutSelect.Visible = False
            pnlPvidDelay.Location = New System.Drawing.Point(148, 57)
        End If

        ' The FCCM choice is shown only at the MOUNTAIN user level.
        If GlobalVariables.Board.UserLevel = "MOUNTAIN" Then
            pnlFCCM.Visible = True
        Else
            pnlFCCM.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Shows the addresses the part answers on: the base addresses plus the hex offset typed in
    ''' txtAddrOffset, so base 0x40 with offset "A" shows "0x4A".
    ''' </summary>
    Private Sub UpdateActualAddress()
        ' PadLeft keeps two digits, so base 0x00 with offset "8" shows "0x08" rather than "0x8".
        lblActualI2CAddr.Text = "0x" & Hex(nudI2cAddress.Value + CType(UtilityModule.Hex2Int(txtAddrOffset.Text), Byte)).PadLeft(2, "0"c)
        lblActualPMBusAddr.Text = "0x" & Hex(nudPMbusAddress.Value + CType(UtilityModule.Hex2Int(txtAddrOffset.Text), Byte)).PadLeft(2, "0"c)
    End Sub

    ''' <summary>
    ''' Only hex digits and backspace are accepted as typed keys, as in the SVID wizard.
    ''' </summary>
    Private Sub txtAddrOffset_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtAddrOffset.KeyPress
        ' Setting Handled stops the key from reaching the text box. Backspace is let through so
        ' digits can still be deleted.
        If e.KeyChar <> ChrW(Keys.Back) AndAlso Not UtilityModule.isHex(e.KeyChar) Then e.Handled = True
    End Sub

    ''' <summary>
    ''' "Check VID Table": the table of VID codes with their 5 mV and 10 mV voltages.
    ''' </summary>
    Private Sub btnVIDTable_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnVIDTable.Click
        ' Using disposes the modal table once it is closed.
        Using table As New VIDTable
            table.ShowDialog()
        End Using
    End Sub

    ''' <summary>
    ''' Shows the OCP fault limit as a number for MOUNTAIN and as a list otherwise, loaded from
    ''' IOUT_OC_FAULT_LIMIT_LOW (0.5 A units), as SvidR1WizardExtendedUC does.
    ''' </summary>
    Private Sub OCPFaultLimit_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' The raw register value is halved, so a raw 61 gives 30.5.
        Dim limit As Single = GetBufferValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.IOUT_OC_FAULT_LIMIT_LOW) * 0.5
        nudOCPFaultLimit.Visible = (GlobalVariables.Board.UserLevel = "MOUNTAIN")
        cboOCPFaultLimit.Visible = Not nudOCPFaultLimit.Visible
        If nudOCPFaultLimit.Visible Then
            SetValue(nudOCPFaultLimit, limit)
        ElseIf cboOCPFaultLimit.Items.Contains(limit.ToString) Then
            cboOCPFaultLimit.SelectedItem = limit.ToString
        Else
            ' With no matching item the selection is cleared. Outside MOUNTAIN, an empty selection
            ' is what the change handler below flags as invalid.
            cboOCPFaultLimit.SelectedIndex = -1
        End If
    End Sub

    ''' <summary>
    ''' The OCP fault limit is one of the checked settings: outside MOUNTAIN a value must be chosen
    ''' from the list.
    ''' </summary>
    Private Sub cboOCPFaultLimit_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboOCPFaultLimit.SelectedIndexChanged
        CheckWarnings()
        ' MOUNTAIN users never get this warning, since for them the combo box is hidden and the
        ' limit comes from nudOCPFaultLimit.
        Dim invalid As Boolean = GlobalVariables.Board.UserLevel <> "MOUNTAIN" And cboOCPFaultLimit.SelectedIndex = -1
        picIoutOCFaultLimitWarning.Visible = invalid
        ioutOCFaultLimitMsg.SetToolTip(picIoutOCFaultLimitWarning, "Please choose a valid OCP value.")
        ioutOCFaultLimitMsg.Active = invalid
        ' This handler only sets WizardError and never clears it, so choosing a valid value
        ' afterwards leaves the flag as it was.
        If invalid Then GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).WizardError = True
    End Sub

End Class
