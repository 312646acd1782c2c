' Converts one raw register field code from a multi-loop power device into display text, choosing
' the wording, unit and scaling by the field's command name. A single Select Case handles every
' known field. Most two-state fields map zero and nonzero to a pair of labels, numeric fields
' scale the code into volts, amps, times or frequencies, and a few index small local lookup
' arrays. Decodes that depend on other fields read them from checkRegMap through GetRegisterValue,
' and some also consult the globally selected Device entry, so checkRegMap must already hold the
' device's current register image before a call. Device personality, application mode and SVI2
' mode are read once up front, and personality also fixes the per-code voltage step used by the
' VID-style fields.
Imports Microsoft.VisualBasic.ControlChars

Partial Module UtilityModule

    ''' <summary>
    ''' value is the field's raw unsigned code as stored in the register map, and family is only
    ''' passed on to FastSlewRate and the ModifyKd, ModifyKp and ModifyKpoles helpers. The function
    ''' only reads sibling fields from checkRegMap and never writes to it. An unknown command yields
    ''' "Invalid Register". A known command whose code matches no branch returns Nothing, because
    ''' retVal starts unassigned.
    ''' </summary>
    Private Function DecodeRegisterValueMeldara(ByVal family As String, ByVal command As String, ByVal value As Integer, ByVal checkRegMap() As String) As String
        ' Declared without an initial value, so it stays Nothing until a branch assigns it;
        ' callers receive Nothing for any code that no branch covers.
        Dim retVal As String
        Dim buffer(31) As String
        Dim Kd_Powertrain_Mode As Integer
        Dim Kd_Powertrain_Waveform_PS01 As Integer
        Dim Kd_Powertrain_Waveform_PS2 As Integer
        buffer(0) = "8+0" : buffer(1) = "7+0" : buffer(2) = "6+0" : buffer(3) = "5+0" : buffer(4) = "4+0"
        buffer(5) = "3+0" : buffer(6) = "2+0" : buffer(7) = "1+0" : buffer(8) = "7+1" : buffer(9) = "6+1"
        buffer(10) = "5+1" : buffer(11) = "4+1" : buffer(12) = "3+1" : buffer(13) = "2+1" : buffer(14) = "1+1"
        buffer(15) = "6+2" : buffer(16) = "5+2" : buffer(17) = "4+2" : buffer(18) = "3+2" : buffer(19) = "2+2"
        buffer(20) = "1+2" : buffer(21) = "Not Valid" : buffer(22) = "Not Valid" : buffer(23) = "Not Valid" : buffer(24) = "Not Valid"
        buffer(25) = "Not Valid" : buffer(26) = "Not Valid" : buffer(27) = "Not Valid" : buffer(28) = "Not Valid" : buffer(29) = "Not Valid"
        buffer(30) = "Not Valid" : buffer(31) = "Not Valid"

        ' Indexed directly by the ovp_thresh code. With eight entries, codes 4 to 7 read
        ' "Reserved" and a code above 7 raises IndexOutOfRangeException.
        Dim b_vboot_dacsmb_pn_0 As String() = {"150 mV", "200 mV", "250 mV", "325 mV", "Reserved", "Reserved", "Reserved", "Reserved"}
        ' Indexed directly by the uvp_thresh code with no range check, so codes 4 to 7 give
        ' "Reserved" and codes above 7 raise IndexOutOfRangeException.
        Dim b_vboot_dacsvc_pn_0 As String() = {"150 mV", "200 mV", "250 mV", "325 mV", "Reserved", "Reserved", "Reserved", "Reserved"}
        Dim vgd_offset As String() = {"25%", "50%", "75%", "100%"}

        ' Receives the application mode again for the gpu_main_vid_value decode, which picks its
        ' voltage formula from it.
        Dim Loop_GPU_Vid_Value_IR As Integer
        Dim Loop_GPU_Vid_Value_Vboot As Integer

        ' Hold the mantissa-exponent gain built for the kd, ki, kp and kpole fields, and the pole
        ' frequency derived from that gain.
        Dim returnvalue As Single
        Dim returnvalue2 As Single

        Dim powertraintime2() As String = {"0.1 ns", "1.4 ns", "2.44 ns", "4.5 ns"}
        Dim powertrainfreq As String() = {"1591.5 MHz", "113.7 MHz", "65.4 MHz", "35.4 MHz"}
        Dim powertraintime As String() = {"1.2 ns", "2.4 ns", "3.3 ns", "5 ns"}
        Dim powertraintime1 As String() = {"0 ns", "1.24 ns", "2.14 ns", "3.94 ns"}
        Dim input_thr_mode As String() = {"100%", "102%", "104%", "106%", "100%", "98%", "96%", "94%"}
        ' Looked up by dither_clock_rate. Each code halves the rate of the one before, from code 0
        ' at 48MHz to code 5 at 1.5MHz, and codes 6 and 7 read "Not Valid".
        Dim dither_clock_rate_IR As String() = {"48MHz", "24MHz", "12MHz", "6MHz", "3MHz", "1.5MHz", "Not Valid", "Not Valid"}
        ' Looked up by telemetry_bw. Each code roughly doubles the bandwidth, so code 0 gives 0.4
        ' Hz and code 7 gives 52 Hz; codes above 7 raise IndexOutOfRangeException.
        Dim telemetry_bandwidth_ats05 As String() = {"0.4 Hz", "0.8 Hz", "1.6 Hz", "3.2 Hz", "6.5 Hz", "13 Hz", "26 Hz", "52 Hz"}
        ' Volts per VID code, used by VoutMax, manual_vid, vid_offset and vout_offset. It is set
        ' once from the personality before the dispatch.
        Dim key As Single

        ' Read before the dispatch so every branch sees the same three sibling values:
        ' loop1_commons holds the personality, loop1_uvp_ocp the application mode and
        ' loop1_svid_svi the SVI2 mode.
        Dim loop1_commons As Integer = GetRegisterValue(checkRegMap, MeldaraRegisterList.Meldara.DEVICE_PERSONALITIES)
        Dim loop1_uvp_ocp As Integer = GetRegisterValue(checkRegMap, MeldaraRegisterList.Meldara.APPLICATION_MODE)
        Dim loop1_svid_svi As Integer = GetRegisterValue(checkRegMap, MeldaraRegisterList.Meldara.SVI2_MODE)

        ' Personality 1 or 3 selects a 6.25 mV step and any other personality a 5 mV step. For
        ' example, VoutMax code 151 gives (49 + 151) * 0.005, about 1 V, at the 5 mV step, and
        ' about 1.25 V at 6.25 mV.
        If loop1_commons = 1 Or loop1_commons = 3 Then key = 0.00625 Else key = 0.005

        ' Command names are matched as whole strings, one Case per field or per loop_1 and loop_2
        ' pair that share an encoding. A branch that finishes falls out of the Select straight
        ' onto the label below.
        Select Case command
            ' Most two-state fields follow this pattern: code 0 picks the first text, and any
            ' nonzero code, not only 1, picks the second.
            Case "amd_cmd_mode" : If value = 0 Then retVal = "Disable" Else retVal = "Enable"
            Case "ack_support" : If value = 0 Then retVal = "Not support" Else retVal = "Support"
            Case "enab_svi_c_d_pullup" : If value = 0 Then retVal = "Disable" Else retVal = "Enable"
            Case "enab_svi_t_pullup" : If value = 0 Then retVal = "Disable" Else retVal = "Enable"
            ' Only codes 0, 1 and 2 are named; any other code leaves retVal unassigned and the
            ' function returns Nothing.
            Case "loop_1_amd_address", "loop_2_amd_address" : Select Case value : Case 0 : retVal = "VDD0" : Case 1 : retVal = "NB" : Case 2 : retVal = "VDD1" : End Select
            Case "amd_not_p2p_mode" : retVal = ""
            Case "interface_mode" : If value = 0 Then retVal = "CMOS" Else retVal = "Open Drain"
            Case "loop_1_d_boost", "loop_2_d_boost" : If value = 0 Then retVal = "" Else retVal = ""
            Case "loop_1_p_boost", "loop_2_p_boost" : retVal = ""
            ' 12 mV/us per code, with no space before the unit, so code 5 reads "60mV/us".
            Case "loop_1_fc_slope_th", "loop_2_fc_slope_th" : retVal = (value * 12).ToString + "mV/us"
            ' Two millivolts per code, so code 10 reads "20 mV".
            Case "loop_1_v_lift", "loop_2_v_lift" : retVal = (2 * value).ToString + " mV"
            Case "loop_1_diode_brake", "loop_2_diode_brake" : If value = 0 Then retVal = "Disable Diode Braking During Load Release" Else retVal = "Enable Diode Braking During Load Release"
            Case "loop_1_db_duration", "loop_2_db_duration"
                ' value is overwritten with the duration in nanoseconds: a 625 ns base plus 667 ns
                ' per code. Code 0 is 625 ns and code 2 is 625 + 1334 = 1959 ns.
                value = 625 + value * 667
                ' Anything over 1000 ns is shown in microseconds with three decimals, so 1959 ns
                ' reads "1.959 us" while code 0 stays "625 ns".
                If value > 1000 Then retVal = Format(value / 1000, "0.000").ToString + " us" Else retVal = value.ToString + " ns"
            ' Code 0 turns the threshold off; otherwise the step is 4 mV per code, so code 3 reads
            ' "12mV".
            Case "loop_1_err_lth", "loop_2_err_lth" : If value = 0 Then retVal = "Disable" Else retVal = (value * 4).ToString + "mV"
            Case "loop_1_fc_shape", "loop_2_fc_shape" : retVal = (value * 3).ToString + "%"
            ' Code 15 means disabled; below that the step is 4 mV, so code 14 reads "56mV".
            Case "loop_1_fc_hth", "loop_2_fc_hth" : If value = 15 Then retVal = "ATA Disabled" Else retVal = (value * 4).ToString + "mV"
            Case "loop_1_fc_d", "loop_2_fc_d" : retVal = (value * 8).ToString
            ' Quarter-unit steps shown with two decimals, so code 6 reads "1.50"; code 0 means
            ' disabled.
            Case "loop_1_fc_p", "loop_2_fc_p" : If value = 0 Then retVal = "ATA disabled" Else retVal = Format(value * 0.25, "0.00")
            Case "trunc_en", "loop_1_trunc_en", "loop_2_trunc_en" : If value = 0 Then retVal = "Disable" Else retVal = "Enable"
            Case "enable_short_detect" : GoTo unsupportedNumber
            Case "reduce_dvid_speed_by_10x" : If value = 0 Then retVal = "Disable" Else retVal = "Enable"
            Case "pvid_thr" : If value = 0 Then retVal = "VTT levels" Else retVal = "TTL levels"
            Case "pvid_delay_disable" : If value = 0 Then retVal = "Delay enabled" Else retVal = "No delay"
            Case "alert_on_slew_rate_mode" : If value = 0 Then retVal = "Set alert according to DAC" Else retVal = "Set alert according to slew rate"
            Case "always_decay_down" : If value = 0 Then retVal = "Do not automatically decay" Else retVal = "Automatically decay"
            Case "dvid_dalert_mode" : If value = 0 Then retVal = "Disable" Else retVal = "Enable alert on DAC reaches target voltage"
            ' The delay counts (code + 1) * 64 + 63 ticks at 96 per microsecond. Code 0 gives 127
            ' / 96, about 1.323 us, and each further code adds 64 / 96, about 0.667 us.
            Case "loop_1_dvid_bb_delay", "loop_2_dvid_bb_delay" : retVal = Format((((value + 1) * 64) + 63) / 96, "0.000") + " us"
            Case "loop_1_c", "loop_2_c" : retVal = "Load Capacitance: " + (value * 50).ToString + " uF"
            Case "loop_1_c_down", "loop_2_c_down" : retVal = (value * 50).ToString + " uF"
            Case "loop_1_c_up", "loop_2_c_up" : retVal = (value * 50).ToString + " uF"
            Case "loop_1_ll_bw", "loop_2_ll_bw"
                ' The code is split by its 4-digit binary text from Int2Bin: the first two digits
                ' form a prescale exponent and the last two a scale mantissa. Code 10 ("1010")
                ' gives prescale 2 and scale 2.
                Dim d_prescale As Integer = Bin2Int(Int2Bin(value, 4).Substring(0, 2), False)
                Dim d_scale As Integer = Bin2Int(Int2Bin(value, 4).Substring(2, 2), False)
                ' A mantissa of 4 to 7 times a power of two. Code 10 gives (4 + 2) * 2^(2 - 9) = 6
                ' / 128 = 0.046875.
                Dim v_pre_target As Single = (4 + d_scale) * 2 ^ (d_prescale - 9)
                ' The coefficient v becomes a frequency through 48000 * v / (pi * sqrt(4 - 4v -
                ' v^2)). For v = 0.046875 that is 2250 / (pi * 1.952), about 366.91 KHz.
                retVal = Format(v_pre_target * 48000 / (Math.PI * (4 - (4 * v_pre_target) - (v_pre_target) ^ 2) ^ 0.5), "##00.00") + " KHz"
            ' Steps of 1.33 us, with code 0 already counted as one step, so code 2 gives about
            ' 3.99 us.
            Case "loop_1_dvid_delay", "loop_2_dvid_delay" : retVal = ((value + 1) * 1.33).ToString + " us"
            ' The code-to-rate mapping lives in FastSlewRate and varies with family.
            Case "loop_1_sr_fast", "loop_2_sr_fast" : retVal = FastSlewRate(family, value).ToString + " mV/us"
            Case "loop_1_sr_slow", "loop_2_sr_slow"
                Dim sr_slower As Integer
                ' The slow rate is a fraction of the same loop's fast rate, so that loop's fast
                ' slew code is fetched from the register map and decoded with the same family.
                If command = "loop_1_sr_slow" Then sr_slower = GetRegisterValue(checkRegMap, MeldaraRegisterList.Meldara.LOOP_1_SR_FAST) Else sr_slower = GetRegisterValue(checkRegMap, MeldaraRegisterList.Meldara.LOOP_2_SR_FAST)
                ' Each code halves again, starting at one half: code 0 divides the fast rate by 2
                ' and code 2 divides it by 8, shown with two decimals.
                retVal = Format(FastSlewRate(family, sr_slower) / (2 ^ (value + 1)), "#0.00") + " mV/us"
            ' Code n reads "Reduce slew rate to 1/" followed by 2^n, so code 3 reads "1/8".
            Case "reduce_dvid_speed" : If value = 0 Then retVal = "Speed as programmed" Else retVal = "Reduce slew rate to 1/" + (2 ^ value).ToString
            Case "vid_decay_mode" : If value = 0 Then retVal = "PS2 Only" Else retVal = "PS1 and PS2"
            Case "multi_vr_default" : If value = 0 Then retVal = "0" Else retVal = "1"
            Case "loop_1_half_q", "loop_2_half_q" : If value = 0 Then retVal = "No offset" Else retVal = "Half ADC Q offset for voltage error"
            Case "v3_low_en" : If value = 0 Then retVal = "Disable" Else retVal = "Enable"
            Case "cfp_en" : If value = 0 Then retVal = "Disable" Else retVal = "Enable"
            Case "driver_fault_en" : If value = 0 Then retVal = "Disable" Else retVal = "Enable"
            Case "loop_1_i_critical_mask", "loop_2_i_critical_mask", "loop_1_ext_tsen_mask", "loop_2_ext_tsen_mask", "loop_1_over_temp_mask", "loop_2_over_temp_mask", _
            "loop_1_over_current_mask", "loop_2_over_current_mask", "loop_1_phase_fault_mask", "loop_2_phase_fault_mask", "loop_1_slow_over_current_mask", "loop_2_slow_over_current_mask", _
            "loop_1_v12_low_mask", "loop_2_v12_low_mask", "loop_1_v3_low_mask", "loop_2_v3_low_mask", "loop_1_vcpu_high_int_mask", "loop_2_vcpu_high_int_mask", "loop_1_vcpu_low_mask", "loop_2_vcpu_low_mask", "loop_1_fault_mask", "loop_2_fault_mask"
                ' For every listed mask field, a cleared bit lets the fault reach the alert and a
                ' set bit keeps it out.
                If value = 0 Then retVal = "Contribute to alert" Else retVal = "Not contribute to alert"
            Case "surge_current_limit" : If value = 0 Then retVal = "Disable" Else retVal = "Enable"
            Case "current_limiting_en" : If value = 0 Then retVal = "Disable" Else retVal = "Enable"
            Case "delay_ocp" : If value = 0 Then retVal = "Disable" Else retVal = "Enable"
            ' The two loops use different current steps: 0.25 A per code here and 2 A per code for
            ' loop 2 below. Code 40 therefore reads "10 A" here and "80 A" there.
            Case "loop_1_ocp_thr" : retVal = (value * 0.25).ToString + " A"
            Case "loop_2_ocp_thr" : retVal = (value * 2).ToString + " A"
            Case "loop_1_icc_max", "loop_2_icc_max" : retVal = value.ToString + " A"
            Case "loop_1_icc_max_x2" : If value = 0 Then retVal = "loop_1_icc_max is unaltered" Else retVal = "loop_1_icc_max is doubled"
            Case "loop_1_slow_iph_max", "loop_2_slow_iph_max" : retVal = (value * 2).ToString + " A"
            Case "oc_en" : If value = 0 Then retVal = "Disable" Else retVal = "Enable"
            Case "individual_mode" : If value = 0 Then retVal = "Both loops react" Else retVal = "Only the faulted loop reacts"
            ' Only codes 0 to 3 are named, and any other code returns Nothing; pi_fault_en below
            ' works the same way.
            Case "ocp_mode"
                Select Case value
                    Case 0 : retVal = "Shutdown Immediately"
                    Case 1 : retVal = "Shutdown After 7 Tries"
                    Case 2 : retVal = "Continuous Hiccup"
                    Case 3 : retVal = "shutdown after 2 tries at startup/shutdown immediately during operation"
                End Select
            Case "pi_fault_en"
                Select Case value
                    Case 0 : retVal = "Disable phase current fault"
                    Case 1 : retVal = "Shutdown the faulted loop"
                    Case 2 : retVal = "Shutdown the loop"
                    Case 3 : retVal = "Shutdown the loop"
                End Select
            Case "otp_en" : If value = 0 Then retVal = "Disable" Else retVal = "Enable"
            ' The field holds an offset above 64 °C, so code 36 reads "100 °C". ChrW of hex B0 is
            ' the degree sign.
            Case "temp_max" : retVal = (64 + value).ToString + " " + ChrW("&HB0") + "C"
            Case "ovtp_thresh"
                ' The over-temperature threshold is stacked on top of temp_max, so TEMP_MAX is
                ' read from the map and its 64 °C base is restored first.
                Dim buf As Integer = GetRegisterValue(checkRegMap, MeldaraRegisterList.Meldara.TEMP_MAX) + 64
                ' With temp_max code 36 (100 °C) and this code at 10, the result is "110 °C"; the
                ' degree sign is part of the custom format string.
                retVal = Format(buf + value, "0 " + ChrW("&HB0") + "C")
            Case "loop_1_c_comp_ovp_en", "loop_2_c_comp_ovp_en" : If value = 0 Then retVal = "Use ADC for OVP" Else retVal = "Use the common comparator"
            Case "disable_ov_from_gpr"
                ' Only code 1 has a description. Code 0 or any other code jumps to the label with
                ' retVal unassigned, so it returns Nothing.
                If value = 1 Then retVal = "OV is ignored when GPR pin is low" Else GoTo unsupportedNumber
            Case "en_ovp_on_disable" : If value = 0 Then retVal = "OVP disabled on EN low" Else retVal = "OVP enabled on EN low"
            Case "fix_ovp_thresh"
                Select Case value
                    Case 0 : retVal = "2.5V"
                    Case 2 : retVal = "1.2V"
                    Case 1 : retVal = "1.275V"
                    Case 3 : retVal = "1.35V"
                End Select
            Case "vcpu_high_release_en" : If value = 0 Then retVal = "Disable" Else retVal = "Enable"
            Case "ovp_thresh"
                ' For these two part numbers the whole eight-entry table is used, so codes 4 to 7
                ' read "Reserved". For every other part, codes above 3 read "Not Valid".
                If Device(GlobalVariables.SelectedDeviceIndex).PartNumber = "IR3590B" Or Device(GlobalVariables.SelectedDeviceIndex).PartNumber = "IR3595B" Then
                    retVal = b_vboot_dacsmb_pn_0(value)
                Else
                    If value > 3 Then retVal = "Not Valid" Else retVal = b_vboot_dacsmb_pn_0(value)
                End If
            Case "vcpu_high_en" : If value = 0 Then retVal = "Disable" Else retVal = "Enable"
            Case "disable_vcpu_high_with_no_vin" : If value = 0 Then retVal = "Enable Vcpu high all the time" Else retVal = "Disable Vcpu high when input voltage is not present"
            Case "uvp_deglitch" : retVal = (160.0 * (2 ^ value).ToString) & " ns"
            Case "loop_1_c_comp_uvp_en", "loop_2_c_comp_uvp_en" : If value = 0 Then retVal = "Use ADC for UVP" Else retVal = "Use the common comparator"
            Case "disable_vcpu_low_on_start_up" : If value = 0 Then retVal = "Enable Vcpu low on startup" Else retVal = "Disable Vcpu low on startup"
            Case "avp_en_4uvp_loop_1", "avp_en_4uvp_loop_2" : If value = 0 Then retVal = "Loadline is factored in to UVP comparison" Else retVal = "Loadline is not factored in to UVP comparison"
            Case "vcpu_low_en" : If value = 0 Then retVal = "Disable" Else retVal = "Enable"
            Case "uvp_thresh" : retVal = b_vboot_dacsvc_pn_0(value)
            Case "vaux_en" : If value = 0 Then retVal = "Disable" Else retVal = "Enable"
            Case "vaux_low_en" : If value = 0 Then retVal = "Disable" Else retVal = "Enable"
            Case "vin2_en" : If value = 0 Then retVal = "Disable" Else retVal = "Enable"
            ' One sixteenth of a volt per code, so code 200 reads "12.5 V"; the same scaling
            ' applies to all six input undervoltage thresholds below.
            Case "vin1_uv_hth" : retVal = (value / 16).ToString + " V"
            Case "vin1_uv_lth" : retVal = (value / 16).ToString + " V"
            Case "vin2_uv_hth" : retVal = (value / 16).ToString + " V"
            Case "vin2_uv_lth" : retVal = (value / 16).ToString + " V"
            Case "vin_uv_hth" : retVal = (value / 16).ToString + " V"
            Case "vin_uv_lth" : retVal = (value / 16).ToString + " V"
            Case "salert_palarity"
                Select Case value
                    Case 0 : retVal = "Open drain active low"
                    Case 1 : retVal = "Open drain active high"
                    Case 2 : retVal = "CMOS active low"
                    Case 3 : retVal = "CMOS active high"
                End Select
            Case "loop_1_v_lift_err_th", "loop_2_v_lift_err_th" : retVal = (value * 8).ToString + " mV"
            Case "ovp_uvp_delay" : If value = 0 Then retVal = "Disable" Else retVal = "Enable"
            Case "disable_vcpu_high_with_no_v12" : If value = 0 Then retVal = "Enable Vcpu High all the time" Else retVal = "Disable Vcpu High when 12V is off"
            Case "v12_high_en", "v12_low_en" : If value = 0 Then retVal = "Disable" Else retVal = "Enable"
            Case "dont_restart_gamer_on_0_v" : If value = 0 Then retVal = "" Else retVal = ""
            ' Shown as an "x"-prefixed hex byte padded to two digits, so 5 reads "x05".
            Case "gpr_1", "gpr_2" : retVal = "x" + Hex(value).PadLeft(2, "0")
            Case "loop_1_gpu_start_dvid", "loop_2_gpu_start_dvid" : If value = 0 Then retVal = "Go to Vboot" Else retVal = "Enable GPU Mode"
            Case "gpu_loop_1_dvid_speed", "gpu_loop_2_dvid_speed"
                If value = 0 Then retVal = "Fast DVID" Else retVal = "Slow DVID"
            Case "gpu_main_vid_value_0", "gpu_main_vid_value_1", "gpu_main_vid_value_2", "gpu_main_vid_value_3", "gpu_main_vid_value_4", "gpu_main_vid_value_5", "gpu_main_vid_value_6", "gpu_main_vid_value_7"
                ' Code 0 returns "Off" at once; this is the only return that skips the label at
                ' the end.
                If value = 0 Then Return "Off"
                ' The formula depends on the application mode read from the map. Any mode other
                ' than 0 or 1 returns Nothing.
                Loop_GPU_Vid_Value_IR = GetRegisterValue(checkRegMap, MeldaraRegisterList.Meldara.APPLICATION_MODE)
                Select Case Loop_GPU_Vid_Value_IR
                    Case 0
                        ' In mode 0, even codes step by 5 mV and odd codes by 10 mV from 0.65 V,
                        ' so code 20 gives 0.750 V and code 21 gives 0.860 V.
                        If value Mod 2 = 0 Then retVal = Format((0.65 + (0.005 * value)), "0.000") + " V" Else retVal = Format((0.65 + (0.01 * value)), "0.000") + " V"
                    Case 1
                        ' In mode 1 the voltage is (49 + code) * 5 mV, so code 151 gives 1.000 V.
                        retVal = Format(((49 + value) * 0.005), "0.000") + " V"
                    Case Else : GoTo unsupportedNumber
                End Select

            Case "gpu_second_vid_value_0", "gpu_second_vid_value_1"
                ' Counts down from 248 in 6.25 mV steps, so code 88 gives (248 - 88) * 0.00625 =
                ' 1.000 V. Codes 248 and above read "Off".
                If value > 247 Then retVal = "Off" Else retVal = Format(((248 - value) * 0.00625), "0.000") + " V"
            Case "dis_sm_alert" : If value = 0 Then retVal = "Enable SM_ALERT" Else retVal = "Disable SM_ALERT"
            Case "i2c_take_addr_from_ext" : If value = 0.0 Then retVal = "NVM only" Else retVal = "NVM + Ext Resistor"
            Case "i2c_lock" : If value = 0 Then retVal = "Unlock i2c address" Else retVal = "Lock i2c address"
            Case "i2c_address" : retVal = "x" + Hex(value).PadLeft(2, "0")
            Case "i2c_high_speed_mode" : If value = 0 Then retVal = "Normal & fast mode (100 - 400 KHz)" Else retVal = "HS mode enabled (1 MHz)"
            Case "loop_1_pmbus_addr", "loop_2_pmbus_addr" : retVal = "x" + Hex(value).PadLeft(2, "0")
            Case "salert_polarity"
                Select Case value
                    Case 0 : retVal = "Open drain active low"
                    Case 1 : retVal = "Open drain active high"
                    Case 2 : retVal = "CMOS active high"
                    Case 3 : retVal = "CMOS active low"
                End Select
            Case "addr_16_mode" : If value = 0 Then retVal = "12 Bins" Else retVal = "16 Bins"
            ' The byte is shown as the character whose code it holds, so 65 shows "A".
            Case "pmbus_mfr_id_byte1", "pmbus_mfr_id_byte2" : retVal = Chr(value)
            Case "pec_mode"
                Select Case value
                    Case 0 : retVal = "ACK Transactions With or Without PEC"
                    Case 1 : retVal = "Only ACK Transactions Without PEC"
                    Case 2 : retVal = "Only ACK Transactions With PEC"
                    Case 3 : retVal = "Reserved"
                End Select
            ' Unlike the other address fields, this hex value is not padded, so 5 reads "x5".
            Case "loop_1_svid_local_addr", "loop_2_svid_local_addr" : retVal = "x" + Hex(value)
            Case "address_lock" : If value = 0 Then retVal = "Unlock PMBus and SVID address registers" Else retVal = "Lock PMBus and SVID address registers"
            ' Each code adds 1.365 ms, and code 0 disables the timeout.
            Case "pmbus_timeout_value" : If value = 0 Then retVal = "Disable timeout" Else retVal = (value * 1.365).ToString + " ms"
            Case "add_delay_to_i2c" : If value = 0 Then retVal = "Use normal 30ns hold time" Else retVal = "Select 300ns hold time"
            Case "ara_enabled" : If value = 0 Then retVal = "Disable ARA" Else retVal = "Enable ARA"
            Case "loop_1_vr_ready_0v", "loop_2_vr_ready_0v" : If value = 0 Then retVal = "Shutdown" Else retVal = "Stays ready"
            Case "auto_alert" : If value = 0 Then retVal = "Disable" Else retVal = "Enable"
            Case "early_clear_enable" : If value = 0 Then retVal = "Disable" Else retVal = "Enable"
            Case "loop_1_VoutMax", "loop_2_VoutMax"
                ' Uses the same VID scale as the non-matching modes of manual_vid below: (49 +
                ' code) times key, with code 0 shown as "0 V".
                If value = 0.0 Then retVal = "0 V" Else retVal = ((49 + value) * key).ToString + " V"
            Case "ps3_slow_clk_disable" : If value = 0 Then retVal = "Clock freq reduced" Else retVal = "Normal clock freq"
            Case "slow_end_dvid_enable" : If value = 0 Then retVal = "Disable slower rate" Else retVal = "Enable slower rate"
            Case "svid_power_state_read_mode" : If value = 0 Then retVal = "Read VR power state" Else retVal = "Read CPU power state"
            Case "svid_take_addr_from_ext" : If value = 0 Then retVal = "NVM only" Else retVal = "NVM + Ext offset"
            Case "v12_clear_register_enable" : If value = 0 Then retVal = "Disable" Else retVal = "Enable"
            Case "en_half_drv_pad_1" : If value = 0 Then retVal = "SVT driver uses half strength" Else retVal = "SVT driver uses full strength"
            Case "en_half_drv_pad_2" : If value = 0 Then retVal = "SVC driver uses half strength" Else retVal = "SVC driver uses full strength"
            Case "en_half_drv_pad_3" : If value = 0 Then retVal = "SVD driver uses half strength" Else retVal = "SVD driver uses full strength"
            Case "loop_1_lock_vid", "loop_2_lock_vid" : If value = 0 Then retVal = "Unlock SVID interface" Else retVal = "Lock SVID interface"
            Case "svid_bw" : If value = 0 Then retVal = "102 Hz" Else retVal = "879 Hz"
            Case "decay_alert_mode" : If value = 0 Then retVal = "Don't set alert" Else retVal = "Set the alert"
            ' CrLf comes from the ControlChars import at the top, so the zero-case text spans two
            ' lines.
            Case "disable_ps_in_dvid" : If value = 0 Then retVal = "SetPS Allowed During DVID in VR12.5 Only." + CrLf + "Disabled in other VR Modes" Else retVal = "SetPS Disabled During DVID in all VR Modes."
            Case "ps3_isense_shutdown_disable" : If value = 0 Then retVal = "Isense off during PS3" Else retVal = "Isense on during PS3"
            Case "second_enable_pin_select" : If value = 0 Then retVal = "Set VR12.X from NVM" Else retVal = "Set VR12.X from pin"
            Case "vr125_alert_on_startup" : If value = 0 Then retVal = "Off" Else retVal = "On"
            Case "vr125_disable_second_loop" : If value = 0 Then retVal = "Loop 2 Vout Enabled" Else retVal = "Loop 2 Vout Disabled"
            Case "vr125_loop_2_addr_active" : If value = 0 Then retVal = "Loop 2 Address Inactive" Else retVal = "Loop 2 Address Active"
            Case "vr125_mode_nvm" : If value = 0 Then retVal = "VR12 Mode" Else retVal = "VR12.5 Mode"
            Case "vr125_translate" : If value = 0 Then retVal = "Take Vboot from Vboot Register" Else retVal = "Take Vboot from Translate Vboot"
            Case "vr125_vboot_value" : GoTo unsupportedNumber
            Case "alert_on_0v" : If value = 0 Then retVal = "Don't Set Alert# When Vout = 0V" Else retVal = "Set Alert# When Vout = 0V"
            Case "ps4_dvid_or_decay" : If value = 0 Then retVal = "DVID" Else retVal = "Decay"
            Case "ps4_enable" : If value = 0 Then retVal = "Disable" Else retVal = "Enable"
            Case "ps4_single_multi_out" : If value = 0 Then retVal = "Single" Else retVal = "Multi_out"
            Case "vr126_mode" : If value = 0 Then retVal = "V12.6 Disable" Else retVal = "V12.6 Enable"
            Case "loop_1_iscale_msb"
                ' The percentage needs three values from the register map: the loop's OCP
                ' threshold (doubled), the loadline register (0.05 per code) and Loop1Phase's
                ' result for the loops configuration.
                Dim scaled_ocp_thr As Single = GetRegisterValue(checkRegMap, MeldaraRegisterList.Meldara.LOOP_1_OCP_THR) * 2
                Dim scaled_ll_reg As Single = GetRegisterValue(checkRegMap, MeldaraRegisterList.Meldara.LOOP_1_LL_REG) * 0.05
                Dim scaled_phase As Single = Loop1Phase(GetRegisterValue(checkRegMap, MeldaraRegisterList.Meldara.LOOPS_CONFIGURATION))
                ' The product is stored as an Integer, so it is rounded before the range test.
                ' With OCP code 30, loadline code 20 and Loop1Phase yielding 1, it is 60 * 1 * 1.0
                ' = 60.
                Dim scaled_ocp_at_max_ll_PM As Integer = scaled_ocp_thr * scaled_phase * scaled_ll_reg
                Dim scaled_iscale As Integer
                ' The product picks the current scale: below 120 gives 8, below 240 gives 4, and
                ' otherwise 2. A product of 60 picks 8.
                If scaled_ocp_at_max_ll_PM < 120 Then
                    scaled_iscale = 8
                ElseIf scaled_ocp_at_max_ll_PM < 240 Then
                    scaled_iscale = 4
                Else
                    scaled_iscale = 2
                End If
                ' This is the full-scale value for that scale. With loadline 1.0 and scale 8, it
                ' is 2560 / (1023 * 0.001 * 8), about 312.8.
                Dim nonscaled_ocp_at_max_ll_value As Single = 2560 / (1023 * scaled_ll_reg * 0.001 * scaled_iscale)
                ' The code is shown as a share of that full scale, so code 156 reads about "49.9
                ' %".
                retVal = Format(value * 100 / nonscaled_ocp_at_max_ll_value, "##0.0") + " %"
            ' 0.05 per code, so code 20 reads "1 mohm".
            Case "loop_1_ll_reg", "loop_2_ll_reg" : retVal = (value * 0.05).ToString + " mohm"
            Case "loop_1_ll_en", "loop_2_ll_en" : If value = 0 Then retVal = "Disable" Else retVal = "Enable"
            Case "loop_1_rll", "loop_2_rll"
                ' Codes 0 to 4 climb 15% each from -100%, so code 4 reads "-40%". Exit Select
                ' leaves the Case and reaches the label with the text already set.
                If value < 5 Then retVal = (-100 + value * 15).ToString + "%" : Exit Select
                ' Codes 5 to 28 climb 5% each from -35%, reaching "80%" at code 28. Every code
                ' from 29 up is clamped to "80%" on the next line.
                If value < 29 Then retVal = (-60 + value * 5).ToString + "%" : Exit Select
                retVal = "80%"
            Case "loop_1_rll_override" : If value = 0 Then retVal = "Disable loop 1 rll" Else retVal = "Enable loop 1 rll"
            Case "loop_2_rll_override" : If value = 0 Then retVal = "Disable loop 2 rll" Else retVal = "Enable loop 2 rll"
            Case "loop_1_manual_ll_scale", "loop_2_manual_ll_scale"
                Select Case value
                    Case 0 : retVal = "No change"
                    ' Codes 1 and 2 lower the loadline by 20% per step, reading "-20%" and "-40%".
                    Case 1, 2 : retVal = (-20 * value).ToString + "%"
                    Case 3 : retVal = "Disable loadline"
                    Case Else : GoTo unsupportedNumber
                End Select
            Case "loop_1_loadline_trim", "loop_2_loadline_trim"
                ' 4-bit signed: codes 8 to 15 are -8 to -1, so 8 shows "Decrease 40%" and 15
                ' shows "Decrease 5%".
                If value < 8 Then
                    retVal = "Increase " + (value * 5).ToString + "%"
                Else
                    retVal = "Decrease " + ((16 - value) * 5).ToString + "%"
                End If
            Case "scale_speed"
                If value = 0 Then retVal = "1.25 us" Else retVal = "10 us"
            Case "loop_1_manual_type", "loop_2_manual_type" : If value = 0 Then retVal = "Fixed voltage" Else retVal = "Fixed offset"
            Case "loop_1_ps_gamer_enable", "loop_2_ps_gamer_enable"
                If value = 0 Then retVal = "Don't override the PS in gamer mode"
                ' Code 0 keeps the text set on the line above and still jumps to the label, which
                ' returns it. Codes above 1 also jump there, with retVal unassigned, and return
                ' Nothing.
                If value = 1 Then retVal = "Override the PS in gamer mode" Else GoTo unsupportedNumber
            Case "loop_1_manual_ps", "loop_2_manual_ps" : retVal = "Override to PS" + value.ToString
            Case "loop_1_ps_override", "loop_2_ps_override" : If value = 0 Then retVal = "Disable manual PS" Else retVal = "Enable manual PS"
            Case "loop_1_manual_vid", "loop_2_manual_vid"
                ' Two device modes use a (code + 1) * key scale in which codes 0 and 1 defer to
                ' the programmed VID. Every other mode uses the (49 + code) * key scale shared
                ' with VoutMax.
                If Device(GlobalVariables.SelectedDeviceIndex).DeviceMode = "AMD" Or Device(GlobalVariables.SelectedDeviceIndex).DeviceMode = "IBM" Then
                    ' With key 0.00625, code 159 gives 160 * 0.00625 = 1.0000 V.
                    If value = 0 Or value = 1 Then retVal = "Go to Programmed VID setting" Else retVal = Format(((value + 1) * key), "0.0000") + " V"
                Else
                    ' With key 0.005, code 151 gives 200 * 0.005, about 1 V.
                    If value = 0 Then retVal = "0.000 V" Else retVal = ((49 + value) * key).ToString + " V"
                End If
            Case "loop_1_manual_gamer_ps", "loop_2_manual_gamer_ps" : retVal = "Override to PS: " + value.ToString
            Case "loop_1_config_chip_enable", "loop_2_config_chip_enable"
                Select Case value
                    Case 0 : retVal = "Hard shutdown"
                    Case 1 : retVal = "Soft shutdown"
                    Case 2 : retVal = "Enabled"
                    Case 3 : retVal = "Reserved"
                    Case Else : GoTo unsupportedNumber
                End Select
            Case "smb_del_skew"
                Select Case value
                    Case 0 : retVal = "0.56 ns"
                    Case 1 : retVal = "1.8 ns"
                    Case 2 : retVal = "2.7 ns"
                    Case 3 : retVal = "4.5 ns"
                    Case Else : GoTo unsupportedNumber
                End Select
            Case "smb_filter_corner"
                Select Case value
                    Case 0 : retVal = "0.56 ns"
                    Case 1 : retVal = "1.8 ns"
                    Case 2 : retVal = "2.7 ns"
                    Case 3 : retVal = "4.5 ns"
                    Case Else : GoTo unsupportedNumber
                End Select
            Case "smb_glitch_eater_del"
                Select Case value
                    Case 0 : retVal = "1.2 ns"
                    Case 1 : retVal = "2.4 ns"
                    Case 2 : retVal = "3.3 ns"
                    Case 3 : retVal = "5 ns"
                    Case Else : GoTo unsupportedNumber
                End Select
            Case "smb_tco_delay_mode" : If value = 0 Then retVal = "Dout Pre-glitch Eater" Else retVal = "Dout Post-glitch Eater"
            Case "svid_del_skew"
                Select Case value
                    Case 0 : retVal = "0.56 ns"
                    Case 1 : retVal = "1.8 ns"
                    Case 2 : retVal = "2.7 ns"
                    Case 3 : retVal = "4.5 ns"
                    Case Else : GoTo unsupportedNumber
                End Select
            Case "svid_filter_corner"
                Select Case value
                    Case 0 : retVal = "0.1 ns"
                    Case 1 : retVal = "1.4 ns"
                    Case 2 : retVal = "2.44 ns"
                    Case 3 : retVal = "4.5 ns"
                    Case Else : GoTo unsupportedNumber
                End Select
            Case "svid_glitch_eater_del"
                Select Case value
                    Case 0 : retVal = "1.2 ns"
                    Case 1 : retVal = "2.4 ns"
                    Case 2 : retVal = "3.3 ns"
                    Case 3 : retVal = "5 ns"
                    Case Else : GoTo unsupportedNumber
                End Select
            Case "svid_tco_delay_mode" : If value = 0 Then retVal = "Dout Pre-glitch Eater" Else retVal = "Dout Post-glitch Eater"
            Case "pwm_moving_avg_en" : If value = 0 Then retVal = "Disable" Else retVal = "Enable"
            Case "pwm_vid_resolution" : If value = 0 Then retVal = "5 mV" Else retVal = "10 mV"
            Case "loop_1_current_offset"
                ' A 5-bit two's-complement offset: codes 16 to 31 become -16 to -1, so code 20
                ' becomes -12.
                If value > 15 Then value -= 32
                ' Only the MeldaraB family has a resolution field, which picks 0.5 A or 0.25 A per
                ' step, so code 20 reads "-6 A" or "-3 A". Other families always use 0.5 A.
                If Device(GlobalVariables.SelectedDeviceIndex).Family = "MeldaraB" Then
                    Select Case GetRegisterValue(checkRegMap, MeldaraBRegisterList.MeldaraB.LOOP_1_CURRENT_OFFSET_RESOLUTION)
                        Case 0 : retVal = (0.5 * value).ToString + " A"
                        Case 1 : retVal = (0.25 * value).ToString + " A"
                        Case Else
                            GoTo unsupportedNumber
                    End Select
                Else
                    retVal = (0.5 * value).ToString + " A"
                End If
            Case "loop_1_current_offset_resolution" : If value = 0 Then retVal = "Resolution: 0.5A" Else retVal = "Resolution: 0.25A"
            Case "loop_2_current_offset"
                ' Same 5-bit sign handling as loop 1, always at 0.5 A per step.
                If value > 15 Then value -= 32
                retVal = (0.5 * value).ToString + " A"
            Case "loop_1_user_dac_coarse_trim", "loop_2_user_dac_coarse_trim"
                ' Codes 8 to 15 are negative (code minus 16) in 6.25 mV steps, so code 12 reads
                ' "-25 mV" and code 7 reads "43.75 mV".
                If value < 8 Then retVal = (value * 6.25).ToString + " mV" Else retVal = ((value - 16) * 6.25).ToString + " mV"
            Case "loop_1_user_dac_fine_trim", "loop_2_user_dac_fine_trim"
                ' Same signed layout as the coarse trim but with one tenth of the step, so code 12
                ' reads "-2.5 mV".
                If value < 8 Then retVal = (value * 0.625).ToString + " mV" Else retVal = ((value - 16) * 0.625).ToString + " mV"
            ' 1/32 A per code for the fixed offset, and 1/128 A per code for the per-phase offset
            ' on the next line.
            Case "loop_1_iin_fixed_offset", "loop_2_iin_fixed_offset" : retVal = (value / (32)).ToString + " A"
            Case "loop_1_iin_per_phase_offset", "loop_2_iin_per_phase_offset" : retVal = (value / (128)).ToString + " A"
            Case "loop_1_temp_offset", "loop_2_temp_offset"
                ' A 6-bit two's-complement offset: codes 32 to 63 become -32 to -1, so code 40
                ' reads "-24°C".
                If value > 31 Then value -= 64
                retVal = value.ToString + ChrW("&HB0") + "C"
            Case "loop_1_vid_offset", "loop_2_vid_offset"
                ' A 4-bit signed code counted from one step: code 9 becomes -7, and (-7 + 1) *
                ' 0.005 * 1000 gives about "-30 mV" at the 5 mV key.
                If value > 7 Then value -= 16
                retVal = ((value + 1) * key * 1000).ToString + " mV"
            Case "loop_1_vout_offset", "loop_2_vout_offset"
                ' An 8-bit two's-complement offset with no extra step: code 200 becomes -56,
                ' giving about "-280 mV" at the 5 mV key.
                If value > 127 Then value -= 256
                retVal = (value * key * 1000).ToString + " mV"
            Case "loop_1_hspb_enable", "loop_2_hspb_enable" : If value = 0 Then retVal = "Disable" Else retVal = "Enable"
            Case "loop_1_hspb_delta", "loop_2_hspb_delta" : If value = 0 Then retVal = "Disable HSPB" Else retVal = (value + 1) * (40).ToString & " ns"
            Case "loop_1_hspb_hth", "loop_2_hspb_hth" : retVal = value * (4).ToString & " mV"
            ' 46.9 KHz per code.
            Case "loop_1_hspb_fth", "loop_2_hspb_fth" : retVal = (value * 46.9).ToString + " KHz"
            Case "loop_1_low_pbal_en", "loop_2_low_pbal_en" : If value = 0 Then retVal = "Disable" Else retVal = "Enable"
            Case "ph1_gain", "ph2_gain", "ph3_gain", "ph4_gain", "ph5_gain", "ph6_gain", "ph7_gain", "ph8_gain"
                ' The code sets a gain of 1 / (1 - code/64), shown as a percentage above unity.
                ' Code 16 gives 1/0.75 - 1, which reads "33.3%".
                retVal = Format((1 / (1 - (value / 64))) - 1, "#0.0%")
            Case "loop_1_ni_thresh", "loop_2_ni_thresh" : retVal = (0.25 * value).ToString + " A"
            Case "bypass_pole2"
                If value = 0 Then retVal = "Not Bypass" Else retVal = "Bypass"
            Case "loop_1_kd", "loop_2_kd"
                ' The raw code is first adjusted by ModifyKd for this family and loop number (1 or
                ' 2), and the adjusted code is what gets decoded.
                If command = "loop_1_kd" Then value = ModifyKd(family, value, 1) Else value = ModifyKd(family, value, 2)
                ' The 6-bit binary text splits into a mantissa from its last two digits and an
                ' exponent from its first four; ki and kp below use the same split.
                Kd_Powertrain_Waveform_PS01 = Bin2Int(Int2Bin(value, 6).Substring(4, 2), False)
                Kd_Powertrain_Waveform_PS2 = Bin2Int(Int2Bin(value, 6).Substring(0, 4), False)
                ' The gain is (4 + mantissa) * 2^(exponent - 9). An adjusted code of 36 ("100100")
                ' gives exponent 9 and mantissa 0, so a gain of 4.
                returnvalue = (4 + Kd_Powertrain_Waveform_PS01) * (2 ^ (Kd_Powertrain_Waveform_PS2 - 9))
                ' Shown in decibels as 20 * log10(gain), so a gain of 4 reads "12.0 dB".
                retVal = Format((20 * System.Math.Log10(returnvalue)), "##0.0") + " dB"
            Case "loop_1_ki", "loop_2_ki"
                ' The integral gain is decoded straight from the raw code, with no family
                ' adjustment, and its exponent offset is 22. Code 36 gives 4 * 2^-13, about "-66.2
                ' dB".
                Kd_Powertrain_Waveform_PS01 = Bin2Int(Int2Bin(value, 6).Substring(4, 2), False)
                Kd_Powertrain_Waveform_PS2 = Bin2Int(Int2Bin(value, 6).Substring(0, 4), False)
                returnvalue = (4 + Kd_Powertrain_Waveform_PS01) * (2 ^ (Kd_Powertrain_Waveform_PS2 - 22))
                retVal = Format((20 * System.Math.Log10(returnvalue)), "##0.0") + " dB"
            Case "loop_1_kp", "loop_2_kp"
                ' Adjusted by ModifyKp before decoding, with an exponent offset of 12. An adjusted
                ' code of 36 gives 4 * 2^-3 = 0.5, which reads "-6.0 dB".
                If command = "loop_1_kp" Then value = ModifyKp(family, value, 1) Else value = ModifyKp(family, value, 2)
                Kd_Powertrain_Waveform_PS01 = Bin2Int(Int2Bin(value, 6).Substring(4, 2), False)
                Kd_Powertrain_Waveform_PS2 = Bin2Int(Int2Bin(value, 6).Substring(0, 4), False)
                returnvalue = (4 + Kd_Powertrain_Waveform_PS01) * (2 ^ (Kd_Powertrain_Waveform_PS2 - 12))
                retVal = Format((20 * System.Math.Log10(returnvalue)), "##0.0") + " dB"
            Case "loop_1_kpole1", "loop_2_kpole1"
                ' Pole codes are 5 bits wide and adjusted by ModifyKpoles. The first three binary
                ' digits form the exponent and the last two the mantissa.
                If command = "loop_1_kpole1" Then value = ModifyKpoles(family, value, 1) Else value = ModifyKpoles(family, value, 2)
                Kd_Powertrain_Waveform_PS01 = Bin2Int(Int2Bin(value, 5).Substring(3, 2), False)
                Kd_Powertrain_Waveform_PS2 = Bin2Int(Int2Bin(value, 5).Substring(0, 3), False)
                ' The coefficient is (4 + mantissa) * 2^(exponent - 8). An adjusted code of 16
                ' ("10000") gives 4 * 2^-4 = 0.25.
                returnvalue = (4 + Kd_Powertrain_Waveform_PS01) * (2 ^ (Kd_Powertrain_Waveform_PS2 - 8))
                ' Same frequency formula as ll_bw, with 24000 in place of 48000. A coefficient of
                ' 0.25 gives 6000 / (pi * sqrt(2.9375)), about 1114.3 KHz.
                returnvalue2 = returnvalue * 24000 / (Math.PI * (4 - (4 * returnvalue) - (returnvalue) ^ 2) ^ 0.5)
                retVal = Format(returnvalue2, "###0.0") + " KHz"
            Case "loop_1_kpole2", "loop_2_kpole2"
                If command = "loop_1_kpole2" Then value = ModifyKpoles(family, value, 1) Else value = ModifyKpoles(family, value, 2)
                Kd_Powertrain_Waveform_PS01 = Bin2Int(Int2Bin(value, 5).Substring(3, 2), False)
                Kd_Powertrain_Waveform_PS2 = Bin2Int(Int2Bin(value, 5).Substring(0, 3), False)
                returnvalue = (4 + Kd_Powertrain_Waveform_PS01) * (2 ^ (Kd_Powertrain_Waveform_PS2 - 8))
                ' Same as kpole1 with half the numerator, so an adjusted code of 16 gives about
                ' 557.2 KHz.
                returnvalue2 = returnvalue * 12000 / (Math.PI * (4 - (4 * returnvalue) - (returnvalue) ^ 2) ^ 0.5)
                retVal = Format(returnvalue2, "###0.0") + " KHz"
            Case "loop_1_phase1_thresh", "loop_2_phase1_thresh" : retVal = (value * 2).ToString + " A"
            Case "loop_1_auto_ps_mode", "loop_2_auto_ps_mode"
                If value = 0 Then retVal = "Disable" Else retVal = "Enable"
            Case "loop_1_de_x2", "loop_2_de_x2" : If value = 0 Then retVal = "Normal On/Off time" Else retVal = "Double On/Off time"
            Case "loop_1_de_thresh", "loop_2_de_thresh" : retVal = (value * 3).ToString + " mV"
            Case "loop_1_de_pw", "loop_2_de_pw" : retVal = (value * 40).ToString + " ns"
            ' 2 A per code for every listed loop 1 phase-add threshold.
            Case "loop_1_phase2_delta", "loop_1_phase3_delta", "loop_1_phase4_delta", "loop_1_phase5_delta", "loop_1_phase6_delta", "loop_1_phase7_delta"
                retVal = (value * 2).ToString + " A"
            ' The field stores the phase count minus one, so code 3 reads "4 Phases".
            Case "loop_1_p_active_register", "loop_2_p_active_register" : retVal = (value + 1).ToString + " Phases"
            Case "loop_1_p_active_min", "loop_2_p_active_min" : If value = 0 Then retVal = "1 Phase" Else retVal = "2 Phases"
            Case "loop_1_le_th", "loop_2_le_th" : retVal = (value * 4).ToString + " mV"
            Case "loop_1_p_active_psi" : If value = 0 Then retVal = "1 Phase" Else retVal = "2 Phases"
            Case "loop_1_off_time_adj", "loop_2_off_time_adj" : retVal = (value * 60).ToString + " ns"
            Case "low_power_on_disable" : If value = 0 Then retVal = "Disable" Else retVal = "Enable"
            Case "diode_hv_disable" : If value = 0 Then retVal = "Disable" Else retVal = (value * 1.3).ToString + " us"
            Case "min_pulse_width" : retVal = (30 + 10 * value).ToString + " ns"
            Case "start_min_pulse_width" : retVal = (30 + 10 * value).ToString + " ns"
            Case "populated_check_nvm" : If value = 0 Then retVal = "Disable" Else retVal = "Enable"
            ' Each code takes 100/256 of a percent off full duty, so code 64 reads "75%".
            Case "loop_1_dutyc_adj", "loop_2_dutyc_adj" : retVal = Format(100 - (value * 0.390625), "#0.##") + "%"
            Case "loop_1_force_off_time", "loop_2_force_off_time" : If value = 0 Then retVal = "Disable" Else retVal = "Enable"
            Case "loop_1_min_off_time", "loop_2_min_off_time" : retVal = (value * 20) & " ns"
            Case "loop_1_k_vref", "loop_2_k_vref" : retVal = value.ToString
            Case "loop_1_phase_mult", "loop_2_phase_mult"
                Select Case value
                    ' Codes 0 and 2 both mean no multiplication and code 1 means doubling; codes
                    ' above 2 return Nothing.
                    Case 0, 2 : retVal = "No multiplication"
                    Case 1 : retVal = "Phase doubling"
                    Case Else
                        GoTo unsupportedNumber
                End Select
            ' The frequency from SwitchingFrequencyMeldara is divided by 1000 and labelled KHz.
            Case "loop_1_sw_period", "loop_2_sw_period" : retVal = Format((SwitchingFrequencyMeldara(value) / 1000), "###0.0") + " KHz"
            ' Codes 5 to 7 repeat the current offsets of codes 1 to 3 with the divisor doubled,
            ' and codes 0 and 4 both leave the period unchanged. Codes above 7 return Nothing.
            Case "loop_1_sw_period_skew"
                Select Case value
                    Case 0, 4 : retVal = "No change"
                    Case 1 : retVal = "(1 + (I-20)/64"
                    Case 2 : retVal = "(1 + (I-36)/43"
                    Case 3 : retVal = "(1 + (I-52)/32"
                    Case 5 : retVal = "(1 + (I-20)/128"
                    Case 6 : retVal = "(1 + (I-36)/86"
                    Case 7 : retVal = "(1 + (I-52)/64"
                    Case Else
                        GoTo unsupportedNumber
                End Select
            Case "usr_sync_enable" : If value = 0 Then retVal = "Disable Sync" Else retVal = "Enable Sync"
            Case "read_protect_mode"
                Select Case value
                    Case 0 : retVal = "Password"
                    Case 1 : retVal = "Pin"
                    Case 2 : retVal = "Pin and password"
                    Case 3 : retVal = "Lock forever"
                    Case Else
                        GoTo unsupportedNumber
                End Select
            Case "read_protect_section"
                Select Case value
                    Case 0 : retVal = "No Protection"
                    Case 1 : retVal = "Protect configuration"
                    Case 2 : retVal = "Protect all but telemetry"
                    Case 3 : retVal = "Protect all"
                    Case Else
                        GoTo unsupportedNumber
                End Select
            ' Each password byte is shown as "0x" plus two hex digits, so 10 reads "0x0A".
            Case "usr_password_lsb" : retVal = "0x" + Hex(value).PadLeft(2, "0")
            Case "usr_password_msb" : retVal = "0x" + Hex(value).PadLeft(2, "0")
            Case "usr_try_password_lsb" : retVal = "0x" + Hex(value).PadLeft(2, "0")
            Case "usr_try_password_msb" : retVal = "0x" + Hex(value).PadLeft(2, "0")
            Case "write_protect_mode"
                Select Case value
                    Case 0 : retVal = "Password"
                    Case 1 : retVal = "Pin"
                    Case 2 : retVal = "Pin and password"
                    Case 3 : retVal = "Lock forever"
                    Case Else
                        GoTo unsupportedNumber
                End Select
            Case "write_protect_section"
                Select Case value
                    Case 0 : retVal = "No Protection"
                    Case 1 : retVal = "Protect configuration"
                    Case 2 : retVal = "Reserved"
                    Case 3 : retVal = "Protect all"
                    Case Else
                        GoTo unsupportedNumber
                End Select
            Case "write_protect_forever_override" : If value = 0 Then retVal = "Disable" Else retVal = "Enable"
            Case "allow_vboot_to_0v" : If value = 0 Then retVal = "Don't allow" Else retVal = "Allow"
            Case "null_below_200mv" : If value = 0 Then retVal = "don't null" Else retVal = "null isense amps when VID DAC is below 200mV"
            Case "vrdy_on_pvid" : If value = 0 Then retVal = "VRDY disabled on PVID Transition" Else retVal = "VRDY enabled on PVID Transition"
            Case "delay_mode" : If value = 0 Then retVal = "Delay from loop ready" Else retVal = "Delay from Pad"
            Case "enable_delay_time"
                Select Case value
                    Case 0 : retVal = "0 ms"
                    Case 1 : retVal = "0.25 ms"
                    Case 2 : retVal = "0.5 ms"
                    Case 3 : retVal = "1 ms"
                    Case 4 : retVal = "2.5 ms"
                    Case 5 : retVal = "5 ms"
                    Case 6 : retVal = "10 ms"
                    Case Else
                        GoTo unsupportedNumber
                End Select
            Case "sequence_mode"
                Select Case value
                    Case 0 : retVal = "Both loops start together"
                    Case 1 : retVal = "Loop 2 follows loop 1"
                    Case 2 : retVal = "Loop 1 follows loop 2"
                    Case 3 : retVal = "Reserved"
                    Case Else
                        GoTo unsupportedNumber
                End Select
            Case "current_sense_method"
                Select Case value
                    Case 0 : retVal = "Inductor DCR"
                    Case 1 : retVal = "IR3550 DCR"
                    Case 2 : retVal = "Kineo RDSon"
                    Case 3 : retVal = "Reserved"
                    Case Else
                        GoTo unsupportedNumber
                End Select
            Case "loop_1_iscale_lsb"
                ' The iscale value spans two bytes: the MSB field is read from the map and
                ' multiplied by 256. MSB 1 with this byte at 0x2C reads "x12C".
                Dim loop1iscaleMsbBMap As Integer = GetRegisterValue(checkRegMap, MeldaraRegisterList.Meldara.LOOP_1_ISCALE_MSB) * 256
                retVal = "x" + Hex(loop1iscaleMsbBMap + value)
            Case "loop_2_iscale_lsb"
                Dim loop2iscaleMsbBMap As Integer = GetRegisterValue(checkRegMap, MeldaraRegisterList.Meldara.LOOP_2_ISCALE_MSB) * 256
                retVal = "x" + Hex(loop2iscaleMsbBMap + value)
            Case "loop_1_i_gain", "loop_2_i_gain"
                ' A chained single-line If: codes 0, 1 and 2 map to gains 2, 4 and 8, and any
                ' other code reads "Not Valid".
                If value = 0 Then retVal = "2" Else If value = 1 Then retVal = "4" Else If value = 2 Then retVal = "8" Else retVal = "Not Valid"
            Case "pwm_en_ats" : If value = 0 Then retVal = "Tri-state Driver" Else retVal = "Active Driver"
            Case "decay_delay" : retVal = (value * 41.66).ToString + " ns"
            Case "decay_error_check_mode" : If value = 0 Then retVal = "From filter" Else retVal = "No filter"
            Case "application_mode"
                ' The application mode wording depends on the personality, read again from the
                ' map. Personality 2 has two modes, personality 3 names only code 0, and anything
                ' else returns Nothing.
                Select Case GetRegisterValue(checkRegMap, MeldaraRegisterList.Meldara.DEVICE_PERSONALITIES)
                    Case 2
                        If value = 0 Then retVal = "PWM" Else retVal = "Parallel"
                    Case 3
                        If value = 0 Then retVal = "CPU" Else GoTo unsupportedNumber
                    Case Else
                        GoTo unsupportedNumber
                End Select
            Case "briveria_mode" : If value = 0 Then retVal = "Disable" Else retVal = "Enable"
            Case "device_personalities"
                Select Case value
                    Case 0 : retVal = "Reserved"
                    Case 1 : retVal = "Reserved"
                    Case 2 : retVal = "GPU"
                    Case 3 : retVal = "IBM"
                    Case Else
                        GoTo unsupportedNumber
                End Select
            Case "svi2_mode"
                ' The same SVI2 mode bit means a different interface for each personality.
                ' Personality 3 ignores the code, and a personality above 3 returns Nothing.
                Select Case loop1_commons
                    Case 0
                        If value = 0 Then retVal = "Intel" Else retVal = "SVI or nVidia PWM"
                    Case 1
                        If value = 0 Then retVal = "SVI 1.0" Else retVal = "SVI 2.0"
                    Case 2      ''GPU mode
                        If value = 0 Then retVal = "Intel or AMD" Else retVal = "nVidia PWM"
                    Case 3      ''IBM mode
                        retVal = "IBM"
                    Case Else
                        GoTo unsupportedNumber
                End Select
            Case "dig_reg_clamp_disable" : If value = 0 Then retVal = "Enable" Else retVal = "Disable"
            Case "loop_1_pwm_en_ats", "loop_2_pwm_en_ats" : If value = 0 Then retVal = "Tri-state Driver" Else retVal = "Active Driver"
            Case "loops_configuration"
                ' One configuration code yields both loops' phase counts, joined with " + ".
                retVal = Loop1Phase(value) + " + " + Loop2Phase(value)
            Case "chip_enable_polarity" : If value = 0 Then retVal = "Active high" Else retVal = "Active low"
            Case "chip_enable_thr" : If value = 0 Then retVal = "chip enable is VTT levels" Else retVal = "chip enable is TTL levels"
            Case "mask_enable_pin" : If value = 1 Then retVal = "Enable pin masked" Else retVal = "Enable pin not masked"
            Case "disable_vr_shutdown_pin" : If value = 0 Then retVal = "Activate VR Shutdown Pin" Else retVal = "Trisate VR Shutdown Pin"
            Case "denable_thresh" : If value = 0 Then retVal = "VIL = 0.8V; VIH = 2.1V" Else retVal = "VIL = 0.35V; VIH = 0.7V"
            Case "gamer_pin_en" : If value = 0 Then retVal = "Disable" Else retVal = "Enable"
            Case "en_inmode" : If value = 0 Then retVal = "Disable" Else retVal = "Enable"
            Case "driver_off_psi" : If value = 0 Then retVal = "Disable" Else retVal = "Enable"
            Case "psi_pin_mode"
                Select Case value
                    Case 0 : retVal = "psi is only in listen mode only"
                    Case 1 : retVal = "pad 28 is in wp mode pad psi is in listen mode only"
                    Case 2 : retVal = "pad 28 is in wp mode pad psi is in L1 mode"
                    Case 3 : retVal = "both pads are in L1 mode"
                    Case 4 : retVal = "pad 28 is in L2 mode pad psi is in L1 mode"
                    Case 5 : retVal = "pad 28 is in L1 and L2 mode pad psi is in L1 mode"
                    Case 6 : retVal = "pad 28 is in wp mode pad psi is in L2 mode"
                    Case 7 : retVal = "pad 28 is in L1 mode pad psi is in L2 mode"
                    Case 8 : retVal = "pad 28 is in wp mode pad psi is in L1 and L2 mode"
                    Case Else
                        GoTo unsupportedNumber
                End Select
            Case "en_off_mode" : If value = 0 Then retVal = "Disable" Else retVal = "Enable"
            Case "sm_alert_share_pad" : If value = 0 Then retVal = "SM_ALERT has its own pad" Else retVal = "SM_ALERT shares pad with PSI and VINSEN2"
            Case "vin1_div_mode", "vin2_div_mode" : If value = 0 Then retVal = "1/14; OVP threshold = 14.5V" Else retVal = "1/22; OVP threshold = 23.5V"
            Case "vr_hot_mode"
                Select Case value
                    Case 0 : retVal = "VR_Hot"
                    Case 1 : retVal = "VR_Hot or Icritical"
                    Case 2 : retVal = "VR_Hot or OCP"
                    Case 3 : retVal = "Reserved"
                    Case Else
                        GoTo unsupportedNumber
                End Select
            Case "enable_thresh" : If value = 0 Then retVal = "Choose TTL level" Else retVal = "Choose VTT level"
            Case "second_enable_from_pin" : If value = 0 Then retVal = "Disable second EN pin" Else retVal = "Enable second EN pin"
            ' Indexed straight into the eight-entry bandwidth table.
            Case "telemetry_bw" : retVal = telemetry_bandwidth_ats05(value)
            Case "loop_1_tsense_method", "loop_2_tsense_method"
                Select Case value
                    Case 0 : retVal = "NTC"
                    Case 1 : retVal = "IR3555"
                    Case Else
                        GoTo unsupportedNumber
                End Select
            Case "second_tsen_en_reg" : If value = 0 Then retVal = "Disable" Else retVal = "Enable"
            ' Computed as 1 - code/256, so code 32 reads "0.875".
            Case "tsense_gain_adjust" : retVal = (1 - value / 256).ToString
            Case "loop_1_vmax", "loop_2_vmax"
                ' Decoded only for one device mode; other modes return Nothing.
                If GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).DeviceMode = "IBM" Then
                    retVal = Format((0.80625 + (value * 150)), "#.00 mV")
                Else
                    GoTo unsupportedNumber
                End If
            Case "vmax_lock" : If value = 0 Then retVal = "Unlock Vmax register" Else retVal = "Lock Vmax register"
            Case "enable_pin_vboot" : If value = 0 Then retVal = "Disable" Else retVal = "Enable"
            Case "vboot_trans_enable" : If value = 0 Then retVal = "Disable" Else retVal = "Enable"
            Case "enable_vboot_100u" : If value = 0 Then retVal = "Disable" Else retVal = "Enable"
            Case "loop_1_vboot", "loop_2_vboot"
                ' The Vboot encoding depends on personality. Personality 0 has no decode and
                ' returns Nothing, and a personality above 3 matches no Case and also returns
                ' Nothing.
                Select Case loop1_commons
                    Case 0
                        GoTo unsupportedNumber
                    Case 1
                        ' With application mode 0, codes below 128 mean the boot voltage comes
                        ' from the two pins, and the text lists all four pin combinations.
                        If loop1_uvp_ocp = 0 Then
                            If value < 128 Then
                                retVal = "SVC=0 SVD=0 1.1V; SVC=0 SVD=1 1.0V; SVC=1 SVD=0 0.9V; SVC=1 SVD=1 0.8V"
                            Else
                                ' Bit 7 set marks a register-supplied VID. After it is cleared,
                                ' the SVI2 mode picks the scale.
                                value = value - 128 ' clear bit 7
                                If loop1_svid_svi = 1 Then
                                    ' In SVI2 mode the 7-bit value is doubled onto the 8-bit
                                    ' scale. Code 160 becomes 32, then 64, giving (248 - 64) *
                                    ' 6.25 mV = 1.150 V; values of 248 and above read "Off".
                                    value = value * 2
                                    If value > 247 Then retVal = "Off" Else retVal = Format(((248 - value) * 0.00625), "0.000") + " V"
                                Else      ''SVI 1.0
                                    ' In SVI 1.0 mode the same code 160 (32 after clearing) gives
                                    ' (124 - 32) * 12.5 mV = 1.1500 V. Values of 124 and above
                                    ' read "Off".
                                    If value > 123 Then retVal = "Off" Else retVal = Format(((124 - value) * 0.0125), "0.0000") + " V"
                                End If
                            End If
                        Else
                            ' With a nonzero application mode, the scale rises from 0.30625 V in
                            ' 6.25 mV steps, so code 11 gives 0.375 V and code 0 reads "Off".
                            If value = 0 Then retVal = "Off" Else retVal = Format((0.30625 + value * 0.00625), "0.000") + " V"
                        End If
                    Case 2            ''gpu
                        ' Personality 2 counts up from 0.25 V at code 1 in 5 mV steps, so code 101
                        ' gives 0.750 V.
                        If value = 0 Then retVal = "Off" Else retVal = Format((0.25 + ((value - 1) * 0.005)), "0.000") + " V"
                    Case 3            ''ibm
                        ' Personality 3 counts down from 1.6 V at code 2 in 6.25 mV steps, so code
                        ' 66 gives 1.2000 V. Codes 0, 1, 254 and 255 read "Off".
                        If value = 0 Or value = 1 Or value = 254 Or value = 255 Then retVal = "Off" Else retVal = Format(1.6 - ((value - 2) * 0.00625), "0.0000") + " V"
                End Select
            Case "vgd_en_ats" : If value = 0 Then retVal = "Disable Active Trilevel Drivers" Else retVal = "Enable Active Trilevel Drivers"
            Case "vgd_invert" : If value = 0 Then retVal = "Normal Pulses" Else retVal = "Inverted Pulses"
            ' 1/32 ohm per code, so code 16 reads "0.5 Ω".
            Case "r_vgd" : retVal = (value / 32).ToString + " Ω"
            ' Half a volt per code above 4 V, so code 6 reads "7 V"; code 0 turns it off.
            Case "vgd_min" : If value = 0 Then retVal = "VGD Off" Else retVal = (4 + value / 2).ToString + " V"
            Case "current_report_resolution" : If value = 0 Then retVal = "2A" Else retVal = "0.25A"
            Case "loop_1_vout_scale" : If value = 0 Then retVal = "1" Else retVal = "2.5"
            Case "enable_clear_register_enable" : If value = 0 Then retVal = "Disable" Else retVal = "Enable"
            Case "clear_gamer_with_0_v_enable" : If value = 0 Then retVal = "Disable" Else retVal = "Enable"
            Case "dont_stop_dac" : If value = 0 Then retVal = "Enable DAC Stop" Else retVal = "Prevent DAC Stop"
            Case "dvid_alert_mode" : If value = 0 Then retVal = "Disable" Else retVal = "Enable"
            ' 0.08334 us per code.
            Case "timeout_value" : retVal = (value * 0.08334).ToString + " us"
            Case "tsense_sel" : If value = 0 Then retVal = "Thermistor" Else retVal = "Diode/PNP"
            Case "vin_div_mode" : If value = 0 Then retVal = "1/14" Else retVal = "1/22"
            Case "comp_pwr_dn_disable" : If value = 0 Then retVal = "Enable" Else retVal = "Disable"
            Case "dither_clock_rate" : retVal = dither_clock_rate_IR(value)
            Case "dither_enable" : If value = 0 Then retVal = "Disable" Else retVal = "Enable"
            ' Stores the count minus one, so code 0 reads "1cycles"; low_size on the next line
            ' uses the same encoding.
            Case "high_size" : retVal = (value + 1).ToString + "cycles"
            Case "low_size" : retVal = (value + 1).ToString + "cycles"
            Case "product_id"
                ' Only codes 70 to 75 are named parts. Any other code gets a generic placeholder
                ' name rather than Nothing.
                Select Case value
                    Case 70 : retVal = "ASP1257"
                    Case 71 : retVal = "IR3580"
                    Case 72 : retVal = "IR3581"
                    Case 73 : retVal = "IR3592"
                    Case 74 : retVal = "IR3584"
                    Case 75 : retVal = "IR3594"
                    Case Else
                        retVal = "IRxxxx"
                End Select
            Case "silicon_ver" : retVal = value.ToString
            ' Unknown command names get "Invalid Register", which callers can tell apart from the
            ' Nothing returned for uncovered codes of known fields.
            Case Else : retVal = "Invalid Register"
        End Select

' Every GoTo lands here with retVal as the branch left it, and branches that finish normally also
' fall through to this label.
unsupportedNumber:
        Return retVal

    End Function

End Module
