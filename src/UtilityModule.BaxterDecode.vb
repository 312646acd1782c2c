' Turns one raw register field of the Baxter register map into display text, with the decoding
' chosen by the command name passed in. DecodeRegisterValueBaxter first reads a fixed set of
' context registers from checkRegMap through GetRegisterValue: the comparator enables, device
' personality, application mode, the two VR mode flags and the SVI2 mode. From these it derives
' the VID step size `by`, and then a single Select Case on command returns from the matching
' branch. Many branches read further registers from the same map, and a few consult the device
' selected in GlobalVariables, so the caller must pass a map holding the whole current
' configuration. Encoded gains and bandwidths are split into exponent and mantissa fields with
' Int2Bin and Bin2Int, some after remapping by ModifyKd, ModifyKp or ModifyKpoles. A command with
' no matching Case, or a value outside a Select Case table, reaches End Function without a Return,
' so the caller receives Nothing.
Imports System.Math

Partial Module UtilityModule
    ''' <summary>
    ''' value arrives ByVal, so the branches that rescale it or re-sign it in place change only the
    ''' local copy. These include db_duration, the offset cases and the vboot cases. family is used
    ''' only to forward to FastSlewRate and the Modify helpers. checkRegMap is the register snapshot
    ''' that every cross-register lookup in this function reads from.
    ''' </summary>
    Private Function DecodeRegisterValueBaxter(ByVal family As String, ByVal command As String, ByVal value As Integer, ByVal checkRegMap() As String) As String
        ' E and M are shared scratch integers. In the floating-point-style cases they hold
        ' exponent and mantissa fields, though which name holds which differs from case to case.
        ' Elsewhere they hold unrelated register reads: the fast slew-rate code, the
        ' temperature-sense method and TEMP_MAX.
        Dim E, M As Integer
        ' T1 holds the mantissa-times-power-of-two value decoded from a code; T2 holds the
        ' frequency computed from T1 in the pole cases.
        Dim T1, T2 As Single

        ' Lookup table indexed directly by the dither_clock_rate code. Each entry halves the
        ' previous rate, codes 6 and 7 decode to "Not Valid", and any index above 7 throws
        ' IndexOutOfRangeException.
        Dim SmallLoop1OffsetWeights As String() = {"48MHz", "24MHz", "12MHz", "6MHz", "3MHz", "1.5MHz", "Not Valid", "Not Valid"}
        ' Lookup table indexed directly by the telemetry_bw code; each entry roughly doubles the
        ' previous one, and codes above 7 throw IndexOutOfRangeException.
        Dim UvlopwrupterminationWeight As String() = {"0.69 Hz", "1.39 Hz", "2.78 Hz", "5.55 Hz", "11.1 Hz", "22.2 Hz", "44.6 Hz", "89.5 HZ"}

        ' M4 combines a manual VID register with its LSB register as VID * 2 + LSB. manual_type
        ' and i_threshold serve the manual VID decode. by is the VID step in volts per code and is
        ' set once below, before any branch uses it.
        Dim M4, manual_type, i_threshold As Integer
        Dim by As Single
        ' These nine reads run on every call, whatever the command, so checkRegMap must contain
        ' each of these registers even when an unrelated field is being decoded. The comparator
        ' enables are later packed as loop1 * 2 + loop2, a packing that only yields 0 to 3 when
        ' each enable is 0 or 1.
        Dim Loop1_C_CompOVP As Integer = GetRegisterValue(checkRegMap, BaxterRegisterList.Baxter.LOOP_1_C_COMP_OVP_EN)
        Dim Loop2_C_CompOVP As Integer = GetRegisterValue(checkRegMap, BaxterRegisterList.Baxter.LOOP_2_C_COMP_OVP_EN)
        Dim Loop1_C_CompUVP As Integer = GetRegisterValue(checkRegMap, BaxterRegisterList.Baxter.LOOP_1_C_COMP_UVP_EN)
        Dim Loop2_C_CompUVP As Integer = GetRegisterValue(checkRegMap, BaxterRegisterList.Baxter.LOOP_2_C_COMP_UVP_EN)
        Dim DevicePersonalities As Integer = GetRegisterValue(checkRegMap, BaxterRegisterList.Baxter.DEVICE_PERSONALITIES)
        Dim ApplicationMode As Integer = GetRegisterValue(checkRegMap, BaxterRegisterList.Baxter.APPLICATION_MODE)
        Dim VR125Mode As Integer = GetRegisterValue(checkRegMap, BaxterRegisterList.Baxter.VR125_MODE_NVM)
        Dim VR126Mode As Integer = GetRegisterValue(checkRegMap, BaxterRegisterList.Baxter.VR126_MODE)
        Dim Svi2Mode As Integer = GetRegisterValue(checkRegMap, BaxterRegisterList.Baxter.SVI2_MODE)

        ' Personality 1 or 3 gives 6.25 mV per VID code. Any other personality gives 5 mV, raised
        ' to 10 mV when either VR125_MODE_NVM or VR126_MODE reads 1. For example, personality 0
        ' with VR125Mode = 1 gives by = 0.01, so a Vout offset code of 3 decodes to 30 mV.
        ' Personality 1 ignores the mode flags entirely.
        If DevicePersonalities = 1 Or DevicePersonalities = 3 Then
            by = 0.00625
        Else
            by = 0.005
            If VR125Mode = 1 Or VR126Mode = 1 Then by = 0.01
        End If

        ' Scratch values for the vboot and current-scale cases; each is assigned inside its branch
        ' before use.
        Dim read_vboot_reg, Isense_lsb As Integer

        ' Each Case returns directly. Exit Select, or an inner Select with no matching value,
        ' drops to End Function and yields Nothing.
        Select Case command

            'Global Setting
            Case "amd_cmd_mode"
                ' Like every two-state field in this function, any non-zero value takes the Else
                ' text, not only 1.
                If value = 0 Then
                    Return "Disable"
                Else
                    Return "Enable"
                End If
            Case "ack_support"
                If value = 0 Then
                    Return "Not support"
                Else
                    Return "Support"
                End If

            Case "enab_svi_c_d_pullup"
                If value = 0 Then
                    Return "Disable"
                Else
                    Return "Enable"
                End If
            Case "enab_svi_t_pullup"
                If value = 0 Then
                    Return "Disable"
                Else
                    Return "Enable"
                End If
                'Loop
            Case "loop_1_amd_address", "loop_2_amd_address"
                ' Values other than 0, 1 and 2 match nothing and reach Exit Select, so the result
                ' is Nothing.
                Select Case value
                    Case 0
                        Return "VDD0"
                    Case 1
                        Return "NB"
                    Case 2
                        Return "VDD1"
                End Select
                Exit Select
            Case "amd_not_p2p_mode"
                Return ""
            Case "interface_mode"
                If value = 0 Then
                    Return "CMOS"
                Else
                    Return "Open Drain"
                End If

                'Loop Setting
            Case "loop_1_d_boost", "loop_2_d_boost"
                If value = 0 Then
                    Return ""
                Else
                    Return ""
                End If
            Case "loop_1_p_boost", "loop_2_p_boost"
                Return ""
            Case "loop_1_fc_slope_th", "loop_2_fc_slope_th"
                ' 12 mV/us per code; a code of 5 reads "60mV/us".
                Return (value * 12).ToString & "mV/us"
            Case "loop_1_v_lift", "loop_2_v_lift"
                ' 2 mV per code, so 7 reads "14 mV".
                Return (2 * value).ToString & " mV"
            Case "loop_1_diode_brake", "loop_2_diode_brake"
                If value = 0 Then
                    Return "Disable Diode Braking During Load Release"
                Else
                    Return "Enable Diode Braking During Load Release"
                End If
            Case "loop_1_db_duration", "loop_2_db_duration"
                ' The code is rescaled in place to nanoseconds: 625 ns for code 0 plus 667 ns per
                ' step. Code 0 gives 625 and prints as "625 ns". Code 1 gives 1292, which exceeds
                ' 1000, so it is divided down and printed as "1.292 us".
                value = 625 + value * 667
                If value > 1000 Then
                    Return Format(value / 1000, "0.000").ToString & " us"
                Else
                    Return value.ToString & " ns"
                End If
            Case "loop_1_err_lth", "loop_2_err_lth"
                ' Zero turns the threshold off; otherwise each code is 4 mV, so 3 reads "12mV".
                If value = 0 Then
                    Return "Disable"
                Else
                    Return (4 * value).ToString & "mV"
                End If
            Case "loop_1_fc_shape", "loop_2_fc_shape"
                ' 3 percent per code, so 10 reads "30%".
                Return (value * 3).ToString & "%"
            Case "loop_1_fc_hth", "loop_2_fc_hth"
                ' The all-ones 4-bit code 0xF is reserved to switch the feature off, so the
                ' largest threshold shown is 14 * 4 = 56mV.
                If value = &HF Then
                    Return "ATA Disabled"
                Else
                    Return (4 * value).ToString & "mV"
                End If
            Case "loop_1_fc_d", "loop_2_fc_d"
                Return (8 * value).ToString
            Case "loop_1_fc_p", "loop_2_fc_p"
                ' Code 0 disables; otherwise each step is 0.25, so 6 reads "1.50".
                If value = 0 Then
                    Return "ATA disabled"
                Else
                    Return Format(0.25 * value, "0.00")
                End If
            Case "trunc_en"
                If value = 0 Then
                    Return "Disable"
                Else
                    Return "Enable"
                End If
            Case "alert_on_slew_rate_mode"
                If value = 0 Then
                    Return "Set alert according to DAC"
                Else
                    Return "Set alert according to slew rate"
                End If
            Case "always_decay_down"
                If value = 0 Then
                    Return "Do not automatically decay"
                Else
                    Return "Automatically decay"
                End If
            Case "dvid_dalert_mode"
                If value = 0 Then
                    Return "Disable"
                Else
                    Return "Enable alert on DAC reaches target voltage"
                End If
            Case "loop_1_dvid_bb_delay", "loop_2_dvid_bb_delay"
                ' Each code adds 64 units, and a fixed 63 is added before dividing by 96. So code
                ' 0 gives 127 / 96 = 1.323 us, and code 1 gives 191 / 96, shown as 1.990 us.
                Return Format(((value + 1) * 64 + 63) / 96, "0.000") & " us"
            Case "loop_1_c", "loop_2_c"
                ' 50 uF per code. The loop_1_c_down and loop_1_c_up cases below use the same scale
                ' without the label.
                Return "Load Capacitance: " & (value * 50).ToString & " uF"
            Case "loop_1_c_down"
                Return (value * 50).ToString & " uF"
            Case "loop_1_c_up"
                Return (value * 50).ToString & " uF"
            Case "loop_1_ll_bw", "loop_2_ll_bw"
                ' The 4-bit code works as a small float. The first two characters of its binary
                ' string form the exponent E and the last two the mantissa M, and T1 = (4 + M) *
                ' 2^(E - 9). The bandwidth is then T1 * 48000 / (pi * sqrt(4 - 4*T1 - T1^2)) KHz.
                ' For E = 1 and M = 2, T1 = 6/256 = 0.0234, and the result is about "181.20 KHz".
                E = Bin2Int(Int2Bin(value, 4).Substring(0, 2), False)
                M = Bin2Int(Int2Bin(value, 4).Substring(2, 2), False)
                T1 = (4 + M) * Pow(2, E - 9)
                Return Format(T1 * 48000 / (PI * Pow(4 - 4 * T1 - Pow(T1, 2), 0.5)), "##00.00") & " KHz"
            Case "loop_1_dvid_delay", "loop_2_dvid_delay"
                ' 1.33 us per step, counted from one: code 0 is 1.33 us and code 2 about 3.99 us.
                ' ToString prints the raw Double, so the number of digits shown is not fixed.
                Return ((value + 1) * 1.33).ToString & " us"
            Case "loop_1_sr_fast", "loop_2_sr_fast"
                ' The code and family go to FastSlewRate; this branch only appends the unit.
                Return FastSlewRate(family, value).ToString & " mV/us"
            Case "loop_1_sr_slow", "loop_2_sr_slow"
                ' The slow rate is defined relative to the same loop's fast rate. The matching
                ' LOOP_x_SR_FAST code is read from checkRegMap, converted by FastSlewRate, and
                ' divided by 2^(value + 1). If the fast rate decodes to 20, slow code 1 gives 20 /
                ' 4 = 5.00 mV/us. This field therefore depends on the fast-rate register being
                ' current in the map.
                If command = "loop_1_sr_slow" Then
                    E = GetRegisterValue(checkRegMap, BaxterRegisterList.Baxter.LOOP_1_SR_FAST)
                Else
                    E = GetRegisterValue(checkRegMap, BaxterRegisterList.Baxter.LOOP_2_SR_FAST)
                End If
                Return Format(FastSlewRate(family, E) / (2 ^ (value + 1)), "#0.00") & " mV/us"
            Case "reduce_dvid_speed"
                If value = 0 Then
                    Return "Speed as programmed"
                Else
                    ' Code n divides the programmed slew rate by 2^n, so 2 reads "Reduce slew rate
                    ' to 1/4".
                    Return "Reduce slew rate to 1/" & (2 ^ (value)).ToString
                End If
            Case "vid_decay_mode"
                If value = 0 Then
                    Return "PS2 Only"
                Else
                    Return "PS1 and PS2"
                End If
            Case "fine_in_range_en"
                If value = 0 Then
                    Return "Disable"
                Else
                    Return "Enable"
                End If
            Case "loop_1_number_in_group"
                ' These four grouping fields, and usr_sync_enable, are decoded only for a single
                ' part number. The check reads PartNumber of the device at
                ' GlobalVariables.SelectedDeviceIndex, so the result follows the selected device
                ' rather than checkRegMap.
                If GlobalVariables.Device.Item(GlobalVariables.SelectedDeviceIndex).PartNumber <> "IR3591" Then
                    Return "Not valid for this device"
                Else
                    Return ""
                End If
            Case "loop_1_interleave_order"
                If GlobalVariables.Device.Item(GlobalVariables.SelectedDeviceIndex).PartNumber <> "IR3591" Then
                    Return "Not valid for this device"
                Else
                    Return ""
                End If
            Case "loop_2_number_in_group"
                If GlobalVariables.Device.Item(GlobalVariables.SelectedDeviceIndex).PartNumber <> "IR3591" Then
                    Return "Not valid for this device"
                Else
                    Return ""
                End If
            Case "loop_2_interleave_order"
                If GlobalVariables.Device.Item(GlobalVariables.SelectedDeviceIndex).PartNumber <> "IR3591" Then
                    Return "Not valid for this device"
                Else
                    Return ""
                End If
            Case "usr_sync_enable"
                If GlobalVariables.Device.Item(GlobalVariables.SelectedDeviceIndex).PartNumber <> "IR3591" Then
                    Return "Not valid for this device"
                ElseIf value = 0 Then
                    Return "Dual edge modulation"
                Else
                    Return "Single edge modulation"
                End If
            Case "v3_low_en"
                If value = 0 Then
                    Return "Disable"
                Else
                    Return "Enable"
                End If
            Case "cfp_en"
                Dim Enable As Boolean
                Dim cfp_Visible As String

                ' cfp_en and second_enable_from_pin are cross-checked. When SECOND_ENABLE_FROM_PIN
                ' is non-zero, an enabled cfp_en gets a second line saying the loop 2 EN pin
                ' option must be 0. The second_enable_from_pin case performs the mirror-image
                ' check against CFP_EN.
                Enable = GetRegisterValue(checkRegMap, BaxterRegisterList.Baxter.SECOND_ENABLE_FROM_PIN) <> 0
                cfp_Visible = ""

                If Enable Then cfp_Visible = vbCrLf & "Enable Loop 2 EN Pin must be 0"
                If value = 0 Then
                    Return "Disable"
                Else
                    Return "Enable" & cfp_Visible
                End If
            Case "driver_fault_en"
                If value = 0 Then
                    Return "Disable"
                Else
                    Return "Enable"
                End If
            Case "ocp_cfp"
                If value = 0 Then
                    Return "Disable"
                Else
                    Return "Enable"
                End If
            Case "current_limiting_en"
                If value = 0 Then
                    Return "Disable"
                Else
                    Return "Enable"
                End If
            Case "delay_ocp"
                If value = 0 Then
                    Return "Disable"
                Else
                    Return "Enable"
                End If
            Case "loop_1_ocp_thr"
                ' 2 A per code for both loops. The loop_1_iscale_msb case reuses LOOP_1_OCP_THR
                ' with the same factor.
                Return (value * 2).ToString & " A"
            Case "loop_2_ocp_thr"
                Return (value * 2).ToString & " A"
            Case "loop_1_icc_max", "loop_2_icc_max"
                ' Codes 0 through 9 return a message instead of a current; 10 and above read
                ' directly in amps.
                If value < 10 Then
                    Return "Minimum valid value is 10."
                Else
                    Return value.ToString & " A"
                End If
            Case "loop_1_slow_iph_max", "loop_2_slow_iph_max"
                If value = 0 Then
                    Return "Disabled"
                Else
                    ' Zero disables the limit; otherwise 2 A per code, so 15 reads "30 A".
                    Return (value * 2).ToString & " A"
                End If
            Case "oc_en"
                If value = 0 Then
                    Return "Disable"
                Else
                    Return "enable"
                End If
            Case "individual_mode"
                If value = 0 Then
                    Return "Both loops react"
                Else
                    Return "Only the faulted loop reacts"
                End If
            Case "ocp_mode"
                ' Two-bit table. Any value above 3 matches no Case and the function returns
                ' Nothing, as do the other 2-bit tables below that have no Case Else.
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
                ' Codes 2 and 3 decode to the same text.
                Select Case value
                    Case 0
                        Return "Disable phase current fault"
                    Case 1
                        Return "Shutdown the faulted loop"
                    Case 2
                        Return "Shutdown the loop"
                    Case 3
                        Return "Shutdown the loop"
                End Select
            Case "otp_en"
                If value = 0 Then
                    Return "Disable"
                Else
                    Return "Enable"
                End If
            Case "temp_max"
                ' ChrW of "&HB0" yields the degree sign. Temperatures are offset by 64, so code 36
                ' reads 100 degrees.
                Return (64 + value).ToString & " " & ChrW("&HB0") & "C"
            Case "ovtp_thresh"
                ' The over-temperature threshold is stacked on TEMP_MAX as 64 + TEMP_MAX + value.
                ' The limit checked depends on LOOP_1_TSENSE_METHOD: 134 when it reads 0, 158
                ' otherwise. Exceeding the limit only adds a warning line; the threshold is still
                ' shown. With TEMP_MAX = 40 and value 35 the threshold is 139, which warns under
                ' method 0 but under no other method.
                M = GetRegisterValue(checkRegMap, BaxterRegisterList.Baxter.LOOP_1_TSENSE_METHOD)

                E = GetRegisterValue(checkRegMap, BaxterRegisterList.Baxter.TEMP_MAX)
                Dim loop_1_ovtp_thresh As Integer = 64 + E + value

                If M = 0 And loop_1_ovtp_thresh > 134 Then
                    Return "OTP: " & (loop_1_ovtp_thresh).ToString & " " & ChrW("&HB0") & "C" & vbCrLf & "Warning! Max OTP = 134" & ChrW("&HB0") & "C (NTC)"
                ElseIf M <> 0 And loop_1_ovtp_thresh > 158 Then
                    Return "OTP: " & (loop_1_ovtp_thresh).ToString & " " & ChrW("&HB0") & "C" & vbCrLf & "Warning! Max OTP = 158" & ChrW("&HB0") & "C (IR3555)"
                Else
                    Return "OTP: " & (loop_1_ovtp_thresh).ToString & " " & ChrW("&HB0") & "C"
                End If
            Case "loop_1_c_comp_ovp_en", "loop_2_c_comp_ovp_en"
                If value = 0 Then
                    Return "Use ADC for OVP 248mV"
                Else
                    Return "Use the common comparator"
                End If
            Case "en_ovp_on_disable"
                If value = 0 Then
                    Return "OVP disabled on EN low"
                Else
                    Return "OVP enabled on EN low"
                End If
            Case "fix_ovp_thresh"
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
            Case "vcpu_high_release_en"
                If value = 0 Then
                    Return "Disable"
                Else
                    Return "Enable"
                End If
            Case "ovp_thresh"
                ' Both loops share one threshold code, and which loops use it depends on their
                ' comparator-enable bits, packed as loop1 * 2 + loop2 into 0 to 3. A loop whose
                ' bit is clear shows the fixed 248mV ADC level; a loop whose bit is set shows
                ' (value + 1) * 50 mV. With loop 1 set, loop 2 clear and value 3, loop 1 reads
                ' 200mV and loop 2 the ADC line. Because * binds tighter than &, the product is
                ' formed as a number before it is joined.
                Select Case Loop1_C_CompOVP * 2 + Loop2_C_CompOVP
                    Case 0
                        Return "Loop 1 : ADC 248mV" & vbCrLf & "Loop 2 : ADC 248mV"
                    Case 1
                        Return "Loop 1 : ADC 248 mV" & vbCrLf & "Loop 2 : " & (value + 1) * 50.ToString & "mV"

                    Case 2
                        Return "Loop 1 : " & (value + 1) * 50.ToString & "mV" & vbCrLf & "Loop 2 : ADC 248mV"

                    Case 3
                        Return "Loop 1 : " & (value + 1) * 50.ToString & "mV" & vbCrLf & "Loop 2 : " & (value + 1) * 50.ToString & "mV"

                End Select
            Case "vcpu_high_en"
                If value = 0 Then
                    Return "Disable"
                Else
                    Return "Enable"
                End If
            Case "disable_vcpu_high_with_no_vin"
                If value = 0 Then
                    Return "Enable Vcpu high all the time"
                Else
                    Return "Disable Vcpu high when input voltage is not present"
                End If
            Case "loop_1_c_comp_uvp_en", "loop_2_c_comp_uvp_en"
                If value = 0 Then
                    Return "Use ADC for UVP 248mV"
                Else
                    Return "Use the common comparator"
                End If
            Case "disable_vcpu_low_on_start_up"
                If value = 0 Then
                    Return "Enable Vcpu low on startup"
                Else
                    Return "Disable Vcpu low on startup"
                End If
            Case "avp_en_4uvp_loop_1"
                ' The loadline choice applies only when this loop's UVP comparator enable reads
                ' exactly 1. Any other value reports that the fixed ADC threshold is in use,
                ' whatever value is.
                If Loop1_C_CompUVP = 1 Then
                    If value = 0 Then
                        Return "Include the loadline term"
                    Else
                        Return "Exclude the loadline term"
                    End If
                Else
                    Return "ADC 248mV is selected"
                End If
            Case "avp_en_4uvp_loop_2"
                If Loop2_C_CompUVP = 1 Then
                    If value = 0 Then
                        Return "Include the loadline term"
                    Else
                        Return "Exclude the loadline term"
                    End If
                Else
                    Return "ADC 248mV is selected"
                End If
            Case "vcpu_low_en"
                If value = 0 Then
                    Return "Disable"
                Else
                    Return "Enable"
                End If
            Case "uvp_thresh"
                ' Same packing as ovp_thresh, but driven by the UVP comparator enables: loop1 * 2
                ' + loop2 selects which loops show (value + 1) * 50 mV and which show the ADC
                ' level.
                Select Case Loop1_C_CompUVP * 2 + Loop2_C_CompUVP
                    Case 0
                        Return "Loop 1 : ADC 248mV" & vbCrLf & "Loop 2 : ADC 248mV"
                    Case 1
                        Return "Loop 1 : ADC 248mV" & vbCrLf & "Loop 2 : " & (value + 1) * 50.ToString & "mV"

                    Case 2
                        Return "Loop 1 : " & (value + 1) * 50.ToString & "mV" & vbCrLf & "Loop 2 : ADC 248mV"

                    Case 3
                        Return "Loop 1 : " & (value + 1) * 50.ToString & "mV" & vbCrLf & "Loop 2 : " & (value + 1) * 50.ToString & "mV"

                End Select
            Case "vin1_high_en"
                If value = 0 Then
                    Return "Disable"
                Else
                    Return "Enable"
                End If
            Case "vin1_low_en"
                If value = 0 Then
                    Return "Disable"
                Else
                    Return "Enable"
                End If
            Case "vaux_en"
                If value = 0 Then
                    Return "Disable"
                Else
                    Return "Enable"
                End If
            Case "vin2_en"
                If value = 0 Then
                    Return "Disable"
                Else
                    Return "Enable"
                End If
            Case "vin1_uv_hth"
                ' Input undervoltage thresholds are in 1/16 V steps, so 200 reads 12.5 V and 176
                ' reads 11 V. The next three cases use the same scale.
                Return (value / 16).ToString & " V"
            Case "vin1_uv_lth"
                Return (value / 16).ToString & " V"
            Case "vin2_uv_hth"
                Return (value / 16).ToString & " V"
            Case "vin2_uv_lth"
                Return (value / 16).ToString & " V"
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
                Exit Select
            Case "loop_1_v_lift_err_th", "loop_2_v_lift_err_th"
                ' 4 mV per code, so 5 reads "20 mV".
                Return (value * 4).ToString & " mV"
            Case "ovp_uvp_delay"
                If value = 0 Then
                    Return "Disable"
                Else
                    Return "Enable"
                End If
            Case "disable_vcpu_high_with_no_v12"
                If value = 0 Then
                    Return "Enable Vcpu High all the time"
                Else
                    Return "Disable Vcpu High when 12V is off"
                End If
            Case "v12_high_en"
                If value = 0 Then
                    Return "Disable"
                Else
                    Return "Enable"
                End If
            Case "v12_low_en"
                If value = 0 Then
                    Return "Disable"
                Else
                    Return "Enable"
                End If
            Case "dont_restart_gamer_on_0_v"
                If value = 0 Then
                    Return "Accepts 0V Command in Gamer Mode"
                Else
                    Return "Ignores 0V Command in Gamer Mode"
                End If
            Case "loop_1_config_chip_enable"
                If value = 0 Then
                    Return ""
                Else
                    Return ""
                End If
            Case "gpr_1", "gpr_2"
                ' Hex text with an "x" prefix, left-padded to two digits, so 5 reads "x05" and
                ' 0xAB reads "xAB".
                Return "x" & Hex(value).PadLeft(2, "0")
            Case "loop_1_gpu_start_dvid", "loop_2_gpu_start_dvid"
                ' GPU start and speed fields are decoded only when DEVICE_PERSONALITIES and
                ' APPLICATION_MODE both read 1; these calls repeat the reads made at the top. Any
                ' other combination returns the not-valid text, whatever value is.
                If GetRegisterValue(checkRegMap, BaxterRegisterList.Baxter.DEVICE_PERSONALITIES) = 1 And GetRegisterValue(checkRegMap, BaxterRegisterList.Baxter.APPLICATION_MODE) = 1 Then
                    If value = 0 Then
                        Return "Go to Vboot"
                    Else
                        Return "Enable GPU Mode"
                    End If
                Else
                    Return "Not valid for this device mode"
                End If
            Case "gpu_loop_1_dvid_speed", "gpu_loop_2_dvid_speed"
                If GetRegisterValue(checkRegMap, BaxterRegisterList.Baxter.DEVICE_PERSONALITIES) = 1 And GetRegisterValue(checkRegMap, BaxterRegisterList.Baxter.APPLICATION_MODE) = 1 Then
                    If value = 0 Then
                        Return "Fast DVID"
                    Else
                        Return "Slow DVID"
                    End If
                Else
                    Return "Not valid for this device mode"
                End If
            ' Case Is = followed by a list matches any of the listed names, the same as a plain
            ' list.
            Case Is = "gpu_main_vid_value_0", "gpu_main_vid_value_1", "gpu_main_vid_value_2", "gpu_main_vid_value_3", "gpu_main_vid_value_4", "gpu_main_vid_value_5", "gpu_main_vid_value_6", "gpu_main_vid_value_7"
                If GetRegisterValue(checkRegMap, BaxterRegisterList.Baxter.DEVICE_PERSONALITIES) = 1 And GetRegisterValue(checkRegMap, BaxterRegisterList.Baxter.APPLICATION_MODE) = 1 Then
                    If value = 0 Then
                        Return "Off"
                    Else
                        ' Zero means off; otherwise 6.25 mV per code above a 0.30625 V base, so
                        ' code 80 gives 0.30625 + 0.5, shown as "0.806 V".
                        Return Format(0.30625 + value * 0.00625, "0.000") & " V"
                    End If
                Else
                    Return "Not valid for this device mode"
                End If
            Case Is = "gpu_second_vid_value_0", "gpu_second_vid_value_1"
                ' This scale counts down as (248 - value) * 6.25 mV. Code 88 gives 160 * 0.00625 =
                ' 1.000 V, and codes 248 and above read Off. No personality check is made here,
                ' unlike the main VID values.
                If value > 247 Then
                    Return "Off"
                Else
                    Return Format((248 - value) * 0.00625, "0.000") & " V"
                End If

            Case "dis_sm_alert"
                If value = 0 Then
                    Return "Enable SM_ALERT"
                Else
                    Return "Disable SM_ALERT"
                End If
            Case "i2c_take_addr_from_ext"
                If value = "0" Then
                    Return "NVM only"
                Else
                    Return "NVM + Ext Resistor"
                End If
            Case "i2c_lock"
                If value = 0 Then
                    Return "Unlock i2c address"
                Else
                    Return "Lock i2c address"
                End If
            Case "i2c_address"
                ' The address must fit in a Byte: CByte throws OverflowException for values below
                ' 0 or above 255. Membership in reservedAddresses is tested first, so a reserved
                ' address never shows its hex form.
                If reservedAddresses.Contains(CByte(value)) Then
                    Return "Reserved"
                Else
                    Return "x" & Hex(value).PadLeft(2, "0")

                End If

            Case "i2c_high_speed_mode"
                If value = 0 Then
                    Return "Normal & fast mode (100 - 400 KHz)"
                Else
                    Return "HS mode enabled (1 MHz)"
                End If
            Case "loop_1_pmbus_addr", "loop_2_pmbus_addr"
                If reservedAddresses.Contains(CByte(value)) Then
                    Return "Reserved"
                Else
                    Return "x" & Hex(value).PadLeft(2, "0")

                End If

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
                If value = 0 Then
                    Return "12 Bins"
                Else
                    Return "16 Bins"
                End If

            Case "pmbus_mfr_id_byte1", "pmbus_mfr_id_byte2"
                ' The code is shown as the single character with that character code, so 65 reads
                ' "A".
                Return Chr(value)
            Case "pec_mode"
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
                ' Unlike the PMBus and I2C addresses, this hex is not padded, so 5 reads "x5".
                Return "x" & Hex(value)
            Case "address_lock"
                If value = 0 Then
                    Return "Unlock PMBus and SVID address registers"
                Else
                    Return "Lock PMBus and SVID address registers"
                End If
            Case "pmbus_timeout_value"
                If value = 0 Then
                    Return "Disable timeout"
                Else
                    ' Zero disables the timeout; otherwise 1.365 ms per code, so 10 reads about
                    ' 13.65 ms.
                    Return (value * 1.365).ToString & " ms"
                End If
            Case "add_delay_to_i2c"
                If value = 0 Then
                    Return "Use normal 30ns hold time"
                Else
                    Return "Select 300ns hold time"
                End If
            Case "ara_enabled"
                If value = 0 Then
                    Return "Disable ARA"
                Else
                    Return "Enable ARA"
                End If
            Case "loop_1_vr_ready_0v", "loop_2_vr_ready_0v"
                If value = 0 Then
                    Return "Shutdown"
                Else
                    Return "Stays ready"
                End If
            Case "auto_alert"
                If value = 0 Then
                    Return "Disable"
                Else
                    Return "Enable"
                End If
            Case "early_clear_enable"
                If value = 0 Then
                    Return "Disable"
                Else
                    Return "Enable"
                End If
            Case "loop_1_VoutMax", "loop_2_VoutMax"
                If value = 0 Then
                    Return "0 V"
                Else
                    ' The maximum counts from 49 VID steps, so with by = 0.005, code 151 gives (49
                    ' + 151) * 0.005 = 1 V. Code 0 is special-cased to "0 V" instead of giving 49
                    ' steps.
                    Return ((49 + value) * by).ToString & " V"
                End If
            Case "ps3_slow_clk_disable"
                If value = 0 Then
                    Return "Clock freq reduced"
                Else
                    Return "Normal clock freq"
                End If
            Case "slow_end_dvid_enable"
                If value = 0 Then
                    Return "Disable slower rate"
                Else
                    Return "Enable slower rate"
                End If
            Case "svid_power_state_read_mode"
                If value = 0 Then
                    Return "Read VR power state"
                Else
                    Return "Read CPU power state"
                End If
            Case "svid_take_addr_from_ext"
                If value = 0 Then
                    Return "NVM only"
                Else
                    Return "NVM + Ext offset"
                End If
            Case "v12_clear_register_enable"
                If value = 0 Then
                    Return "Disable"
                Else
                    Return "Enable"
                End If
            Case "en_half_drv_pad_1"
                If value = 0 Then
                    Return "SVT driver uses half strength"
                Else
                    Return "SVT driver uses full strength"
                End If
            Case "en_half_drv_pad_2"
                If value = 0 Then
                    Return "SVC driver uses half strength"
                Else
                    Return "SVC driver uses full strength"
                End If
            Case "en_half_drv_pad_3"
                If value = 0 Then
                    Return "SVD driver uses half strength"
                Else
                    Return "SVD driver uses full strength"
                End If
            Case "loop_1_lock_vid", "loop_2_lock_vid"
                If value = 0 Then
                    Return "Unlock SVID interface"
                Else
                    Return "Lock SVID interface"
                End If
            Case "svid_bw"
                If value = 0 Then
                    Return "102 Hz"
                Else
                    Return "879 Hz"
                End If
            Case "decay_alert_mode"
                If value = 0 Then
                    Return "Don't set alert"
                Else
                    Return "Set the alert"
                End If
            Case "disable_ps_in_dvid"
                If value = 0 Then
                    Return "SetPS Allowed During DVID in VR12.5 Only." & vbCrLf & "Disabled in other VR Modes"
                Else
                    Return "SetPS Disabled During DVID in all VR Modes."
                End If
            Case "ps3_isense_shutdown_disable"
                If value = 0 Then
                    Return "Isense off during PS3"
                Else
                    Return "Isense on during PS3"
                End If
            Case "second_enable_pin_select"
                If value = 0 Then
                    Return "enable loop2 enable pin"
                Else
                    Return "no loop2 enable"
                End If
            Case "vr125_alert_on_startup"
                If value = 0 Then
                    Return "Off"
                Else
                    Return "On"
                End If
            Case "vr125_disable_second_loop"
                If value = 0 Then
                    Return "Loop 2 Vout Enabled"
                Else
                    Return "Loop 2 Vout Disabled"
                End If
            Case "vr125_loop_2_addr_active"
                If value = 0 Then
                    Return "Loop 2 Address Inactive"
                Else
                    Return "Loop 2 Address Active"
                End If
            Case "vr125_mode_nvm"
                Dim VR126_Mode_detection As Boolean = (GetRegisterValue(checkRegMap, BaxterRegisterList.Baxter.VR126_MODE) <> 0)
                ' The VR126 flag read at the top overrides this field: when it is non-zero, the
                ' result is the VR12.6 message whatever value is.
                If VR126Mode = 0 Then
                    If value = 0 Then
                        Return "VR12 Mode"
                    Else
                        Return "VR12.5 Mode"
                    End If
                Else
                    Return "VR12.6 Mode" & vbCrLf & "Disable VR12.6 Mode to set VR12.5 Mode"
                End If
            Case "vr125_translate"
                If value = 0 Then
                    Return "Take Vboot from Vboot Register"
                Else
                    Return "Take Vboot from Translate Vboot"
                End If
            Case "vr125_vboot_value"
                ' What this field shows depends on VR125_TRANSLATE. When it reads 0, value is
                ' ignored and the loop 1 Vboot register is decoded instead, as 0.5 V plus (code -
                ' 1) VID steps, with a second line naming its source. Otherwise value picks from a
                ' four-entry table, and codes above 3 give an empty string. With by = 0.01, a
                ' Vboot code of 51 shows 1.000 V.
                read_vboot_reg = GetRegisterValue(checkRegMap, BaxterRegisterList.Baxter.VR125_TRANSLATE)
                Dim vboot As Integer

                If read_vboot_reg = 0 Then
                    vboot = GetRegisterValue(checkRegMap, BaxterRegisterList.Baxter.LOOP_1_VBOOT)
                    Return Format(0.5 + (vboot - 1) * by, "0.000 V") & vbCrLf & "From Startup==>Loop 1 Vboot"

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
            Case "alert_on_0v"
                If value = 0 Then
                    Return "Don't Set Alert# When Vout = 0V"
                Else
                    Return "Set Alert# When Vout = 0V"
                End If

            Case "ps4_dvid_or_decay"
                If value = 0 Then
                    Return "DVID to 0V"
                Else
                    Return "Decay to 0V"
                End If

            Case "ps4_enable"
                If value = 0 Then
                    Return "Disable"
                Else
                    Return "Enable"
                End If
            Case "ps4_single_multi_out"
                If value = 0 Then
                    Return "Wake Up On Any Clock Pulse"
                Else
                    Return "Wake Up On Targeted SetVID or SetPS 0/1/2/3 Command"
                End If
            Case "vr126_mode"
                If value = 0 Then
                    Return "V12.6 Disable"
                Else
                    Return "V12.6 Enable"
                End If
            Case "loop_1_iscale_msb"
                Dim loop_x_current_adc_rshift As Integer
                ' The percentage is relative to a full-scale current built from other loop 1
                ' registers. These are the OCP threshold at 2 A per code, the loadline at 0.025
                ' per code, and the phase count that Loop1Phase derives from LOOPS_CONFIGURATION.
                Dim Loop1_ocp_current As Single = GetRegisterValue(checkRegMap, BaxterRegisterList.Baxter.LOOP_1_OCP_THR) * 2
                Dim Loop1_ll_reg_Ohm As Single = GetRegisterValue(checkRegMap, BaxterRegisterList.Baxter.LOOP_1_LL_REG) * 0.025
                Dim Loop1PhaseValue As Single = Loop1Phase(GetRegisterValue(checkRegMap, BaxterRegisterList.Baxter.LOOPS_CONFIGURATION))
                Dim OCP_check_value As Integer = CInt(Loop1_ocp_current * Loop1PhaseValue * Loop1_ll_reg_Ohm)
                ' The product of OCP current, phases and loadline, rounded by CInt, picks the ADC
                ' shift factor: 8 below 120, 4 below 240, otherwise 2. For example, OCP code 20
                ' (40 A), 4 phases and loadline code 40 (1.0) give 160, so the factor is 4.
                If OCP_check_value < 120 Then
                    loop_x_current_adc_rshift = 8
                ElseIf OCP_check_value < 240 Then
                    loop_x_current_adc_rshift = 4
                Else
                    loop_x_current_adc_rshift = 2
                End If
                ' Full scale is 2560 / (1023 * loadline * 0.001 * factor). Continuing the example,
                ' 2560 / 4.092 is about 625.6, so an iscale MSB of 64 reads 64 * 100 / 625.6 =
                ' 10.2 %. A loadline code of 0 makes the Single divisor zero, which gives an
                ' infinite full scale and a "0.0 %" result.
                Dim Current_full_scale As Single = 2560 / (1023.0F * Loop1_ll_reg_Ohm * 0.001 * loop_x_current_adc_rshift)

                Return Format(value * 100 / Current_full_scale, "##0.0") & " %"
            Case "loop_1_ll_reg"
                ' Loop 1 uses 0.025 mohm per code and loop 2 twice that, so code 40 reads 1 mohm
                ' on loop 1 and 2 mohm on loop 2.
                Return (value * 0.025).ToString & " mohm"
            Case "loop_2_ll_reg"
                Return (value * 0.05).ToString & " mohm"
            Case "loop_1_ll_en", "loop_2_ll_en"
                If value = 0 Then
                    Return "Disable"
                Else
                    Return "Enable"
                End If
            Case "loop_1_rll", "loop_2_rll"
                ' Piecewise scale. Codes 2 and 3 use 25% steps (-75 % and -50 %). The other codes
                ' below 5 use 15% steps from -100% (0 gives -100%, 1 gives -85%, 4 gives -40%).
                ' Codes 5 to 28 use 5% steps from -60% (5 gives -35%, 28 gives 80%), and 29 or
                ' more stay at 80%. The first test must stay ahead of the value < 5 test, or codes
                ' 2 and 3 would take the 15% rule.
                If value = 2 Or value = 3 Then
                    Return ((value - 1) * 25 - 100).ToString & " %"
                ElseIf value < 5 Then
                    Return (-100 + value * 15).ToString & "%"
                ElseIf value < 29 Then
                    Return (-60 + value * 5).ToString & "%"
                Else
                    Return "80%"
                End If

            Case "loop_1_rll_override"
                If value = 0 Then
                    Return "Disable loop 1 rll"
                Else
                    Return "Enable loop 1 rll"
                End If
            Case "loop_2_rll_override"
                If value = 0 Then
                    Return "Disable loop 2 rll"
                Else
                    Return "Enable loop 2 rll"
                End If
            Case "loop_1_manual_ll_scale", "loop_2_manual_ll_scale"
                ' Codes 1 and 2 lower the loadline by 20% per step (-20% and -40%). Code 3 removes
                ' it, and larger codes return Nothing.
                Select Case value
                    Case 0
                        Return "No change"
                    Case 1, 2
                        Return (-20 * value).ToString & "%"
                    Case 3
                        Return "Disable loadline"
                End Select
            Case "loop_1_loadline_trim", "loop_2_loadline_trim"
                ' Codes 8 to 15 are negative: (16 - value) * 5 runs from 40 to 5. So code 15
                ' reads "Decrease 5%", with the sign carried in the word.
                If value < 8 Then
                    Return "Increase " & (value * 5).ToString & "%"
                Else
                    Return "Decrease " & ((16 - value) * 5).ToString & "%"
                End If
            Case "scale_speed"
                If value = 0 Then
                    Return "1.25 us"
                Else
                    Return (10).ToString & " us"
                End If
            Case "loop_1_manual_type", "loop_2_manual_type"
                If value = 0 Then
                    Return "Fixed voltage"
                Else
                    Return "Fixed offset"
                End If
            Case "loop_1_manual_gamer_ps"
                ' Manual VID counts as enabled when VID * 2 + LSB is non-zero; only then is the
                ' gamer PS override reported, with value appended as the PS number.
                M4 = GetRegisterValue(checkRegMap, BaxterRegisterList.Baxter.LOOP_1_MANUAL_VID) * 2 + GetRegisterValue(checkRegMap, BaxterRegisterList.Baxter.LOOP_1_MANUAL_VID_LSB)
                If M4 > 0 Then
                    Return "Override loop 1 to PS" & value.ToString
                Else
                    Return "Only work if loop 1 manual VID is enabled"
                End If
            Case "loop_1_ps_gamer_enable"
                M4 = GetRegisterValue(checkRegMap, BaxterRegisterList.Baxter.LOOP_1_MANUAL_VID) * 2 + GetRegisterValue(checkRegMap, BaxterRegisterList.Baxter.LOOP_1_MANUAL_VID_LSB)
                If M4 > 0 Then
                    Return "Enable loop gamer PS control"
                Else
                    Return "Only work if loop manual VID is enabled"
                End If
            Case "loop_1_manual_ps", "loop_2_manual_ps"
                Return "Override to PS" & value.ToString
            Case "loop_1_ps_override", "loop_2_ps_override"
                If value = 0 Then
                    Return "Disable manual PS"
                Else
                    Return "Enable manual PS"
                End If
            Case "loop_1_manual_vid"
                ' Decoding depends on LOOP_1_MANUAL_TYPE. Type 0 is an absolute voltage: code 0
                ' disables, and any other code is (value + 1) VID steps, so code 159 at by = 0.005
                ' reads 0.800 V.
                manual_type = GetRegisterValue(checkRegMap, BaxterRegisterList.Baxter.LOOP_1_MANUAL_TYPE)
                If manual_type = 0 Then
                    If value = 0 Then
                        Return "Manual VID disabled"
                    Else
                        Return Format((value + 1) * by, "0.000") & " V"
                    End If
                Else
                    ' Any non-zero type is an offset: the low bit is a sign flag and value \ 2 is
                    ' the magnitude, with a magnitude of 0 disabling. Code 20 gives sign 0 and
                    ' magnitude 10, which reads +0.050 V at by = 0.005. Code 255 gives sign 1 and
                    ' magnitude 127, which reads -(256 - 127) * 0.005 = -0.645 V.
                    i_threshold = value Mod 2
                    value = value \ 2
                    If value = 0 Then
                        Return "Manual VID disabled"
                    Else
                        If i_threshold = 1 Then
                            Return "-" & Format((256 - value) * by, "0.000") & " V"
                        Else
                            Return "+" & Format(value * by, "0.000") & " V"
                        End If

                    End If
                End If
            Case "loop_2_manual_vid"
                ' Same decode as loop_1_manual_vid, keyed on LOOP_2_MANUAL_TYPE.
                manual_type = GetRegisterValue(checkRegMap, BaxterRegisterList.Baxter.LOOP_2_MANUAL_TYPE)
                If manual_type = 0 Then
                    If value = 0 Then
                        Return "Manual VID disabled"
                    Else
                        Return Format((value + 1) * by, "0.000") & " V"
                    End If
                Else
                    i_threshold = value Mod 2
                    value = value \ 2
                    If value = 0 Then
                        Return "Manual VID disabled"
                    Else
                        If i_threshold = 1 Then
                            Return "-" & Format((256 - value) * by, "0.000") & " V"
                        Else
                            Return "+" & Format(value * by, "0.000") & " V"
                        End If

                    End If
                End If
            Case "loop_2_manual_gamer_ps"
                ' Loop 2 applies the same enabled test to its own VID and LSB registers.
                M4 = GetRegisterValue(checkRegMap, BaxterRegisterList.Baxter.LOOP_2_MANUAL_VID) * 2 + GetRegisterValue(checkRegMap, BaxterRegisterList.Baxter.LOOP_2_MANUAL_VID_LSB)
                If M4 > 0 Then
                    Return "Override loop 2 to PS" & value.ToString
                Else
                    Return "Only work if loop 2 manual VID is enabled"
                End If
            Case "loop_2_ps_gamer_enable"
                M4 = GetRegisterValue(checkRegMap, BaxterRegisterList.Baxter.LOOP_2_MANUAL_VID) * 2 + GetRegisterValue(checkRegMap, BaxterRegisterList.Baxter.LOOP_2_MANUAL_VID_LSB)
                If M4 > 0 Then
                    Return "Enable loop 2 gamer PS control"
                Else
                    Return "Only work if manual VID is enabled"
                End If
            Case "smb_del_skew"
                ' Four-entry delay tables for the bus pads. svid_filter_corner differs from
                ' smb_filter_corner in its first three entries, and codes above 3 return Nothing
                ' throughout.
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
                If value = 0 Then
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
                If value = 0 Then
                    Return "Dout Pre-glitch Eater"
                Else
                    Return "Dout Post-glitch Eater"
                End If
            Case "pwm_moving_avg_en"
                If value = 0 Then
                    Return "Disable"
                Else
                    Return "Enable"
                End If
            Case "pwm_vid_resolution"
                If value = 0 Then
                    Return "5 mV"
                Else
                    Return "10 mV"
                End If
            Case "loop_1_current_offset"
                ' The phase count comes from Loop1Phase on LOOPS_CONFIGURATION, rounded to a whole
                ' number by CInt. The 5-bit offset is two's complement, so codes above 15 are
                ' negative: code 30 becomes -2, and with 4 phases the total is 0.125 * -2 * 4 = -1
                ' A.
                Dim Loop1Phases As Integer = CInt(CSng(Loop1Phase(GetRegisterValue(checkRegMap, BaxterRegisterList.Baxter.LOOPS_CONFIGURATION))))
                If value > &HF Then value -= 32
                Return "# of Phases: " & Loop1Phases & vbCrLf & "Total Iout: " & (0.125 * value * Loop1Phases).ToString & " A"

            Case "loop_2_current_offset"
                ' Same sign handling as loop 1, scaled by the loop 2 phase count from Loop2Phase.
                Dim Loop2Phases As Integer = CInt(CSng(Loop2Phase(GetRegisterValue(checkRegMap, BaxterRegisterList.Baxter.LOOPS_CONFIGURATION))))
                If value > &HF Then value -= 32
                Return "# of Phases: " & Loop2Phases & vbCrLf & "Total Iout: " & (0.125 * value * Loop2Phases).ToString & " A"
            Case Is = "loop_1_iin_fixed_offset", "loop_2_iin_fixed_offset"
                ' 1/32 A per code, so 16 reads 0.5 A.
                Return (value / 32).ToString & " A"
            Case Is = "loop_1_iin_per_phase_offset", "loop_2_iin_per_phase_offset"
                ' 1/128 A per code, so 64 reads 0.5 A.
                Return (value / 128).ToString & " A"
            Case "loop_1_temp_offset", "loop_2_temp_offset"
                ' 6-bit two's complement: codes above 31 wrap by -64, so 60 reads -4 degrees.
                If value > &H1F Then value -= 64
                Return value.ToString & ChrW("&HB0") & "C"
            Case "loop_1_vid_offset", "loop_2_vid_offset"
                ' 4-bit two's complement, shown as (value + 1) VID steps in mV. Code 15 becomes -1
                ' and reads 0 mV; code 0 reads one step, which is 5 mV when by = 0.005.
                If value > 7 Then value -= 16
                Return ((value + 1) * by * 1000).ToString & " mV"
            Case "loop_1_vout_offset", "loop_2_vout_offset"
                ' 8-bit two's complement in whole VID steps: code 250 becomes -6, which is -30 mV
                ' at by = 0.005.
                If value > &H7F Then value -= 256
                Return (value * by * 1000).ToString & " mV"
            Case "loop_1_hspb_enable", "loop_2_hspb_enable"
                If value = 0 Then
                    Return "Disable"
                Else
                    Return "Enable"
                End If
            Case "loop_1_hspb_delta", "loop_2_hspb_delta"
                If value = 0 Then
                    Return "Disable HSPB"
                Else
                    ' (value + 1) * 40 ns, so code 3 reads 160 ns. The product is formed as a
                    ' number before the & join.
                    Return (value + 1) * 40.ToString & " ns"
                End If
            Case "loop_1_hspb_hth", "loop_2_hspb_hth"
                ' 4 mV per code; the product is computed before concatenation.
                Return value * 4.ToString & " mV"
            Case "loop_1_hspb_fth", "loop_2_hspb_fth"
                ' 46.9 KHz per code.
                Return (value * 46.9).ToString & " KHz"
            Case "loop_1_low_pbal_en", "loop_2_low_pbal_en"
                If value = 0 Then
                    Return "Disable"
                Else
                    Return "Enable"
                End If
            Case Is = "ph1_gain", "ph2_gain", "ph3_gain", "ph4_gain", "ph5_gain", "ph6_gain", "ph7_gain", "ph8_gain"
                ' The gain is 1 / (1 - value / 64) - 1, shown as a percentage: 16 gives 1 / 0.75 -
                ' 1 = 33.3%, and 0 gives 0.0%.
                Return Format(1 / (1 - value / 64) - 1, "#0.0%")
            Case "loop_1_ni_thresh", "loop_2_ni_thresh"
                Return (0.25 * value).ToString & " A"
            Case "bypass_pole2"
                If value = 0 Then
                    Return "Not Bypass"
                Else
                    Return "Bypass"
                End If


            Case "loop_1_kd", "loop_2_kd"
                ' ModifyKd remaps the code for the given family and loop number before decoding,
                ' so the gain shown is for the returned code, not the raw one.
                If command = "loop_1_kd" Then
                    value = ModifyKd(family, value, 1)
                Else
                    value = ModifyKd(family, value, 2)
                End If
                ' Six bits: the first four binary characters are the exponent and the last two the
                ' mantissa, held here in M and E respectively. The gain is (4 + mantissa) *
                ' 2^(exponent - 10) in dB. Mantissa 2 with exponent 10 gives 6, or 15.6 dB;
                ' mantissa 0 with exponent 0 gives 4/1024, about -48.2 dB.
                E = Bin2Int(Int2Bin(value, 6).Substring(4, 2), False)
                M = Bin2Int(Int2Bin(value, 6).Substring(0, 4), False)
                T1 = (4 + E) * Pow(2, M - 10)
                Return Format(20 * Math.Log10(T1), "##0.0") & " dB"

            Case "loop_1_ki", "loop_2_ki"
                ' Same 4-bit exponent and 2-bit mantissa split, but scaled by 2^-23 and without
                ' remapping. Exponent 15 with mantissa 0 gives 4/256, about -36.1 dB.
                E = Bin2Int(Int2Bin(value, 6).Substring(4, 2), False)
                M = Bin2Int(Int2Bin(value, 6).Substring(0, 4), False)
                T1 = (4 + E) * Pow(2, M - 23)
                Return Format(20 * Math.Log10(T1), "##0.0") & " dB"

            Case "loop_1_kp", "loop_2_kp"
                ' Remapped through ModifyKp first; the gain then uses 2^(exponent - 13), so
                ' exponent 13 with mantissa 0 gives 4, or 12.0 dB.
                If command = "loop_1_kp" Then
                    value = ModifyKp(family, value, 1)
                Else
                    value = ModifyKp(family, value, 2)
                End If
                E = Bin2Int(Int2Bin(value, 6).Substring(4, 2), False)
                M = Bin2Int(Int2Bin(value, 6).Substring(0, 4), False)
                T1 = (4 + E) * Pow(2, M - 13)
                Return Format(20 * Math.Log10(T1), "##0.0") & " dB"
            Case "loop_1_kpole1", "loop_2_kpole1"
                ' ModifyKpoles remaps the code, which is then split into a 3-bit exponent (first
                ' three binary characters) and a 2-bit mantissa. T1 = (4 + mantissa) * 2^(exponent
                ' - 9) is converted to KHz by the same formula as the loadline bandwidth. When 4 -
                ' 4*T1 - T1^2 is negative, as at exponent 7 where T1 is at least 1, the square
                ' root is NaN and Format prints that.
                If command = "loop_1_kpole1" Then
                    value = ModifyKpoles(family, value, 1)
                Else
                    value = ModifyKpoles(family, value, 2)
                End If
                E = Bin2Int(Int2Bin(value, 5).Substring(3, 2), False)
                M = Bin2Int(Int2Bin(value, 5).Substring(0, 3), False)
                T1 = (4 + E) * Pow(2, M - 9)
                T2 = T1 * 48000 / (PI * Pow(4 - 4 * T1 - Pow(T1, 2), 0.5))
                Return Format(T2, "###0.0") & " KHz"

            Case "loop_1_kpole2", "loop_2_kpole2"
                ' Pole 2 shares the ModifyKpoles remap and the field split, but uses 2^(exponent -
                ' 8) and a 24000 numerator. Exponent 0 with mantissa 0 gives T1 = 4/256 and about
                ' 60.2 KHz.
                If command = "loop_1_kpole2" Then
                    value = ModifyKpoles(family, value, 1)
                Else
                    value = ModifyKpoles(family, value, 2)
                End If
                E = Bin2Int(Int2Bin(value, 5).Substring(3, 2), False)
                M = Bin2Int(Int2Bin(value, 5).Substring(0, 3), False)
                T1 = (4 + E) * Pow(2, M - 8)
                T2 = T1 * 24000 / (PI * Pow(4 - 4 * T1 - Pow(T1, 2), 0.5))
                Return Format(T2, "###0.0") & " KHz"

            Case "loop_1_phase1_thresh", "loop_2_phase1_thresh"
                Return (value * 2).ToString & " A"
            Case "loop_1_auto_ps_mode", "loop_2_auto_ps_mode"
                If value = 0 Then
                    Return "Disable"
                Else
                    Return "Enable"
                End If
            Case "loop_1_de_x2", "loop_2_de_x2"
                If value = 0 Then
                    Return "Normal On/Off time"
                Else
                    Return "Double On/Off time"
                End If

            Case "loop_1_de_thresh", "loop_2_de_thresh"
                Return (value * 3).ToString & " mV"
            Case "loop_1_de_pw", "loop_2_de_pw"
                ' The stored code is offset by 6 before splitting: the first two binary characters
                ' are the exponent and the last two the mantissa. The width is (4 + mantissa) *
                ' 2^exponent * 160 / 12 ns, rounded to a whole number. Exponent 1 with mantissa 2
                ' gives 6 * 2 * 160 / 12 = 160 ns. The second line states the operating point the
                ' figure assumes.
                value = value + 6
                E = Bin2Int(Int2Bin(value, 4).Substring(2, 2), False)
                M = Bin2Int(Int2Bin(value, 4).Substring(0, 2), False)

                T1 = Math.Round((4 + E) * Pow(2, M) * 160 / 12, 0)
                Return T1.ToString & " ns" & vbCrLf & "Assuming Vout=1V, Vin=12V"
            Case "loop_1_phase2_delta", "loop_1_phase3_delta", "loop_1_phase4_delta", "loop_1_phase5_delta", "loop_1_phase6_delta", "loop_1_phase7_delta"
                Return (value * 2).ToString & " A"

            Case "loop_1_p_active_register", "loop_2_p_active_register"
                ' The register holds the active phase count minus one, so code 3 reads 4 Phases.
                Return (value + 1).ToString & " Phases"

            Case "loop_1_p_active_min", "loop_2_p_active_min"
                If value = 0 Then
                    Return "1 Phase"
                Else
                    Return "2 Phases"
                End If

            Case "loop_1_le_th", "loop_2_le_th"
                Return (value * 4).ToString & " mV"

            Case "loop_1_p_active_psi"
                If value = 0 Then
                    Return "1 Phase"
                Else
                    Return "2 Phases"
                End If

            Case "loop_1_off_time_adj", "loop_2_off_time_adj"
                Return (value * 60).ToString & " ns"

            Case "low_power_on_disable"
                If value = 0 Then
                    Return "Disable"
                Else
                    Return "Enable"
                End If

            Case "min_pulse_width"
                ' Minimum pulse widths go in 10 ns steps, from 20 ns for run and from 30 ns for
                ' start.
                Return (20 + 10 * value).ToString & " ns"
            Case "start_min_pulse_width"
                Return (30 + 10 * value).ToString & " ns"
            Case "populated_check_nvm"
                If value = 0 Then
                    Return "Disable"
                Else
                    Return "Enable"
                End If

            Case "loop_1_dutyc_adj", "loop_2_dutyc_adj"
                ' Each code removes 100/256 = 0.390625 percent from 100 percent, so 64 reads 75%.
                Return Format(100 - value * 0.390625, "#0.##") & "%"
            Case "loop_1_force_off_time", "loop_2_force_off_time"
                If value = 0 Then
                    Return "Disable"
                Else
                    Return "Enable"
                End If
            Case "loop_1_k_vref", "loop_2_k_vref"
                Return value.ToString
            Case "loop_1_phase_mult", "loop_2_phase_mult"
                Select Case value
                    ' Codes 0 and 2 both mean no multiplication; codes above 3 return Nothing.
                    Case 0, 2
                        Return "No multiplication"
                    Case 1
                        Return "Phase doubling"
                    Case 3
                        Return "Phase quadrupling"

                End Select
            Case "loop_1_sw_period", "loop_2_sw_period"
                ' The result of SwitchingFrequency for the period code is divided by 1000 and
                ' labelled KHz.
                Return Format(SwitchingFrequency(value) / 1000, "###0.0") & " KHz"

            Case "loop_1_sw_period_skew"
                Select Case value
                    ' Codes 0 and 4 leave the period unchanged. Codes 1 to 3 apply a positive
                    ' slope in 1/32 steps and codes 5 to 7 a negative slope in 1/64 steps, with
                    ' the Iph term offset by 8, 12 or 16.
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

            Case "usr_password_lsb"
                ' Password bytes show as two-digit hex with a 0x prefix, unlike the x-prefixed
                ' addresses.
                Return "0x" & Hex(value).PadLeft(2, "0")

            Case "usr_password_msb"
                Return "0x" & Hex(value).PadLeft(2, "0")
            Case "usr_try_password_lsb"
                Return "0x" & Hex(value).PadLeft(2, "0")

            Case "usr_try_password_msb"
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
                Exit Select
            Case "write_protect_section"
                Select Case value
                    Case 0
                        Return "No Protection"
                    Case 1
                        Return "Protect configuration"
                    Case 2
                        Return "Reserved"
                    Case 3
                        Return "Protect all"
                End Select
            Case "write_protect_forever_override"
                If value = 0 Then
                    Return "Disable"
                Else
                    Return "Enable"
                End If
            Case "delay_mode"
                If value = 0 Then
                    Return "Delay from loop ready"
                Else
                    Return "Delay from Pad"
                End If
            Case "enable_delay_time"
                ' Three-bit delay table running from 0 to 10 ms; code 7 is reserved, and codes
                ' above 7 return Nothing.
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
            Case "sequence_mode"
                Select Case value
                    Case 0
                        Return "Both loops start together"
                    Case 1
                        Return "Loop 2 follows loop 1"
                    Case 2
                        ' Loop 1 following loop 2 gets a warning line when the selected device's
                        ' LoopNumber(1) reports zero phases; this reads GlobalVariables, not
                        ' checkRegMap.
                        If GlobalVariables.Device.Item(GlobalVariables.SelectedDeviceIndex).LoopNumber(1).NumberOfPhases = 0 Then
                            Return "Loop 1 follows Loop 2" & vbCrLf & "Please correct loops configuration"
                        Else
                            Return "Loop 1 follows loop 2"
                        End If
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
                ' The 16-bit current scale is shown as one hex number, MSB * 256 + LSB, so MSB
                ' 0x12 with LSB 0x34 reads "x1234". The MSB comes from checkRegMap, so both halves
                ' must be current there.
                Isense_lsb = GetRegisterValue(checkRegMap, BaxterRegisterList.Baxter.LOOP_1_ISCALE_MSB) * &H100
                Return "x" & Hex(Isense_lsb + value)

            Case "loop_2_iscale_lsb"
                Isense_lsb = GetRegisterValue(checkRegMap, BaxterRegisterList.Baxter.LOOP_2_ISCALE_MSB) * &H100
                Return "x" & Hex(Isense_lsb + value)


            Case "loop_1_i_gain", "loop_2_i_gain"
                ' Gain codes 0, 1 and 2 give 2, 4 and 8; any other code reads Not Valid.
                If value = 0 Then
                    Return "2"
                ElseIf value = 1 Then
                    Return "4"
                ElseIf value = 2 Then
                    Return "8"
                Else
                    Return "Not Valid"
                End If

            Case "pwm_en_ats"
                If value = 0 Then
                    Return "Tri-state Driver"
                Else
                    Return "Active Driver"
                End If
            Case "decay_delay"
                Return (value * 41.66).ToString & " ns"
            Case "decay_error_check_mode"
                If value = 0 Then
                    Return "From filter"
                Else
                    Return "No filter"
                End If
            Case "application_mode"
                ' The meaning of the application mode depends on the DEVICE_PERSONALITIES value
                ' cached at the top. Personality 0 accepts codes 0 and 1, personality 1 only code
                ' 1, and personality 2 only code 0; everything else reads Reserved.
                If DevicePersonalities = 0 Then
                    If value = 0 Then
                        Return "CPU"
                    ElseIf value = 1 Then
                        Return "MPOL"
                    Else
                        Return "Reserved"
                    End If
                ElseIf DevicePersonalities = 1 Then
                    If value = 1 Then
                        Return "PVID GPU" & vbCrLf & "6.25mV VID Steps"
                    Else
                        Return "Reserved"
                    End If
                ElseIf DevicePersonalities = 2 Then
                    If value = 0 Then
                        Return "NVIDIA PWM GPU" & vbCrLf & "5mV VID Steps"
                    Else
                        Return "Reserved"
                    End If
                Else
                    Return "Reserved"
                End If

            Case "enable_short_detect"
                If value = 0 Then
                    Return "Disable"
                Else
                    Return "Enable"
                End If
            Case "briveria_mode"
                If value = 0 Then
                    Return "Disable"
                Else
                    Return "Enable"
                End If
            Case "device_personalities"
                ' This is the field's own label. The numeric personality also steers the VID step
                ' and the application_mode, svi2_mode, vmax and vboot decodes elsewhere in this
                ' function.
                Select Case value
                    Case 0
                        Return "Intel"
                    Case 1
                        Return "PVID GPU"
                    Case 2
                        Return "NVIDIA PWM"
                    Case Else
                        Return "Reserved"
                End Select

            Case "svi2_mode"
                ' Labels are chosen by personality first. Personality 3 gives a fixed label
                ' whatever value is, and any personality above 3 falls into the empty Case Else,
                ' which returns Nothing.
                Select Case DevicePersonalities
                    Case 0
                        If value = 0 Then
                            Return "Intel"
                        Else
                            Return "SVI or nVidia PWM"
                        End If
                    Case 1
                        If value = 0 Then
                            Return "SVI 1.0"
                        Else
                            Return "SVI 2.0"
                        End If
                    Case 2
                        If value = 0 Then
                            Return "Intel or AMD"
                        Else
                            Return "nVidia PWM"
                        End If
                    Case 3
                        Return "IBM"
                    Case Else

                End Select
            Case "dig_reg_clamp_disable"
                If value = 0 Then
                    Return "Enable"
                Else
                    Return "Disable"
                End If
            Case "loop_1_pwm_en_ats", "loop_2_pwm_en_ats"
                If value = 0 Then
                    Return "Tri-state Driver"
                Else
                    Return "Active Driver"
                End If
            Case "loops_configuration"
                ' Shows the loop 1 and loop 2 phase counts that Loop1Phase and Loop2Phase derive
                ' from the same configuration code, joined with " + ".
                Return Loop1Phase(value) & " + " & Loop2Phase(value)
            Case "chip_enable_polarity"
                If value = 0 Then
                    Return "Active high"
                Else
                    Return "Active low"
                End If
            Case "disable_vr_shutdown_pin"
                If value = 0 Then
                    Return "Activate VR Shutdown Pin"
                Else
                    Return "Trisate VR Shutdown Pin"
                End If
            Case "denable_thresh"
                If value = 0 Then
                    Return "VIL = 0.8V; VIH = 2.1V"
                Else
                    Return "VIL = 0.35V; VIH = 0.7V"
                End If
            Case "gamer_pin_en"
                If value = 0 Then
                    Return "Disable"
                Else
                    Return "Enable"
                End If
            Case "en_inmode"
                If value = 0 Then
                    Return "Disable"
                Else
                    Return "Enable"
                End If
            Case "driver_off_psi"
                If value = 0 Then
                    Return "Disable"
                Else
                    Return "Enable"
                End If
            Case "psi_pin_mode"
                ' Codes 0 to 8 are listed; 9 and above return Nothing.
                Select Case value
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
                If value = 0 Then
                    Return "Disable"
                Else
                    Return "Enable"
                End If
            Case "sm_alert_share_pad"
                If value = 0 Then
                    Return "SM_ALERT has its own pad"
                Else
                    Return "SM_ALERT shares pad with PSI and VINSEN2"
                End If
            Case "vin1_div_mode", "vin2_div_mode"
                If value = 0 Then
                    Return "1/14; OVP threshold = 14.5V"
                Else
                    Return "1/22; OVP threshold = 23.5V"
                End If

            Case "vr_hot_mode"
                ' Every code above 2 reads Reserved through Case Else, so this table never returns
                ' Nothing.
                Select Case value
                    Case 0
                        Return "VR_Hot"
                    Case 1
                        Return "VR_Hot or Icritical"
                    Case 2
                        Return "VR_Hot or OCP"
                    Case Else
                        Return "Reserved"
                End Select
            Case "enable_thresh"
                If value = 0 Then
                    Return "Choose TTL level"
                Else
                    Return "Choose VTT level"
                End If
            Case "second_enable_from_pin"
                Dim Enable As Boolean
                Dim soec_en_warning As String

                ' Mirror of the cfp_en check: an enabled second EN pin gets a warning line when
                ' CFP_EN is non-zero.
                Enable = GetRegisterValue(checkRegMap, BaxterRegisterList.Baxter.CFP_EN) <> 0

                soec_en_warning = ""

                If Enable Then soec_en_warning = vbCrLf & "Enable CFP Fault must be 0"

                If value = 0 Then
                    Return "Disable second EN pin"
                Else
                    Return "Enable second EN pin" & soec_en_warning
                End If
            Case "telemetry_bw"
                ' value indexes the eight-entry telemetry table directly; codes above 7 raise
                ' IndexOutOfRangeException.
                Return UvlopwrupterminationWeight(value)

            Case "loop_1_tsense_method", "loop_2_tsense_method"
                Select Case value
                    Case 0
                        Return "NTC"
                    Case 1
                        Return "Reserved"
                    Case 2
                        Return "IR3555"
                    Case 3
                        Return "Reserved"
                End Select
                Exit Select
            Case "second_tsen_en_reg"
                ' A single part number, taken from the selected device in GlobalVariables, is
                ' answered with the not-supported text whatever value is.
                If GlobalVariables.Device.Item(GlobalVariables.SelectedDeviceIndex).PartNumber = "IR3584" Then
                    Return "Tsense2 is not supported for this device"
                Else
                    If value = 0 Then
                        Return "Disable"
                    Else
                        Return "Enable"
                    End If
                End If
            Case "tsense_gain_adjust"
                ' The gain factor is 1 - value/256, so 64 reads 0.75.
                Return (1 - value / 256).ToString
            Case "loop_1_vmax", "loop_2_vmax"
                ' Three scales apply. Personality 1 uses 0.80625 V plus 0.1125 V per code. For
                ' other personalities, the base is 0.645 V plus 0.12 V per code, doubled when
                ' either VR mode flag is 1. Code 5 gives 1.245 V, or 2.49 V when doubled; the
                ' doubling is applied before the & join.
                If DevicePersonalities = 1 Then
                    Return (0.80625 + value * 0.1125).ToString & " V"
                ElseIf VR125Mode = 1 Or VR126Mode = 1 Then
                    Return (0.645 + value * 0.12) * 2.ToString & " V"
                Else
                    Return (0.645 + value * 0.12).ToString & " V"
                End If

            Case "vmax_lock"
                If value = 0 Then
                    Return "Unlock Vmax register"
                Else
                    Return "Lock Vmax register"
                End If

            Case "enable_pin_vboot"

                If value = 0 Then
                    Return "Disable"
                Else
                    Return "Enable"
                End If


            Case "vboot_trans_enable"
                If value = 0 Then
                    Return "Disable"
                Else
                    Return "Enable"
                End If

            Case "enable_vboot_100u"
                If value = 0 Then
                    Return "Disable"
                Else
                    Return "Enable"
                End If

            Case "loop_1_vboot"
                ' Boot voltage decoding is chosen first by personality, then by the VR125 flag or
                ' the application mode, all from the values cached at the top.
                Select Case DevicePersonalities
                    Case 0
                        ' Personality 0 in VR125 mode follows VR125_TRANSLATE, like
                        ' vr125_vboot_value. When it reads 0, the code is 0.5 V plus (code - 1)
                        ' steps of by, which is 0.01 here, so code 51 gives 1.000 V. Otherwise
                        ' codes 0 to 3 pick fixed voltages, and other codes give an empty string.
                        If VR125Mode = 1 Then
                            read_vboot_reg = GetRegisterValue(checkRegMap, BaxterRegisterList.Baxter.VR125_TRANSLATE)

                            If read_vboot_reg = 0 Then
                                If value = 0 Then
                                    Return "Off"
                                Else
                                    Return Format(0.5 + (value - 1) * by, "0.000 V")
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
                            ' Outside VR125 mode the scale is 5 mV from 0.25 V, so code 151 gives
                            ' 0.25 + 150 * 0.005 = 1.000 V.
                            If value = 0 Then
                                Return "Off"
                            Else
                                Return Format(0.25 + (value - 1) * 0.005, "0.000") & " V"
                            End If
                        End If
                    Case 1
                        If ApplicationMode = 0 Then
                            ' Personality 1 with application mode 0: codes below 0x80 mean the
                            ' boot level comes from the SVC and SVD pin states listed. From 0x80
                            ' up, that bit is removed and the remainder is a descending VID.
                            If value < &H80 Then
                                Return "SVC=0 SVD=0 1.1V; SVC=0 SVD=1 1.0V; SVC=1 SVD=0 0.9V; SVC=1 SVD=1 0.8V"
                            Else
                                value -= &H80
                                ' With SVI2_MODE = 1 the remainder is doubled onto the 6.25 mV
                                ' grid. Code 0xB0 becomes 48, then 96, and reads (248 - 96) *
                                ' 0.00625 = 0.950 V; doubled values above 0xF7 read Off. Otherwise
                                ' the remainder uses 12.5 mV steps down from 124, so remainder 44
                                ' reads 1.0000 V, and any remainder above 0x7B reads Off.
                                If (Svi2Mode = 1) Then
                                    value *= 2
                                    If value > &HF7 Then
                                        Return "Off"
                                    Else : Return Format((248 - value) * 0.00625, "0.000") & " V"
                                    End If
                                Else
                                    If value > &H7B Then
                                        Return "Off"
                                    Else : Return Format((124 - value) * 0.0125, "0.0000") & " V"
                                    End If
                                End If
                            End If
                        ElseIf ApplicationMode = 1 Then
                            ' Application mode 1 counts down from 1.9 V at code 255, so code 175
                            ' reads 1.9 - 80 * 0.00625 = 1.400 V; code 0 reads Off.
                            If value = 0 Then
                                Return "Off"
                            Else
                                Return Format(1.9 - (255 - value) * 0.00625, "0.000") & " V"
                            End If
                        Else
                            Return "Reserved"
                        End If
                    Case 2
                        ' Personality 2 uses the same 5 mV scale from 0.25 V as the personality 0
                        ' case outside VR125 mode.
                        If value = 0 Then
                            Return "Off"
                        Else
                            Return Format(0.25 + (value - 1) * 0.005, "0.000") & " V"
                        End If
                    Case 3
                        ' Personality 3 treats codes 0, 1, 254 and 255 as off and counts down from
                        ' 1.6 V at code 2, so code 66 reads 1.6 - 64 * 0.00625 = 1.2000 V. Any
                        ' personality above 3 matches no Case and returns Nothing.
                        If value = 0 Or value = 1 Or value = 254 Or value = 255 Then
                            Return "Off"
                        Else
                            Return Format(1.6 - (value - 2) * 0.00625, "0.0000") & " V"
                        End If
                End Select
            ' Same structure as loop_1_vboot, except that for personality 0 the application mode
            ' is tested before the VR125 flag. Only application mode 0 decodes a loop 2 voltage,
            ' through paths that mirror loop 1.
            Case "loop_2_vboot"
                Select Case DevicePersonalities
                    Case 0
                        If ApplicationMode = 0 Then
                            If VR125Mode = 1 Then
                                read_vboot_reg = GetRegisterValue(checkRegMap, BaxterRegisterList.Baxter.VR125_TRANSLATE)

                                If read_vboot_reg = 0 Then
                                    If value = 0 Then
                                        Return "Off"
                                    Else
                                        Return Format(0.5 + (value - 1) * by, "0.000 V")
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
                                If value = 0 Then
                                    Return "Off"
                                Else
                                    Return Format(0.25 + (value - 1) * 0.005, "0.000") & " V"
                                End If
                            End If
                        Else
                            ' In any other application mode, loop 2 tracks half of loop 1's Vboot
                            ' and value is a start delay of 2.66 us per code, so 3 reads about
                            ' 7.98 us.
                            If value = 0 Then
                                Return "L2 Vboot = 1/2 L1 Vboot" & vbCrLf & "Delay = 0 us"
                            Else
                                Return "L2 Vboot = 1/2 L1 Vboot" & vbCrLf & "Delay =" & (value * 2.66).ToString & " us"
                            End If
                        End If
                    Case 1
                        ' Personality 1 with application mode 0 decodes exactly as it does for
                        ' loop 1.
                        If ApplicationMode = 0 Then
                            If value < &H80 Then
                                Return "SVC=0 SVD=0 1.1V; SVC=0 SVD=1 1.0V; SVC=1 SVD=0 0.9V; SVC=1 SVD=1 0.8V"
                            Else
                                value -= &H80
                                If (Svi2Mode = 1) Then
                                    value *= 2
                                    If value > &HF7 Then
                                        Return "Off"
                                    Else : Return Format((248 - value) * 0.00625, "0.000") & " V"
                                    End If
                                Else
                                    If value > &H7B Then
                                        Return "Off"
                                    Else : Return Format((124 - value) * 0.0125, "0.0000") & " V"
                                    End If
                                End If
                            End If
                        ElseIf ApplicationMode = 1 Then
                            ' In application mode 1, loop 2 counts up from 0.30625 V in 6.25 mV
                            ' steps, so code 80 reads 0.806 V; loop 1 in the same mode counts down
                            ' from 1.9 V.
                            If value = 0 Then
                                Return "Off"
                            Else
                                Return Format(0.30625 + value * 0.00625, "0.000") & " V"
                            End If
                        Else
                            Return "Reserved"
                        End If
                    Case 2
                        If value = 0 Then
                            Return "Off"
                        Else
                            Return Format(0.25 + (value - 1) * 0.005, "0.000") & " V"
                        End If
                    Case 3
                        If value = 0 Or value = 1 Or value = 254 Or value = 255 Then
                            Return "Off"
                        Else
                            Return Format(1.6 - (value - 2) * 0.00625, "0.0000") & " V"
                        End If
                End Select

            Case "svid_pmbus_vout_sel"
                If value = 0 Then
                    Return "SVID command"
                Else
                    Return "PMBus VOUT_COMMAND"
                End If

            Case "vgd_en_ats"
                If value = 0 Then
                    Return "Disable Active Trilevel Drivers"
                Else
                    Return "Enable Active Trilevel Drivers"
                End If

            Case "vgd_invert"
                If value = 0 Then
                    Return "Normal Pulses"
                Else
                    Return "Inverted Pulses"
                End If

                'Res= value/32
            Case "r_vgd"
                Return (value / 32).ToString & " Ω"

            Case "vgd_min"
                If value = 0 Then
                    Return "VGD Off"
                Else
                    ' Zero turns VGD off; otherwise 4 V plus 0.5 V per code, so 3 reads 5.5 V.
                    Return (4 + value / 2).ToString & " V"
                End If

            Case "clear_gamer_with_0_v_enable"
                If value = 0 Then
                    Return "Disable"
                Else
                    Return "Enable"
                End If

            Case "dont_stop_dac"
                If value = 0 Then
                    Return "Enable DAC Stop"
                Else
                    Return "Prevent DAC Stop"
                End If

            Case "dvid_alert_mode"
                If value = 0 Then
                    Return "Disable"
                Else
                    Return "Enable"
                End If

            Case "timeout_value"
                ' About 0.08334 us per code, so 12 reads about 1 us.
                Return (value * 0.08334).ToString & " us"

            Case "tsense_sel"
                If value = 0 Then
                    Return "Thermistor"
                Else
                    Return "Diode/PNP"
                End If

            Case "vin_div_mode"
                If value = 0 Then
                    Return "1/14"
                Else
                    Return "1/22"
                End If

            Case "comp_pwr_dn_disable"
                If value = 0 Then
                    Return "Enable"
                Else
                    Return "Disable"
                End If

            Case "dither_clock_rate"
                ' value indexes the eight-entry dither rate table; codes 6 and 7 read Not Valid,
                ' and codes above 7 throw IndexOutOfRangeException.
                Return SmallLoop1OffsetWeights(value)

            Case "dither_enable"
                If value = 0 Then
                    Return "Disable"
                Else
                    Return "Enable"
                End If

            Case "high_size"
                ' Sizes are stored minus one, so code 0 reads "1cycles"; low_size below uses the
                ' same rule.
                Return (value + 1).ToString & "cycles"

            Case "low_size"
                Return (value + 1).ToString & "cycles"

            Case "product_id"
                ' Codes 70 through 75 map to named parts; every other code, including 0, gets the
                ' generic placeholder name.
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
                        Return "IRxxxx"
                End Select

            Case "silicon_ver"
                ' Shown as the plain decimal code.
                Return value.ToString
        End Select
    End Function

End Module
