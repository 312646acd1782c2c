' R1 version of PvidWizardExtendedUC.RestoreAndWarnings.vb: the same restore, range, warning and display logic on
' the ManhattanSVIDR1 register list and the R1 part numbers.
Partial Public Class PvidR1WizardExtendedUC
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Fills every wizard control from the device's register bytes. When the device is online, it
    ''' first reads the device into LocalBuffer; otherwise it uses whatever LocalBuffer already
    ''' holds. The step order matters: later steps read controls, ranges and shared fields that
    ''' earlier steps set.
    ''' </summary>
    Public Sub RestoreSettings()
        ' Any exception ends the restore with a message, leaving the controls updated only up
        ' to the step that failed.
        Try

            Dim VoutMax As Single
            Dim VoutMargin_High As Single
            Dim VoutMargin_Low As Single

            ' A device read happens only in online mode, and only when the I2C link is OK or
            ' forced. After the read, all 256 entries (indices 0 through 255) of Buffer are copied
            ' into LocalBuffer, so every decode below works from LocalBuffer.
            If ((Device(SelectedDeviceIndex).i2cOK Or ForceI2cPMBusOK) And OnlineMode) Then
                Call i2cReadAllRegister()
                For ii_ = 0 To 255 Step 1
                    Device(SelectedDeviceIndex).LocalBuffer(ii_) = Device(SelectedDeviceIndex).Buffer(ii_)
                Next
            End If

            '****************************************************************'
            '*  Reconstruct data from LocalBuffer for Restore Setting Option*'
            '**************************************************************'
            If (GetBufferValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.SVID_VID_STEP_SEL) = 1) Then
                ' The radio is set before nudVboot changes because nudVboot_ValueChanged picks
                ' vidResolution from rad5mV. A field value of 1 means 10 mV steps; any other value
                ' means 5 mV.
                rad10mV.Checked = True
                vidResolution = 0.01
            Else
                rad5mV.Checked = True
                vidResolution = 0.005
            End If
            ' Raises nudVboot_ValueChanged if the value changes, which converts the code to
            ' lblVboot's text and runs CheckWarnings.
            SetValue(nudVboot, GetBufferValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.SVID_VBOOT))
            ' update the resolution and the range
            UpdateParameterRangeAndResolution()
            ' *************************************************************************
            ' Get VOUT_SCALE_LOOP
            ' *************************************************************************

            Dim VoutScaleLoop As Single = DecodeLinear11Value(41)
            ' This is an exact Single comparison. 1, 0.5, 0.25 and 0.125 are exact in binary, so
            ' matching decodes hit. Any other decoded value leaves the scale radios as they were.
            Select Case VoutScaleLoop
                Case Is = 1
                    rad1.Checked = True
                Case Is = 0.5
                    rad0p5.Checked = True
                Case Is = 0.25
                    rad0p25.Checked = True
                Case Is = 0.125
                    rad0p125.Checked = True
            End Select
            ' Runs again now that the scale radio reflects the device, so the limits and steps
            ' match before the Vout values are loaded.
            UpdateParameterRangeAndResolution()

            ' Only the upper bound is clamped, against the control's own Maximum. A decoded value
            ' above it is shown as that Maximum instead of being passed through.
            VoutMax = DecodeLinear16Value(36)
            If (VoutMax > nudVoutMax.Maximum) Then
                SetValue(nudVoutMax, nudVoutMax.Maximum)
            Else
                SetValue(nudVoutMax, VoutMax)
            End If

            ' Margin high and margin low below follow the same pattern: decode, clamp to the
            ' control's Maximum, then set.
            VoutMargin_High = DecodeLinear16Value(37)
            If (VoutMargin_High > nudMarginHigh.Maximum) Then
                SetValue(nudMarginHigh, nudMarginHigh.Maximum)
            Else
                SetValue(nudMarginHigh, VoutMargin_High)
            End If

            VoutMargin_Low = DecodeLinear16Value(38)
            If (VoutMargin_Low > nudMarginLow.Maximum) Then
                SetValue(nudMarginLow, nudMarginLow.Maximum)
            Else
                SetValue(nudMarginLow, VoutMargin_Low)
            End If

            ' Exponent 0..-4 selects index 0..4, the same order cboResolution_SelectedIndexChanged
            ' uses for steps 1 down to 0.0625. Any other exponent leaves the selection as it was.
            ' The exponent is the top five bits of the transition rate word.
            TransitionExponent = Sbin2Sng(Byte2Bin(CByte("&H" & Device(SelectedDeviceIndex).LocalBuffer(ManhattanAddressDict(39)))).Substring(0, 5))
            ' Index order matches the steps in cboResolution_SelectedIndexChanged: exponent -3
            ' selects index 3, which is 0.125 steps. An exponent outside 0 to -4 leaves the
            ' selection unchanged.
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
            ' The flag is set only after the exponent has been applied to cboResolution.
            exponentLoaded = True
            ' *************************************************************************
            ' Get VOUT_TRANSITION_RATE
            ' *************************************************************************
            SetValue(nudTransitionRate, DecodeLinear11Value(39))

            '*********      VOUT_DELAY


            rad2p5Delay.Checked = Not Int2Bln(GetBufferValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.VBOOT_PVID_DELAY_SEL))
            ' The two delay radios split on one field: zero checks rad2p5Delay, and any non-zero
            ' value checks rad0Delay.
            rad0Delay.Checked = GetBufferValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.VBOOT_PVID_DELAY_SEL)


            ' *************************************************************************
            ' Get MFR_FCCM
            ' *************************************************************************
            radFCCM.Checked = Int2Bln(GetBufferValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.MFR_FCCM))
            ' A non-zero MFR_FCCM field selects FCCM; zero selects diode emulation.
            radDiodeEmulation.Checked = Not Int2Bln(GetBufferValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.MFR_FCCM))


            ' *************************************************************************
            ' Get i2CAddress
            ' *************************************************************************
            SetValue(nudI2cAddress, GetBufferValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.I2C_ADDRESS))


            ' *************************************************************************
            ' Get PMBUS_ADDRESS
            ' *************************************************************************

            Select Case Device(SelectedDeviceIndex).PartNumber
                ' IR38265R1 has no separate PMBus address here. The value is forced to 0 and its
                ' input and caption are hidden, so CheckWarnings skips the PMBus address checks
                ' for this part.
                Case "IR38265R1"

                    SetValue(nudPMbusAddress, 0)
                    nudPMbusAddress.Visible = False
                    lblPMBusAddr.Visible = False
                Case Else
                    SetValue(nudPMbusAddress, GetBufferValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.PMBUS_ADDRESS))

            End Select

            ' The device field disables the offset, so the box is checked when the field is 0. A
            ' field of 1 unchecks it and zeroes the offset text.
            chkAddressOffset.Checked = (GetBufferValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.I2C_DISABLE_ADDR_OFFSET) = 0)

            If chkAddressOffset.Checked Then
                pnlAddrOffset.Enabled = True
                ' The offset is shown as hex text. The address labels below parse it back with
                ' Hex2Int, so it must stay valid hex.
                txtAddrOffset.Text = Hex(Device(SelectedDeviceIndex).UserInputAddrOffset)
            Else
                txtAddrOffset.Text = "0"
                pnlAddrOffset.Enabled = False
            End If
            ' *************************************************************************
            ' Get Frequency
            ' *************************************************************************
            Dim fsw_str = DecodeLinear11Value(51).ToString
            ' The decoded frequency is turned into text and matched exactly against each item's
            ' text. The first match is selected. If nothing matches, for example a value with a
            ' fraction the list lacks, the previous selection stays.
            For i = 0 To cboFsw.Items.Count - 1

                If cboFsw.Items(i) = fsw_str Then
                    cboFsw.SelectedIndex = i
                    Exit For
                End If
            Next

            'Update the current device i2cAddress and PMBusAddress
            lblActualI2CAddr.Text = "0x" & Hex(nudI2cAddress.Value + CByte(Hex2Int(txtAddrOffset.Text))).PadLeft(2, "0"c)

            ' The I2C label above adds the parsed offset to the base address and pads it to two
            ' hex digits. Address 14 with offset "0" gives "E", shown as "0x0E".
            Select Case Device(SelectedDeviceIndex).PartNumber

                Case "IR38265R1"
                    lblPMBus.Visible = False
                    lblActualPMBusAddr.Visible = False
                    ' With the PMBus row hidden, the actual-address panel shrinks and the
                    ' frequency label, box and unit move up into the freed space.
                    pnlActualAddr.Size = New Size(165, 30)
                    lblFsw.Location = New Point(9, 163)
                    cboFsw.Location = New Point(115, 160)
                    lblFswUnit.Location = New Point(183, 163)

                Case Else
                    ' Uses the same sum as the I2C label: PMBus address 16 plus offset "A" gives
                    ' 26, shown as "0x1A".
                    lblActualPMBusAddr.Text = "0x" & Hex(nudPMbusAddress.Value + CByte(Hex2Int(txtAddrOffset.Text))).PadLeft(2, "0"c)

            End Select


            ' One field drives both radios: non-zero selects PVID-driven Vout, and zero selects
            ' PMBus-driven Vout.
            radPMBusVout.Checked = Not Int2Bln(GetBufferValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.SVID_PVID_MODE))
            radPvidVout.Checked = Int2Bln(GetBufferValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.SVID_PVID_MODE))
            Dim strOnOffConfig As String = ""

            ' Note: PLEASE ENSURE THIS ORDER OF EXECUTION AS BLOCKS OF CODE ARE INTERDEPENDENT.
            strOnOffConfig = Int2Bin(GetBufferValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.ON_OFF_CONFIG), 8)
            ' Reads characters of the 8-character bit string by position. A "0" at position 3
            ' selects index 0, whatever positions 4 and 5 hold. Both 4 and 5 being "1" must be
            ' tested before either alone, or that case would fall into index 1. If position 3 is
            ' "1" and 4 and 5 are both "0", no index is chosen.
            If strOnOffConfig.Substring(3, 1) = "0" Then
                cboStartupCondition.SelectedIndex = 0

            ElseIf (strOnOffConfig.Substring(4, 1) = "1" And strOnOffConfig.Substring(5, 1) = "1") Then
                cboStartupCondition.SelectedIndex = 3
            ElseIf strOnOffConfig.Substring(4, 1) = "1" Then
                cboStartupCondition.SelectedIndex = 1
            ElseIf strOnOffConfig.Substring(5, 1) = "1" Then
                cboStartupCondition.SelectedIndex = 2
            End If

            ' The last character alone picks the EN pin behaviour: "0" gives index 0, and "1"
            ' gives index 1.
            If strOnOffConfig.Substring(7, 1) = "0" Then
                cboENPinBehavior.SelectedIndex = 0

            Else
                cboENPinBehavior.SelectedIndex = 1
            End If


            ' *************************************************************************
            ' GLOBAL ENABLE
            ' *************************************************************************

            Select Case GetBufferValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.OPERATION)

                ' Seven exact OPERATION byte values map to indices 0 through 6 in order. Any other
                ' value leaves cboOperation as it was.
                Case Is = 0
                    cboOperation.SelectedIndex = 0

                Case Is = 64
                    cboOperation.SelectedIndex = 1
                Case Is = 128
                    cboOperation.SelectedIndex = 2

                Case Is = 148

                    cboOperation.SelectedIndex = 3

                Case Is = 152
                    cboOperation.SelectedIndex = 4

                Case Is = 164
                    cboOperation.SelectedIndex = 5
                Case Is = 168
                    cboOperation.SelectedIndex = 6
            End Select

            If Device(SelectedDeviceIndex).PartNumber = "IR38263R1" Then

                ' The first item's text is replaced rather than added, so repeated restores never
                ' stack extra items. The list must already hold at least one item.
                cboOvFaultResponse.Items.RemoveAt(0)
                cboOvFaultResponse.Items.Insert(0, "Non-Latching")

            Else
                cboOvFaultResponse.Items.RemoveAt(0)
                cboOvFaultResponse.Items.Insert(0, "Ignore")

            End If

            ' OV and UV responses are read as zero or not: zero selects index 0, and any other
            ' value selects index 1.
            If GetBufferValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.VOUT_OV_FAULT_RESPONSE) = 0 Then
                cboOvFaultResponse.SelectedIndex = 0
            Else
                cboOvFaultResponse.SelectedIndex = 1
            End If

            If GetBufferValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.VOUT_UV_FAULT_RESPONSE) = 0 Then
                cboUvFaultResponse.SelectedIndex = 0
            Else
                cboUvFaultResponse.SelectedIndex = 1
            End If


            ' Only 0, 128 and 192 map, to indices 0 to 2. Other values leave cboOtFaultResponse
            ' unchanged.
            Select Case GetBufferValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.OT_FAULT_RESPONSE)


                Case Is = 0
                    cboOtFaultResponse.SelectedIndex = 0
                Case Is = 128
                    cboOtFaultResponse.SelectedIndex = 1
                Case Is = 192
                    cboOtFaultResponse.SelectedIndex = 2
            End Select

            ' 128 selects index 0, and every other value selects index 1. A value above 255 makes
            ' CByte throw, which ends the restore through the Catch below.
            Select Case CByte(GetBufferValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.IOUT_OC_FAULT_RESPONSE))
                Case Is = 128
                    cboOcFaultResponse.SelectedIndex = 0
                Case Is = 184
                    cboOcFaultResponse.SelectedIndex = 1
                Case Else
                    cboOcFaultResponse.SelectedIndex = 1
            End Select

            ' The PVID controls take the raw codes. Each control's ValueChanged handler turns the
            ' code into volts for its label.
            SetValue(nudPvidVoltage0, GetBufferValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.PVID_V0))
            SetValue(nudPvidVoltage1, GetBufferValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.PVID_V1))
            SetValue(nudPvidVoltage2, GetBufferValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.PVID_V2))
            SetValue(nudPvidVoltage3, GetBufferValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.PVID_V3))
            SetValue(nudPvidVoltage4, GetBufferValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.PVID_V4))
            SetValue(nudPvidVoltage5, GetBufferValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.PVID_V5))
            SetValue(nudPvidVoltage6, GetBufferValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.PVID_V6))
            SetValue(nudPvidVoltage7, GetBufferValue(ManhattanSVIDR1RegisterList.ManhattanSVIDR1.PVID_V7))

        Catch ex As Exception
            ' The controls already updated before the failing step keep their new values.
            MsgBox("Restoring the settings failed: " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Sets the transition-rate range for the step size. Indices 0 to 3 allow 127 plus all but one
    ''' step: for index 3 that is 127 + 7 × 0.125 = 127.875. Index 4 caps at 63.9375, which is 1023
    ''' steps of 0.0625.
    ''' </summary>
    Private Sub cboResolution_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboResolution.SelectedIndexChanged
        Select Case cboResolution.SelectedIndex
            Case 0
                nudTransitionRate.Maximum = 127D
                nudTransitionRate.Increment = 1D
            Case 1
                nudTransitionRate.Maximum = 127.5D
                nudTransitionRate.Increment = 0.5D
            Case 2
                nudTransitionRate.Maximum = 127.75D
                nudTransitionRate.Increment = 0.25D
            Case 3
                nudTransitionRate.Maximum = 127.875D
                nudTransitionRate.Increment = 0.125D
            Case 4
                nudTransitionRate.Maximum = 63.9375D
                nudTransitionRate.Increment = 0.0625D
        End Select
    End Sub

    ''' <summary>
    ''' Sets the Vout limits used by CheckWarnings and the controls' steps from the VOUT_SCALE_LOOP
    ''' radio. Each halving of the scale doubles both: 1 gives 2.555 V in 0.005 V steps, 0.5 gives
    ''' 5.11 V in 0.01 V steps, and so on. Current values are then snapped to the new step.
    ''' </summary>
    Private Sub UpdateParameterRangeAndResolution()

        If (rad1.Checked = True) Then

            maxMarginhigh = 2.555F
            nudMarginHigh.Increment = 0.005D
            nudMarginHigh.DecimalPlaces = 3

            maxMarginLow = 2.555F
            nudMarginLow.Increment = 0.005D
            nudMarginLow.DecimalPlaces = 3

            maxVoutMax = 2.555F
            nudVoutMax.Increment = 0.005D
            nudVoutMax.DecimalPlaces = 3


        ElseIf (rad0p5.Checked = True) Then


            maxMarginhigh = 5.11F
            nudMarginHigh.Increment = 0.01D
            nudMarginHigh.DecimalPlaces = 2

            maxMarginLow = 5.11F
            nudMarginLow.Increment = 0.01D
            nudMarginLow.DecimalPlaces = 2

            maxVoutMax = 5.11F
            nudVoutMax.Increment = 0.01D
            nudVoutMax.DecimalPlaces = 2


        ElseIf (rad0p25.Checked = True) Then

            maxMarginhigh = 10.22F
            nudMarginHigh.Increment = 0.02D
            nudMarginHigh.DecimalPlaces = 2

            maxMarginLow = 10.22F
            nudMarginLow.Increment = 0.02D
            nudMarginLow.DecimalPlaces = 2

            maxVoutMax = 10.22F
            nudVoutMax.Increment = 0.02D
            nudVoutMax.DecimalPlaces = 2

        Else


            ' This branch is reached when rad0p125 is checked, and also when none of the other
            ' three scale radios is.
            maxMarginhigh = 20.44F
            nudMarginHigh.Increment = 0.04D
            nudMarginHigh.DecimalPlaces = 2

            maxMarginLow = 20.44F
            nudMarginLow.Increment = 0.04D
            nudMarginLow.DecimalPlaces = 2

            maxVoutMax = 20.44F
            nudVoutMax.Increment = 0.04D
            nudVoutMax.DecimalPlaces = 2

        End If
        ' ''''''''''''''''''''
        ' make sure the resolution in line with the increment
        ' ''''''''''''''''''''''''''''''''''''''''''''''''''''
        If (nudVoutMax.Value Mod nudVoutMax.Increment <> 0) Then
            ' Rounds to the nearest whole number of steps. With step 0.02, a value of 1.237 gives
            ' 61.85 steps, rounded to 62, so the value becomes 1.24. A value already on a step is
            ' left alone.
            SetValue(nudVoutMax, CSng(Math.Round(nudVoutMax.Value / nudVoutMax.Increment) * nudVoutMax.Increment))
        End If

        If (nudMarginHigh.Value Mod nudMarginHigh.Increment <> 0) Then
            SetValue(nudMarginHigh, CSng(Math.Round(nudMarginHigh.Value / nudMarginHigh.Increment) * nudMarginHigh.Increment))
        End If

        If (nudMarginLow.Value Mod nudMarginLow.Increment <> 0) Then
            SetValue(nudMarginLow, CSng(Math.Round(nudMarginLow.Value / nudMarginLow.Increment) * nudMarginLow.Increment))
        End If
    End Sub

    ''' <summary>
    ''' Refreshes limits before warnings so the checks compare against the newly selected scale.
    ''' </summary>
    Private Sub VoutScaleLoopChange()

        UpdateParameterRangeAndResolution()
        CheckWarnings()

    End Sub

    ''' <summary>
    ''' Re-evaluates every input and shows or hides each warning picture and tooltip. Its result is
    ''' WizardError, the OR of ten tooltips' Active flags, which other code can read.
    ''' </summary>
    Public Sub CheckWarnings()

        '----------------------------------------
        '- Pop up a warning for user to allow them to know and set the value uner the range.
        '----------------------------------------

        Dim InvalidVbootCodes() As Integer = {0, 1, 255}
        ' 14..119 is 0E->77 in hex, and 40, 55, 97 are hex 28, 37, 61, matching the tooltip text.
        Dim InvalidI2CAddrs() As Integer = {40, 55, 97}
        ' I2C and PMBus addresses each must be from 14 to 119, must not be 40, 55 or 97, and must
        ' not equal each other.
        Dim MinI2CAllowed As Integer = 14
        Dim MaxI2CAllowed As Integer = 119
        Dim i2cOutOfRange As Boolean = False

        If (nudI2cAddress.Value < MinI2CAllowed) Then 'Invalid range.
            i2cOutOfRange = True
        ElseIf (nudI2cAddress.Value > MaxI2CAllowed) Then 'Invalid range
            i2cOutOfRange = True
        Else
            i2cOutOfRange = False
        End If

        ' The excluded addresses are checked after the range test so they override an in-range
        ' result.
        If (InvalidI2CAddrs.Contains(CInt(nudI2cAddress.Value))) Then
            i2cOutOfRange = True
        End If

        ' The out-of-range message takes priority. The equal-address message shows only when the
        ' address is otherwise valid.
        If (i2cOutOfRange = True) Then
            i2cAddrWarningMsg.SetToolTip(picI2CAddrWarning, "Valid range for I2C address is 0E->77 except 28,37,61")
            picI2CAddrWarning.Visible = True
            i2cAddrWarningMsg.Active = True
        ElseIf (nudI2cAddress.Value = nudPMbusAddress.Value) Then
            i2cAddrWarningMsg.SetToolTip(picI2CAddrWarning, "I2C address cannot equal to PMBus Address")
            picI2CAddrWarning.Visible = True    'Show the warning for dynamic filtering
            i2cAddrWarningMsg.Active = True
        Else
            picI2CAddrWarning.Visible = False
            i2cAddrWarningMsg.Active = False
        End If

        Dim InvalidPMbusAddrs() As Integer = {40, 55, 97}
        Dim MinPMbusAllowed As Integer = 14
        Dim MaxPMbusAllowed As Integer = 119
        Dim pmbusOutOfRange As Boolean = False

        Select Case Device(SelectedDeviceIndex).PartNumber

            ' For IR38265R1 only the tooltip is deactivated, so this part never contributes a
            ' PMBus address warning to WizardError.
            Case "IR38265R1"

                pmbusAddrWarningMsg.Active = False
            Case Else
                If (nudPMbusAddress.Value < MinPMbusAllowed) Then 'Invalid range.
                    pmbusOutOfRange = True
                ElseIf (nudPMbusAddress.Value > MaxPMbusAllowed) Then 'Invalid range
                    pmbusOutOfRange = True
                Else
                    pmbusOutOfRange = False
                End If

                If (InvalidPMbusAddrs.Contains(CInt(nudPMbusAddress.Value))) Then
                    pmbusOutOfRange = True
                End If

                If (pmbusOutOfRange = True) Then
                    pmbusAddrWarningMsg.SetToolTip(picPMBusAddrWarning, "Valid range for pmbus address is 0E->77 except 28,37,61")
                    picPMBusAddrWarning.Visible = True
                    pmbusAddrWarningMsg.Active = True
                ElseIf (nudI2cAddress.Value = nudPMbusAddress.Value) Then

                    pmbusAddrWarningMsg.SetToolTip(picPMBusAddrWarning, "I2C address cannot equal to PMBus Address")
                    picPMBusAddrWarning.Visible = True    'Show the warning for dynamic filtering
                    pmbusAddrWarningMsg.Active = True
                Else
                    picPMBusAddrWarning.Visible = False
                    pmbusAddrWarningMsg.Active = False
                End If

        End Select


        Dim vout_max_Value As Single = 0.45

        ' Refreshes maxVoutMax, maxMarginhigh and maxMarginLow before the comparisons below use
        ' them.
        UpdateParameterRangeAndResolution()

        ' Codes 0, 1 and 255 are rejected before any voltage test. Code 254 is allowed and reads
        ' as 0 V in nudVboot_ValueChanged.
        If (InvalidVbootCodes.Contains(CInt(nudVboot.Value))) Then
            vbootWarningMsg.SetToolTip(picVbootWarning, "0x00, 0x01 and 0xFF are not allowed. 0V can be set by using the value 0xFE.")
            picVbootWarning.Visible = True
            vbootWarningMsg.Active = True

        ElseIf (CSng(lblVboot.Text) > CSng(nudVoutMax.Value)) Then
            vbootWarningMsg.SetToolTip(picVbootWarning, "Vboot < Vout Max")
            picVbootWarning.Visible = True
            vbootWarningMsg.Active = True

        Else

            picVbootWarning.Visible = False
            vbootWarningMsg.Active = False

        End If

        'Check vout max value
        If (CSng(nudVoutMax.Value) > maxVoutMax) Then
            ' With scale 0.5, the tooltip reads "Max = 5.11 V".
            voutMaxWarningMsg.SetToolTip(picVoutMaxWarning, "Max = " & maxVoutMax & " V")
            picVoutMaxWarning.Visible = True
            voutMaxWarningMsg.Active = True
        Else
            picVoutMaxWarning.Visible = False
            voutMaxWarningMsg.Active = False
        End If

        'Check margin high value
        If (CSng(nudMarginHigh.Value) > maxMarginhigh) Then
            marginHighWarningMsg.SetToolTip(picMarginHighWarning, "Max = " & maxMarginhigh & " V")
            picMarginHighWarning.Visible = True
            marginHighWarningMsg.Active = True
        ElseIf (CSng(nudMarginHigh.Value) < CSng(lblVboot.Text)) Then
            ' Margin high must be at least Vboot. For example, Vboot 0.745 V with margin high
            ' 0.700 V triggers this message.
            marginHighWarningMsg.SetToolTip(picMarginHighWarning, "Min > Vout(" & CSng(lblVboot.Text) & " V)")
            picMarginHighWarning.Visible = True
            marginHighWarningMsg.Active = True
        Else
            picMarginHighWarning.Visible = False
            marginHighWarningMsg.Active = False
        End If

        'Check margin low value
        If (CSng(nudMarginLow.Value) > CSng(lblVboot.Text)) Then
            ' Margin low must not exceed the Vboot voltage; equal values pass.
            marginLowWarningMsg.SetToolTip(picMarginLowWarning, "Max < Vout(" & CSng(lblVboot.Text) & " V)")
            picMarginLowWarning.Visible = True
            marginLowWarningMsg.Active = True
        Else
            picMarginLowWarning.Visible = False
            marginLowWarningMsg.Active = False
        End If

        'Check PVID0V value
        If (CSng(nudPvidVoltage0.Value) = 0) Then
            ' Only PVID values 0 to 3 are checked for zero; values 4 to 7 have no warning here.
            pvid0WarningMsg.SetToolTip(picPVID0Warning, "PVID Value 0 cannot be 0 V.")
            picPVID0Warning.Visible = True
            pvid0WarningMsg.Active = True
        Else
            picPVID0Warning.Visible = False
            pvid0WarningMsg.Active = False
        End If

        'Check PVID1V value
        If (CSng(nudPvidVoltage1.Value) = 0) Then
            pvid1WarningMsg.SetToolTip(picPVID1Warning, "PVID Value 1 cannot be 0 V.")
            picPVID1Warning.Visible = True
            pvid1WarningMsg.Active = True
        Else
            picPVID1Warning.Visible = False
            pvid1WarningMsg.Active = False
        End If

        'Check PVID2V value
        If (CSng(nudPvidVoltage2.Value) = 0) Then
            pvid2WarningMsg.SetToolTip(picPVID2Warning, "PVID Value 2 cannot be 0 V.")
            picPVID2Warning.Visible = True
            pvid2WarningMsg.Active = True
        Else
            picPVID2Warning.Visible = False
            pvid2WarningMsg.Active = False
        End If

        'Check PVID3V value
        If (CSng(nudPvidVoltage3.Value) = 0) Then
            pvid3WarningMsg.SetToolTip(picPVID3Warning, "PVID Value 3 cannot be 0 V.")
            picPVID3Warning.Visible = True
            pvid3WarningMsg.Active = True
        Else
            picPVID3Warning.Visible = False
            pvid3WarningMsg.Active = False
        End If

        'Update Flag
        If (i2cAddrWarningMsg.Active = True _
           Or pmbusAddrWarningMsg.Active = True _
           Or vbootWarningMsg.Active = True _
           Or marginHighWarningMsg.Active = True _
           Or marginLowWarningMsg.Active = True _
           Or pvid0WarningMsg.Active = True _
           Or pvid1WarningMsg.Active = True _
           Or pvid2WarningMsg.Active = True _
           Or pvid3WarningMsg.Active = True _
           Or voutMaxWarningMsg.Active = True) Then

            ' A warning counts through its tooltip's Active flag, not through its picture's
            ' visibility.
            Device(SelectedDeviceIndex).WizardError = True
        Else
            Device(SelectedDeviceIndex).WizardError = False
        End If
    End Sub 'end of checkWarnings

    ''' <summary>
    ''' The event arguments are treated as KeyPressEventArgs. Warnings are re-run only on Enter
    ''' (character 13), not on every keystroke.
    ''' </summary>
    Private Sub EnterKeyPress(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim EnterKey As KeyPressEventArgs = e
        ' only execute when user press Enter key
        If EnterKey.KeyChar = Chr(13) Then
            CheckWarnings()
        End If
    End Sub

    Private Sub LeaveInputBox()
        CheckWarnings()

    End Sub

    ''' <summary>Selection change update.</summary>
    Private Sub cboStartupCondition_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboStartupCondition.SelectedIndexChanged
        ' Index 0 disables both the operation and EN pin choices. Index 1 enables only the
        ' operation choice, index 2 only the EN pin choice, and index 3 both.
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

    ''' <summary>Calculate Vboot part.</summary>
    Private Sub nudVboot_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudVboot.ValueChanged

        ' vidResolution is shared with PVIDVoltageChange, so both recompute it from rad5mV each
        ' time rather than trusting the last value.
        Dim vboot_value As Single
        If (rad5mV.Checked = True) Then
            vidResolution = 0.005

        Else
            vidResolution = 0.01

        End If

        ' Codes 0 and 254 both show 0 V. Any other code gives (code + 49) × step: code 100 gives
        ' 149 × 0.005 = 0.745 V, or 1.490 V at 10 mV.
        If (nudVboot.Value <> 0) Then
            If (nudVboot.Value = 254) Then
                vboot_value = 0
            Else
                'Check if it is 5 or 10 mV Resolution as of IR38164 upto chip rev 7.
                vboot_value = (nudVboot.Value + 49) * vidResolution
            End If
        Else
            vboot_value = 0
        End If

        lblVboot.Text = Format(vboot_value, "0.000")

        ' Runs after the label update because CheckWarnings compares Vboot through lblVboot's
        ' text.
        CheckWarnings()

    End Sub

    Private Sub nudPvidVoltage0_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles nudPvidVoltage0.ValueChanged
        lblPvidVoltage0.Text = PVIDVoltageChange(nudPvidVoltage0.Value)
    End Sub

    Private Sub nudPvidVoltage1_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles nudPvidVoltage1.ValueChanged
        lblPvidVoltage1.Text = PVIDVoltageChange(nudPvidVoltage1.Value)
    End Sub

    Private Sub nudPvidVoltage2_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles nudPvidVoltage2.ValueChanged
        lblPvidVoltage2.Text = PVIDVoltageChange(nudPvidVoltage2.Value)
    End Sub

    Private Sub nudPvidVoltage3_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles nudPvidVoltage3.ValueChanged
        lblPvidVoltage3.Text = PVIDVoltageChange(nudPvidVoltage3.Value)
    End Sub
    Private Sub nudPvidVoltage4_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles nudPvidVoltage4.ValueChanged
        lblPvidVoltage4.Text = PVIDVoltageChange(nudPvidVoltage4.Value)
    End Sub
    Private Sub nudPvidVoltage5_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles nudPvidVoltage5.ValueChanged
        lblPvidVoltage5.Text = PVIDVoltageChange(nudPvidVoltage5.Value)
    End Sub

    Private Sub nudPvidVoltage6_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles nudPvidVoltage6.ValueChanged
        lblPvidVoltage6.Text = PVIDVoltageChange(nudPvidVoltage6.Value)
    End Sub

    Private Sub nudPvidVoltage7_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles nudPvidVoltage7.ValueChanged
        lblPvidVoltage7.Text = PVIDVoltageChange(nudPvidVoltage7.Value)
    End Sub

    ''' <summary>
    ''' Converts a PVID code to a volt string. Zero gives "0.000", and any other code gives (code +
    ''' 49) × step: code 50 at 10 mV gives "0.990". Unlike Vboot, code 254 has no special case.
    ''' </summary>
    Private Function PVIDVoltageChange(ByVal pvidValue As Integer) As String

        If (rad5mV.Checked = True) Then

            vidResolution = 0.005

        Else

            vidResolution = 0.01

        End If

        If (pvidValue <> 0) Then

            Return Format((pvidValue + 49) * vidResolution, "0.000")
        Else
            Return Format(0, "0.000")
        End If
    End Function

    Private Sub chkAddressOffset_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAddressOffset.CheckedChanged
        If chkAddressOffset.Checked = True Then
            pnlAddrOffset.Enabled = True

        Else

            ' Unchecking resets the offset text to "0", so the actual-address labels computed in
            ' RestoreSettings add nothing. Checking keeps the text as it is.
            txtAddrOffset.Text = "0"
            pnlAddrOffset.Enabled = False

        End If
    End Sub

End Class
