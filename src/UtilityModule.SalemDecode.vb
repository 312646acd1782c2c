Imports System.IO.File
Imports System.Math
Imports System.Threading
Imports VB = Microsoft.VisualBasic
Imports ElviNex.UsbCommandModule
Partial Module UtilityModule
    ''' <summary>
    ''' Turns one raw register field into display text. command is the field name and value is its
    ''' raw content. checkRegMap supplies the related fields that some cases cross-check. A command
    ''' with no Case, or a value that no inner Case lists, reaches the end of the function without a
    ''' Return, so the caller gets Nothing rather than an empty string.
    ''' </summary>
    Private Function DecodeRegisterValueSalem(ByVal family As String, ByVal command As String, ByVal value As Integer, ByVal checkRegMap() As String) As String
        Dim vdsthTable() As String = {"150 mV", "200 mV", "250 mV", "325 mV", "350 mV", "375 mV", "400 mV", "500 mV"}
        Dim goodCurrentTable() As String = {"25%", "50%", "75%", "100%"}
        ' Scratch value shared by many cases, such as ll_bw, sr_slow, ovtp_thresh, the gamer PS
        ' checks and the gain and pole decoders. Its meaning changes from case to case, and
        ' because it is a local nothing carries over between calls.
        Dim mVal As Integer
        ' Holds the pole frequency in KHz in the kpole1 and kpole2 cases, before it is formatted.
        Dim ftimeval As Single
        ' Holds the mantissa × power-of-two product in the bandwidth, gain, pole and pulse-width
        ' cases. It is Single, so the Double result of the ^ operator is narrowed when assigned.
        Dim fVal As Single
        Dim fSampleRateTable() As String = {"0.1 ns", "1.4 ns", "2.44 ns", "4.5 ns"}
        Dim fSwitchingTable() As String = {"1591.5 MHz", "113.7 MHz", "65.4 MHz", "35.4 MHz"}
        Dim bandwidthTable() As String = {"100%", "102%", "104%", "106%", "100%", "98%", "96%", "94%"}
        Dim fDetectionDelayTable() As String = {"1.2 ns", "2.4 ns", "3.3 ns", "5 ns"}
        Dim transitionTable() As String = {"0 ns", "1.24 ns", "2.14 ns", "3.94 ns"}
        ' Eight labels indexed directly by the dither_clock_rate field, so the array position is
        ' the raw code. A raw value of 8 or more would fall outside the array.
        Dim dithering() As String = {"48MHz", "24MHz", "12MHz", "6MHz", "3MHz", "1.5MHz", "Not Valid", "Not Valid"}
        ' Indexed directly by the telemetry_bw field. Each label is roughly twice the one before
        ' it, from 0.69 Hz at code 0 up to code 7.
        Dim nusamplingRate() As String = {"0.69 Hz", "1.39 Hz", "2.78 Hz", "5.55 Hz", "11.1 Hz", "22.2 Hz", "44.6 Hz", "89.5 HZ"}

        ' nDiv holds one decoded bit group, the exponent or the mantissa depending on the case.
        ' refExp holds loop 1's temperature-sense method in ovtp_thresh.
        Dim nDiv, refExp As Integer

        Dim vid_step As Single
        Dim vid_step2 As Single
        ' These related fields are read once, up front, for every call, whatever the command.
        ' Cases below that need them use these locals, and other cases read checkRegMap again
        ' directly.
        Dim ovp_en_top_Muxii As Integer = GetRegisterValue(checkRegMap, Salem.LOOP_1_C_COMP_OVP_EN)
        Dim ovp_en_bot_Muxii As Integer = GetRegisterValue(checkRegMap, Salem.LOOP_2_C_COMP_OVP_EN)
        Dim uvp_en_top_Muxii As Integer = GetRegisterValue(checkRegMap, Salem.LOOP_1_C_COMP_UVP_EN)
        Dim uvp_en_bot_Muxii As Integer = GetRegisterValue(checkRegMap, Salem.LOOP_2_C_COMP_UVP_EN)
        Dim device_personalities As Integer = GetRegisterValue(checkRegMap, Salem.DEVICE_PERSONALITIES)
        Dim application_mode As Integer = GetRegisterValue(checkRegMap, Salem.APPLICATION_MODE)
        Dim vr125_mode_nvm As Integer = GetRegisterValue(checkRegMap, Salem.VR125_MODE_NVM)
        Dim vr126_mode As Integer = GetRegisterValue(checkRegMap, Salem.VR126_MODE)
        Dim svi2_mode As Integer = GetRegisterValue(checkRegMap, Salem.SVI2_MODE)
        ' Filled from VR125_TRANSLATE only inside vr125_vboot_value and the Intel branch of the
        ' vboot cases. Elsewhere it keeps its default of 0.
        Dim translate_mode As Integer
        ' Each loop's VID_STEP bit is read once here. Later cases reuse it in the form step + 1:
        ' with the bit at 0 the multiplier is 1, and with the bit at 1 every derived voltage
        ' doubles. Gamer VID, VoutMax, vboot, vmax and manual VID all use this multiplier.
        Dim loop1VidStep As Integer = GetRegisterValue(checkRegMap, Salem.LOOP_1_VID_STEP)
        ' Loop 2's step bit feeds the same multiplier in the loop 2 cases for gamer VID, VoutMax,
        ' vmax, vboot and manual VID.
        Dim loop2VidStep As Integer = GetRegisterValue(checkRegMap, Salem.LOOP_2_VID_STEP)
        ' The VID step is fixed at 6.25 mV for personalities 1 and 3. Otherwise each loop's
        ' VID_STEP bit picks 10 mV (bit set) or 5 mV.
        If ((device_personalities = 1) Or (device_personalities = 3)) Then
            vid_step = 0.00625
            vid_step2 = 0.00625
        Else
            If loop1VidStep = 1 Then
                vid_step = 0.01
            Else
                vid_step = 0.005
            End If
            If loop2VidStep = 1 Then
                vid_step2 = 0.01
            Else
                vid_step2 = 0.005
            End If
        End If
        ' Each Case lists exact field names, and one Case often serves both loops. Where the loop
        ' matters, the case tests command again inside to pick the loop-specific register.
        Select Case command
            Case "amd_cmd_mode"
                ' The part-number test comes before the personality test. IR35203 therefore always
                ' gets the device message, even when DEVICE_PERSONALITIES is 1. The same two-step
                ' guard repeats in the other AMD-only fields below.
                If (Device(SelectedDeviceIndex).PartNumber = "IR35203") Then    'Silverlinning only
                    Return "Not valid for this device"
                ElseIf (GetRegisterValue(checkRegMap, Salem.DEVICE_PERSONALITIES) <> 1) Then
                    Return "Not valid for this device mode"
                ElseIf (value = 0) Then
                    Return "Disable"
                Else
                    Return "Enable"
                End If
            ' Uses the same part-then-personality guard as amd_cmd_mode. Only with the AMD
            ' personality (code 1) is the bit itself decoded, and any non-zero value then reads as
            ' Support.
            Case "ack_support"
                If (Device(SelectedDeviceIndex).PartNumber = "IR35203") Then    'Silverlinning only
                    Return "Not valid for this device"
                ElseIf (GetRegisterValue(checkRegMap, Salem.DEVICE_PERSONALITIES) <> 1) Then
                    Return "Not valid for this device mode"
                ElseIf (value = 0) Then
                    Return "Not support"
                Else
                    Return "Support"
                End If
            ' Same two-step guard. Past it, zero reads Disable and any other value reads Enable.
            Case "enab_svi_c_d_pullup"
                If (Device(SelectedDeviceIndex).PartNumber = "IR35203") Then    'Silverlinning only
                    Return "Not valid for this device"
                ElseIf (GetRegisterValue(checkRegMap, Salem.DEVICE_PERSONALITIES) <> 1) Then
                    Return "Not valid for this device mode"
                ElseIf (value = 0) Then
                    Return "Disable"
                Else
                    Return "Enable"
                End If
            ' Same guard and labels as the C/D pull-up field above.
            Case "enab_svi_t_pullup"
                If (Device(SelectedDeviceIndex).PartNumber = "IR35203") Then    'Silverlinning only
                    Return "Not valid for this device"
                ElseIf (GetRegisterValue(checkRegMap, Salem.DEVICE_PERSONALITIES) <> 1) Then
                    Return "Not valid for this device mode"
                ElseIf (value = 0) Then
                    Return "Disable"
                Else
                    Return "Enable"
                End If
            ' Codes 0 to 2 each name an address slot. Code 3 or higher matches no inner Case and
            ' leaves this Select without a Return.
            Case "loop_1_amd_address", "loop_2_amd_address"
                Select Case value
                    Case 0
                        Return "VDD0"
                    Case 1
                        Return "NB"
                    Case 2
                        Return "VDD1"
                End Select
            ' The field value is ignored and the label is always empty.
            Case "amd_not_p2p_mode"
                Return ""
            Case "interface_mode"
                If (Device(SelectedDeviceIndex).PartNumber = "IR35203") Then    'Silverlinning only
                    Return "Not valid for this device"
                ElseIf (GetRegisterValue(checkRegMap, Salem.DEVICE_PERSONALITIES) <> 1) Then
                    Return "Not valid for this device mode"
                ElseIf (value = 0) Then
                    Return "CMOS"
                Else
                    Return "Open Drain"
                End If
            ' Both branches give an empty label, so the shown text does not depend on value.
            Case "loop_1_d_boost", "loop_2_d_boost"
                If (value = 0) Then
                    Return ""
                Else
                    Return ""
                End If
            ' Every value gets an empty label.
            Case "loop_1_p_boost", "loop_2_p_boost"
                Return ""
            Case "loop_1_fc_slope_th", "loop_2_fc_slope_th"
                ' 12 mV/us per LSB, with no space before the unit. Raw 5 shows "60mV/us".
                Return CStr(value * 12) & "mV/us"
            Case "loop_1_v_lift", "loop_2_v_lift"
                ' 2 mV per LSB. Raw 10 shows "20 mV".
                Return CStr(2 * value) + " mV"
            Case "loop_1_diode_brake", "loop_2_diode_brake"
                ' Zero disables braking and any other value enables it.
                If (value = 0) Then
                    Return "Disable Diode Braking During Load Release"
                Else
                    Return "Enable Diode Braking During Load Release"
                End If
            Case "loop_1_db_duration", "loop_2_db_duration"
                ' (raw + 1) × 666 ns. Example: raw 0 gives "666 ns", and raw 1 gives 1332, shown
                ' as "1.332 us". value is ByVal, so overwriting it here does not affect the
                ' caller.
                value = (value + 1) * 666
                ' The switch to microseconds happens above 1000 ns. Raw 0 (666 ns) is the only
                ' non-negative code below that line, so every other code is shown in microseconds
                ' with three decimals.
                If (value > 1000) Then
                    Return Format(value / 1000, "0.000").ToString & " us"
                Else
                    Return value.ToString & " ns"
                End If
            Case "loop_1_err_lth", "loop_2_err_lth"
                ' Code 0 turns the threshold off. Otherwise it is 4 mV per LSB, so raw 3 shows
                ' "12mV".
                If (value = 0) Then
                    Return "Disable"
                Else
                    Return CStr(value * 4) + "mV"
                End If
            Case "loop_1_fc_shape", "loop_2_fc_shape"
                ' 3% per LSB. Raw 10 shows "30%".
                Return CStr(value * 3) + "%"
            Case "loop_1_fc_hth", "loop_2_fc_hth"
                ' Code 15 turns ATA off instead of meaning 60 mV.
                If (value = 15) Then
                    Return "ATA Disabled"
                Else
                    Return CStr(value * 4) + "mV"
                End If
            Case "loop_1_fc_d", "loop_2_fc_d"
                ' Shown as a bare number, 8 per LSB, with no unit.
                Return CStr(value * 8)
            Case "loop_1_fc_p", "loop_2_fc_p"
                ' 0.25 per LSB, and 0 turns ATA off.
                If (value = 0) Then
                    Return "ATA disabled"
                Else
                    ' Format keeps exactly two decimals, so raw 5 shows "1.25" and raw 4 shows
                    ' "1.00".
                    Return Format((value * 0.25), "0.00")
                End If
            Case "trunc_en"
                If (value = 0) Then
                    Return "Disable"
                Else
                    Return "Enable"
                End If
            Case "alert_on_slew_rate_mode"
                If (value = 0) Then
                    Return "Set alert according to DAC"
                Else
                    Return "Set alert according to slew rate"
                End If
            Case "always_decay_down"
                If (Device(SelectedDeviceIndex).PartNumber = "IR35203") Then    'Silverlinning only
                    Return "Not valid for this device"
                ElseIf (GetRegisterValue(checkRegMap, Salem.DEVICE_PERSONALITIES) <> 1) Then
                    Return "Not valid for this device mode"
                ElseIf (value = 0) Then
                    Return "Do not automatically decay"
                Else
                    Return "Automatically decay"
                End If
            Case "dvid_dalert_mode"
                ' Only zero disables, and any other value enables the alert.
                If (value = 0) Then
                    Return "Disable"
                Else
                    Return "Enable alert on DAC reaches target voltage"
                End If
            Case "loop_1_dvid_bb_delay", "loop_2_dvid_bb_delay"
                ' ((raw + 1) × 64 + 63) / 96 us. Example: raw 0 gives 127/96, shown as "1.323 us".
                Return Format(((value + 1) * 64 + 63) / 96, "0.000") + " us"
            Case "loop_1_c", "loop_2_c"
                ' 50 uF per LSB with a prefix label. Raw 20 reads "Load Capacitance: 1000 uF".
                Return "Load Capacitance: " + CStr(value * 50) + " uF"
            Case "loop_1_c_down"
                ' Loop 1 only, with the same 50 uF scale but no prefix. Raw 4 shows "200 uF".
                Return CStr(value * 50) + " uF"
            Case "loop_1_c_up"
                Return CStr(value * 50) + " uF"
            Case "loop_1_ll_bw", "loop_2_ll_bw"
                ' The 4-bit field is split into the first two and the last two characters of
                ' Int2Bin(value, 4). These give f = (4 + n) × 2^(m − 9), and f is then mapped to a
                ' bandwidth in KHz. Example: value 0 gives f = 4/512 and a result of 48000·f /
                ' (π·√(4 − 4f − f²)) ≈ "59.92 KHz".
                mVal = Bin2Int(Int2Bin(value, 4).Substring(0, 2), False)
                ' nDiv is the low two bits (the mantissa n) and mVal the high two bits (the
                ' exponent m). Example: value 15 gives m = 3, n = 3 and f = 7/64. That is about
                ' 5250 / (π × 1.884) ≈ 886.87 KHz.
                nDiv = Bin2Int(Int2Bin(value, 4).Substring(2, 2), False)
                fVal = (4 + nDiv) * 2 ^ (mVal - 9)
                ' The "##00.00" pattern gives at least two integer digits and exactly two
                ' decimals. Because m is at most 3, f stays below 0.11, so the square-root
                ' argument is always positive here.
                Return Format(fVal * 48000 / (PI * (4 - 4 * fVal - fVal ^ 2) ^ 0.5), "##00.00") + " KHz"
            Case "loop_1_dvid_delay", "loop_2_dvid_delay"
                ' Zero disables. A non-zero value is scaled by the per-personality factor below.
                If (value = 0) Then
                    Return "Disable"
                Else
                    ' Personality 0 uses 2.66 us per LSB and personality 1 uses 0.64 us. Any other
                    ' personality matches neither Case and returns Nothing.
                    Select Case GetRegisterValue(checkRegMap, Salem.DEVICE_PERSONALITIES)
                        Case 0 'Intel mode
                            Return (value * 2.66).ToString & "us"
                        Case 1 'AMD mode
                            Return (value * 0.64).ToString + "us"
                    End Select
                End If
            Case "loop_1_sr_fast", "loop_2_sr_fast"
                ' The raw code is converted by FastSlewRate for the given family and shown with
                ' the mV/us unit. The slow-rate case below calls the same helper with the sibling
                ' fast field.
                Return FastSlewRate(family, value).ToString & " mV/us"
            Case "loop_1_sr_slow", "loop_2_sr_slow"
                ' The loop named in command decides which fast-rate field is read from
                ' checkRegMap.
                If (command = "loop_1_sr_slow") Then
                    mVal = GetRegisterValue(checkRegMap, Salem.LOOP_1_SR_FAST)
                Else
                    mVal = GetRegisterValue(checkRegMap, Salem.LOOP_2_SR_FAST)
                End If
                ' The slow rate derives from the same loop's fast-rate field divided by 2^(raw +
                ' 1). If FastSlewRate gave 20, raw 0 would show 10.00 and raw 2 would show 2.50
                ' mV/us.
                Return Format((FastSlewRate(family, mVal) / (2 ^ (value + 1))), "#0.00") + " mV/us"
            Case "reduce_dvid_speed"
                ' Zero keeps the programmed speed. Any other value halves it value times.
                If (value = 0) Then
                    Return "Speed as programmed"
                Else
                    ' 2^value is a Double, so raw 2 shows "1/4".
                    Return "Reduce slew rate to 1/" & (2 ^ value).ToString
                End If
            Case "vid_decay_mode"
                If (Device(SelectedDeviceIndex).PartNumber = "IR35203") Then    'Silverlinning only
                    Return "Not valid for this device"
                ElseIf (GetRegisterValue(checkRegMap, Salem.DEVICE_PERSONALITIES) <> 1) Then
                    Return "Not valid for this device mode"
                ElseIf (value = 0) Then
                    Return "PS2 Only"
                Else
                    Return "PS1 and PS2"
                End If
            Case "fine_in_range_en"
                If (value = 0) Then
                    Return "Disable"
                Else
                    Return "Enable"
                End If
            ' Visual Basic Case blocks never fall through. These four commands match an empty
            ' block and leave the Select without a Return; they do not reach the usr_sync_enable
            ' code.
            Case "loop_1_number_in_group"
            Case "loop_1_interleave_order"
            Case "loop_2_number_in_group"
            Case "loop_2_interleave_order"
            Case "usr_sync_enable"
                ' Only usr_sync_enable itself reaches this test. Zero means dual-edge modulation
                ' and any other value single-edge.
                If (value = 0) Then
                    Return "Dual edge modulation"
                Else
                    Return "Single edge modulation"
                End If
            Case "v3_low_en"
                If (value = 0) Then
                    Return "Disable"
                Else
                    Return "Enable"
                End If
            Case "cfp_en"
                ' Zero returns Disable before any cross-check, so a cleared bit is never reported
                ' as invalid, even in AMD mode.
                If (value = 0) Then
                    Return "Disable"
                ElseIf (GetRegisterValue(checkRegMap, Salem.DEVICE_PERSONALITIES) = 1) Then
                    Return "Invalid Configuration:In AMD mode, always disabled."
                Else
                    ' Board.Customer picks which cross-check applies, by exact string match
                    ' against one customer name. Every other customer uses the simpler sum test
                    ' further down.
                    If (Board.Customer = "BRIVERIA") Then
                        ' For the BRIVERIA customer, CFP conflicts with either the loop 2 EN pin or an
                        ' active VR_SHDN# pin (DISABLE_VR_SHUTDOWN_PIN = 0). Other customers only
                        ' check against the loop 2 EN pin. second_enable_from_pin and
                        ' disable_vr_shutdown_pin apply the mirror-image checks, so a rule change
                        ' here has to be made in all three places.
                        If (((GetRegisterValue(checkRegMap, Salem.SECOND_ENABLE_FROM_PIN) = 1) Or (GetRegisterValue(checkRegMap, Salem.DISABLE_VR_SHUTDOWN_PIN) = 0)) And (value = 1)) Then
                            Return "Invalid Configuration: check Enable Loop 2 EN Pin and VR_SHDN#"
                        Else
                            Return "Enable"
                        End If
                    ElseIf ((GetRegisterValue(checkRegMap, Salem.SECOND_ENABLE_FROM_PIN) + value) > 1) Then
                        Return "Invalid Configuration: check Enable Loop 2 EN Pin"
                    Else
                        Return "Enable"
                    End If
                End If
            Case "driver_fault_en"
                If (value = 0) Then
                    Return "Disable"
                Else
                    Return "Enable"
                End If
            Case "fast_ocp_enable"
                ' Decoded only for one part number. For that part, values other than 0 and 1 match
                ' no inner Case and leave without a Return.
                If (Device(SelectedDeviceIndex).PartNumber = "IR35217") Then
                    Select Case value
                        Case 0
                            Return "Disabled"
                        Case 1
                            Return "Enabled"
                    End Select
                Else
                    Return "Not valid for this device"
                End If
            Case "fast_ocp_enable_on_dvid"
                ' Unlike the neighbouring fast OCP fields, this one has no part-number gate.
                ' Values above 1 have no label.
                Select Case value
                    Case 0
                        Return "Disabled"
                    Case 1
                        Return "Enabled"
                End Select
            Case "fast_ocp_fault_delay"
                If (Device(SelectedDeviceIndex).PartNumber = "IR35217") Then
                    ' 5 us per LSB for the gated part. Raw 4 shows "20 us".
                    Return CStr(value * 5) + " us"
                Else
                    Return "Not valid for this device"
                End If
            Case "fast_ocp_warn_timer"
                ' The array literal replaces the sized array, giving 16 entries for a 4-bit field.
                ' It is indexed only for IR35217, and any value above 15 there raises
                ' IndexOutOfRangeException.
                Dim fastocp_fault_timer(15) As String
                fastocp_fault_timer = {"0", "5", "10", "20", "40", "80", "160", "320", "2560", "5120", "10240", "20480", "40960", "81920", "163840", "327680"}
                If (Device(SelectedDeviceIndex).PartNumber = "IR35217") Then
                    Return fastocp_fault_timer(value) + " us"
                Else
                    Return "Not valid for this device"  'silverlining
                End If
            Case "fast_ocp_fault_hys"
                ' Four entries for a 2-bit field. With the gated part selected, a value above 3
                ' raises IndexOutOfRangeException.
                Dim fastocp_fault_hysteresis(3) As String
                fastocp_fault_hysteresis = {"4", "8", "16", "32"}
                If (Device(SelectedDeviceIndex).PartNumber = "IR35217") Then
                    Return fastocp_fault_hysteresis(value) + " A"
                Else
                    Return "Not valid for this device"  'silverlining
                End If
            Case "fast_ocp_warn_hys"
                ' Same four hysteresis steps and the same index limit as the fault hysteresis
                ' above.
                Dim fastocp_warning_hysteresis(3) As String
                fastocp_warning_hysteresis = {"4", "8", "16", "32"}
                If (Device(SelectedDeviceIndex).PartNumber = "IR35217") Then
                    Return fastocp_warning_hysteresis(value) + " A"
                Else
                    Return "Not valid for this device"  'silverlining
                End If
            Case "fast_ocp_fault_limit", "fast_ocp_warn_limit"
                If (Device(SelectedDeviceIndex).PartNumber = "IR35217") Then
                    ' 2 A per LSB for both limits. Raw 50 shows "100 A".
                    Return CStr(value * 2) + " A"
                Else
                    Return "Not valid for this device"  'silverlining
                End If
            Case "ocp_cfp"
                If (value = 0) Then
                    Return "Disable"
                Else
                    Return "Enable"
                End If
            Case "current_limiting_en"
                If (value = 0) Then
                    Return "Disable"
                Else
                    Return "Enable"
                End If
            Case "delay_ocp"
                ' Same part-then-personality guard as the other AMD-only bits. Past it, zero
                ' disables and any other value enables.
                If (Device(SelectedDeviceIndex).PartNumber = "IR35203") Then    'Silverlinning only
                    Return "Not valid for this device"
                ElseIf (GetRegisterValue(checkRegMap, Salem.DEVICE_PERSONALITIES) <> 1) Then
                    Return "Not valid for this device mode"
                ElseIf (value = 0) Then
                    Return "Disable"
                Else
                    Return "Enable"
                End If
            Case "loop_1_ocp_thr", "loop_2_ocp_thr"
                ' 2 A per LSB, so raw 50 reads "100 A". iscale_msb reads the loop 1 threshold with
                ' this same 2 A scale.
                Return CStr(value * 2) + " A"
            Case "loop_1_icc_max", "loop_2_icc_max"
                ' Raw 0–9 are rejected with a message. From 10 up, the raw value is the current in
                ' amps at one amp per LSB.
                If (value < 10) Then
                    Return "Minimum valid value is 10."
                Else
                    Return value.ToString & " A"
                End If
            Case "loop_1_slow_iph_max", "loop_2_slow_iph_max"
                ' 2 A per LSB, the same scale as the OCP threshold.
                Return CStr(value * 2) + " A"
            Case "oc_en"
                If (value = 0) Then
                    Return "Disable"
                Else
                    Return "enable"
                End If
            Case "individual_mode"
                If (value = 0) Then
                    Return "Both loops react"
                Else
                    Return "Only the faulted loop reacts"
                End If
            Case "ocp_mode"
                ' All four 2-bit codes are labelled. Larger values leave without a Return.
                Select Case value
                    Case 0
                        Return "Shutdown Immediately"
                    Case 1
                        Return "Shutdown After 7 Tries"
                    Case 2
                        Return "Continuous Hiccup"
                    Case 3
                        Return "shutdown after 2 tries at startup/shutdown immediately during operation"
                End Select
            Case "pi_fault_en"
                ' Only codes 0 and 1 have labels.
                Select Case value
                    Case 0
                        Return "Disable phase current fault"
                    Case 1
                        Return "Shutdown the faulted loop"
                End Select
            Case "otp_en"
                If (value = 0) Then
                    Return "Disable"
                Else
                    Return "Enable"
                End If
            Case "temp_max"
                ' ChrW converts the text "&HB0" as a hex literal to character 0xB0, the degree
                ' sign. The temperature is 64 + raw, so raw 36 reads 100 °C.
                Return CStr(64 + value) & " " & ChrW("&HB0").ToString & "C"
            Case "ovtp_thresh"
                ' OTP = 64 + TEMP_MAX + this threshold, in °C. The warning limit is 134 °C when
                ' LOOP_1_TSENSE_METHOD is 0 (NTC) and 158 °C for any other method. Example:
                ' TEMP_MAX 36 plus threshold 40 gives 140 °C, which warns only for NTC.
                refExp = GetRegisterValue(checkRegMap, Salem.LOOP_1_TSENSE_METHOD)
                mVal = GetRegisterValue(checkRegMap, Salem.TEMP_MAX)
                Dim tempOTP As Integer = 64 + mVal + value
                If (refExp = 0 And tempOTP > 134) Then
                    Return "Threshold: " & value & " " & ChrW("&HB0").ToString & "C " & " OTP: " & tempOTP.ToString & " " & ChrW("&HB0").ToString & "C" & vbCrLf & "Warning! Max OTP = 134" & ChrW("&HB0").ToString & "C (NTC)"
                ElseIf (refExp <> 0 And tempOTP > 158) Then
                    Return "Threshold: " & value & " " & ChrW("&HB0").ToString & "C " & " OTP: " & tempOTP.ToString & " " & ChrW("&HB0").ToString & "C" & vbCrLf & "Warning! Max OTP = 158" & ChrW("&HB0").ToString & "C (IR3555)"
                Else
                    ' Below both limits only the threshold and the resulting OTP are shown, on one
                    ' line.
                    Return "Threshold: " & value & " " & ChrW("&HB0").ToString & "C " & " OTP: " & tempOTP.ToString & " " & ChrW("&HB0").ToString & "C"
                End If
            Case "loop_1_tsense_method", "loop_2_tsense_method"
                ' Only codes 0–3 have labels. ovtp_thresh checks only whether loop 1's code is 0.
                Select Case value
                    Case 0
                        Return "NTC"
                    Case 1
                        Return "Reserved"
                    Case 2
                        Return "Mars Hill/Big Rock/Traveler"
                    Case 3
                        Return "Disable"
                End Select
            Case "loop_1_c_comp_ovp_en", "loop_2_c_comp_ovp_en"
                ' Zero keeps the fixed ADC path. ovp_thresh reads these same bits through the
                ' locals filled at entry, not through this case.
                If (value = 0) Then
                    Return "Use ADC for OVP 248mV"
                Else
                    Return "Use the common comparator"
                End If
            Case "en_ovp_on_disable"
                If (value = 0) Then
                    Return "OVP disabled on EN low"
                Else
                    Return "OVP enabled on EN low"
                End If
            Case "fix_ovp_thresh"
                ' Maps the 2-bit code to a fixed threshold. Code 0 is the highest setting, and
                ' codes 1–3 rise in order.
                Select Case value
                    Case 0
                        Return "2.5V"
                    Case 1
                        Return "1.2V"
                    Case 2
                        Return "1.275V"
                    Case 3
                        Return "1.35V"
                End Select
            Case "vcpu_high_release_en"  'VCpuHigh Release
                If (value = 0) Then
                    Return "Don't release"
                Else
                    Return "Release"
                End If
            Case "ovp_thresh"
                ' The two comparator-enable bits form a 2-bit selector, with loop 1 as the high
                ' bit. A set bit means that loop uses this threshold, and a clear bit means the
                ' fixed 248 mV ADC path. The loop 2 line appears only when LOOPS_CONFIGURATION is
                ' above 7.
                Select Case ovp_en_top_Muxii * 2 + ovp_en_bot_Muxii
                    Case 0 '00
                        If (GetRegisterValue(checkRegMap, Salem.LOOPS_CONFIGURATION) > 7) Then
                            Return "Loop 1 : ADC 248mV" & vbCrLf & "Loop 2 : ADC 248mV"
                        Else
                            Return "Loop 1 : ADC 248mV"
                        End If
                    Case 1 '01
                        If (GetRegisterValue(checkRegMap, Salem.LOOPS_CONFIGURATION) > 7) Then
                            ' Multiplying by 50.ToString converts the text back to Double, which
                            ' compiles only with Option Strict Off. The threshold is (raw + 1) ×
                            ' 50 mV, e.g. raw 3 gives 200 mV.
                            Return "Loop 1 : ADC 248 mV" & vbCrLf & "Loop 2 : " & (value + 1) * (50.ToString) & "mV"
                        Else
                            Return "Loop 1 : ADC 248 mV"
                        End If
                    Case 2 '10
                        If (GetRegisterValue(checkRegMap, Salem.LOOPS_CONFIGURATION) > 7) Then
                            Return "Loop 1 : " & (value + 1) * (50.ToString) & "mV" & vbCrLf & "Loop 2 : ADC 248mV"
                        Else
                            Return "Loop 1 : " & (value + 1) * (50.ToString) & "mV"
                        End If
                    Case 3 '11
                        If (GetRegisterValue(checkRegMap, Salem.LOOPS_CONFIGURATION) > 7) Then
                            ' With both comparator bits set, both loops show the same (raw + 1) ×
                            ' 50 mV threshold, because one field serves both. Raw 3 shows 200 mV
                            ' on each line.
                            Return "Loop 1 : " & (value + 1) * (50.ToString) & "mV" & vbCrLf & "Loop 2 : " & (value + 1) * (50.ToString) & "mV"
                        Else
                            Return "Loop 1 : " & (value + 1) * (50.ToString) & "mV"
                        End If
                End Select
            Case "vcpu_high_en"
                If (value = 0) Then
                    Return "Disable"
                Else
                    Return "Enable"
                End If
            Case "disable_vcpu_high_with_no_vin"
                If (value = 0) Then
                    Return "Enable Vcpu high all the time"
                Else
                    Return "Disable Vcpu high when input voltage is not present"
                End If
            Case "loop_1_c_comp_uvp_en", "loop_2_c_comp_uvp_en"
                ' Zero selects the ADC path. avp_en_4uvp_loop_1 and _loop_2 test these bits
                ' through the locals read at entry, and uvp_thresh combines them into its 2-bit
                ' selector.
                If (value = 0) Then
                    Return "Use ADC for UVP 248mV"
                Else
                    Return "Use the common comparator"
                End If
            Case "disable_vcpu_low_on_start_up"
                If (value = 0) Then
                    Return "Enable Vcpu low on startup"
                Else
                    Return "Disable Vcpu low on startup"
                End If
            Case "avp_en_4uvp_loop_1"
                ' The loadline choice is shown only when loop 1's UVP comparator bit is 1.
                ' Otherwise this field's own value is ignored and the ADC path is reported.
                If (uvp_en_top_Muxii = 1) Then
                    If (value = 0) Then
                        Return "Include the loadline term"
                    Else
                        Return "Exclude the loadline term"
                    End If
                Else
                    Return "ADC 248mV is selected"
                End If
            Case "avp_en_4uvp_loop_2"
                ' Same rule as loop 1, keyed on loop 2's UVP comparator bit.
                If (uvp_en_bot_Muxii = 1) Then
                    If (value = 0) Then
                        Return "Include the loadline term"
                    Else
                        Return "Exclude the loadline term"
                    End If
                Else
                    Return "ADC 248mV is selected"
                End If
            Case "vcpu_low_en"
                If (value = 0) Then
                    Return "Disable"
                Else
                    Return "Enable"
                End If
            Case "uvp_thresh"
                ' Same selector and layout as ovp_thresh, built from the UVP comparator-enable
                ' bits.
                Select Case uvp_en_top_Muxii * 2 + uvp_en_bot_Muxii
                    Case 0 '00
                        If (GetRegisterValue(checkRegMap, Salem.LOOPS_CONFIGURATION) > 7) Then
                            Return "Loop 1 : ADC 248mV" & vbCrLf & "Loop 2 : ADC 248mV"
                        Else
                            Return "Loop 1 : ADC 248mV"
                        End If
                    Case 1 '01
                        If (GetRegisterValue(checkRegMap, Salem.LOOPS_CONFIGURATION) > 7) Then
                            Return "Loop 1 : ADC 248 mV" & vbCrLf & "Loop 2 : " & (value + 1) * (50.ToString) & "mV"
                        Else
                            Return "Loop 1 : ADC 248 mV"
                        End If
                    Case 2 '10
                        If (GetRegisterValue(checkRegMap, Salem.LOOPS_CONFIGURATION) > 7) Then
                            Return "Loop 1 : " & (value + 1) * (50.ToString) & "mV" & vbCrLf & "Loop 2 : ADC 248mV"
                        Else
                            Return "Loop 1 : " & (value + 1) * (50.ToString) & "mV"
                        End If
                    Case 3 '11
                        If (GetRegisterValue(checkRegMap, Salem.LOOPS_CONFIGURATION) > 7) Then
                            Return "Loop 1 : " & (value + 1) * (50.ToString) & "mV" & vbCrLf & "Loop 2 : " & (value + 1) * (50.ToString) & "mV"
                        Else
                            Return "Loop 1 : " & (value + 1) * (50.ToString) & "mV"
                        End If
                End Select
            Case "vin1_high_en"
                If (value = 0) Then
                    Return "Disable"
                Else
                    Return "Enable"
                End If
            Case "vin1_low_en"
                If (value = 0) Then
                    Return "Disable"
                Else
                    Return "Enable"
                End If
            Case "vaux_en"
                If (value = 0) Then
                    Return "Disable"
                ElseIf (GetRegisterValue(checkRegMap, Salem.SECOND_TSEN_EN_REG) <> 0) Then
                    Return "Vaux and second Tsense cannot be set at the same time"
                Else
                    Return "Enable"
                End If
            Case "vin2_en"
                If (value = 0) Then
                    Return "Disable"
                Else
                    Return "Enable"
                End If
            Case "vin1_uv_hth"
                ' 1/16 V per LSB, so raw 192 reads 12 V.
                Return CStr(value / 16) & " V"
            Case "vin1_uv_lth"
                ' Same 1/16 V per LSB scale as the high threshold. Raw 160 reads 10 V.
                Return CStr(value / 16) & " V"
            Case "vin2_uv_hth"
                ' Input 2 thresholds use the same 1/16 V per LSB scale as input 1.
                Return CStr(value / 16) & " V"
            Case "vin2_uv_lth"
                Return CStr(value / 16) & " V"
            Case "salert_palarity"
                Select Case value
                    Case 0
                        Return "Open drain active low"
                    Case 1
                        Return "Open drain active high"
                    Case 2
                        Return "CMOS active low"
                    Case 3
                        Return "CMOS active high"
                End Select
            Case "loop_1_v_lift_err_th", "loop_2_v_lift_err_th"
                ' 4 mV per LSB. Raw 5 shows "20 mV".
                Return CStr(value * 4) & " mV"
            Case "ovp_uvp_delay"
                If (value = 0) Then
                    Return "Disable"
                Else
                    Return "Enable"
                End If
            Case "disable_vcpu_high_with_no_v12"
                If (value = 0) Then
                    Return "Enable Vcpu High all the time"
                Else
                    Return "Disable Vcpu High when 12V is off"
                End If
            Case "v12_high_en"
                If (value = 0) Then
                    Return "Disable"
                Else
                    Return "Enable"
                End If
            Case "v12_low_en"
                If (value = 0) Then
                    Return "Disable"
                Else
                    Return "Enable"
                End If
            Case "dont_restart_gamer_on_0_v"
                If (value = 0) Then
                    ' Every value gets an empty label.
                    Return ""
                Else
                    Return ""
                End If
            Case "loop_1_config_chip_enable"
                If (value = 0) Then
                    ' Every value gets an empty label.
                    Return ""
                Else
                    Return ""
                End If
            Case "loop_1_gamer_vid", "loop_2_gamer_vid"
                If (value = 0) Then
                    Return "Gamer VID disabled"
                Else
                    ' (raw + 1) × 5 mV × step factor. Example: raw 199 gives 1.000 V at the 5 mV
                    ' step.
                    Return Format(((value + 1) * 5 * (If(command = "loop_2_gamer_vid", loop2VidStep, loop1VidStep) + 1)) / 1000, "0.000 V")
                End If
            Case "gpr_1", "gpr_2"
                If (Device(SelectedDeviceIndex).PartNumber = "IR35203") Then    'Silverlinning only
                    Return "Not valid for this device"
                ElseIf (GetRegisterValue(checkRegMap, Salem.DEVICE_PERSONALITIES) <> 1) Then
                    Return "Not valid for this device mode"
                Else
                    ' Past the guard, the value is shown as hex with at least two digits after an
                    ' "x" prefix. Raw 10 shows "x0A".
                    Return "x" & Hex(value).PadLeft(2, "0")
                End If
            Case "loop_1_gpu_start_dvid", "loop_2_gpu_start_dvid"
                If (value = 0) Then
                    Return "Go to Vboot"
                Else
                    Return "Enable GPU Mode"
                End If
            Case "gpu_loop_1_dvid_speed", "gpu_loop_2_dvid_speed"
                If (value = 0) Then
                    Return "Fast DVID"
                Else
                    Return "Slow DVID"
                End If
            Case "gpu_main_vid_value_0", "gpu_main_vid_value_1", "gpu_main_vid_value_2", "gpu_main_vid_value_3", "gpu_main_vid_value_4", "gpu_main_vid_value_5", "gpu_main_vid_value_6", "gpu_main_vid_value_7"
                If (value = 0) Then
                    Return "Off"
                Else
                    ' 0.30625 V plus 6.25 mV per LSB, with three decimals. Raw 111 reads 1.000 V
                    ' and raw 0 reads Off. The AMD vboot branch uses the same scale when
                    ' application mode is non-zero.
                    Return Format(0.30625 + (value * 0.00625), "0.000") + " V"
                End If
            Case "gpu_second_vid_value_0", "gpu_second_vid_value_1"
                ' Counts down from 248 in 6.25 mV steps. Example: raw 88 gives 1.000 V, and raw
                ' 248–255 read Off.
                If (value > 247) Then
                    Return "Off"
                Else
                    Return Format((248 - value) * 0.00625, "0.000") + " V"
                End If
            Case "dis_sm_alert"
                If (value = 0) Then
                    Return "Enable SM_ALERT"
                Else
                    Return "Disable SM_ALERT"
                End If
            Case "i2c_take_addr_from_ext"
                ' value is compared with the text "0", which Visual Basic converts to a number
                ' first.
                If (value = "0") Then
                    Return "NVM only"
                Else
                    Return "NVM + Ext Resistor"
                End If
            Case "i2c_lock"
                If (value = 0) Then
                    Return "Unlock i2c address"
                Else
                    Return "Lock i2c address"
                End If
            Case "i2c_address"
                ' PadLeft only ensures at least two hex digits, so values above 255 show three or
                ' more.
                Return "x" & Hex(value).PadLeft(2, "0")
            Case "i2c_high_speed_mode"
                If (value = 0) Then
                    Return "Normal & fast mode (100 - 400 KHz)"
                Else
                    Return "HS mode enabled (1 MHz)"
                End If
            Case "loop_1_pmbus_addr", "loop_2_pmbus_addr"
                ' Same hex layout as i2c_address. Raw 64 shows "x40".
                Return "x" & Hex(value).PadLeft(2, "0")
            Case "salert_polarity"
                Select Case value
                    Case 0
                        Return "Open drain active low"
                    Case 1
                        Return "Open drain active high"
                    Case 2
                        Return "CMOS active high"
                    Case 3
                        Return "CMOS active low"
                End Select
            Case "addr_16_mode"
                If (value = 0) Then
                    Return "12 Bins"
                Else
                    Return "16 Bins"
                End If
            Case "pmbus_mfr_id_byte1", "pmbus_mfr_id_byte2"
                ' Chr maps values 128–255 through the system ANSI code page, so the shown
                ' character can differ between machines.
                Return Chr(value)
            Case "pec_mode"
                ' All four 2-bit codes are labelled. Larger values leave without a Return.
                Select Case value
                    Case 0
                        Return "ACK Transactions With or Without PEC"
                    Case 1
                        Return "Only ACK Transactions Without PEC"
                    Case 2
                        Return "Only ACK Transactions With PEC"
                    Case 3
                        Return "Reserved"
                End Select
            Case "loop_1_svid_local_addr", "loop_2_svid_local_addr"
                ' Hex without padding, so raw 5 shows "x5" and raw 26 shows "x1A".
                Return "x" & Hex(value)
            Case "address_lock"
                If (value = 0) Then
                    Return "Unlock PMBus and SVID address registers"
                Else
                    Return "Lock PMBus and SVID address registers"
                End If
            Case "pmbus_timeout_value"
                ' Zero disables the timeout. Otherwise the value is 1.365 ms per LSB, shown with
                ' the default Double text.
                If (value = 0) Then
                    Return "Disable timeout"
                Else
                    Return (value * 1.365).ToString & " ms"
                End If
            Case "add_delay_to_i2c"
                If (value = 0) Then
                    Return "Use normal 30ns hold time"
                Else
                    Return "Select 300ns hold time"
                End If
            Case "ara_enabled"
                If (value = 0) Then
                    Return "Disable ARA"
                Else
                    Return "Enable ARA"
                End If
            Case "pin_alert_disable"
                If (value = 0) Then
                    Return "Enable Pin alert"
                Else
                    Return "Disable Pin alert"
                End If
            Case "input_current_scale"
                Select Case value
                    Case 0
                        Return "1A = 160 mV"
                    Case 1
                        Return "1A = 80 mV"
                    Case 2
                        Return "1A = 40 mV"
                    Case 3
                        Return "1A = 30 mV"
                End Select
            Case "total_input_power_max"
                ' 2 W per LSB. Raw 25 shows "50 W/LSB".
                Return CStr(value * 2) + " W/LSB"
            Case "pin_alert_thresh"
                ' The raw number, with no unit or scaling.
                Return CStr(value)
            Case "iin_vin2_sel"
                If (value = 0) Then
                    Return "Vin2"
                Else
                    Return "Iin"
                End If
            Case "pin_method_sel"
                ' Zero returns its label before the cross-check, so only a non-zero value needs
                ' IIN_VIN2_SEL set to 1.
                If (value = 0) Then
                    Return "pin = pin1 + pin2"
                ElseIf (GetRegisterValue(checkRegMap, Salem.IIN_VIN2_SEL) = 0) Then
                    Return "Select Iin first before set this bit"
                Else
                    Return "Through current sensing"
                End If
            Case "imon_en"
                ' Gated to one part number like the other fast-OCP and monitor fields. For that
                ' part, values above 1 have no label.
                If (Device(SelectedDeviceIndex).PartNumber = "IR35217") Then
                    Select Case value
                        Case 0
                            Return "Disabled"
                        Case 1
                            Return "Enabled"
                    End Select
                Else
                    Return "Not valid for this device"
                End If
            Case "imvp8_mode"
                If (value = 0) Then
                    Return "IMVP8 Disable"
                Else
                    Return "IMVP8 Enable"
                End If
            Case "loop_1_vr_ready_0v", "loop_2_vr_ready_0v"
                If (value = 0) Then
                    Return "Shutdown"
                Else
                    Return "Stays ready"
                End If
            Case "loop_1_allcall_addr_0E", "loop_2_allcall_addr_0E"
                If (value = 0) Then
                    Return "Ignore AllCall Address 0xE"
                Else
                    Return "Respond to AllCall Address 0xE"
                End If
            Case "loop_1_allcall_addr_0F", "loop_2_allcall_addr_0F"
                If (value = 0) Then
                    Return "Ignore AllCall Address 0x0F"
                Else
                    Return "Respond to AllCall Address 0xF"
                End If
            Case "loop_1_vid_step", "loop_2_vid_step"
                ' Shows the raw step bit. The same registers are read at entry into loop1VidStep
                ' and loop2VidStep, which scale the voltage cases.
                If (value = 0) Then
                    Return "5mV"
                Else
                    Return "10mV"
                End If
            Case "auto_alert"
                If (value = 0) Then
                    Return "Disable"
                Else
                    Return "Enable"
                End If
            Case "early_clear_enable"
                If (value = 0) Then
                    Return "Disable"
                Else
                    Return "Enable"
                End If
            Case "loop_1_VoutMax", "loop_2_VoutMax"
                If (value = 0) Then
                    Return "0 V"
                Else
                    ' (240 + 5 × raw) mV, doubled for a 10 mV step. Example: raw 152 gives 1.000
                    ' V, and raw 0 is shown as 0 V rather than 0.240 V.
                    Return Format(((240 + (value * 5)) * (If(command = "loop_2_VoutMax", loop2VidStep, loop1VidStep) + 1)) / 1000, "0.000 V")
                End If
            Case "ps3_slow_clk_disable"
                If (value = 0) Then
                    Return "Clock freq reduced"
                Else
                    Return "Normal clock freq"
                End If
            Case "slow_end_dvid_enable"
                If (value = 0) Then
                    Return "Disable slower rate"
                Else
                    Return "Enable slower rate"
                End If
            Case "svid_power_state_read_mode"
                If (value = 0) Then
                    Return "Read VR power state"
                Else
                    Return "Read CPU power state"
                End If
            Case "svid_take_addr_from_ext"
                ' The part check runs first, then the zero test, then the AMD test. A zero value
                ' therefore reads "NVM only" even with the AMD personality, and only a non-zero
                ' value is flagged for AMD.
                If (Device(SelectedDeviceIndex).PartNumber = "IR35203") Then    'Silverlinning only
                    Return "Not valid for this device"
                ElseIf (value = 0) Then
                    Return "NVM only"
                ElseIf (GetRegisterValue(checkRegMap, Salem.DEVICE_PERSONALITIES) = 1) Then
                    Return "Invalid configuration for AMD Mode"
                Else
                    Return "NVM + Ext offset"
                End If
            Case "v12_clear_register_enable"
                If (value = 0) Then
                    Return "Disable"
                Else
                    Return "Enable"
                End If
            Case "en_half_drv_pad_1"
                If (Device(SelectedDeviceIndex).PartNumber = "IR35203") Then    'Silverlinning only
                    Return "Not valid for this device"
                ElseIf (GetRegisterValue(checkRegMap, Salem.DEVICE_PERSONALITIES) <> 1) Then
                    Return "Not valid for this device mode"
                ElseIf (value = 0) Then
                    Return "Disabled"
                Else
                    Return "SVT driver uses half strength"
                End If
            Case "en_half_drv_pad_2"
                If (Device(SelectedDeviceIndex).PartNumber = "IR35203") Then    'Silverlinning only
                    Return "Not valid for this device"
                ElseIf (GetRegisterValue(checkRegMap, Salem.DEVICE_PERSONALITIES) <> 1) Then
                    Return "Not valid for this device mode"
                ElseIf (value = 0) Then
                    Return "Disabled"
                Else
                    Return "SVC driver uses half strength"
                End If
            Case "en_half_drv_pad_3"
                If (Device(SelectedDeviceIndex).PartNumber = "IR35203") Then    'Silverlinning only
                    Return "Not valid for this device"
                ElseIf (GetRegisterValue(checkRegMap, Salem.DEVICE_PERSONALITIES) <> 1) Then
                    Return "Not valid for this device mode"
                ElseIf (value = 0) Then
                    Return "Disabled"
                Else
                    Return "SVD driver uses half strength"
                End If
            Case "loop_1_lock_vid", "loop_2_lock_vid"
                If (value = 0) Then
                    Return "Unlock SVID interface"
                Else
                    Return "Lock SVID interface"
                End If
            Case "svid_bw"
                If (value = 0) Then
                    Return "1.6 KHz"
                Else
                    Return "4.3 KHz"
                End If
            Case "decay_alert_mode"
                If (value = 0) Then
                    Return "Don't set alert"
                Else
                    Return "Set the alert"
                End If
            Case "disable_ps_in_dvid"
                If (value = 0) Then
                    ' The zero label spans two lines, joined by vbCrLf.
                    Return "SetPS Allowed During DVID in VR12.5 Only." & vbCrLf & "Disabled in other VR Modes"
                Else
                    Return "SetPS Disabled During DVID in all VR Modes."
                End If
            Case "ps3_isense_shutdown_disable"
                If (value = 0) Then
                    Return "Isense off during PS3"
                Else
                    Return "Isense on during PS3"
                End If
            Case "second_enable_pin_select"
                If (value = 0) Then
                    Return "enable loop2 enable pin"
                Else
                    Return "no loop2 enable"
                End If
            Case "vr125_alert_on_startup"
                If (value = 0) Then
                    Return "Off"
                Else
                    Return "On"
                End If
            Case "vr125_disable_second_loop"
                If (value = 0) Then
                    Return "Loop 2 Vout Enabled"
                Else
                    Return "Loop 2 Vout Disabled"
                End If
            Case "vr125_loop_2_addr_active"
                If (value = 0) Then
                    Return "Loop 2 Address Inactive"
                Else
                    Return "Loop 2 Address Active"
                End If
            Case "vr125_mode_nvm"
                ' This field is also read at entry as vr125_mode_nvm. There it decides whether the
                ' Intel vboot cases consult the translate bit.
                If (value = 0) Then
                    Return "VR12 Mode"
                Else
                    Return "VR12.5 Mode"
                End If
            Case "vr125_translate"
                ' This bit decides whether vr125_vboot_value and the Intel vboot cases use the
                ' four-entry table or the linear formula.
                If (value = 0) Then
                    Return "Take Vboot from Vboot Register"
                Else
                    Return "Take Vboot from Translate Vboot"
                End If
            Case "vr125_vboot_value"
                ' With translate off, the shown voltage comes from LOOP_1_VBOOT and this field's
                ' own value is not used. With translate on, only values 0–3 have a label.
                translate_mode = GetRegisterValue(checkRegMap, Salem.VR125_TRANSLATE)
                If (translate_mode = 0) Then
                    Dim vr125_vboot As Integer = GetRegisterValue(checkRegMap, Salem.LOOP_1_VBOOT)
                    If (vr125_vboot = 0) Then
                        Return "0.000 V"
                    Else
                        ' (245 + 5 × LOOP_1_VBOOT) mV times the loop 1 step factor. LOOP_1_VBOOT
                        ' 151 reads 1.000 V, or 2.000 V with a 10 mV step.
                        Return Format(((245 + (vr125_vboot * 5)) * (loop1VidStep + 1)) / 1000, "0.000 V")
                    End If
                Else
                    ' With translate on, the same four-entry table as the Intel vboot cases
                    ' applies. Any other value gives an empty string rather than leaving without a
                    ' Return.
                    Select Case value
                        Case 0
                            Return "0.00 V"
                        Case 1
                            Return "1.65 V"
                        Case 2
                            Return "1.70 V"
                        Case 3
                            Return "1.75 V"
                        Case Else
                            Return ""
                    End Select
                End If

            'belvedere
            Case "alert_on_0v"
                If (value = 0) Then
                    Return "Don't Set Alert# When Vout = 0V"
                Else
                    Return "Set Alert# When Vout = 0V"
                End If
            Case "ps4_dvid_or_decay"
                If (value = 0) Then
                    Return "DVID"
                Else
                    Return "Decay"
                End If
            Case "ps4_enable"
                If (value = 0) Then
                    Return "Disable"
                Else
                    Return "Enable"
                End If
            Case "ps4_single_multi_out"
                If (value = 0) Then
                    Return "Single"
                Else
                    Return "Multi_out"
                End If
            Case "vr126_mode"
                ' This field is also read at entry as vr126_mode. Like the VR12.5 bit, it routes
                ' the Intel vboot cases through the translate check.
                If (value = 0) Then
                    Return "V12.6 Disable"
                Else
                    Return "V12.6 Enable"
                End If
            Case "mpol_interface_mode"  '0x0090[15]
                If (value = 0) Then
                    Return "disabled"
                Else
                    Return "loop 2 SVID communication enabled in MPOL Mode"
                End If
            Case "loop_1_iscale_msb"
                ' Picks the current-sense resolution from the product OCP current × loop 1 phases
                ' × loadline. The OCP current is 2 A per LSB and the loadline is 0.025 mohm per
                ' LSB. Products below 120 use 8, below 240 use 4, and anything higher uses 2.
                Dim fVal1 As Single = GetRegisterValue(checkRegMap, Salem.LOOP_1_OCP_THR) * 2
                Dim rll_PSx As Single = GetRegisterValue(checkRegMap, Salem.LOOP_1_LL_REG) * 0.025
                Dim nLoop1Phase As Single = SalemLoop1Phase(GetRegisterValue(checkRegMap, Salem.LOOPS_CONFIGURATION))
                ' Assigning the Single product to an Integer rounds half to even. So 119.5 becomes
                ' 120 and already selects the 4 branch.
                Dim temp As Integer = fVal1 * nLoop1Phase * rll_PSx
                Dim nRes As Integer
                If (temp < 120) Then
                    nRes = 8
                ElseIf (temp < 240) Then
                    nRes = 4
                Else
                    nRes = 2
                End If
                ' Example: OCP register 50 (100 A), 4 phases, LL register 20 (0.5 mohm) gives temp
                ' 200 and nRes 4. Full scale is 2560 / (1023 × 0.0005 × 4) ≈ 1251.2. A field value
                ' of 125 then reads "10.0 %". With LL register 0 the division is by zero in Single
                ' arithmetic, the full scale becomes infinite, and any value reads "0.0 %".
                Dim nCurrFullScale As Single = 2560 / (1023 * rll_PSx * 0.001 * nRes)
                Return Format(value * 100 / nCurrFullScale, "##0.0") + " %"
            Case "loop_1_ll_reg"
                ' 0.025 mohm per LSB, so raw 20 reads 0.5 mohm. iscale_msb reads LOOP_1_LL_REG
                ' with this same scale.
                Return CStr(value * 0.025) + " mohm"
            Case "loop_2_ll_reg"
                ' Loop 2 uses 0.05 mohm per LSB, twice the loop 1 scale. Raw 20 reads 1 mohm.
                Return CStr(value * 0.05) + " mohm"
            Case "loop_1_ll_en", "loop_2_ll_en"
                If (value = 0) Then
                    Return "Disable"
                Else
                    Return "Enable"
                End If
            Case "loop_1_rll", "loop_2_rll"
                ' The checks must stay in this order. Values 2 and 3 use 25% steps (−75%, −50%)
                ' and are tested before the general "< 5" branch. That branch gives −100% for 0,
                ' −85% for 1 and −40% for 4. Values 5–28 step 5% from −35% to 80%, and anything
                ' from 29 up is held at 80%.
                If (value = 2 Or value = 3) Then
                    ' Value 2 gives −100 + 25 = −75 and value 3 gives −50. Only this branch puts a
                    ' space before the percent sign.
                    Return CStr(-100 + (value - 1) * 25) + " %"
                ElseIf (value < 5) Then
                    Return CStr(-100 + (value * 15)) + "%"
                ElseIf (value < 29) Then
                    ' Value 5 gives −60 + 25 = −35% and value 28 gives −60 + 140 = 80%, the same
                    ' as the clamp below.
                    Return CStr(-60 + (value * 5)) + "%"
                Else
                    Return "80%"
                End If
            Case "loop_1_rll_override"
                If (value = 0) Then
                    Return "Disable loop 1 rll"
                Else
                    Return "Enable loop 1 rll"
                End If
            Case "loop_2_rll_override"
                If (value = 0) Then
                    Return "Disable loop 2 rll"
                Else
                    Return "Enable loop 2 rll"
                End If
            Case "loop_1_manual_ll_scale", "loop_2_manual_ll_scale"
                Select Case value
                    ' Values outside 0–3 leave without a Return.
                    Case 0
                        Return "No change"
                    ' Values 1 and 2 give −20% and −40%. Value 3 turns the loadline off entirely
                    ' instead of scaling it.
                    Case 1, 2
                        Return CStr(-20 * value) + "%"
                    Case 3
                        Return "Disable loadline"
                End Select
            Case "loop_1_loadline_trim", "loop_2_loadline_trim"
                ' 4-bit signed trim in 5% steps. Values 0–7 give 0 to 35% increase. Values 8–15
                ' give a (16 − value) × 5 decrease, i.e. 40 to 5.
                If (value < 8) Then
                    ' Value 3 gives "Increase 15%".
                    Return "Increase " & CStr(value * 5) & "%"
                Else
                    Return "Decrease " & CStr((16 - value) * 5) & "%"
                End If
            Case "scale_speed"
                If (value = 0) Then
                    Return "1.25 us"
                Else
                    Return "10 us"
                End If
            Case "loop_1_manual_type", "loop_2_manual_type"
                If (value = 0) Then
                    Return "Fixed voltage"
                Else
                    Return "Fixed offset"
                End If
            Case "loop_1_manual_gamer_ps"
                ' Manual VID counts as enabled when MANUAL_VID × 2 + MANUAL_VID_LSB is non-zero.
                ' MANUAL_VID_LSB = 1 alone is enough.
                mVal = GetRegisterValue(checkRegMap, Salem.LOOP_1_MANUAL_VID) * 2 + GetRegisterValue(checkRegMap, Salem.LOOP_1_MANUAL_VID_LSB)
                ' The value is shown as the PS number only when manual VID is on. Value 2 gives
                ' "Override loop 1 to PS2".
                If (mVal > 0) Then
                    Return "Override loop 1 to PS" + value.ToString()
                Else
                    Return "Only work if loop 1 manual VID is enabled"
                End If
            Case "loop_1_ps_gamer_enable"
                ' Same enable test as loop_1_manual_gamer_ps. When it passes, the value itself is
                ' not shown.
                mVal = GetRegisterValue(checkRegMap, Salem.LOOP_1_MANUAL_VID) * 2 + GetRegisterValue(checkRegMap, Salem.LOOP_1_MANUAL_VID_LSB)
                If (mVal > 0) Then
                    Return "Enable loop gamer PS control"
                Else
                    Return "Only work if loop manual VID is enabled"
                End If
            Case "loop_1_manual_ps", "loop_2_manual_ps"
                ' The raw value is appended as the power-state number, with no cross-check.
                Return "Override to PS" + value.ToString()
            Case "loop_1_ps_override", "loop_2_ps_override"
                If (value = 0) Then
                    Return "Disable manual PS"
                Else
                    Return "Enable manual PS"
                End If
            Case "loop_1_manual_vid"
                ' AMD and GPU are selected here by the Device DeviceMode text, not by the
                ' DEVICE_PERSONALITIES register. In those modes raw 0 and 1 are off, and otherwise
                ' the value is (raw + 1) × 6.25 mV, e.g. raw 159 gives 1.0 V.
                If (Device(SelectedDeviceIndex).DeviceMode = "AMD" Or Device(SelectedDeviceIndex).DeviceMode = "GPU") Then
                    If (value = 0 Or value = 1) Then
                        Return "Manual VID OFF"
                    Else
                        Return CStr((value + 1) * (0.00625)) + " V"
                    End If
                Else
                    ' In the other modes, LOOP_1_MANUAL_TYPE 0 treats the field as an absolute VID
                    ' and any other value as a signed offset.
                    Dim manualType As Integer = GetRegisterValue(checkRegMap, Salem.LOOP_1_MANUAL_TYPE)
                    If (manualType = 0) Then
                        If (value = 0) Then
                            Return "Manual VID disabled"
                        Else
                            ' (raw + 1) × 5 mV × step factor. Raw 199 reads 1.000 V, or 2.000 V
                            ' with a 10 mV step.
                            Return Format(((value + 1) * 5 * (loop1VidStep + 1)) / 1000, "0.000 V")
                        End If
                    Else
                        ' Bit 0 (raw Mod 2) chooses the minus branch and raw \ 2 is the magnitude.
                        ' A zero magnitude reads as disabled whatever the sign bit is. The integer
                        ' division also overwrites value for the rest of this case.
                        Dim negtation As Integer = value Mod 2
                        value = value \ 2
                        If (value = 0) Then
                            Return "Manual VID disabled"
                        ElseIf (negtation = 1) Then
                            Return "-" & Format((256 - value) * 0.005 * (loop1VidStep + 1), "0.000") & " V"
                        Else
                            ' Raw 4 has sign bit 0 and magnitude 2, so at the 5 mV step it reads
                            ' "+0.010 V".
                            Return "+" & Format((value * 0.005 * (loop1VidStep + 1)), "0.000") & " V"
                        End If
                    End If
                End If
            Case "loop_2_manual_vid"
                ' Mirrors loop_1_manual_vid, using LOOP_2_MANUAL_TYPE and the loop 2 step factor.
                If (Device(SelectedDeviceIndex).DeviceMode = "AMD" Or Device(SelectedDeviceIndex).DeviceMode = "GPU") Then
                    If (value = 0 Or value = 1) Then
                        Return "Manual VID OFF"
                    Else
                        Return CStr((value + 1) * (0.00625)) + " V"
                    End If
                Else
                    Dim manualType As Integer = GetRegisterValue(checkRegMap, Salem.LOOP_2_MANUAL_TYPE)
                    If (manualType = 0) Then
                        If (value = 0) Then
                            Return "Manual VID disabled"
                        Else
                            Return Format(((value + 1) * 5 * (loop2VidStep + 1)) / 1000, "0.000 V")
                        End If
                    Else
                        Dim negtation As Integer = value Mod 2
                        value = value \ 2
                        If (value = 0) Then
                            Return "Manual VID disabled"
                        ElseIf (negtation = 1) Then
                            Return "-" & Format((256 - value) * 0.005 * (loop2VidStep + 1), "0.000") & " V"
                        Else
                            Return "+" & Format((value * 0.005 * (loop2VidStep + 1)), "0.000") & " V"
                        End If
                    End If
                End If
            Case "loop_2_manual_gamer_ps"
                ' Same enable test as loop 1, built from the loop 2 manual VID fields.
                mVal = GetRegisterValue(checkRegMap, Salem.LOOP_2_MANUAL_VID) * 2 + GetRegisterValue(checkRegMap, Salem.LOOP_2_MANUAL_VID_LSB)
                If (mVal > 0) Then
                    Return "Override loop 2 to PS" + value.ToString()
                Else
                    Return "Only work if loop 2 manual VID is enabled"
                End If
            Case "loop_2_ps_gamer_enable"
                ' Same loop 2 manual VID test as loop_2_manual_gamer_ps. Only the label differs.
                mVal = GetRegisterValue(checkRegMap, Salem.LOOP_2_MANUAL_VID) * 2 + GetRegisterValue(checkRegMap, Salem.LOOP_2_MANUAL_VID_LSB)
                If (mVal > 0) Then
                    Return "Enable loop 2 gamer PS control"
                Else
                    Return "Only work if manual VID is enabled"
                End If
                'GPU Mode
            Case "smb_del_skew"
                ' GPU-mode timing field. Each 2-bit code maps to a fixed delay label, and codes
                ' above 3 leave without a Return.
                Select Case value
                    Case 0
                        Return "0.56 ns"
                    Case 1
                        Return "1.8 ns"
                    Case 2
                        Return "2.7 ns"
                    Case 3
                        Return "4.5 ns"
                End Select
            Case "smb_filter_corner"
                Select Case value
                    Case 0
                        Return "0.56 ns"
                    Case 1
                        Return "1.8 ns"
                    Case 2
                        Return "2.7 ns"
                    Case 3
                        Return "4.5 ns"
                End Select
            Case "smb_glitch_eater_del"
                ' Uses the same four glitch-eater delays as the SVID field below.
                Select Case value
                    Case 0
                        Return "1.2 ns"
                    Case 1
                        Return "2.4 ns"
                    Case 2
                        Return "3.3 ns"
                    Case 3
                        Return "5 ns"
                End Select
            Case "smb_tco_delay_mode"
                If (value = 0) Then
                    Return "Dout Pre-glitch Eater"
                Else
                    Return "Dout Post-glitch Eater"
                End If
            Case "svid_del_skew"
                Select Case value
                    Case 0
                        Return "0.56 ns"
                    Case 1
                        Return "1.8 ns"
                    Case 2
                        Return "2.7 ns"
                    Case 3
                        Return "4.5 ns"
                End Select
            Case "svid_filter_corner"
                Select Case value
                    Case 0
                        Return "0.1 ns"
                    Case 1
                        Return "1.4 ns"
                    Case 2
                        Return "2.44 ns"
                    Case 3
                        Return "4.5 ns"
                End Select
            Case "svid_glitch_eater_del"
                Select Case value
                    Case 0
                        Return "1.2 ns"
                    Case 1
                        Return "2.4 ns"
                    Case 2
                        Return "3.3 ns"
                    Case 3
                        Return "5 ns"
                End Select
            Case "svid_tco_delay_mode"
                If (value = 0) Then
                    Return "Dout Pre-glitch Eater"
                Else
                    Return "Dout Post-glitch Eater"
                End If
                'End of GPU Mode

            Case "pwm_moving_avg_en"
                If (value = 0) Then
                    Return "Disable"
                Else
                    Return "Enable"
                End If
            Case "pwm_vid_resolution"
                If (value = 0) Then
                    Return "5 mV"
                Else
                    Return "10 mV"
                End If
            Case "loop_1_current_offset"
                ' The phase count comes from the loops configuration, so the same raw offset reads
                ' larger on a loop with more phases.
                Dim nLoop1Phase As Integer = SalemLoop1Phase(GetRegisterValue(checkRegMap, Salem.LOOPS_CONFIGURATION))
                ' 5-bit two's complement. Raw values 16–31 become −16 to −1. The offset is 0.125 A
                ' per LSB per phase. Example: raw 31 on a 4-phase loop gives −1 × 0.125 × 4 =
                ' "-0.5 A".
                If (value > 15) Then
                    value -= 32
                End If
                Return CStr((0.125 * value * nLoop1Phase)) + " A"
            Case "loop_2_current_offset"
                ' Loop 2 uses its own phase count, taken from the same configuration register.
                Dim nLoop2Phase As Integer = SalemLoop2Phase(GetRegisterValue(checkRegMap, Salem.LOOPS_CONFIGURATION))
                If (value > 15) Then
                    value -= 32
                End If
                Return CStr((0.125 * value * nLoop2Phase)) + " A"
            Case "loop_1_iin_fixed_offset", "loop_2_iin_fixed_offset"
                ' 1/32 A per LSB with no sign handling. Raw 16 reads 0.5 A.
                Return CStr(value / 32) + " A"
            Case "loop_1_iin_per_phase_offset", "loop_2_iin_per_phase_offset"
                ' 1/128 A per LSB. Raw 64 reads 0.5 A.
                Return CStr(value / 128) + " A"
            Case "loop_1_temp_offset", "loop_2_temp_offset"
                ' 6-bit two's complement. Raw 63 reads −1 °C and raw 32 reads −32 °C.
                If (value > 31) Then
                    value -= 64
                End If
                Return value.ToString() & ChrW("&HB0").ToString & "C"
            Case "loop_1_vid_offset", "loop_2_vid_offset"
                If (value > 7) Then   ' bit-3 is sign
                    value -= 16
                End If
                ' Example after sign extension at the 5 mV step: raw 0 shows 5 mV and raw 15 (−1)
                ' shows 0 mV. A 10 mV step doubles both.
                Return CStr((value + 1) * 0.005 * (loop1VidStep + 1) * 1000) & " mV"
            Case "loop_1_vout_offset", "loop_2_vout_offset"
                ' 8-bit two's complement scaled by the VID step. Example: raw 255 (−1) gives −5
                ' mV, or −10 mV when LOOP_1_VID_STEP is 1.
                If (value > 127) Then
                    value -= 256
                End If
                Return CStr(value * 0.005 * (loop1VidStep + 1) * 1000) & " mV"
            Case "loop_1_hspb_enable", "loop_2_hspb_enable"
                If (value = 0) Then
                    Return "Disable"
                Else
                    Return "Enable"
                End If
            Case "loop_1_hspb_delta", "loop_2_hspb_delta"
                If (value = 0) Then
                    Return "Disable HSPB"
                Else
                    ' (raw + 1) × 40 ns, e.g. raw 1 gives 80 ns. Raw 0 turns HSPB off instead of
                    ' meaning 40 ns.
                    Return CStr((value + 1) * (40.ToString)) + " ns"
                End If
            Case "loop_1_hspb_hth", "loop_2_hspb_hth"
                ' 4 mV per LSB. The text "4" is converted back to a number for the multiplication,
                ' so raw 5 reads "20 mV".
                Return CStr(value * (4.ToString)) + " mV"
            Case "loop_1_hspb_fth", "loop_2_hspb_fth"
                ' 46.9 KHz per LSB, shown with the default Double text.
                Return CStr(value * 46.9) + " KHz"
            Case "loop_1_low_pbal_en", "loop_2_low_pbal_en"
                If (value = 0) Then
                    Return "Disable"
                Else
                    Return "Enable"
                End If
            Case "ph1_gain", "ph2_gain", "ph3_gain", "ph4_gain", "ph5_gain", "ph6_gain", "ph7_gain", "ph8_gain"
                ' Gain = 1/(1 − value/64) − 1. Example: value 16 gives 1/0.75 − 1, shown as
                ' "33.3%", and value 32 gives "100.0%". The value must stay below 64 to keep the
                ' denominator positive.
                Return Format(1 / (1 - (value / 64)) - 1, "#0.0%")
            Case "loop_1_ni_thresh", "loop_2_ni_thresh"
                ' 0.25 A per LSB. Raw 8 reads "2 A".
                Return CStr(0.25 * value) + " A"
            Case "bypass_pole2"
                If (value = 0) Then
                    Return "Not Bypass"
                Else
                    Return "Bypass"
                End If
            Case "loop_1_kd", "loop_2_kd"
                If (command = "loop_1_kd") Then
                    ' The two ModifyKd calls differ only in the loop number. The adjusted value,
                    ' not the raw field, is decoded below.
                    value = ModifyKd(family, value, 1)
                Else
                    value = ModifyKd(family, value, 2)
                End If
                ' ModifyKd replaces the raw value per family and loop before decoding. The gain is
                ' (4 + last two bits) × 2^(first four bits − 10), shown in dB. Example: decoded
                ' value 0 gives 4/1024, so "-48.2 dB". Because 4 + n is never zero, Log10 always
                ' gets a positive argument.
                nDiv = Bin2Int(Int2Bin(value, 6).Substring(4, 2), False)
                mVal = Bin2Int(Int2Bin(value, 6).Substring(0, 4), False)
                fVal = (4 + nDiv) * 2 ^ (mVal - 10)
                ' A decoded value of 45 is "101101", so the exponent is 11 and the mantissa 1.
                ' That gives f = 5 × 2^1 = 10 and the text "20.0 dB".
                Return Format(20 * Log10(fVal), "##0.0") + " dB"
            Case "loop_1_ki", "loop_2_ki"
                ' The roles of the two locals are reversed compared with the kd and kp cases. Here
                ' mVal holds the last two bits (the mantissa) and nDiv holds the first four (the
                ' exponent). Example: value 0 gives 4 × 2^−23, so "-126.4 dB".
                mVal = Bin2Int(Int2Bin(value, 6).Substring(4, 2), False)
                nDiv = Bin2Int(Int2Bin(value, 6).Substring(0, 4), False)
                fVal = (4 + mVal) * 2 ^ (nDiv - 23)
                ' The raw field is decoded directly, with no family adjustment. Value 45 gives 5 ×
                ' 2^−12, about "-58.3 dB".
                Return Format(20 * Log10(fVal), "##0.0") + " dB"
            Case "loop_1_kp", "loop_2_kp"
                If (command = "loop_1_kp") Then
                    value = ModifyKp(family, value, 1)
                Else
                    value = ModifyKp(family, value, 2)
                End If
                ' Same layout as kd, with an exponent offset of 13. Example: decoded value 0 gives
                ' 4 × 2^−13, so "-66.2 dB".
                nDiv = Bin2Int(Int2Bin(value, 6).Substring(4, 2), False)
                mVal = Bin2Int(Int2Bin(value, 6).Substring(0, 4), False)
                fVal = (4 + nDiv) * 2 ^ (mVal - 13)
                ' A decoded value of 45 gives 5 × 2^−2 = 1.25, so "1.9 dB".
                Return Format(20 * Log10(fVal), "##0.0") + " dB"
            Case "loop_1_kpole1", "loop_2_kpole1"
                If (command = "loop_1_kpole1") Then
                    ' kpole1 and kpole2 share ModifyKpoles, with the loop number as the last
                    ' argument.
                    value = ModifyKpoles(family, value, 1)
                Else
                    value = ModifyKpoles(family, value, 2)
                End If
                ' The 5-bit field is split into three exponent bits (nDiv) and two mantissa bits
                ' (mVal), with f = (4 + mVal) × 2^(nDiv − 9). The conversion to KHz is the same as
                ' for ll_bw. Example: decoded value 0 gives f = 4/512, so "59.9 KHz".
                mVal = Bin2Int(Int2Bin(value, 5).Substring(3, 2), False)
                nDiv = Bin2Int(Int2Bin(value, 5).Substring(0, 3), False)
                fVal = (4 + mVal) * 2 ^ (nDiv - 9)
                ftimeval = fVal * 48000 / (PI * (4 - 4 * fVal - fVal ^ 2) ^ 0.5)
                ' Decoded value 8 is "01000", so nDiv is 2, mVal is 0 and f = 4/128, about "242.6
                ' KHz". Once f passes 2√2 − 2 (about 0.83), as with exponent code 7, the
                ' square-root argument goes negative and the result is not a number.
                Return Format(ftimeval, "###0.0") + " KHz"
            Case "loop_1_kpole2", "loop_2_kpole2"
                If (command = "loop_1_kpole2") Then
                    value = ModifyKpoles(family, value, 1)
                Else
                    value = ModifyKpoles(family, value, 2)
                End If
                ' Differs from kpole1 only in exponent offset 8 and scale 24000. Example: decoded
                ' value 0 gives f = 4/256, so 375 / (π × 1.984) ≈ "60.2 KHz".
                mVal = Bin2Int(Int2Bin(value, 5).Substring(3, 2), False)
                nDiv = Bin2Int(Int2Bin(value, 5).Substring(0, 3), False)
                fVal = (4 + mVal) * 2 ^ (nDiv - 8)
                ' The same square-root limit applies. With the smaller exponent offset it is
                ' reached at lower exponent codes than in kpole1.
                ftimeval = fVal * 24000 / (PI * (4 - 4 * fVal - fVal ^ 2) ^ 0.5)
                Return Format(ftimeval, "###0.0") + " KHz"
            Case "loop_1_phase1_thresh", "loop_2_phase1_thresh"
                ' 2 A per LSB.
                Return CStr(value * 2) + " A"
            Case "loop_1_auto_ps_mode", "loop_2_auto_ps_mode"
                If (value = 0) Then
                    Return "Disable"
                Else
                    Return "Enable"
                End If
            Case "loop_1_de_x2", "loop_2_de_x2"
                If (value = 0) Then
                    Return "Normal On/Off time"
                Else
                    Return "Double On/Off time"
                End If
            Case "loop_1_de_thresh", "loop_2_de_thresh"
                ' 3 mV per LSB. Raw 10 reads "30 mV".
                Return CStr(value * 3) + " mV"
            Case "loop_1_de_pw", "loop_2_de_pw"
                ' The field is offset by 6 before it is split into two 2-bit parts. Field values
                ' 0–9 keep the sum within the four binary digits that Int2Bin is asked for. The
                ' result is (4 + m) × 2^n × 160/12 ns, rounded to whole nanoseconds.
                value += 6
                mVal = Bin2Int(Int2Bin(value, 4).Substring(2, 2), False)
                nDiv = Bin2Int(Int2Bin(value, 4).Substring(0, 2), False)
                ' Field 0 becomes 6 = "0110", so nDiv is 1, mVal is 2, and (4 + 2) × 2 × 160/12 =
                ' 160 ns. Field 9 becomes "1111", giving 56 × 160/12 ≈ 746.7, rounded to 747 ns.
                fVal = ((4 + mVal) * 2 ^ (nDiv)) * 160 / 12
                fVal = Round(fVal, 0)
                ' The second line states the operating point that the nanosecond figure assumes.
                Return fVal.ToString + " ns" & vbCrLf & "Assuming Vout=1V, Vin=12V"
            Case "loop_1_phase2_delta", "loop_1_phase3_delta", "loop_1_phase4_delta", "loop_1_phase5_delta", "loop_1_phase6_delta", "loop_1_phase7_delta"
                ' 2 A per LSB for each phase-add step.
                Return CStr(value * 2) + " A"
            Case "loop_1_p_active_register", "loop_2_p_active_register"
                ' Raw value plus one, so raw 0 reads "1 Phases".
                Return CStr(value + 1) & " Phases"
            Case "loop_1_p_active_min", "loop_2_p_active_min"
                If (value = 0) Then
                    Return "1 Phase"
                Else
                    Return "2 Phases"
                End If
            Case "loop_1_le_th", "loop_2_le_th"
                Return CStr(value * 4) & " mV"
            Case "loop_1_p_active_psi"
                If (value = 0) Then
                    Return "1 Phase"
                Else
                    Return "2 Phases"
                End If
            Case "loop_1_off_time_adj", "loop_2_off_time_adj"
                ' 60 ns per LSB.
                Return CStr(value * 60) + " ns"
            Case "low_power_on_disable"
                If (value = 0) Then
                    Return "Disable"
                Else
                    Return "Enable"
                End If
            Case "min_pulse_width"
                ' 20 ns base plus 10 ns per LSB. Raw 3 reads "50 ns".
                Return CStr(20 + (10 * value)) + " ns"
            Case "start_min_pulse_width"
                ' 30 ns base plus 10 ns per LSB, which is 10 ns above min_pulse_width for the same
                ' code.
                Return CStr(30 + (10 * value)) + " ns"
            Case "populated_check_nvm"
                If (value = 0) Then
                    Return "Disable"
                Else
                    Return "Enable"
                End If
            Case "loop_1_dutyc_adj", "loop_2_dutyc_adj"
                ' Each LSB removes 100/256 %, so raw 128 gives "50%".
                Return Format(100 - (value * 0.390625), "#0.##") + "%"
            Case "loop_1_force_off_time", "loop_2_force_off_time"
                If (value = 0) Then
                    Return "Disable"
                Else
                    Return "Enable"
                End If
            Case "loop_1_k_vref", "loop_2_k_vref"
                Return value.ToString()
            Case "loop_1_phase_mult", "loop_2_phase_mult"
                Select Case value
                    ' Codes 0 and 2 both mean no multiplication.
                    Case 0, 2
                        Return "No multiplication"
                    Case 1
                        Return "Phase doubling"
                    Case 3
                        Return "Phase quadrupling"
                End Select
            Case "loop_1_sw_period", "loop_2_sw_period"
                ' SwitchingFrequency converts the raw period code. Its result is divided by 1000
                ' and labelled KHz with one decimal.
                Return Format((SwitchingFrequency(value) / 1000), "###0.0") + " KHz"
            Case "loop_1_sw_period_skew"
                Select Case value
                    ' Codes 0 and 4 leave the period unchanged. Codes 1–3 lengthen it and codes
                    ' 5–7 shorten it as the phase current rises.
                    Case 0, 4
                        Return "No change"
                    Case 1
                        Return "1 + (Iph-8)/32"
                    Case 2
                        Return "1 + (Iph-12)/32"
                    Case 3
                        Return "1 + (Iph-16)/32"
                    Case 5
                        Return "1 - (Iph-8)/64"
                    Case 6
                        Return "1 - (Iph-12)/64"
                    Case 7
                        Return "1 - (Iph-16)/64"
                End Select
            Case "read_protect_mode"
                Select Case value
                    ' All four 2-bit codes are labelled. Larger values leave without a Return.
                    Case 0
                        Return "Password"
                    Case 1
                        Return "Pin"
                    Case 2
                        Return "Pin and password"
                    Case 3
                        Return "Lock forever"
                End Select
            Case "read_protect_section"
                Select Case value
                    Case 0
                        Return "No Protection"
                    Case 1
                        Return "Protect configuration"
                    Case 2
                        Return "Protect all but telemetry"
                    Case 3
                        Return "Protect all"
                End Select
            Case "usr_password_lsb", "usr_password_msb", "usr_try_password_lsb", "usr_try_password_msb"
                ' Each password byte is shown as two-digit hex with a 0x prefix. Raw 171 reads
                ' "0xAB".
                Return "0x" & Hex(value).PadLeft(2, "0")
            Case "write_protect_mode"
                Select Case value
                    Case 0
                        Return "Password"
                    Case 1
                        Return "Pin"
                    Case 2
                        Return "Pin and password"
                    Case 3
                        Return "Lock forever"
                End Select
            Case "write_protect_section"
                Select Case value
                    Case 0
                        Return "No Protection"
                    Case 1
                        Return "Protect configuration"
                    Case 2
                        ' Code 2 is "Reserved" here, whereas read_protect_section gives that code
                        ' its own label.
                        Return "Reserved"
                    Case 3
                        Return "Protect all"
                End Select
            Case "write_protect_forever_override"
                If (value = 0) Then
                    Return "Disable"
                Else
                    Return "Enable"
                End If
            Case "delay_mode"
                If (value = 0) Then
                    Return "Delay from loop ready"
                Else
                    Return "Delay from Pad"
                End If
            Case "enable_delay_time"
                ' The delay is shown as inactive only when both DELAY_MODE and SEQUENCE_MODE are
                ' 0.
                If (GetRegisterValue(checkRegMap, Salem.DELAY_MODE) = 0) And (GetRegisterValue(checkRegMap, Salem.SEQUENCE_MODE) = 0) Then
                    Return "Inactive"
                Else
                    ' Codes 0–7 each have a label. Code 8 or more leaves without a Return.
                    Select Case value
                        Case 0
                            Return "0 ms"
                        Case 1
                            Return "0.25 ms"
                        Case 2
                            Return "0.5 ms"
                        Case 3
                            Return "1 ms"
                        Case 4
                            Return "2.5 ms"
                        Case 5
                            Return "5 ms"
                        Case 6
                            Return "10 ms"
                        Case 7
                            Return "Reserved"
                    End Select
                End If
            Case "sequence_mode"
                Select Case value
                    Case 0
                        Return "Both loops start together"
                    Case 1
                        Return "Loop 2 follows loop 1"
                    Case 2
                        Return "Loop 1 follows loop 2"
                    Case 3
                        Return "Reserved"
                End Select
            Case "current_sense_method"
                Select Case value
                    Case 0
                        Return "Inductor DCR"
                    Case 1
                        Return "IR3550 DCR"
                    Case 2
                        Return "Kineo RDSon"
                    Case 3
                        Return "Reserved"
                End Select
            Case "loop_1_iscale_lsb"
                ' Combines the MSB field with this LSB into one 16-bit scale. Example: MSB 0x12
                ' and LSB 0x34 show "x1234".
                Dim datain As Integer = GetRegisterValue(checkRegMap, Salem.LOOP_1_ISCALE_MSB) * 256
                Return "x" & Hex(datain + value)
            Case "loop_2_iscale_lsb"
                Dim datain As Integer = GetRegisterValue(checkRegMap, Salem.LOOP_2_ISCALE_MSB) * 256
                ' Same MSB × 256 + LSB layout for loop 2, with no padding. A zero MSB and LSB 0x05
                ' read "x5".
                Return "x" & Hex(datain + value)
            Case "loop_1_i_gain", "loop_2_i_gain"
                If (value = 0) Then
                    ' Codes 0–2 map to gains 2, 4 and 8. Any other value is reported as not valid.
                    Return "2"
                ElseIf (value = 1) Then
                    Return "4"
                ElseIf (value = 2) Then
                    Return "8"
                Else
                    Return "Not Valid"
                End If
            Case "pwm_en_ats"
                If (value = 0) Then
                    Return "Tri-state Driver"
                Else
                    Return "Active Driver"
                End If
            Case "decay_delay"
                ' 41.66 ns per LSB.
                Return CStr(value * 41.66) + " ns"
            Case "decay_error_check_mode"
                If (value = 0) Then
                    Return "From filter"
                Else
                    Return "No filter"
                End If
            Case "application_mode"
                ' This register is also read at entry as application_mode, which picks the AMD
                ' vboot formula.
                If (value = 0) Then
                    Return "CPU"
                ElseIf ((Device(SelectedDeviceIndex).DeviceMode = "MPOL") Or (Device(SelectedDeviceIndex).DeviceMode = "Intel")) Then
                    Return "MPOL"
                Else
                    Return "Reserved for CPU Vendor Mode = AMD"
                End If
            Case "briveria_mode"
                If (value = 0) Then
                    Return "Disable"
                Else
                    Return "Enable"
                End If
            Case "device_personalities"
                ' The same register, read at entry as device_personalities, sets the VID step, the
                ' vboot and vmax formulas and the AMD-only gates. This case only labels it.
                If (Device(SelectedDeviceIndex).PartNumber = "IR35203") Then    'Silverlinning only
                    ' IR35203 accepts only the Intel personality. Other parts accept Intel (0) and
                    ' AMD (1), and codes 2 and 3 show "not supported" here even though the vboot
                    ' cases decode them.
                    Select Case value
                        Case 0
                            Return "Intel"
                        Case Else
                            Return "Mode not supported for this device"
                    End Select
                Else
                    Select Case value
                        Case 0
                            ' Other parts label Intel (0) and AMD (1). Code 1 is the one the
                            ' AMD-only fields elsewhere require.
                            Return "Intel"
                        Case 1
                            Return "AMD"
                        Case Else
                            Return "Mode not supported for this device"
                    End Select
                End If
            Case "svi2_mode"
                If (Device(SelectedDeviceIndex).PartNumber = "IR35203") Then    'Silverlinning only
                    Return "Not valid for this device"
                ElseIf (GetRegisterValue(checkRegMap, Salem.DEVICE_PERSONALITIES) <> 1) Then
                    Return "Not valid for this device mode"
                Else
                    ' The outer guard has already required DEVICE_PERSONALITIES to be 1, and
                    ' device_personalities holds the same register as read at entry.
                    Select Case device_personalities
                        Case 0
                            If (value = 0) Then
                                Return "Intel"
                            Else
                                Return "SVI or nVidia PWM"
                            End If
                        Case 1
                            If (value = 0) Then
                                Return "SVI 1.0"
                            Else
                                Return "SVI 2.0"
                            End If
                        Case 2
                            If (value = 0) Then
                                Return "Intel or AMD"
                            Else
                                Return "nVidia PWM"
                            End If
                        Case 3
                            Return "IBM"
                    End Select
                End If
            Case "dig_reg_clamp_disable"
                If (value = 0) Then
                    ' Inverted sense: zero reads Enable and non-zero reads Disable.
                    Return "Enable"
                Else
                    Return "Disable"
                End If
            Case "loop_1_pwm_en_ats", "loop_2_pwm_en_ats"
                If (value = 0) Then
                    Return "Tri-state Driver"
                Else
                    Return "Active Driver"
                End If
            Case "loops_configuration"
                ' Starts as valid and is cleared by a part-specific limit. ovp_thresh, uvp_thresh
                ' and the phase-count cases read this same register.
                Dim isValid As Boolean = True
                ' Phase limits are checked only for the three listed parts. IR35203 allows loop 1
                ' up to 6 and loop 2 up to 1. IR35204 allows up to 3 and 1. IR35217 allows loop 2
                ' up to 4 with at most 8 in total. Any other part number is always shown as valid.
                Select Case Device(SelectedDeviceIndex).PartNumber
                    Case "IR35203"
                        ' Both counts come from the same loops_configuration value, so one code
                        ' fixes both loops at once.
                        If (CByte(SalemLoop1Phase(value)) > 6 Or CByte(SalemLoop2Phase(value)) > 1) Then
                            isValid = False
                        End If
                    Case "IR35204"
                        If (CByte(SalemLoop1Phase(value)) > 3 Or CByte(SalemLoop2Phase(value)) > 1) Then
                            isValid = False
                        End If
                    Case "IR35217"
                        ' For this part loop 1 has no separate cap. It is limited only by the
                        ' total of 8.
                        If (CByte(SalemLoop2Phase(value)) > 4 Or (CByte(SalemLoop1Phase(value)) + CByte(SalemLoop2Phase(value))) > 8) Then
                            isValid = False
                        End If
                End Select
                If (isValid = True) Then
                    ' The two phase counts are joined as loop 1 count, " + ", loop 2 count.
                    Return SalemLoop1Phase(value) & " + " & SalemLoop2Phase(value)
                Else
                    Return "Invalid loops configuration"
                End If

            'zone nulling
            Case "null_below_200mv"
                If (value = 0) Then
                    Return "don't null"
                Else
                    Return "null isense amps when VID DAC is below 200mV"
                End If
            Case "chip_enable_polarity"
                If (value = 0) Then
                    Return "Active high"
                Else
                    Return "Active low"
                End If
            Case "disable_vr_shutdown_pin"
                If (value = 0) Then
                    ' A value of 0 keeps the VR_SHDN# pin active. That is reported as invalid
                    ' whenever the personality is AMD.
                    If (GetRegisterValue(checkRegMap, Salem.DEVICE_PERSONALITIES) = 1) Then
                        Return "Invalid Configuration: In AMD Mode, MUST be disabled"
                    Else
                        Return "Activate VR Shutdown# Pin"
                    End If
                Else
                    ' Sum test on single-bit fields: more than one of SECOND_ENABLE_FROM_PIN,
                    ' CFP_EN and this field set at once makes the total exceed 1.
                    If ((GetRegisterValue(checkRegMap, Salem.SECOND_ENABLE_FROM_PIN) + GetRegisterValue(checkRegMap, Salem.CFP_EN) + value) > 1) Then
                        Return "Invalid Configuration: Check Enable Loop 2 EN Pin and CFP EN"
                    Else
                        Return "Tristate VR Shutdown# Pin"
                    End If
                End If
            Case "denable_thresh"
                If (value = 0) Then
                    Return "VIL = 0.8V; VIH = 2.1V"
                Else
                    Return "VIL = 0.35V; VIH = 0.7V"
                End If
            Case "gamer_pin_en"
                If (value = 0) Then
                    Return "Disable"
                Else
                    Return "Enable"
                End If
            Case "en_inmode"
                If (value = 0) Then
                    Return "Disable"
                Else
                    Return "Enable"
                End If
            Case "driver_off_psi"
                If (value = 0) Then
                    Return "Disable"
                Else
                    Return "Enable"
                End If
            Case "psi_pin_mode"
                Select Case value
                    ' Codes 0–8 are labelled. Code 9 or more leaves without a Return.
                    Case 0
                        Return "psi is only in listen mode only"
                    Case 1
                        Return "pad 28 is in wp mode pad psi is in listen mode only"
                    Case 2
                        Return "pad 28 is in wp mode pad psi is in L1 mode"
                    Case 3
                        Return "both pads are in L1 mode"
                    Case 4
                        Return "pad 28 is in L2 mode pad psi is in L1 mode"
                    Case 5
                        Return "pad 28 is in L1 and L2 mode pad psi is in L1 mode"
                    Case 6
                        Return "pad 28 is in wp mode pad psi is in L2 mode"
                    Case 7
                        Return "pad 28 is in L1 mode pad psi is in L2 mode"
                    Case 8
                        Return "pad 28 is in wp mode pad psi is in L1 and L2 mode"
                End Select
            Case "en_off_mode"
                If (value = 0) Then
                    Return "Disable"
                Else
                    Return "Enable"
                End If
            Case "sm_alert_share_pad"
                If (value = 0) Then
                    Return "SM_ALERT has its own pad"
                Else
                    Return "SM_ALERT shares pad with PSI and VINSEN2"
                End If
            Case "vin1_div_mode", "vin2_div_mode"
                If (value = 0) Then
                    Return "1/14; OVP threshold = 14.5V"
                Else
                    Return "1/22; OVP threshold = 23.5V"
                End If
            Case "vr_hot_mode"
                Select Case value
                    Case 0
                        Return "VR_Hot"
                    Case 1
                        Return "VR_Hot or Icritical"
                    Case 2
                        Return "VR_Hot or OCP"
                    Case 3
                        Return "Reserved"
                End Select
            Case "enable_thresh"
                If (value = 0) Then
                    Return "Choose TTL level"
                Else
                    Return "Choose VTT level"
                End If
            Case "second_enable_from_pin"
                If (value = 0) Then
                    Return "Disable second EN pin"
                ElseIf (GetRegisterValue(checkRegMap, Salem.DEVICE_PERSONALITIES) = 1) Then
                    Return "Invalid Configuration: In AMD Mode, always disabled"
                Else
                    If (Board.Customer = "BRIVERIA") Then
                        ' For the one named customer, the second EN pin conflicts with CFP or with
                        ' an active VR_SHDN# pin (DISABLE_VR_SHUTDOWN_PIN 0).
                        If (((GetRegisterValue(checkRegMap, Salem.CFP_EN) = 1) Or (GetRegisterValue(checkRegMap, Salem.DISABLE_VR_SHUTDOWN_PIN) = 0)) And (value = 1)) Then
                            Return "Invalid Configuration: CFP EN and VR_SHDN# must be disabled"
                        Else
                            Return "Enable second EN pin"
                        End If
                    ElseIf ((GetRegisterValue(checkRegMap, Salem.CFP_EN) + value) > 1) Then
                        Return "Invalid Configuration: CFP EN must be 0"
                    Else
                        Return "Enable second EN pin"
                    End If
                End If
            Case "telemetry_bw"
                ' Direct index into the 8-entry table. Values above 7 raise
                ' IndexOutOfRangeException.
                Return nusamplingRate(value)
            Case "second_tsen_en_reg"
                If (value = 0) Then
                    Return "Disable"
                ElseIf (GetRegisterValue(checkRegMap, Salem.VAUX_EN) <> 0) Then
                    Return "Vaux and second Tsense cannot be set at the same time"
                Else
                    Return "Enable"
                End If
            Case "tsense_gain_adjust"
                ' 1 − raw/256, e.g. raw 32 gives 0.875.
                Return CStr(1 - (value / 256))

            Case "loop_1_vmax"
                ' AMD uses 0.80625 V plus 112.5 mV per LSB, e.g. raw 2 gives 1.03125 V. Otherwise
                ' the value is 0.645 V plus 120 mV per LSB, doubled for a 10 mV step, e.g. raw 3
                ' gives 1.005 V or 2.01 V.
                If (device_personalities = 1) Then
                    Return CStr(0.80625 + value * 0.1125) + " V"
                ElseIf (loop1VidStep = 1) Then
                    Return CStr((0.645 + (value * 0.12)) * 2.ToString) + " V"
                Else
                    Return CStr(0.645 + (value * 0.12)) + " V"
                End If
            Case "loop_2_vmax"
                ' Loop 2 applies the same formulas, with LOOP_2_VID_STEP deciding the doubling.
                If (device_personalities = 1) Then
                    Return CStr(0.80625 + value * 0.1125) + " V"
                ElseIf (loop2VidStep = 1) Then
                    Return CStr((0.645 + (value * 0.12)) * 2.ToString) + " V"
                Else
                    Return CStr(0.645 + (value * 0.12)) + " V"
                End If
            Case "vmax_lock"
                If (value = 0) Then
                    Return "Unlock Vmax register"
                Else
                    Return "Lock Vmax register"
                End If
            Case "enable_pin_vboot"
                If (value = 0) Then
                    Return "Disable"
                Else
                    Return "Enable"
                End If
            Case "vboot_trans_enable"
                If (value = 0) Then
                    Return "Disable"
                Else
                    Return "Enable"
                End If
            Case "enable_vboot_100u"
                If (value = 0) Then
                    Return "Disable"
                Else
                    Return "Enable"
                End If
            Case "loop_1_vboot"
                ' device_personalities is the register read at entry. Codes 0–3 each have a
                ' branch, and any other code leaves without a Return.
                Select Case device_personalities
                    Case 0 'Intel
                        ' With VR12.5 or VR12.6 enabled and translate on, the field is a 2-bit
                        ' index into the fixed table, and values above 3 give an empty string.
                        ' Otherwise the linear formula applies: (245 + 5 × raw) mV × step factor.
                        ' Example: raw 151 gives 1.000 V, or 2.000 V with a 10 mV step.
                        If (vr125_mode_nvm = 1 Or vr126_mode = 1) Then
                            translate_mode = GetRegisterValue(checkRegMap, Salem.VR125_TRANSLATE)
                            If (translate_mode = 0) Then
                                If (value = 0) Then
                                    Return "Off"
                                Else
                                    Return Format(((245 + (value * 5)) * (loop1VidStep + 1)) / 1000, "0.000 V")
                                End If
                            Else
                                Select Case value
                                    Case 0
                                        Return "0.00 V"
                                    Case 1
                                        Return "1.65 V"
                                    Case 2
                                        Return "1.70 V"
                                    Case 3
                                        Return "1.75 V"
                                    Case Else
                                        Return ""
                                End Select
                            End If
                        Else
                            If (value = 0) Then
                                Return "Off"
                            Else
                                Return Format(((245 + (value * 5)) * (loop1VidStep + 1)) / 1000, "0.000 V")
                            End If
                        End If
                    Case 1 'AMD
                        ' application_mode and svi2_mode are the register values read at entry,
                        ' not this field.
                        If (application_mode = 0) Then
                            ' In AMD CPU mode, bit 7 selects between the pin-strap table (bit
                            ' clear) and a coded VID in the low seven bits (bit set).
                            If (value < 128) Then
                                Return "SVC=0 SVD=0 1.1V; SVC=0 SVD=1 1.0V; SVC=1 SVD=0 0.9V; SVC=1 SVD=1 0.8V"
                            Else
                                value -= 128
                                ' SVI2 doubles the 7-bit code onto the 6.25 mV grid, while SVI1
                                ' uses 12.5 mV steps down from 124. Both read the same voltage.
                                ' Example: raw 152 (code 24) gives (248 − 48) × 6.25 mV = 1.250 V,
                                ' and (124 − 24) × 12.5 mV = 1.2500 V. In both modes, codes above
                                ' 123 show Off.
                                If (svi2_mode = 1) Then
                                    value *= 2
                                    If (value > 247) Then
                                        Return "Off"
                                    Else
                                        Return Format((248 - value) * 0.00625, "0.000") + " V"
                                    End If
                                Else
                                    If (value > 123) Then
                                        Return "Off"
                                    Else
                                        Return Format((124 - value) * 0.0125, "0.0000") + " V"
                                    End If
                                End If
                            End If
                        Else
                            ' With application mode non-zero, the VID counts up from 0.30625 V in
                            ' 6.25 mV steps. Example: raw 111 gives 1.000 V, and raw 0 shows Off.
                            If (value = 0) Then
                                Return "Off"
                            Else
                                Return Format(0.30625 + (value * 0.00625), "0.000") + " V"
                            End If
                        End If
                    Case 2 'Mixed
                        If (value = 0) Then
                            Return "Off"
                        Else
                            ' Mixed personality counts up from 0.25 V at raw 1 in 5 mV steps.
                            ' Example: raw 151 gives 1.000 V.
                            Return Format(0.25 + (value - 1) * 0.005, "0.000") + " V"
                        End If
                    Case 3 'IBM
                        ' IBM counts down from 1.6 V at raw 2 in 6.25 mV steps. Example: raw 98
                        ' gives 1.0000 V. The two lowest and two highest codes read Off.
                        If (value = 0 Or value = 1 Or value = 254 Or value = 255) Then
                            Return "Off"
                        Else
                            Return Format(1.6 - (value - 2) * 0.00625, "0.0000") + " V"
                        End If
                End Select
            ' Mirrors loop_1_vboot, except that the Intel formula scales with LOOP_2_VID_STEP.
            Case "loop_2_vboot"
                Select Case device_personalities
                    Case 0 'Intel
                        If (vr125_mode_nvm = 1 Or vr126_mode = 1) Then
                            translate_mode = GetRegisterValue(checkRegMap, Salem.VR125_TRANSLATE)
                            If (translate_mode = 0) Then
                                If (value = 0) Then
                                    Return "Off"
                                Else
                                    Return Format(((245 + (value * 5)) * (loop2VidStep + 1)) / 1000, "0.000 V")
                                End If
                            Else
                                Select Case value
                                    Case 0
                                        Return "0.00 V"
                                    Case 1
                                        Return "1.65 V"
                                    Case 2
                                        Return "1.70 V"
                                    Case 3
                                        Return "1.75 V"
                                    Case Else
                                        Return ""
                                End Select
                            End If
                        Else
                            If (value = 0) Then
                                Return "Off"
                            Else
                                Return Format(((245 + (value * 5)) * (loop2VidStep + 1)) / 1000, "0.000 V")
                            End If
                        End If
                    Case 1 'AMD
                        If (application_mode = 0) Then
                            If (value < 128) Then
                                Return "SVC=0 SVD=0 1.1V; SVC=0 SVD=1 1.0V; SVC=1 SVD=0 0.9V; SVC=1 SVD=1 0.8V"
                            Else
                                value -= 128
                                If (svi2_mode = 1) Then
                                    value *= 2
                                    If (value > 247) Then
                                        Return "Off"
                                    Else
                                        Return Format((248 - value) * 0.00625, "0.000") + " V"
                                    End If
                                Else
                                    If (value > 123) Then
                                        Return "Off"
                                    Else
                                        Return Format((124 - value) * 0.0125, "0.0000") + " V"
                                    End If
                                End If
                            End If
                        Else
                            If (value = 0) Then
                                Return "Off"
                            Else
                                Return Format(0.30625 + (value * 0.00625), "0.000") + " V"
                            End If
                        End If
                    Case 2 'Mixed
                        If (value = 0) Then
                            Return "Off"
                        Else
                            Return Format(0.25 + (value - 1) * 0.005, "0.000") + " V"
                        End If
                    Case 3 'IBM
                        If (value = 0 Or value = 1 Or value = 254 Or value = 255) Then
                            Return "Off"
                        Else
                            Return Format(1.6 - (value - 2) * 0.00625, "0.0000") + " V"
                        End If
                End Select
            Case "svid_pmbus_vout_sel"
                If (value = 0) Then
                    Return "SVID command"
                Else
                    Return "PMBus VOUT_COMMAND"
                End If
            Case "vgd_en_ats"
                If (value = 0) Then
                    Return "Disable Active Trilevel Drivers"
                Else
                    Return "Enable Active Trilevel Drivers"
                End If
            Case "vgd_invert"
                If (value = 0) Then
                    Return "Normal Pulses"
                Else
                    Return "Inverted Pulses"
                End If
            Case "r_vgd"
                ' 1/32 Ω per LSB, e.g. raw 16 gives 0.5 Ω.
                Return CStr(value / 32) & " Ω"
            Case "vgd_min"
                If value = 0 Then
                    Return "VGD Off"
                Else
                    ' 4 V plus 0.5 V per LSB from raw 1, e.g. raw 4 gives 6 V. Raw 0 turns VGD
                    ' off.
                    Return CStr(4 + (value / 2)) + " V"
                End If
            Case "clear_gamer_with_0_v_enable"
                If (value = 0) Then
                    Return "Disable"
                Else
                    Return "Enable"
                End If
            Case "dont_stop_dac"
                If (value = 0) Then
                    Return "Enable DAC Stop"
                Else
                    Return "Prevent DAC Stop"
                End If
            Case "dvid_alert_mode"
                If (value = 0) Then
                    Return "Disable"
                Else
                    Return "Enable"
                End If
            Case "timeout_value"
                ' 0.08334 us per LSB, shown with the default Double text.
                Return (value * 0.08334).ToString + " us"
            Case "tsense_sel"
                If (value = 0) Then
                    Return "Thermistor"
                Else
                    Return "Diode/PNP"
                End If
            Case "vin_div_mode"
                If (value = 0) Then
                    Return "1/14"
                Else
                    Return "1/22"
                End If
            Case "comp_pwr_dn_disable"
                If (value = 0) Then
                    ' Inverted sense like dig_reg_clamp_disable: zero reads Enable.
                    Return "Enable"
                Else
                    Return "Disable"
                End If
            Case "dither_clock_rate"
                ' Same 8-entry indexing as telemetry_bw. Codes 6 and 7 are labelled "Not Valid"
                ' instead of raising.
                Return dithering(value)
            Case "dither_enable"
                If (value = 0) Then
                    Return "Disable"
                Else
                    Return "Enable"
                End If
            Case "high_size"
                ' Raw value plus one, with no space before "cycles". Raw 3 reads "4cycles".
                Return CStr(value + 1) & "cycles"
            Case "low_size"
                ' Same count as high_size.
                Return CStr(value + 1) & "cycles"
            Case "product_id"
                Select Case value
                    Case 70
                        Return "ASP1257"
                    Case 71
                        Return "IR3580"
                    Case 72
                        Return "IR3581"
                    Case 73
                        Return "IR3592"
                    Case 74
                        Return "IR3584"
                    Case 75
                        Return "IR3594"
                    Case Else
                        ' Any product ID outside 70–75 shows the generic name.
                        Return "IRxxxx"
                End Select
            Case "silicon_ver"
                ' The raw value as decimal text.
                Return value.ToString
        End Select
    End Function
End Module
