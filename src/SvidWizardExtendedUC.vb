' Shows and edits the SVID wizard settings of the selected device. RestoreSettings fills the
' controls from the device register buffer, and it first re-reads that buffer over I2C when the
' device is online and reachable. Event handlers then keep the controls consistent as the user
' edits: they snap values to the step chosen by the output-scale and VID-step radio buttons, and
' they rebuild dependent lists such as the slow slew rates. CheckWarnings is the shared validator
' that most edits end in. It shows or hides a warning icon and tooltip for each field and stores
' the combined result in the device's WizardError flag. Part numbers IR38165 and IR38365 hide the
' PMBus address and use a different layout.
Imports System.ComponentModel

Public Class SvidWizardExtendedUC

    ''' <summary>
    ''' Exponent taken from the top five bits of the transition-rate register in RestoreSettings;
    ''' the values 0 to -4 pick the cboResolution entry.
    ''' </summary>
    Dim TransitionExponent As Single
    Dim PicFCCM As New PicSVIDFCCMUC 'FCCM picture class
    Dim PicDE As New PicSVIDDEUC 'Diode Emulation picture class
    ''' <summary>
    ''' Stays False until RestoreSettings has chosen the transition-rate resolution. Until then,
    ''' nudTransitionRate_ValueChanged does not snap the value to a step that is not yet set.
    ''' </summary>
    Dim exponentLoaded As Boolean = False
    ''' <summary>
    ''' Volts per VID code, either 0.005 or 0.01. It is set from the VID step register or the step
    ''' radios, and nudVboot_ValueChanged multiplies by it.
    ''' </summary>
    Dim vidResolution As Single
    Dim maxVout As Single
    ''' <summary>
    ''' Upper limits for Vout max and both margins. UpdateParameterRangeAndResolution sets them
    ''' together and CheckWarnings compares against them.
    ''' </summary>
    Dim maxVoutMax As Single
    Dim maxMarginhigh As Single
    Dim maxMarginLow As Single
    Dim maxOvFaultLimit As Single
    Dim maxPowerGoodOn As Single
    Dim maxPowerGoodOff As Single
    ''' <summary>
    ''' One ToolTip per warning. Besides holding the message, its Active flag is the warning state
    ''' that CheckWarnings ORs together into WizardError.
    ''' </summary>
    Dim i2cAddrWarningMsg As New ToolTip
    Dim pmbusAddrWarningMsg As New ToolTip
    Dim vbootWarningMsg As New ToolTip
    Dim iccMaxWarningMsg As New ToolTip
    Dim voutTrimWarningMsg As New ToolTip
    Dim voutMaxWarningMsg As New ToolTip
    Dim marginHighWarningMsg As New ToolTip
    Dim marginLowWarningMsg As New ToolTip
    ''' <summary>
    ''' Wires shared handlers to groups of controls, then loads the register values with
    ''' RestoreSettings, which may fire those handlers as it sets controls. The FCCM and diode
    ''' emulation pictures are added hidden to the system tab and are shown only on hover.
    ''' </summary>
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        AddHandler rad1.CheckedChanged, AddressOf VoutScaleLoopChange
        AddHandler rad0p5.CheckedChanged, AddressOf VoutScaleLoopChange
        AddHandler rad0p25.CheckedChanged, AddressOf VoutScaleLoopChange
        AddHandler rad0p125.CheckedChanged, AddressOf VoutScaleLoopChange


        ' Pressing Enter in any of these boxes runs CheckWarnings without waiting for focus to
        ' leave.
        AddHandler nudI2cAddress.KeyPress, AddressOf EnterKeyPress
        AddHandler nudPMbusAddress.KeyPress, AddressOf EnterKeyPress
        AddHandler nudVoutMax.KeyPress, AddressOf EnterKeyPress
        AddHandler nudVboot.KeyPress, AddressOf EnterKeyPress
        AddHandler nudIccMax.KeyPress, AddressOf EnterKeyPress
        AddHandler nudMarginHigh.KeyPress, AddressOf EnterKeyPress
        AddHandler nudMarginLow.KeyPress, AddressOf EnterKeyPress


        AddHandler nudI2cAddress.Leave, AddressOf LeaveInputBox
        AddHandler nudPMbusAddress.Leave, AddressOf LeaveInputBox
        AddHandler nudVoutMax.Leave, AddressOf LeaveInputBox
        AddHandler nudIccMax.Leave, AddressOf LeaveInputBox
        AddHandler nudVboot.Leave, AddressOf LeaveInputBox
        AddHandler nudMarginHigh.Leave, AddressOf LeaveInputBox
        AddHandler nudMarginLow.Leave, AddressOf LeaveInputBox

        ' Changing the VID step changes the Vboot voltage, so both step radios reuse the Vboot
        ' handler to recompute lblVboot.
        AddHandler rad5mV.CheckedChanged, AddressOf nudVboot_ValueChanged
        AddHandler rad10mV.CheckedChanged, AddressOf nudVboot_ValueChanged

        ' The displayed actual address is the entered address plus the hex offset, so it is
        ' rebuilt when either of them changes.
        AddHandler nudI2cAddress.ValueChanged, AddressOf UpdateActualAddress
        AddHandler nudPMbusAddress.ValueChanged, AddressOf UpdateActualAddress
        AddHandler txtAddrOffset.TextChanged, AddressOf UpdateActualAddress

        RestoreSettings()

        PicFCCM = New PicSVIDFCCMUC
        tabSystem.Controls.Add(PicFCCM)
        PicFCCM.Location = New Point(100, 35)
        PicFCCM.Visible = False

        PicDE = New PicSVIDDEUC
        tabSystem.Controls.Add(PicDE)
        PicDE.Location = New Point(100, 50)
        PicDE.Visible = False

        ' These two parts have their PMBus address forced to 0 and the box locked.
        If GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).PartNumber = "IR38165" Or GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).PartNumber = "IR38365" Then
            SetValue(nudPMbusAddress, 0)
            nudPMbusAddress.Enabled = False
        End If

    End Sub
    ''' <summary>
    ''' Copies register values into the controls, and the order matters. The VID step is set before
    ''' Vboot so the voltage label uses the right resolution. The scale radio and
    ''' UpdateParameterRangeAndResolution run before the Vout max and margin boxes are filled, so
    ''' their increments already match. A value missing from a combo's mapping leaves that combo's
    ''' selection unchanged.
    ''' </summary>
    Public Sub RestoreSettings()
        Dim rxExp As Single
        Dim rxVout As Single
        Dim rxMarginHigh As Single
        Dim rxMarginLow As Single

        Dim FswString As String
        Dim BinString As String
        Dim index As Integer

        Dim slewRate As Single

        ' Fast slew rates in mV/us, indexed by the SVID_SLEW_RATE_FAST register value. The slow
        ' choices are this rate divided by 2, 4, 8 or 16.
        Dim slewRateArray() As Single = {10, 15, 20, 25, 30, 35,
                                         40, 45, 50, 55, 60,
                                         65, 70, 80, 85, 90}

        ' The register set is re-read only when the device is online and either answered on I2C or
        ' the force flag is set. Otherwise the controls show whatever LocalBuffer already holds.
        If (GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).i2cOK Or UsbCommandModule.ForceI2cPMBusOk) And GlobalVariables.OnlineMode Then

            UsbCommandModule.i2cReadAllRegister()

            ' Copies all 256 entries of the freshly read Buffer into LocalBuffer, which the
            ' exponent step below reads directly.
            For i As Integer = 0 To 255
                GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LocalBuffer(i) = GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Buffer(i)
            Next

        End If

        ' A step select of 1 means 10 mV per VID code; any other value means 5 mV.
        If UtilityModule.GetBufferValue(ManhattanSVIDRegisterList.ManhattanSVID.SVID_VID_STEP_SEL) = 1 Then
            rad10mV.Checked = True
            vidResolution = 0.01
        Else
            rad5mV.Checked = True
            vidResolution = 0.005
        End If

        rxExp = UtilityModule.DecodeLinear11Value(&H29)
        ' Only the four results 1, 0.5, 0.25 and 0.125 check a radio. Any other result leaves the
        ' radios as they were, and if none is checked UpdateParameterRangeAndResolution falls to
        ' its last branch.
        Select Case rxExp
            Case 1
                rad1.Checked = True
            Case 0.5
                rad0p5.Checked = True
            Case 0.25
                rad0p25.Checked = True
            Case 0.125
                rad0p125.Checked = True
        End Select

        SetValue(nudVboot, GetBufferValue(ManhattanSVIDRegisterList.ManhattanSVID.SVID_VBOOT))
        UpdateParameterRangeAndResolution()

        rxVout = DecodeLinear16Value(&H24)
        ' Only the upper bound is clamped: a decoded value above the control's Maximum is set to
        ' the Maximum instead.
        If rxVout > nudVoutMax.Maximum Then
            SetValue(nudVoutMax, nudVoutMax.Maximum)
        Else
            SetValue(nudVoutMax, rxVout)
        End If

        rxMarginHigh = DecodeLinear16Value(&H25)
        If rxMarginHigh > nudMarginHigh.Maximum Then
            SetValue(nudMarginHigh, nudMarginHigh.Maximum)
        Else
            SetValue(nudMarginHigh, rxMarginHigh)
        End If

        rxMarginLow = DecodeLinear16Value(&H26)
        If rxMarginLow > nudMarginLow.Maximum Then
            SetValue(nudMarginLow, nudMarginLow.Maximum)
        Else
            SetValue(nudMarginLow, rxMarginLow)
        End If

        ' The exponent is the top five bits of the transition rate word.
        TransitionExponent = Sbin2Sng(Byte2Bin(CByte("&H" & GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LocalBuffer(ManhattanAddressDict(&H27)))).Substring(0, 5))

        ' The LocalBuffer entry is parsed as a hex byte and turned into a bit string, and its
        ' first five characters go to Sbin2Sng. Results 0, -1, -2, -3 and -4 select indexes 0 to
        ' 4; any other result leaves cboResolution unchanged.
        Select Case TransitionExponent
            Case 0
                cboResolution.SelectedIndex = 0
            Case -1
                cboResolution.SelectedIndex = 1
            Case -2
                cboResolution.SelectedIndex = 2
            Case -3
                cboResolution.SelectedIndex = 3
            Case -4
                cboResolution.SelectedIndex = 4
        End Select
        ' The flag is set before the value is loaded below, so from here on
        ' nudTransitionRate_ValueChanged snaps the value to the chosen increment. For example,
        ' 10.3 with increment 0.25 becomes 10.25.
        exponentLoaded = True


        SetValue(nudTransitionRate, DecodeLinear11Value(&H27))

        ' Both radios are set from the same flag, so exactly one of them ends up checked.
        radFCCM.Checked = UtilityModule.Int2Bln(GetBufferValue(ManhattanSVIDRegisterList.ManhattanSVID.MFR_FCCM))
        radDiodeEmulation.Checked = Not UtilityModule.Int2Bln(GetBufferValue(ManhattanSVIDRegisterList.ManhattanSVID.MFR_FCCM))

        SetValue(nudI2cAddress, GetBufferValue(ManhattanSVIDRegisterList.ManhattanSVID.I2C_ADDRESS))

        ' For IR38165 and IR38365 the PMBus address box and its label are hidden and the value is
        ' held at 0.
        Select Case GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).PartNumber
            Case "IR38165", "IR38365"
                SetValue(nudPMbusAddress, 0.0F)
                nudPMbusAddress.Visible = False
                lblPMBusAddr.Visible = False
            Case Else
                SetValue(nudPMbusAddress, GetBufferValue(ManhattanSVIDRegisterList.ManhattanSVID.PMBUS_ADDRESS))
        End Select

        ' The register holds a disable flag, so a 0 means the offset is in use and the checkbox is
        ' ticked.
        chkAddressOffset.Checked = (UtilityModule.GetBufferValue(ManhattanSVIDRegisterList.ManhattanSVID.I2C_DISABLE_ADDR_OFFSET) = 0)

        If chkAddressOffset.Checked Then
            pnlAddrOffset.Enabled = True
            ' The offset is shown in hex as stored on the device entry. When it is unused, 0 is
            ' written so the address sums below add nothing.
            txtAddrOffset.Text = Hex$(GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).UserInputAddrOffset)
        Else
            txtAddrOffset.Text = "0"
            pnlAddrOffset.Enabled = False
        End If

        ' Switching frequency is matched by text: the decoded value's string must equal a cboFsw
        ' item exactly. With no match, the selection stays as it was.
        FswString = DecodeLinear11Value(&H33).ToString

        For index = 0 To cboFsw.Items.Count - 1
            If cboFsw.Items(index) = FswString Then
                cboFsw.SelectedIndex = index
                Exit For
            End If
        Next

        SetValue(nudTonRise, DecodeLinear11Value(&H61))

        ' The actual address is the I2C address plus the hex offset, shown as at least two hex
        ' digits. For example, 0x40 with offset 3 gives 0x43, and 14 with offset 0 gives E, padded
        ' to 0x0E.
        lblActualI2CAddr.Text = "0x" & Hex(nudI2cAddress.Value + CType(UtilityModule.Hex2Int(txtAddrOffset.Text), Byte)).PadLeft(2, "0"c)

        Select Case GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).PartNumber
            Case "IR38165", "IR38365"
                lblPMBus.Visible = False
                lblPMBusAddr.Visible = False

                ' Hiding the PMBus row leaves a gap, so the actual-address panel shrinks and the
                ' I2C label, box and warning icon move to fixed positions.
                pnlActualAddr.Size = New Size(165, 30)
                lblI2CAddr.Location = New Point(45, 101)
                nudI2cAddress.Location = New Point(117, 97)
                picI2CAddrWarning.Location = New Point(194, 101)

            Case "IR38163", "IR38363"
                lblActualPMBusAddr.Text = "0x" & Hex(nudPMbusAddress.Value + CType(UtilityModule.Hex2Int(txtAddrOffset.Text), Byte)).PadLeft(2, "0"c)

        End Select

        BinString = ""

        ' Eight-character bit string of ON_OFF_CONFIG. The checks below read characters 3, 4, 5
        ' and 7, counted from the left.
        BinString = UtilityModule.Int2Bin(GetBufferValue(ManhattanSVIDRegisterList.ManhattanSVID.ON_OFF_CONFIG), 8)

        If BinString.Substring(3, 1) = "0" Then           '  PU bit = 0 always done
            cboStartupCondition.SelectedIndex = 0
        Else
            ' When character 3 is 1: characters 4 and 5 both set give index 3, only 4 gives index
            ' 1, and only 5 gives index 2. If neither is set, the selection stays unchanged.
            If (BinString.Substring(4, 1) = "1") And (BinString.Substring(5, 1) = "1") Then        ' EN and on/off config
                cboStartupCondition.SelectedIndex = 3
            ElseIf (BinString.Substring(4, 1) = "1") Then                                      'on/off config
                cboStartupCondition.SelectedIndex = 1
            ElseIf (BinString.Substring(5, 1) = "1") Then                                       'EN
                cboStartupCondition.SelectedIndex = 2
            End If
        End If

        If BinString.Substring(7, 1) = "0" Then         ' EN -> Softoff
            cboENPinBehavior.SelectedIndex = 0
        Else                                            ' EN -> Hardoff
            cboENPinBehavior.SelectedIndex = 1
        End If

        ' Only the seven listed OPERATION codes map to an entry; any other code leaves
        ' cboOperation unchanged.
        Select Case GetBufferValue(ManhattanSVIDRegisterList.ManhattanSVID.OPERATION)
            Case 0
                cboOperation.SelectedIndex = 0
            Case &H40
                cboOperation.SelectedIndex = 1
            Case &H80
                cboOperation.SelectedIndex = 2
            Case &H94
                cboOperation.SelectedIndex = 3
            Case &H98
                cboOperation.SelectedIndex = 4
            Case &HA4
                cboOperation.SelectedIndex = 5
            Case &HA8
                cboOperation.SelectedIndex = 6
        End Select


        ' Any nonzero OV response, and likewise any nonzero UV response below, maps to the second
        ' entry.
        If GetBufferValue(ManhattanSVIDRegisterList.ManhattanSVID.VOUT_OV_FAULT_RESPONSE) = 0 Then
            cboOvFaultResponse.SelectedIndex = 0
        Else
            cboOvFaultResponse.SelectedIndex = 1
        End If

        If GetBufferValue(ManhattanSVIDRegisterList.ManhattanSVID.VOUT_UV_FAULT_RESPONSE) = 0 Then
            cboUvFaultResponse.SelectedIndex = 0
        Else
            cboUvFaultResponse.SelectedIndex = 1
        End If


        ' Only 0, 128 and 192 are mapped; any other OT response keeps the current selection.
        Select Case GetBufferValue(ManhattanSVIDRegisterList.ManhattanSVID.OT_FAULT_RESPONSE)

            Case 0
                cboOtFaultResponse.SelectedIndex = 0
            Case 128
                cboOtFaultResponse.SelectedIndex = 1
            Case 192
                cboOtFaultResponse.SelectedIndex = 2

        End Select


        ' &H80 selects entry 0; every other byte, &HB8 included, selects entry 1.
        Select Case CByte(GetBufferValue(ManhattanSVIDRegisterList.ManhattanSVID.IOUT_OC_FAULT_RESPONSE))

            Case &H80
                cboOcFaultResponse.SelectedIndex = 0
            Case &HB8
                cboOcFaultResponse.SelectedIndex = 1
            Case Else
                cboOcFaultResponse.SelectedIndex = 1
        End Select

        SetValue(nudSvidAddress, GetBufferValue(ManhattanSVIDRegisterList.ManhattanSVID.SVID_LOCAL_ADDRESS))
        nudSvidAddress.Enabled = True

        ' The register value is used directly as the condition, so any nonzero value ticks the
        ' box.
        If GetBufferValue(ManhattanSVIDRegisterList.ManhattanSVID.SVID_ALLCALL_ADDR_0E) Then
            chkAllCallE.Checked = True
        Else
            chkAllCallE.Checked = False
        End If

        If GetBufferValue(ManhattanSVIDRegisterList.ManhattanSVID.SVID_ALLCALL_ADDR_0F) Then
            chkAllCallF.Checked = True
        Else
            chkAllCallF.Checked = False
        End If

        SetValue(nudIccMax, GetBufferValue(ManhattanSVIDRegisterList.ManhattanSVID.SVID_ICC_MAX))
        ' Stored values are scaled for display: input power is doubled and temperature is offset
        ' by 64, so a raw temperature of 36 shows as 100.
        SetValue(nudPinMax, GetBufferValue(ManhattanSVIDRegisterList.ManhattanSVID.SVID_PWR_IN_MAX) * 2)
        SetValue(nudTempMax, GetBufferValue(ManhattanSVIDRegisterList.ManhattanSVID.SVID_TEMP_MAX) + 64)
        SetValue(nudAlertDelay, GetBufferValue(ManhattanSVIDRegisterList.ManhattanSVID.SVID_ALERT_DELAY))

        ' The register value is used directly as the combo index, so a value beyond the list
        ' raises an exception.
        cboSlewRateFast.SelectedIndex = GetBufferValue(ManhattanSVIDRegisterList.ManhattanSVID.SVID_SLEW_RATE_FAST)
        slewRate = slewRateArray(cboSlewRateFast.SelectedIndex)

        ' The slow list is rebuilt from the fast rate. For example, index 4 gives 30 mV/us, so the
        ' slow options read 15.0, 7.50, 3.750 and 1.875 mV/us.
        cboSlewRateSlow.Items.Clear()
        cboSlewRateSlow.Items.Add(Format$(slewRate / 2, "#0.0") & " mV/us")
        cboSlewRateSlow.Items.Add(Format$(slewRate / 4, "#0.00") & " mV/us")
        cboSlewRateSlow.Items.Add(Format$(slewRate / 8, "#0.000") & " mV/us")
        cboSlewRateSlow.Items.Add(Format$(slewRate / 16, "#0.000") & " mV/us")

        cboSlewRateSlow.SelectedIndex = GetBufferValue(ManhattanSVIDRegisterList.ManhattanSVID.SVID_SLEW_RATE_SLOW)


    End Sub

    ''' <summary>
    ''' Sets nudTransitionRate's maximum, decimals and increment from the chosen step, then clamps
    ''' or snaps the current value. Each maximum is a whole multiple of its step, so a clamped value
    ''' stays on the grid. The smallest step has about half the range of the others.
    ''' </summary>
    Private Sub cboResolution_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboResolution.SelectedIndexChanged
        Select Case cboResolution.SelectedItem
            Case "1"
                nudTransitionRate.Maximum = 127
                nudTransitionRate.DecimalPlaces = 0
                nudTransitionRate.Increment = 1

            Case "0.5"
                nudTransitionRate.Maximum = 127.5
                nudTransitionRate.DecimalPlaces = 1
                nudTransitionRate.Increment = 0.5

            Case "0.25"
                nudTransitionRate.Maximum = 127.75
                nudTransitionRate.DecimalPlaces = 2
                nudTransitionRate.Increment = 0.25

            Case "0.125"
                nudTransitionRate.Maximum = 127.875
                nudTransitionRate.DecimalPlaces = 3
                nudTransitionRate.Increment = 0.125

            Case "0.0625"
                nudTransitionRate.Maximum = 63.9375
                nudTransitionRate.DecimalPlaces = 4
                nudTransitionRate.Increment = 0.0625

        End Select

        ' A value over the new maximum is clamped; otherwise it is rounded to the nearest step.
        ' For example, 3.3 with step 0.5 gives 6.6, which rounds to 7, giving 3.5.
        If nudTransitionRate.Value > nudTransitionRate.Maximum Then
            SetValue(nudTransitionRate, nudTransitionRate.Maximum)
        Else
            SetValue(nudTransitionRate, Math.Round(nudTransitionRate.Value / nudTransitionRate.Increment) * nudTransitionRate.Increment)
        End If
    End Sub


    ''' <summary>
    ''' Derives the step and maximum of Vout max and both margins from the scale radios. At scale 1
    ''' the step is 5 mV up to 2.555 V, and each halving of the scale doubles both the step and the
    ''' maximum. The last branch covers 0.125 and also the case where no radio is checked.
    ''' </summary>
    Private Sub UpdateParameterRangeAndResolution()


        If rad1.Checked Then
            maxMarginhigh = 2.555
            nudMarginHigh.Increment = 0.005
            nudMarginHigh.DecimalPlaces = 3

            maxMarginLow = 2.555
            nudMarginLow.Increment = 0.005
            nudMarginLow.DecimalPlaces = 3

            maxVoutMax = 2.555
            nudVoutMax.Increment = 0.005
            nudVoutMax.DecimalPlaces = 3

        ElseIf rad0p5.Checked Then
            maxMarginhigh = 5.11
            nudMarginHigh.Increment = 0.01
            nudMarginHigh.DecimalPlaces = 2

            maxMarginLow = 5.11
            nudMarginLow.Increment = 0.01
            nudMarginLow.DecimalPlaces = 2

            maxVoutMax = 5.11
            nudVoutMax.Increment = 0.01
            nudVoutMax.DecimalPlaces = 2
        ElseIf rad0p25.Checked Then

            maxMarginhigh = 10.22
            nudMarginHigh.Increment = 0.02
            nudMarginHigh.DecimalPlaces = 2

            maxMarginLow = 10.22
            nudMarginLow.Increment = 0.02
            nudMarginLow.DecimalPlaces = 2

            maxVoutMax = 10.22
            nudVoutMax.Increment = 0.02
            nudVoutMax.DecimalPlaces = 2
        Else

            maxMarginhigh = 20.44
            nudMarginHigh.Increment = 0.04
            nudMarginHigh.DecimalPlaces = 2

            maxMarginLow = 20.44
            nudMarginLow.Increment = 0.04
            nudMarginLow.DecimalPlaces = 2

            maxVoutMax = 20.44
            nudVoutMax.Increment = 0.04
            nudVoutMax.DecimalPlaces = 2
        End If

        ' Decimal Mod finds values that are off the new grid, and they are rounded to the nearest
        ' step. For example, 1.003 with step 0.005 gives 200.6, which rounds to 201, giving 1.005.
        ' Math.Round on Decimal rounds halves to even.
        If nudVoutMax.Value Mod nudVoutMax.Increment <> 0 Then
            SetValue(nudVoutMax, Math.Round(nudVoutMax.Value / nudVoutMax.Increment) * nudVoutMax.Increment)
        End If

        If nudMarginHigh.Value Mod nudMarginHigh.Increment <> 0 Then
            SetValue(nudMarginHigh, Math.Round(nudMarginHigh.Value / nudMarginHigh.Increment) * nudMarginHigh.Increment)
        End If

        If nudMarginLow.Value Mod nudMarginLow.Increment <> 0 Then
            SetValue(nudMarginLow, Math.Round(nudMarginLow.Value / nudMarginLow.Increment) * nudMarginLow.Increment)
        End If
    End Sub

    ''' <summary>
    ''' Shared handler for the four scale radios. It takes no arguments, which VB allows for event
    ''' handlers through relaxed delegate conversion.
    ''' </summary>
    Private Sub VoutScaleLoopChange()
        UpdateParameterRangeAndResolution()
        CheckWarnings()
    End Sub


    ''' <summary>
    ''' Re-validates every checked field from scratch and updates each warning icon and tooltip,
    ''' without stopping at the first problem. It reapplies the scale-dependent limits first,
    ''' because the Vout max and margin checks read the max fields that
    ''' UpdateParameterRangeAndResolution sets. WizardError ends up as the OR of all seven tooltip
    ''' Active flags.
    ''' </summary>
    Public Sub CheckWarnings()
        Dim maxIcc As Integer
        Dim maxVrm As Single
        Dim minVout As Single

        ' An address must lie in 14..119 (0x0E..0x77) and must not be 0x28, 0x37 or 0x61. For
        ' example, 0x37 fails even though it is inside the range.
        Dim restrictedValue = {&H28, &H37, &H61}
        Dim lowerLimit = 14
        Dim upperLimit = 119
        Dim outsideLimit = False

        If nudI2cAddress.Value < lowerLimit Then
            outsideLimit = True
        ElseIf nudI2cAddress.Value > upperLimit Then
            outsideLimit = True
        ElseIf restrictedValue.Contains(CType(nudI2cAddress.Value, Int32)) Then
            outsideLimit = True
        Else
            outsideLimit = False
        End If

        If outsideLimit Then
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

        Select Case GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).PartNumber
            ' For IR38165 and IR38365 the PMBus warning is switched off so it cannot set
            ' WizardError. The icon's visibility is not changed here.
            Case "IR38165", "IR38365"
                'Not relevant to IR38165
                pmbusAddrWarningMsg.Active = False
            Case Else

                Dim restrictedValue2 = {&H28, &H37, &H61}
                Dim lowerLimit2 = 14
                Dim upperLimit2 = 119
                Dim outsideLimit2 = False

                Select Case GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).PartNumber
                    Case "IR38165", "IR38365"
                        pmbusAddrWarningMsg.Active = False
                    Case Else
                        ' Uses the same range and exclusion rules as the I2C address. The equality
                        ' message also goes on the PMBus icon, so an address clash marks both
                        ' fields.
                        If nudPMbusAddress.Value < lowerLimit2 Then
                            outsideLimit2 = True
                        ElseIf nudPMbusAddress.Value > upperLimit2 Then
                            outsideLimit2 = True
                        ElseIf restrictedValue2.Contains(CType(nudPMbusAddress.Value, Int32)) Then
                            outsideLimit2 = True
                        Else
                            outsideLimit2 = False
                        End If

                        If outsideLimit2 Then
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

        End Select

        UpdateParameterRangeAndResolution()

        maxVrm = nudVoutMax.Value

        ' The minimum boot voltage depends on the part; for any part number not listed, minVout
        ' keeps its default of 0.
        Select Case GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).PartNumber

            Case "IR38163", "IR38165"
                minVout = 0.8
            Case "IR38363", "IR38365"
                minVout = 0.7

        End Select

        ' Codes 0, 1 and 255 are rejected outright, and code 254 (0 V) skips the range check. Any
        ' other code must give a lblVboot voltage between minVout and the Vout max.
        If nudVboot.Value = 0 Or nudVboot.Value = 1 Or nudVboot.Value = 255 Then
            vbootWarningMsg.SetToolTip(picVbootWarning, "0x00, 0x01 and 0xFF are not allowed. 0V can be set by using the value 0xFE.")
            picVbootWarning.Visible = True
            vbootWarningMsg.Active = True
        ElseIf nudVboot.Value <> 254 And (CSng(lblVboot.Text) > maxVrm Or CSng(lblVboot.Text) < minVout) Then
            vbootWarningMsg.SetToolTip(picVbootWarning, "The range for vboot is " & minVout & " V to " & maxVrm & " V")
            picVbootWarning.Visible = True
            vbootWarningMsg.Active = True
        ElseIf CSng(lblVboot.Text) > nudVoutMax.Value Then
            vbootWarningMsg.SetToolTip(picVbootWarning, "Vboot < Vout Max")
            picVbootWarning.Visible = True
            vbootWarningMsg.Active = True
        Else
            picVbootWarning.Visible = False
            vbootWarningMsg.Active = False
        End If


        ' Iccmax limit in amps for each part; for any other part number, maxIcc stays 0.
        Select Case GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).PartNumber

            Case "IR38163", "IR38165"
                maxIcc = 40

            Case "IR38363", "IR38365"
                maxIcc = 18
        End Select

        Select Case True
            Case nudIccMax.Value > maxIcc
                iccMaxWarningMsg.SetToolTip(picIccWarning, "Max = " & maxIcc & " A")
                picIccWarning.Visible = True
                iccMaxWarningMsg.Active = True
            Case Else
                picIccWarning.Visible = False
                iccMaxWarningMsg.Active = False
        End Select
        Select Case True

            Case nudVoutMax.Value > maxVoutMax
                voutMaxWarningMsg.SetToolTip(picVoutMaxWarning, "Max = " & maxVoutMax & " V")
                picVoutMaxWarning.Visible = True
                voutMaxWarningMsg.Active = True

            Case Else
                picVoutMaxWarning.Visible = False
                voutMaxWarningMsg.Active = False
        End Select

        Select Case True
            ' Margin high must neither exceed its scale maximum nor fall below the Vboot voltage
            ' in lblVboot. When both fail, the maximum check decides the message.
            Case nudMarginHigh.Value > maxMarginhigh
                marginHighWarningMsg.SetToolTip(picMarginHighWarning, "Max = " & maxMarginhigh & " V")
                picMarginHighWarning.Visible = True
                marginHighWarningMsg.Active = True
            Case nudMarginHigh.Value < CSng(lblVboot.Text)
                marginHighWarningMsg.SetToolTip(picMarginHighWarning, "Min > Vout(" & CSng(lblVboot.Text) & " V)")
                picMarginHighWarning.Visible = True
                marginHighWarningMsg.Active = True
            Case Else
                picMarginHighWarning.Visible = False
                marginHighWarningMsg.Active = False
        End Select

        Select Case True
            ' Margin low must not be above the Vboot voltage.
            Case nudMarginLow.Value > CSng(lblVboot.Text)

                marginLowWarningMsg.SetToolTip(picMarginLowWarning, "Max < Vout(" & CSng(lblVboot.Text) & " V)")
                picMarginLowWarning.Visible = True
                marginLowWarningMsg.Active = True
            Case Else
                picMarginLowWarning.Visible = False
                marginLowWarningMsg.Active = False
        End Select

        If (i2cAddrWarningMsg.Active Or pmbusAddrWarningMsg.Active Or vbootWarningMsg.Active Or marginHighWarningMsg.Active Or marginLowWarningMsg.Active Or iccMaxWarningMsg.Active Or voutMaxWarningMsg.Active) Then
            GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).WizardError = True
        Else
            GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).WizardError = False
        End If

    End Sub

    ''' <summary>
    ''' The argument is cast to KeyPressEventArgs because the parameter is declared as EventArgs;
    ''' only the Enter key triggers validation.
    ''' </summary>
    Private Sub EnterKeyPress(sender As Object, e As EventArgs) Handles nudI2cAddress.KeyPress, nudPMbusAddress.KeyPress, nudMarginLow.KeyPress, nudMarginHigh.KeyPress, nudVoutMax.KeyPress, nudVboot.KeyPress

        Dim e2 = CType(e, KeyPressEventArgs)

        If e2.KeyChar = ChrW(Keys.Enter) Then
            CheckWarnings()
        End If

    End Sub

    ''' <summary>
    ''' Leaving any listed box validates everything, so a typed value is checked even without
    ''' pressing Enter.
    ''' </summary>
    Private Sub LeaveInputBox() Handles nudI2cAddress.Leave, nudPMbusAddress.Leave, nudMarginLow.Leave, nudMarginHigh.Leave, nudVoutMax.Leave, nudVboot.Leave
        CheckWarnings()
    End Sub


    ''' <summary>
    ''' Enables only the controls the chosen startup mode uses: the OPERATION combo for modes 1 and
    ''' 3, and the EN pin combo for modes 2 and 3.
    ''' </summary>
    Private Sub cboStartupCondition_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboStartupCondition.SelectedIndexChanged
        Select Case cboStartupCondition.SelectedIndex
            Case 0      'Start when power present
                cboOperation.Enabled = False
                cboENPinBehavior.Enabled = False

            Case 1      'Respond to Operation on/off only
                cboOperation.Enabled = True
                cboENPinBehavior.Enabled = False

            Case 2      'Respond to EN pin only
                cboOperation.Enabled = False
                cboENPinBehavior.Enabled = True

            Case 3      'Respond to Operation on/off AND EN pin
                cboOperation.Enabled = True
                cboENPinBehavior.Enabled = True
        End Select

    End Sub

    ''' <summary>
    ''' Turns the Vboot code into volts for lblVboot, which CheckWarnings later parses back with
    ''' CSng. Codes 0 and 254 give 0 V. Any other code has 49 added and is multiplied by the VID
    ''' step, so code 100 gives 0.745 V at 5 mV and 1.490 V at 10 mV.
    ''' </summary>
    Private Sub nudVboot_ValueChanged(sender As Object, e As EventArgs) Handles nudVboot.ValueChanged
        Dim vBootCalc As Single

        ' The step is read from the radios again because the step radios also route to this
        ' handler when they change.
        If rad5mV.Checked = True Then
            vidResolution = 0.005
        Else
            vidResolution = 0.01
        End If

        If nudVboot.Value <> 0 Then
            If nudVboot.Value = 254 Then
                vBootCalc = 0 'Converts the SVID value of 254 to true 0.
            Else
                vBootCalc = CType(nudVboot.Value + 49, Single) * vidResolution
            End If

        Else
            vBootCalc = 0
        End If

        lblVboot.Text = Format$(vBootCalc, "0.000")

        CheckWarnings()
    End Sub

    ''' <summary>
    ''' Rebuilds the four slow slew options from the new fast rate, then reselects the slow index
    ''' stored in the register. Whenever the fast rate changes, any slow choice made in the combo is
    ''' replaced by the stored one.
    ''' </summary>
    Private Sub cboSlewRateFast_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboSlewRateFast.SelectedIndexChanged
        Dim baseSlewRate As Integer

        Dim slewRateArray() As Integer = {10, 15, 20, 25, 30, 35,
                                         40, 45, 50, 55, 60,
                                         65, 70, 80, 85, 90}

        baseSlewRate = slewRateArray(cboSlewRateFast.SelectedIndex)

        cboSlewRateSlow.Items.Clear()
        cboSlewRateSlow.Items.Add(Format$(baseSlewRate / 2, "#0.0") & " mV/us")
        cboSlewRateSlow.Items.Add(Format$(baseSlewRate / 4, "#0.00") & " mV/us")
        cboSlewRateSlow.Items.Add(Format$(baseSlewRate / 8, "#0.000") & " mV/us")
        cboSlewRateSlow.Items.Add(Format$(baseSlewRate / 16, "#0.000") & " mV/us")

        cboSlewRateSlow.SelectedIndex = GetBufferValue(ManhattanSVIDRegisterList.ManhattanSVID.SVID_SLEW_RATE_SLOW)
    End Sub

    ''' <summary>
    ''' Each alert delay unit is shown as 0.6667 in the label; a value of 3 gives 2.0001, displayed
    ''' as 2.0.
    ''' </summary>
    Private Sub nudAlertDelay_ValueChanged(sender As Object, e As EventArgs) Handles nudAlertDelay.ValueChanged
        lblAlertDelay.Text = Format$(nudAlertDelay.Value * 0.6667, "0.0")
    End Sub

    ''' <summary>
    ''' Unticking writes 0 to the offset; if the text changes, UpdateActualAddress also refreshes
    ''' both actual addresses.
    ''' </summary>
    Private Sub chkAddressOffset_CheckedChanged(sender As Object, e As EventArgs) Handles chkAddressOffset.CheckedChanged

        If chkAddressOffset.Checked Then
            pnlAddrOffset.Enabled = True
        Else
            txtAddrOffset.Text = "0"
            pnlAddrOffset.Enabled = False

        End If

    End Sub
    ''' <summary>
    ''' Adds the hex offset to both entered addresses. The offset is converted to Byte, so a value
    ''' above 255 raises an overflow exception.
    ''' </summary>
    Private Sub UpdateActualAddress()

        lblActualI2CAddr.Text = "0x" & Hex(nudI2cAddress.Value + CType(UtilityModule.Hex2Int(txtAddrOffset.Text), Byte)).PadLeft(2, "0"c)
        lblActualPMBusAddr.Text = "0x" & Hex(nudPMbusAddress.Value + CType(UtilityModule.Hex2Int(txtAddrOffset.Text), Byte)).PadLeft(2, "0"c)

    End Sub

    ''' <summary>
    ''' The diagram for each mode is shown in front of other controls only while the mouse is over
    ''' its radio.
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

    ''' <summary>
    ''' Only backspace and characters that isHex accepts reach the box; anything else is marked
    ''' handled and dropped.
    ''' </summary>
    Private Sub txtAddrOffset_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtAddrOffset.KeyPress
        If e.KeyChar <> ChrW(Keys.Back) Then
            If UtilityModule.isHex(e.KeyChar) Then

            Else
                e.Handled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Snaps typed or spun values to the increment; for example, 1.3 with step 0.125 gives 10.4,
    ''' which rounds to 10, giving 1.25. This is skipped until RestoreSettings has loaded the
    ''' exponent.
    ''' </summary>
    Private Sub nudTransitionRate_ValueChanged(sender As Object, e As EventArgs) Handles nudTransitionRate.ValueChanged
        If exponentLoaded Then
            SetValue(nudTransitionRate, Math.Round(nudTransitionRate.Value / nudTransitionRate.Increment) * nudTransitionRate.Increment)
        End If
    End Sub

    ''' <summary>
    ''' Applies the same snapping as UpdateParameterRangeAndResolution to direct edits, then
    ''' validates.
    ''' </summary>
    Private Sub nudVoutMax_ValueChanged(sender As Object, e As EventArgs) Handles nudVoutMax.ValueChanged
        If nudVoutMax.Value Mod nudVoutMax.Increment <> 0 Then
            SetValue(nudVoutMax, Math.Round(nudVoutMax.Value / nudVoutMax.Increment) * nudVoutMax.Increment)
        End If

        CheckWarnings()
    End Sub

    ''' <summary>
    ''' Snaps margin high to its step, then revalidates all fields.
    ''' </summary>
    Private Sub nudMarginHigh_ValueChanged(sender As Object, e As EventArgs) Handles nudMarginHigh.ValueChanged
        If nudMarginHigh.Value Mod nudMarginHigh.Increment <> 0 Then
            SetValue(nudMarginHigh, Math.Round(nudMarginHigh.Value / nudMarginHigh.Increment) * nudMarginHigh.Increment)
        End If
        CheckWarnings()

    End Sub

    ''' <summary>
    ''' Snaps margin low to its step, then revalidates all fields.
    ''' </summary>
    Private Sub nudMarginLow_ValueChanged(sender As Object, e As EventArgs) Handles nudMarginLow.ValueChanged

        If nudMarginLow.Value Mod nudMarginLow.Increment <> 0 Then
            SetValue(nudMarginLow, Math.Round(nudMarginLow.Value / nudMarginLow.Increment) * nudMarginLow.Increment)
        End If
        CheckWarnings()
    End Sub

    ''' <summary>
    ''' The FCCM panel is shown only when the board user level equals MOUNTAIN exactly.
    ''' </summary>
    Private Sub SvidWizardExtendedUC_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If GlobalVariables.Board.UserLevel = "MOUNTAIN" Then
            pnlFCCM.Visible = True
        Else
            pnlFCCM.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Checking diode emulation attaches the advisory error icon and message to the radio; setting
    ''' an empty string removes it again.
    ''' </summary>
    Private Sub radDiodeEmulation_CheckedChanged(sender As Object, e As EventArgs) Handles radDiodeEmulation.CheckedChanged
        If radDiodeEmulation.Checked Then
            epWizard.SetError(radDiodeEmulation, "Operating in AOT mode is not recommended due to inconsistent telemetry and due to possible OCP faults when transitioning from AOT mode to FCCM mode.")
        Else
            epWizard.SetError(radDiodeEmulation, "")
        End If
    End Sub

End Class
