''' <summary>
''' Loads a device's output-voltage, address, startup, fault and SVID settings from the selected
''' device's register buffer into wizard controls, then checks each edit and raises warning icons
''' with tooltips. The constructor wires change, key and leave events before calling
''' RestoreSettings, so filling each control already runs the derived-label and warning handlers.
''' UpdateParameterRangeAndResolution turns the chosen Vout scale into step sizes and limits held in
''' the max fields, and CheckWarnings tests against those limits. CheckWarnings treats each
''' ToolTip's Active flag as that check's result and combines them into the device's WizardError
''' flag. The user level decides whether the OCP limit is typed freely or picked from a list, and
''' both the loader and the checker branch on it the same way.
''' </summary>
Public Class SvidR1WizardExtendedUC

#Region "Dim and Const"
    ''' <summary>
    ''' Signed exponent read from the transition-rate register in RestoreSettings; only the values 0
    ''' to -4 map to an entry of cboResolution.
    ''' </summary>
    Private TransitionExponent As Single
    ''' <summary>
    ''' Illustration panels shown over the System tab while the pointer rests on the FCCM or
    ''' diode-emulation radio button; the constructor replaces these instances before adding them to
    ''' the tab.
    ''' </summary>
    Private PicFCCM As New PicSVIDR1FCCMUC
    Private PicDE As New PicSVIDR1DEUC
    ''' <summary>
    ''' Stays False until RestoreSettings has chosen the resolution entry; until then
    ''' nudTransitionRate_ValueChanged does no rounding, so the rate is not snapped to a step size
    ''' that is still being set.
    ''' </summary>
    Private exponentLoaded As Boolean = False
    ''' <summary>
    ''' Volts per Vboot code step, 0.005 or 0.01, following the 5 mV and 10 mV radio buttons.
    ''' </summary>
    Private vidResolution As Single
    Private maxVout As Single
    ''' <summary>
    ''' Upper limits set by UpdateParameterRangeAndResolution for the current Vout scale and read by
    ''' CheckWarnings.
    ''' </summary>
    Private maxVoutMax As Single
    Private maxMarginhigh As Single
    Private maxMarginLow As Single
    Private maxOvFaultLimit As Single
    Private maxPowerGoodOn As Single
    Private maxPowerGoodOff As Single
    ''' <summary>
    ''' One ToolTip per checked input; besides holding the message, each Active flag records whether
    ''' that warning is raised, and the end of CheckWarnings combines them.
    ''' </summary>
    Dim i2cAddrWarningMsg As New ToolTip
    Dim pmbusAddrWarningMsg As New ToolTip
    Dim vbootWarningMsg As New ToolTip
    Dim iccMaxWarningMsg As New ToolTip
    Dim voutTrimWarningMsg As New ToolTip
    Dim voutMaxWarningMsg As New ToolTip
    Dim marginHighWarningMsg As New ToolTip
    Dim marginLowWarningMsg As New ToolTip
    Dim ioutOCFaultLimitMsg As New ToolTip

#End Region

#Region "Initialize Form"
    ''' <summary>
    ''' Order matters: InitializeComponent must create the controls before handlers attach, and
    ''' handlers attach before RestoreSettings so that loading values also refreshes the Vboot
    ''' label, the actual-address labels and the warnings.
    ''' </summary>
    Sub New()
        ' Verify the bus addresses for SVID when a unit is selected otherwise PMBus is enabled
        ' as well which is not allowed

        ' This call is required by the designer.
        InitializeComponent()

        ' Any change of Vout scale recomputes step sizes, limits and warnings.
        AddHandler rad1.CheckedChanged, AddressOf VoutScaleLoopChange
        AddHandler rad0p5.CheckedChanged, AddressOf VoutScaleLoopChange
        AddHandler rad0p25.CheckedChanged, AddressOf VoutScaleLoopChange
        AddHandler rad0p125.CheckedChanged, AddressOf VoutScaleLoopChange

        ' Add Keypress handler to control input box
        AddHandler nudI2cAddress.KeyPress, AddressOf EnterKeyPress
        AddHandler nudPMbusAddress.KeyPress, AddressOf EnterKeyPress
        AddHandler nudVoutMax.KeyPress, AddressOf EnterKeyPress
        AddHandler nudVboot.KeyPress, AddressOf EnterKeyPress
        AddHandler nudIccMax.KeyPress, AddressOf EnterKeyPress
        AddHandler nudMarginHigh.KeyPress, AddressOf EnterKeyPress
        AddHandler nudMarginLow.KeyPress, AddressOf EnterKeyPress

        ' Leaving any of these fields reruns CheckWarnings, as pressing Enter in them does.
        AddHandler nudI2cAddress.Leave, AddressOf LeaveInputBox
        AddHandler nudPMbusAddress.Leave, AddressOf LeaveInputBox
        AddHandler nudVoutMax.Leave, AddressOf LeaveInputBox
        AddHandler nudIccMax.Leave, AddressOf LeaveInputBox
        AddHandler nudVboot.Leave, AddressOf LeaveInputBox
        AddHandler nudMarginHigh.Leave, AddressOf LeaveInputBox
        AddHandler nudMarginLow.Leave, AddressOf LeaveInputBox

        ' Add handler for items that update Vboot when changes occur
        AddHandler rad5mV.CheckedChanged, AddressOf nudVboot_ValueChanged
        AddHandler rad10mV.CheckedChanged, AddressOf nudVboot_ValueChanged

        ' Add handler for items that only update actual address summary.  
        AddHandler nudI2cAddress.ValueChanged, AddressOf UpdateActualAddress
        AddHandler nudPMbusAddress.ValueChanged, AddressOf UpdateActualAddress
        AddHandler txtAddrOffset.TextChanged, AddressOf UpdateActualAddress

        RestoreSettings()

        ' Add the FCCM PIC and hide it
        PicFCCM = New PicSVIDR1FCCMUC
        ' The panels are children of tabSystem and start hidden; the radio buttons' MouseEnter and
        ' MouseLeave handlers show and hide them.
        tabSystem.Controls.Add(PicFCCM)
        PicFCCM.Location = New Point(100, 35)
        PicFCCM.Visible = False

        ' Add the DE PIC and hide it
        PicDE = New PicSVIDR1DEUC
        tabSystem.Controls.Add(PicDE)
        PicDE.Location = New Point(100, 50)
        PicDE.Visible = False

        ' For the two single-address part numbers the PMBus address is forced to 0 and locked
        ' after RestoreSettings, so any value loaded from the buffer is overwritten.
        If GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).PartNumber = "IR38165R1" Or GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).PartNumber = "IR38365R1" Then
            SetValue(nudPMbusAddress, 0)
            nudPMbusAddress.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Fills the controls from the register buffer. When online with I2C access allowed or forced,
    ''' it first reads all registers and copies the 256 raw entries into LocalBuffer; offline,
    ''' LocalBuffer keeps what it already holds. Several steps depend on earlier ones: the Vout
    ''' scale radio must be set before UpdateParameterRangeAndResolution, and the fast slew rate
    ''' before the slow list is built.
    ''' </summary>
    Public Sub RestoreSettings()
        ' Fast slew rates in mV/us, indexed by the SVID_SLEW_RATE_FAST code; the 16 entries cover
        ' codes 0 to 15.
        Dim slewRateListFast() As Single = New Single() {10, 15, 20, 25, 30, 35, 40, 45, 50, 55, 60, 65, 70, 80, 85, 90}

        If (GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).i2cOK Or UsbCommandModule.ForceI2cPMBusOk) And GlobalVariables.OnlineMode = True Then
            UsbCommandModule.i2cReadAllRegister()
            For index As Integer = 0 To 255
                GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LocalBuffer(index) = GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Buffer(index)
            Next
        End If

        ' VID Resolution
        Dim myVidStepSize As Integer = UtilityModule.GetBufferValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.SVID_VID_STEP_SEL)
        ' A register value of 1 selects 10 mV steps; any other value, 0 included, selects 5 mV.
        If myVidStepSize = 1 Then
            rad10mV.Checked = True
            vidResolution = 0.01
        Else
            rad5mV.Checked = True
            vidResolution = 0.005
        End If

        ' VOUT SCALE LOOP
        Dim decodedValue As Single = UtilityModule.DecodeLinear11Value(&H29)
        ' Exact matches only; a decoded scale other than these four leaves all four radio buttons
        ' as they were.
        Select Case decodedValue
            Case 1 : rad1.Checked = True
            Case 0.5 : rad0p5.Checked = True
            Case 0.25 : rad0p25.Checked = True
            Case 0.125 : rad0p125.Checked = True
        End Select

        ' Boot Voltage
        SetValue(nudVboot, UtilityModule.GetBufferValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.SVID_VBOOT))
        ' Must follow the scale radio selection, because it sets the increments and limits for
        ' nudVoutMax, nudMarginHigh and nudMarginLow before the next three values are loaded.
        UpdateParameterRangeAndResolution()

        ' Set Max Vout.
        Dim validValue As Single = UtilityModule.DecodeLinear16Value(&H24)
        ' A decoded value above the control's Maximum is replaced by Maximum instead of being
        ' assigned as is.
        If validValue > Convert.ToSingle(nudVoutMax.Maximum) Then
            SetValue(nudVoutMax, nudVoutMax.Maximum)
        Else
            SetValue(nudVoutMax, validValue)
        End If

        ' Margin high.
        validValue = UtilityModule.DecodeLinear16Value(&H25)
        If validValue > Convert.ToSingle(nudMarginHigh.Maximum) Then
            SetValue(nudMarginHigh, nudMarginHigh.Maximum)
        Else
            SetValue(nudMarginHigh, validValue)
        End If

        ' Margin Low
        validValue = UtilityModule.DecodeLinear16Value(&H26)
        If validValue > Convert.ToSingle(nudMarginLow.Maximum) Then
            SetValue(nudMarginLow, nudMarginLow.Maximum)
        Else
            SetValue(nudMarginLow, validValue)
        End If

        ' VOUT TRANSITION RATE
        ' The exponent is the top five bits of the transition rate word.
        TransitionExponent = Sbin2Sng(Byte2Bin(CByte("&H" & GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LocalBuffer(ManhattanAddressDict(&H27)))).Substring(0, 5))
        ' Exponents outside 0 to -4 leave cboResolution unchanged; setting SelectedIndex here
        ' fires cboResolution_SelectedIndexChanged, which adjusts nudTransitionRate's limits
        ' before the rate is loaded below.
        Select Case TransitionExponent
            Case 0 : cboResolution.SelectedIndex = 0
            Case -1 : cboResolution.SelectedIndex = 1
            Case -2 : cboResolution.SelectedIndex = 2
            Case -3 : cboResolution.SelectedIndex = 3
            Case -4 : cboResolution.SelectedIndex = 4
        End Select
        ' Need this bool to avoid unwanted call
        ' of the cboResolution_SelectedIndexChanged sub before the cbo index is changed here.
        exponentLoaded = True
        ' Loaded after the limits are set and after the flag, so nudTransitionRate_ValueChanged
        ' now snaps it to the selected increment.
        SetValue(nudTransitionRate, UtilityModule.DecodeLinear11Value(&H27))

        ' FCCM
        radFCCM.Checked = Int2Bln(UtilityModule.GetBufferValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.MFR_FCCM))
        radDiodeEmulation.Checked = Not Int2Bln(UtilityModule.GetBufferValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.MFR_FCCM))

        ' i2c address
        SetValue(nudI2cAddress, UtilityModule.GetBufferValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.I2C_ADDRESS))

        ' PMBus address
        Select Case GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).PartNumber
            ' Single-address parts hide the PMBus field and its label entirely; the constructor
            ' also disables the field.
            Case "IR38165R1", "IR38365R1"
                SetValue(nudPMbusAddress, 0)
                nudPMbusAddress.Visible = False
                lblPMBusAddr.Visible = False

            Case Else
                SetValue(nudPMbusAddress, UtilityModule.GetBufferValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.PMBUS_ADDRESS))
        End Select

        ' Address Offset
        chkAddressOffset.Checked = Not (UtilityModule.GetBufferValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.I2C_DISABLE_ADDR_OFFSET) <> 0)
        ' Zero out the address offset until we figure out if we are using it.
        If chkAddressOffset.Checked = True Then
            ' Checked means the disable-offset register reads 0; the stored user offset is then
            ' shown as hex text, which UpdateActualAddress adds to both base addresses.
            pnlAddrOffset.Enabled = True
            txtAddrOffset.Text = Hex(GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).UserInputAddrOffset)
        Else
            txtAddrOffset.Text = "0"
            pnlAddrOffset.Enabled = False
        End If


        ' SWITCHING FREQUENCY set True for fsw mode only
        Dim i As Integer
        ' The decoded frequency is compared as text with each list item; a match selects that item
        ' and ends the loop, and each mismatch before it selects "607", so with no match at all
        ' the selection ends on "607".
        Dim tmp As String = UtilityModule.DecodeLinear11Value(&H33).ToString
        For i = 0 To cboFsw.Items.Count - 1
            If cboFsw.Items.Item(i) = tmp Then
                cboFsw.SelectedIndex = i
                Exit For
            Else
                cboFsw.SelectedItem = "607"
            End If
        Next

        ' Ton Rise
        SetValue(nudTonRise, UtilityModule.DecodeLinear11Value(&H61))

        ' I2C and PMBus address
        ' a New profile has been created, we are in offline mode and a switch device is selected
        ' Fill the actual address and set the offset to zero.
        lblActualI2CAddr.Text = "0x" & Hex(nudI2cAddress.Value + CByte(UtilityModule.Hex2Int(txtAddrOffset.Text))).PadLeft(2, "0")

        ' Single-address parts hide the PMBus labels, shrink the actual-address panel and shift
        ' the I2C controls into the freed space; dual-address parts also show the PMBus address
        ' plus offset, e.g. base 0x40 with offset "2" gives "0x42".
        Select Case GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).PartNumber
            Case "IR38165R1", "IR38365R1"
                lblPMBus.Visible = False
                lblPMBusAddr.Visible = False
                pnlActualAddr.Size = New Size(165, 30)
                lblI2CAddr.Location = New Point(45, 101)
                nudI2cAddress.Location = New Point(117, 97)
                picI2CAddrWarning.Location = New Point(194, 101)
            Case "IR38163R1", "IR38363R1", "IR38164" ' devices with dual address
                lblActualPMBusAddr.Text = "0x" & Hex(nudPMbusAddress.Value + CByte(UtilityModule.Hex2Int(txtAddrOffset.Text))).PadLeft(2, "0")

        End Select

        Dim tmpStr As String = ""

        ' STARTUP CONDITION
        '1.1.4.2.2.1.2.2.1.3 Bit[0:2] Startup Condition
        tmpStr = UtilityModule.Int2Bin(UtilityModule.GetBufferValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.ON_OFF_CONFIG), 8)
        ' Int2Bin gives ON_OFF_CONFIG as 8 characters, and the checks read characters 3, 4, 5 and
        ' 7. A "0" at character 3 selects index 0; otherwise characters 4 and 5 pick index 1, 2 or
        ' 3, and if both are "0" the selection is left unchanged. E.g. "00011000": character 3 is
        ' "1", 4 is "1" and 5 is "0", so index 1 is selected.
        If tmpStr.Substring(3, 1) = "0" Then
            cboStartupCondition.SelectedIndex = 0
        ElseIf tmpStr.Substring(4, 1) = "1" And tmpStr.Substring(5, 1) = "1" Then
            cboStartupCondition.SelectedIndex = 3
        ElseIf tmpStr.Substring(4, 1) = "1" Then
            cboStartupCondition.SelectedIndex = 1
        ElseIf tmpStr.Substring(5, 1) = "1" Then
            cboStartupCondition.SelectedIndex = 2
        End If

        ' EN PIN BEHAVIOR
        If tmpStr.Substring(7, 1) = "0" Then
            ' Character 7 alone decides the EN pin behavior: "0" gives index 0, anything else
            ' index 1.
            cboENPinBehavior.SelectedIndex = 0
        Else
            cboENPinBehavior.SelectedIndex = 1
        End If

        ' OPERATION
        Select Case UtilityModule.GetBufferValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.OPERATION)
            ' Only these seven exact register values select an entry; any other value leaves
            ' cboOperation as it was.
            Case &H0 : cboOperation.SelectedIndex = 0
            Case &H40 : cboOperation.SelectedIndex = 1
            Case &H80 : cboOperation.SelectedIndex = 2
            Case &H94 : cboOperation.SelectedIndex = 3
            Case &H98 : cboOperation.SelectedIndex = 4
            Case &HA4 : cboOperation.SelectedIndex = 5
            Case &HA8 : cboOperation.SelectedIndex = 6
        End Select

        ' OVP fault response
        '1.1.5.3.1.2 VOUT_OV_FAULT_RESPONSE b[0]
        If UtilityModule.GetBufferValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.VOUT_OV_FAULT_RESPONSE) = 0 Then
            ' Any nonzero register value maps to index 1.
            cboOvFaultResponse.SelectedIndex = 0
        Else
            cboOvFaultResponse.SelectedIndex = 1
        End If

        ' UVP fault response
        '1.1.5.3.1.3 VOUT_UV_FAULT_RESPONSE b[0]
        If UtilityModule.GetBufferValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.VOUT_UV_FAULT_RESPONSE) = 0 Then
            ' The same rule applies as for the OV response: zero gives index 0, anything else
            ' gives index 1.
            cboUvFaultResponse.SelectedIndex = 0
        Else
            cboUvFaultResponse.SelectedIndex = 1
        End If

        ' OTP fault response
        '1.1.4.4.1.2 OT_FAULT_RESPONSE b[7:6]
        Select Case UtilityModule.GetBufferValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.OT_FAULT_RESPONSE)
            ' Other values, such as &H40, leave cboOtFaultResponse unchanged.
            Case &H0 : cboOtFaultResponse.SelectedIndex = 0
            Case &H80 : cboOtFaultResponse.SelectedIndex = 1
            Case &HC0 : cboOtFaultResponse.SelectedIndex = 2
        End Select

        'OCP fault limit
        Dim myOCPFaulLimit As Single = UtilityModule.GetBufferValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.IOUT_OC_FAULT_LIMIT_LOW) * 0.5
        ' The register value is halved, e.g. 61 becomes 30.5. The MOUNTAIN level sets the numeric
        ' field directly. Other levels need the exact text, here "30.5", among the list items;
        ' otherwise nothing is selected, and CheckWarnings then flags the limit.
        Select Case GlobalVariables.Board.UserLevel
            Case "MOUNTAIN"
                SetValue(nudOCPFaultLimit, myOCPFaulLimit)
            Case Else
                If cboOCPFaultLimit.Items.Contains(myOCPFaulLimit.ToString) Then cboOCPFaultLimit.SelectedItem = myOCPFaulLimit.ToString Else cboOCPFaultLimit.SelectedIndex = -1
        End Select

        ' OCP fault response
        '1.1.4.4 IOUT_OC_FAULT_RESPONSE
        Select Case CByte(UtilityModule.GetBufferValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.IOUT_OC_FAULT_RESPONSE))
            ' &H80 gives index 0; every other value, &HB8 included, gives index 1.
            Case &H80 : cboOcFaultResponse.SelectedIndex = 0
            Case &HB8 : cboOcFaultResponse.SelectedIndex = 1
            Case Else : cboOcFaultResponse.SelectedIndex = 1 ' Default to shutdown and retry.
        End Select

        ' SVID LOCAL ADDRESS
        SetValue(nudSvidAddress, UtilityModule.GetBufferValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.SVID_LOCAL_ADDRESS))
        nudSvidAddress.Enabled = True


        ' ALL CALL ADDRESS - E
        If UtilityModule.GetBufferValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.SVID_ALLCALL_ADDR_0E) <> 0 Then
            ' Any nonzero register value checks the box.
            chkAllCallE.Checked = True
        Else
            chkAllCallE.Checked = False
        End If

        ' ALL CALL ADDRESS - F
        If UtilityModule.GetBufferValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.SVID_ALLCALL_ADDR_0F) <> 0 Then
            chkAllCallF.Checked = True
        Else
            chkAllCallF.Checked = False
        End If

        ' SVID Icc MAX
        SetValue(nudIccMax, UtilityModule.GetBufferValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.SVID_ICC_MAX))

        ' SVID Pin MAX
        SetValue(nudPinMax, UtilityModule.GetBufferValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.SVID_PWR_IN_MAX) * 2)

        ' SVID TEMP MAX
        SetValue(nudTempMax, UtilityModule.GetBufferValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.SVID_TEMP_MAX) + 64)

        ' SVID ALERT DELAY
        SetValue(nudAlertDelay, UtilityModule.GetBufferValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.SVID_ALERT_DELAY))

        ' SVID SLEW RATE FAST A4[4:7]
        cboSlewRateFast.SelectedIndex = UtilityModule.GetBufferValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.SVID_SLEW_RATE_FAST)
        ' The register value becomes SelectedIndex and indexes the 16-entry table, so it must lie
        ' between 0 and 15. Setting the index also fires cboSlewRateFast_SelectedIndexChanged,
        ' which builds the slow list in the same way.
        Dim fastSR As Single = slewRateListFast(cboSlewRateFast.SelectedIndex)

        ' The slow choices are the fast rate divided by 2, 4, 8 and 16; e.g. fast index 4 is 30
        ' mV/us, giving 15.0, 7.50, 3.750 and 1.875 mV/us.
        cboSlewRateSlow.Items.Clear()
        cboSlewRateSlow.Items.Add(Format((fastSR / 2), "#0.0") + " mV/us")
        cboSlewRateSlow.Items.Add(Format((fastSR / 4), "#0.00") + " mV/us")
        cboSlewRateSlow.Items.Add(Format((fastSR / 8), "#0.000") + " mV/us")
        cboSlewRateSlow.Items.Add(Format((fastSR / 16), "#0.000") + " mV/us")
        ' The slow register value is an index into these four entries, so it must be 0 to 3.
        cboSlewRateSlow.SelectedIndex = UtilityModule.GetBufferValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.SVID_SLEW_RATE_SLOW)
    End Sub

    ''' <summary>
    ''' Sets nudTransitionRate's maximum, decimal places and increment from the chosen step, then
    ''' clamps or rounds the current value onto the new grid. The maxima are 127, 255, 511, 1023 and
    ''' 1023 steps, e.g. 1023 x 0.125 = 127.875 and 1023 x 0.0625 = 63.9375.
    ''' </summary>
    Private Sub cboResolution_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboResolution.SelectedIndexChanged
        Select Case cboResolution.SelectedItem
            Case "1"
                nudTransitionRate.Maximum = New Decimal(127)
                nudTransitionRate.DecimalPlaces = 0
                nudTransitionRate.Increment = 1
            Case "0.5"
                nudTransitionRate.Maximum = New Decimal(127.5)
                nudTransitionRate.DecimalPlaces = 1
                nudTransitionRate.Increment = New Decimal(0.5)
            Case "0.25"
                nudTransitionRate.Maximum = New Decimal(127.75)
                nudTransitionRate.DecimalPlaces = 2
                nudTransitionRate.Increment = New Decimal(0.25)
            Case "0.125"
                nudTransitionRate.Maximum = New Decimal(127.875)
                nudTransitionRate.DecimalPlaces = 3
                nudTransitionRate.Increment = New Decimal(0.125)
            Case "0.0625"
                nudTransitionRate.Maximum = New Decimal(63.9375)
                nudTransitionRate.DecimalPlaces = 4
                nudTransitionRate.Increment = New Decimal(0.0625)
        End Select
        ' E.g. switching to 0.0625 with 100 loaded clamps the value to 63.9375; otherwise 10.3
        ' with step 0.25 becomes Round(41.2) x 0.25 = 10.25. Math.Round on a Decimal sends halves
        ' to the even neighbor.
        If nudTransitionRate.Value > nudTransitionRate.Maximum Then
            SetValue(nudTransitionRate, nudTransitionRate.Maximum)
        Else
            SetValue(nudTransitionRate, Math.Round(nudTransitionRate.Value / nudTransitionRate.Increment) * nudTransitionRate.Increment)
        End If
    End Sub

    ''' <summary>
    ''' Sets the three fields' steps for the checked Vout scale, along with the maxima that
    ''' CheckWarnings tests. Each maximum is 511 steps (511 x 0.005 = 2.555, 511 x 0.04 = 20.44),
    ''' and each halving of the scale doubles both step and maximum. The final Else covers 0.125 and
    ''' also the case where no scale radio is checked.
    ''' </summary>
    Private Sub UpdateParameterRangeAndResolution()

        If rad1.Checked = True Then
            maxMarginhigh = 2.555
            nudMarginHigh.Increment = New Decimal(0.005)
            nudMarginHigh.DecimalPlaces = 3
            maxMarginLow = 2.555
            nudMarginLow.Increment = New Decimal(0.005)
            nudMarginLow.DecimalPlaces = 3
            maxVoutMax = 2.555
            nudVoutMax.Increment = New Decimal(0.005)
            nudVoutMax.DecimalPlaces = 3
        ElseIf rad0p5.Checked = True Then
            maxMarginhigh = 5.11
            nudMarginHigh.Increment = 0.01
            nudMarginHigh.DecimalPlaces = 2
            maxMarginLow = 5.11
            nudMarginLow.Increment = 0.01
            nudMarginLow.DecimalPlaces = 2
            maxVoutMax = 5.11
            nudVoutMax.Increment = New Decimal(0.01)
            nudVoutMax.DecimalPlaces = 2
        ElseIf rad0p25.Checked = True Then
            maxMarginhigh = 10.22
            nudMarginHigh.Increment = New Decimal(0.02)
            nudMarginHigh.DecimalPlaces = 2
            maxMarginLow = 10.22
            nudMarginLow.Increment = New Decimal(0.02)
            nudMarginLow.DecimalPlaces = 2
            maxVoutMax = 10.22
            nudVoutMax.Increment = New Decimal(0.02)
            nudVoutMax.DecimalPlaces = 2
        Else
            maxMarginhigh = 20.44
            nudMarginHigh.Increment = New Decimal(0.04)
            nudMarginHigh.DecimalPlaces = 2
            maxMarginLow = 20.44
            nudMarginLow.Increment = New Decimal(0.04)
            nudMarginLow.DecimalPlaces = 2
            maxVoutMax = 20.44
            nudVoutMax.Increment = New Decimal(0.04)
            nudVoutMax.DecimalPlaces = 2
        End If

        ' Verify actual values have correct resolution
        If nudVoutMax.Value Mod (nudVoutMax.Increment) <> 0 Then
            ' Values off the new grid are rounded to the nearest step, with halves going to the
            ' even step: 1.003 / 0.005 = 200.6 rounds to 201, giving 1.005, while 1.0125 / 0.005 =
            ' 202.5 rounds to 202, giving 1.010.
            SetValue(nudVoutMax, Math.Round((nudVoutMax.Value) / nudVoutMax.Increment) * nudVoutMax.Increment)
        End If
        If nudMarginHigh.Value Mod (nudMarginHigh.Increment) <> 0 Then
            SetValue(nudMarginHigh, Math.Round((nudMarginHigh.Value) / nudMarginHigh.Increment) * nudMarginHigh.Increment)
        End If
        If nudMarginLow.Value Mod (nudMarginLow.Increment) <> 0 Then
            SetValue(nudMarginLow, Math.Round((nudMarginLow.Value) / nudMarginLow.Increment) * nudMarginLow.Increment)
        End If
    End Sub


#End Region

#Region "Generate Controls"

    ''' <summary>
    ''' Handles all four scale radio buttons and ignores the sender, so it runs both for the button
    ''' being cleared and for the one being checked.
    ''' </summary>
    Private Sub VoutScaleLoopChange()
        UpdateParameterRangeAndResolution()
        CheckWarnings()
    End Sub

    ''' <summary>
    ''' Checks the addresses, Vboot, Icc max, Vout max, margins and OCP selection in turn, showing
    ''' or hiding each warning icon and setting its tooltip text, then sets WizardError if any
    ''' tooltip is active. It runs during loading through the value handlers, on Enter, on leaving a
    ''' field and on most value changes.
    ''' </summary>
    Public Sub CheckWarnings()
        ' The I2C and PMBus addresses share one rule: 0x0E to 0x77 inclusive, excluding 0x28, 0x37
        ' and 0x61; e.g. 0x37 warns and 0x38 passes.
        Dim i2cErrorList() As Integer = New Integer() {&H28, &H37, &H61}
        Dim i2cMin As Integer = &HE
        Dim i2cMax As Integer = &H77
        Dim i2cError As Boolean = False

        ' Check range for i2c address
        If nudI2cAddress.Value < i2cMin Then
            i2cError = True
        ElseIf nudI2cAddress.Value > i2cMax Then
            i2cError = True
        ElseIf i2cErrorList.Contains(nudI2cAddress.Value) Then
            i2cError = True
        Else
            i2cError = False
        End If

        ' Set or clear warning
        ' check if i2cAddress equals PMBus
        If i2cError = True Then
            ' A range error takes priority, so the equal-address message appears only for an
            ' address that is within range.
            i2cAddrWarningMsg.SetToolTip(picI2CAddrWarning, "Valid range for I2C address is 0E->77 except 28,37,61")
            picI2CAddrWarning.Visible = True
            i2cAddrWarningMsg.Active = True
        ElseIf nudI2cAddress.Value = nudPMbusAddress.Value Then
            i2cAddrWarningMsg.SetToolTip(picI2CAddrWarning, "I2C address cannot equal to PMBus Address")
            picI2CAddrWarning.Visible = True
            i2cAddrWarningMsg.Active = True
        Else
            picI2CAddrWarning.Visible = False
            i2cAddrWarningMsg.Active = False
        End If

        ' Check if pmbusAddrWarningMsg equals i2cAddress
        Dim pmbusErrorList() As Integer = New Integer() {&H28, &H37, &H61}
        Dim pmbusMin As Integer = &HE
        Dim pmbusMax As Integer = &H77
        Dim pmbusError As Boolean = False
        ' Single-address parts skip the PMBus check and just deactivate its tooltip so it cannot
        ' set WizardError; the I2C equality test above cannot fire for them, since their PMBus
        ' address is 0 and any I2C address that reaches that test is at least 0x0E.
        Select Case GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).PartNumber
            Case "IR38165R1", "IR38365R1"
                pmbusAddrWarningMsg.Active = False
            Case Else
                ' Check range for PMBus address
                If nudPMbusAddress.Value < pmbusMin Then
                    pmbusError = True
                ElseIf nudPMbusAddress.Value > pmbusMax Then
                    pmbusError = True
                ElseIf pmbusErrorList.Contains(nudPMbusAddress.Value) Then
                    pmbusError = True
                Else
                    pmbusError = False
                End If

                If pmbusError = True Then
                    pmbusAddrWarningMsg.SetToolTip(picPMBusAddrWarning, "Valid range for pmbus address is 0E->77 except 28,37,61")
                    picPMBusAddrWarning.Visible = True
                    pmbusAddrWarningMsg.Active = True
                ElseIf nudI2cAddress.Value = nudPMbusAddress.Value Then
                    pmbusAddrWarningMsg.SetToolTip(picPMBusAddrWarning, "I2C address cannot equal to PMBus Address")
                    picPMBusAddrWarning.Visible = True
                    pmbusAddrWarningMsg.Active = True
                Else
                    picPMBusAddrWarning.Visible = False
                    pmbusAddrWarningMsg.Active = False
                End If
        End Select

        Dim voutTolerance As Single = 0.45 ' Value is in volts

        ' Check lblVboot value
        UpdateParameterRangeAndResolution()
        ' Limits are refreshed and values snapped first, so this Vout max is already on the
        ' current grid; it serves as the upper bound of the allowed Vboot voltage.
        Dim lblVboot_value As Single = Convert.ToSingle(nudVoutMax.Value)
        Dim validVbootMin As Single

        ' Grab the part number for validation
        Select Case GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).PartNumber
            ' Minimum Vboot voltage per part family; for a part number in neither list it stays 0.
            Case "IR38163R1", "IR38165R1", "IR38164"
                validVbootMin = 0.8
            Case "IR38363R1", "IR38365R1"
                validVbootMin = 0.7
        End Select
        ' VBoot must not be equal to 1, but cannot set output to 0 through VID
        If nudVboot.Value = 0 Or nudVboot.Value = 1 Or nudVboot.Value = 255 Then
            ' Codes 0, 1 and 255 are rejected outright. Code 254 means 0 V and skips the range
            ' test. Otherwise the voltage shown in lblVboot must lie between the part's minimum
            ' and Vout max; e.g. with a 0.8 V minimum, code 100 at 5 mV gives 0.745 V and warns.
            vbootWarningMsg.SetToolTip(picVbootWarning, "0x00, 0x01 and 0xFF are not allowed. 0V can be set by using the value 0xFE.")
            picVbootWarning.Visible = True
            vbootWarningMsg.Active = True
        ElseIf nudVboot.Value <> 254 AndAlso (CSng(lblVboot.Text) > lblVboot_value Or CSng(lblVboot.Text) < validVbootMin) Then
            vbootWarningMsg.SetToolTip(picVbootWarning, "The range for vboot is " & validVbootMin & " V to " & lblVboot_value & " V")
            picVbootWarning.Visible = True
            vbootWarningMsg.Active = True
        Else
            ' Code 254 also reaches this test, and its 0 V label never exceeds Vout max.
            If (CSng(lblVboot.Text) > CSng(nudVoutMax.Value)) Then
                vbootWarningMsg.SetToolTip(picVbootWarning, "Vboot < Vout Max")
                picVbootWarning.Visible = True
                vbootWarningMsg.Active = True
            Else
                picVbootWarning.Visible = False
                vbootWarningMsg.Active = False
            End If

        End If

        ' Set the default max values based on parts
        Dim ICC_MAX As Integer

        ' Icc max limit in amps by part family; other part numbers leave it at 0, so any nonzero
        ' entry warns.
        Select Case GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).PartNumber
            Case "IR38163R1", "IR38165R1", "IR38164"
                ICC_MAX = 40
            Case "IR38363R1", "IR38365R1"
                ICC_MAX = 18
        End Select

        ' Icc Max
        If nudIccMax.Value > ICC_MAX Then
            iccMaxWarningMsg.SetToolTip(picIccWarning, "Max = " & ICC_MAX & " A")
            picIccWarning.Visible = True
            iccMaxWarningMsg.Active = True
        Else
            picIccWarning.Visible = False
            iccMaxWarningMsg.Active = False
        End If

        ' Max Vout
        If Convert.ToSingle(nudVoutMax.Value) > maxVoutMax Then
            voutMaxWarningMsg.SetToolTip(picVoutMaxWarning, "Max = " & maxVoutMax & " V")
            picVoutMaxWarning.Visible = True
            voutMaxWarningMsg.Active = True
        Else
            picVoutMaxWarning.Visible = False
            voutMaxWarningMsg.Active = False
        End If

        ' Margin High
        If Convert.ToSingle(nudMarginHigh.Value) > maxMarginhigh Then
            ' Margin high must stay at or below the scale maximum and at or above the Vboot
            ' voltage; margin low only has to stay at or below the Vboot voltage.
            marginHighWarningMsg.SetToolTip(picMarginHighWarning, "Max = " & maxMarginhigh & " V")
            picMarginHighWarning.Visible = True
            marginHighWarningMsg.Active = True
        ElseIf Convert.ToSingle(nudMarginHigh.Value) < Convert.ToSingle(lblVboot.Text) Then
            marginHighWarningMsg.SetToolTip(picMarginHighWarning, "Min > Vout(" & Convert.ToSingle(lblVboot.Text) & " V)")
            picMarginHighWarning.Visible = True
            marginHighWarningMsg.Active = True
        Else
            picMarginHighWarning.Visible = False
            marginHighWarningMsg.Active = False
        End If
        ' Margin Low
        If Convert.ToSingle(nudMarginLow.Value) > Convert.ToSingle(lblVboot.Text) Then
            marginLowWarningMsg.SetToolTip(picMarginLowWarning, "Max < Vout(" & Convert.ToSingle(lblVboot.Text) & " V)")
            picMarginLowWarning.Visible = True
            marginLowWarningMsg.Active = True
        Else
            picMarginLowWarning.Visible = False
            marginLowWarningMsg.Active = False
        End If

        'OC Fault Limit
        Select Case GlobalVariables.Board.UserLevel
            ' The MOUNTAIN level types the limit freely and is never flagged; other levels must
            ' have a list entry selected, so a loaded value missing from the list warns.
            Case "MOUNTAIN"
                picIoutOCFaultLimitWarning.Visible = False
                ioutOCFaultLimitMsg.Active = False
            Case Else
                If cboOCPFaultLimit.SelectedIndex = -1 Then
                    picIoutOCFaultLimitWarning.Visible = True
                    ioutOCFaultLimitMsg.SetToolTip(picIoutOCFaultLimitWarning, "Please choose a valid OCP value.")
                    ioutOCFaultLimitMsg.Active = True
                Else
                    picIoutOCFaultLimitWarning.Visible = False
                    ioutOCFaultLimitMsg.Active = False
                End If
        End Select
        ' Check warning error
        If i2cAddrWarningMsg.Active = True Or pmbusAddrWarningMsg.Active = True Or vbootWarningMsg.Active = True Or iccMaxWarningMsg.Active = True Or marginHighWarningMsg.Active = True Or marginLowWarningMsg.Active = True Or voutMaxWarningMsg.Active = True Or ioutOCFaultLimitMsg.Active Then
            ' WizardError is the OR of all eight tooltip Active flags, so any single raised
            ' warning sets it.
            GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).WizardError = True
        Else
            GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).WizardError = False
        End If

    End Sub

    ''' <summary>
    ''' The parameter is typed EventArgs so that one method can serve several controls; the cast to
    ''' KeyPressEventArgs holds because only KeyPress events are routed here, and Enter arrives as
    ''' character 13.
    ''' </summary>
    Private Sub EnterKeyPress(sender As Object, e As EventArgs) Handles nudI2cAddress.KeyPress, nudPMbusAddress.KeyPress, nudMarginLow.KeyPress, nudMarginHigh.KeyPress, nudVoutMax.KeyPress, nudVboot.KeyPress
        Dim myKeyEvent As KeyPressEventArgs = e

        If myKeyEvent.KeyChar = ChrW(Keys.Enter) Then
            CheckWarnings()
        End If
    End Sub

    ''' <summary>
    ''' Runs the same check on focus loss, so no Enter press is needed.
    ''' </summary>
    Private Sub LeaveInputBox() Handles nudI2cAddress.Leave, nudPMbusAddress.Leave, nudMarginLow.Leave, nudMarginHigh.Leave, nudVoutMax.Leave, nudVboot.Leave
        CheckWarnings()
    End Sub
#End Region

#Region "Event Handler"

    ''' <summary>
    ''' Index 0 disables both dependent combos; index 1 enables only cboOperation, index 2 only
    ''' cboENPinBehavior, and index 3 both. Because RestoreSettings sets this index from
    ''' ON_OFF_CONFIG, the enabled state follows the loaded value.
    ''' </summary>
    Private Sub cboStartupCondition_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboStartupCondition.SelectedIndexChanged
        Select Case cboStartupCondition.SelectedIndex
            Case 0
                cboOperation.Enabled = False
                cboENPinBehavior.Enabled = False
            Case 1
                cboOperation.Enabled = True
                cboENPinBehavior.Enabled = False
            Case 2
                cboOperation.Enabled = False
                cboENPinBehavior.Enabled = True
            Case 3
                cboOperation.Enabled = True
                cboENPinBehavior.Enabled = True
        End Select
    End Sub

    ''' <summary>
    ''' Also attached to the 5 mV and 10 mV radio buttons, so the label follows a resolution change.
    ''' Codes 0 and 254 show 0 V; any other code n gives (n + 49) x step, e.g. 100 at 5 mV gives 149
    ''' x 0.005 = 0.745 V, and at 10 mV gives 1.490 V.
    ''' </summary>
    Private Sub nudVboot_ValueChanged(sender As Object, e As EventArgs) Handles nudVboot.ValueChanged
        If rad5mV.Checked Then
            vidResolution = 0.005
        Else
            vidResolution = 0.01 'Volts
        End If

        ' To reflect the fact that the prof file will record 0xFE when using 0v
        Dim voutValue As Single
        If nudVboot.Value <> 0 Then
            If nudVboot.Value = 254 Then
                voutValue = 0
            Else
                voutValue = (nudVboot.Value + 49) * vidResolution
            End If
        Else
            voutValue = 0
        End If

        ' CheckWarnings reads this three-decimal text back with CSng, so its Vboot tests rest on
        ' this label.
        lblVboot.Text = Format(voutValue, "0.000")
        CheckWarnings()
    End Sub

    ''' <summary>
    ''' Rebuilds the slow list from the new fast rate as RestoreSettings does. Clearing the list
    ''' drops its selection, so the slow index is reselected from the buffer instead of keeping the
    ''' user's earlier choice.
    ''' </summary>
    Private Sub cboSlewRateFast_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboSlewRateFast.SelectedIndexChanged
        Dim slewRateListFast() As Integer = New Integer() {10, 15, 20, 25, 30, 35, 40, 45, 50, 55, 60, 65, 70, 80, 85, 90}
        Dim fastSR As Integer = slewRateListFast(cboSlewRateFast.SelectedIndex)

        cboSlewRateSlow.Items.Clear()
        cboSlewRateSlow.Items.Add(Format(fastSR / 2, "#0.0") + " mV/us")
        cboSlewRateSlow.Items.Add(Format(fastSR / 4, "#0.00") + " mV/us")
        cboSlewRateSlow.Items.Add(Format(fastSR / 8, "#0.000") + " mV/us")
        cboSlewRateSlow.Items.Add(Format(fastSR / 16, "#0.000") + " mV/us")

        cboSlewRateSlow.SelectedIndex = UtilityModule.GetBufferValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.SVID_SLEW_RATE_SLOW)
    End Sub

    Private Sub nudAlertDelay_ValueChanged(sender As Object, e As EventArgs) Handles nudAlertDelay.ValueChanged
        ' Shows the delay count scaled by 0.6667, e.g. 3 gives 2.0001, displayed as "2.0".
        lblAlertDelay.Text = Format(nudAlertDelay.Value * 0.6667, "0.0")
    End Sub

    ''' <summary>
    ''' Unchecking resets the offset text to "0", which fires TextChanged and therefore
    ''' UpdateActualAddress; checking only unlocks the panel and does not restore an earlier offset.
    ''' </summary>
    Private Sub chkAddressOffset_CheckedChanged(sender As Object, e As EventArgs) Handles chkAddressOffset.CheckedChanged

        If chkAddressOffset.Checked = True Then
            pnlAddrOffset.Enabled = True
        Else
            txtAddrOffset.Text = "0"
            pnlAddrOffset.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Adds the hex offset to each base address and shows the sum as hex, padded to two digits,
    ''' e.g. base 0x0E with offset "0" gives "0x0E".
    ''' </summary>
    Private Sub UpdateActualAddress()
        lblActualI2CAddr.Text = "0x" & Hex(nudI2cAddress.Value + CByte(UtilityModule.Hex2Int(txtAddrOffset.Text))).PadLeft(2, "0")
        lblActualPMBusAddr.Text = "0x" & Hex(nudPMbusAddress.Value + CByte(UtilityModule.Hex2Int(txtAddrOffset.Text))).PadLeft(2, "0")
    End Sub


    ''' <summary>
    ''' BringToFront keeps the panel above the tab's other controls while it is shown.
    ''' </summary>
    Private Sub radFCCM_MouseEnter(sender As Object, e As EventArgs) Handles radFCCM.MouseEnter
        PicFCCM.Visible = True
        PicFCCM.BringToFront()
    End Sub

    Private Sub radFCCM_MouseLeave(sender As Object, e As EventArgs) Handles radFCCM.MouseLeave
        PicFCCM.Visible = False
    End Sub

    Private Sub radDiodeEmulation_MouseEnter(sender As Object, e As EventArgs) Handles radDiodeEmulation.MouseEnter
        PicDE.Visible = True
        PicDE.BringToFront()
    End Sub

    Private Sub radDiodeEmulation_MouseLeave(sender As Object, e As EventArgs) Handles radDiodeEmulation.MouseLeave
        PicDE.Visible = False
    End Sub

    ' validates user entry
    Private Sub txtAddrOffset_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtAddrOffset.KeyPress

        ' Backspace is always allowed; any other character that isHex rejects is swallowed by
        ' setting Handled.
        If e.KeyChar <> ChrW(Keys.Back) Then
            If isHex(e.KeyChar) = False Then ' Enter only hex numbers in text boxes
                e.Handled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs on every value change, including the one caused by its own SetValue; once the value
    ''' sits on the grid, rounding returns the same value, e.g. 10.3 with step 0.25 becomes 10.25
    ''' and then stays there.
    ''' </summary>
    Private Sub nudTransitionRate_ValueChanged(sender As Object, e As EventArgs) Handles nudTransitionRate.ValueChanged
        If exponentLoaded Then
            SetValue(nudTransitionRate, Math.Round(nudTransitionRate.Value / nudTransitionRate.Increment) * nudTransitionRate.Increment)
        End If
    End Sub

    ''' <summary>
    ''' Snaps a typed or loaded value to the current Vout scale's step before the warnings run; the
    ''' two margin fields below follow the same pattern.
    ''' </summary>
    Private Sub nudVoutMax_ValueChanged(sender As Object, e As EventArgs) Handles nudVoutMax.ValueChanged
        If nudVoutMax.Value Mod (nudVoutMax.Increment) <> 0 Then
            SetValue(nudVoutMax, Math.Round((nudVoutMax.Value) / nudVoutMax.Increment) * nudVoutMax.Increment)
        End If
        CheckWarnings()
    End Sub

    Private Sub nudMarginHigh_ValueChanged(sender As Object, e As EventArgs) Handles nudMarginHigh.ValueChanged
        If nudMarginHigh.Value Mod (nudMarginHigh.Increment) <> 0 Then
            SetValue(nudMarginHigh, Math.Round((nudMarginHigh.Value) / nudMarginHigh.Increment) * nudMarginHigh.Increment)
        End If
        CheckWarnings()
    End Sub

    Private Sub nudMarginLow_ValueChanged(sender As Object, e As EventArgs) Handles nudMarginLow.ValueChanged
        If nudMarginLow.Value Mod (nudMarginLow.Increment) <> 0 Then
            SetValue(nudMarginLow, Math.Round((nudMarginLow.Value) / nudMarginLow.Increment) * nudMarginLow.Increment)
        End If
        CheckWarnings()
    End Sub

    ''' <summary>
    ''' Runs when the control loads, after the constructor. The MOUNTAIN level gets the free numeric
    ''' OCP field and the FCCM panel, and other levels get the OCP list, matching how
    ''' RestoreSettings and CheckWarnings treat the OCP limit.
    ''' </summary>
    Private Sub SvidR1WizardExtendedUC_Load(sender As Object, e As EventArgs) Handles Me.Load
        Select Case GlobalVariables.Board.UserLevel
            Case "MOUNTAIN"
                nudOCPFaultLimit.Visible = True
                cboOCPFaultLimit.Visible = False
                pnlFCCM.Visible = True
            Case Else
                nudOCPFaultLimit.Visible = False
                cboOCPFaultLimit.Visible = True
                pnlFCCM.Visible = False
        End Select
    End Sub

    ''' <summary>
    ''' The error-provider icon stays beside the button while diode emulation is chosen; passing an
    ''' empty message removes it.
    ''' </summary>
    Private Sub radDiodeEmulation_CheckedChanged(sender As Object, e As EventArgs) Handles radDiodeEmulation.CheckedChanged
        If radDiodeEmulation.Checked Then
            epWizard.SetError(radDiodeEmulation, "Operating in AOT mode is not recommended due to inconsistent telemetry and due to possible OCP faults when transitioning from AOT mode to FCCM mode.")
        Else
            epWizard.SetError(radDiodeEmulation, "")
        End If
    End Sub


    ''' <summary>
    ''' Selecting an OCP entry raises or clears the missing-selection warning immediately.
    ''' </summary>
    Private Sub cboOCPFaultLimit_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboOCPFaultLimit.SelectedIndexChanged
        CheckWarnings()
    End Sub
#End Region
End Class
