' Turns one raw register field value into display text for a Katahdin-family register map,
' choosing the decoding from the field name passed as the command. Most branches map a flag to a
' pair of labels, index a small table, or apply linear scaling. Others rebuild signed
' two's-complement numbers or mantissa/exponent codes through Int2Bin and Bin2Int. Several
' branches read other fields from checkRegMap through GetRegisterValue, and a few pass the value
' through the family-specific helpers ModifyKd, ModifyKp, ModifyKpoles or FastSlewRate first. Two
' current values are computed from checkRegMap before the dispatch, on every call, and are shared
' by the current and duty-cycle branches.
#Region "Imports"

Imports System.Threading

#End Region

Partial Module UtilityModule

    ''' <summary>
    ''' value is the raw field contents. checkRegMap is only handed to GetRegisterValue to fetch
    ''' related fields, and family is only forwarded to the helper routines. A command that matches
    ''' no case leaves strTemp unassigned, so the function returns Nothing. A case whose inner
    ''' Select has no branch for the value also returns Nothing.
    ''' </summary>
    Private Function DecodeRegisterValueKatahdin(ByVal family As String, ByVal command As String, ByVal value As Integer, ByVal checkRegMap() As String) As String
        Dim strTemp As String
        ' Indexed directly by the ovp_thresh code. A value outside 0 to 7 raises
        ' IndexOutOfRangeException instead of returning text.
        Dim strVmax() As String = {"150 mv", "200 mv", "250 mv", "325 mv", "350 mv", "375 mv", "400 mv", "500 mv"}
        ' Indexed directly by the uvp_thresh code, with the same 0 to 7 range as the ovp table.
        Dim strVdropoutThreshold() As String = {"150 mv", "200 mv", "250 mv", "325 mv", "350 mv", "375 mv", "400 mv", "500 mv"}
        ' Indexed by fix_ovp_thresh, so only codes 0 to 3 are accepted.
        Dim strVoutRange() As String = {"2.5V", "1.2V", "1.275V", "1.35V"}
        Dim strILimit() As String = {"25%", "50%", "75%", "100%"}
        ' intResult and intM hold the exponent and mantissa fields for the kd, ki, kp and kpole
        ' branches. Each of those branches overwrites both before using them.
        Dim intResult, intM As Integer
        Dim sngResult, sngResult1 As Single
        Dim strTwist() As String = {"0.1 ns", "1.4 ns", "2.44 ns", "4.5 ns"}
        Dim strTah() As String = {"1591.5 mhz", "113.7 mhz", "65.4 mhz", "35.4 mhz"}
        Dim strDroopScale() As String = {"100%", "102%", "104%", "106%", "100%", "98%", "96%", "94%"}
        Dim strDroop() As String = {"1.2 ns", "2.4 ns", "3.3 ns", "5 ns"}
        Dim strAvtt() As String = {"0 ns", "1.24 ns", "2.14 ns", "3.94 ns"}
        ' Indexed by dither_clock_rate. Codes 6 and 7 map to "not valid" text, and codes above 7
        ' raise IndexOutOfRangeException.
        Dim strFc() As String = {"48mhz", "24mhz", "12mhz", "6mhz", "3mhz", "1.5mhz", "not valid", "not valid"}
        ' intPSI is reused to hold the TEMP_MAX reading in the ovtp_thresh branch.
        Dim intPSI, intdvidBase As Integer
        ' Step of 0.005 V per code, shared by the loop_1_VoutMax and loop_1_manual_vid branches.
        Dim sngVdiv As Single = 0.005
        ' Current step per count, chosen by CURRENT_REPORT_RES: (2 - 0) * 0.5 = 1.0 A when the
        ' field is 0, and (2 - 1) * 0.5 = 0.5 A when it is 1. It is evaluated on every call, so
        ' checkRegMap must hold this register even when an unrelated command is decoded.
        Dim sngCurrentOffset As Single = (2 - GetRegisterValue(checkRegMap, KatahdinRegisterList.Katahdin.CURRENT_REPORT_RES)) * 0.5
        ' Scaled output current, used only by dutyc_isc. The Single product is implicitly
        ' converted to Integer with banker's rounding, so byte 45 at 0.5 A resolution gives 22.5
        ' and then 22.
        Dim intAnalogCurrent As Integer = GetRegisterValue(checkRegMap, KatahdinRegisterList.Katahdin.LOOP_1_OUTPUT_CURRENT_BYTE1) * sngCurrentOffset

        ' Each Case compares the command string with its label. A label that appears twice would
        ' only ever hit its first branch.
        Select Case command
            Case "v33_supply"
                ' Scales an 8-bit reading to 5 V full scale. For example, 128 gives 128 * 5 / 256
                ' = 2.50V.
                strTemp = Format((value * 5) / 256, "0.00") & "V"
            Case "v12_supply"
                ' Eight counts per volt, so 96 gives 12.00V.
                strTemp = Format((value / 8), "0.00") & "V"
            Case "loop_1_input_i"
                strTemp = Format((value / 8), "#0.0") & "A"
            Case "loop_1_vcpu"
                ' 64 counts per volt, so 80 gives 1.250V.
                strTemp = Format((value / 64), "0.000") & "V"
            Case "loop_1_output_current_byte1"
                ' Uses the resolution-dependent step computed above. Value 45 at 0.5 A resolution
                ' gives 22.5A.
                strTemp = Format((value * sngCurrentOffset), "##0.0") & "A"
            Case "temp_byte"
                strTemp = value.ToString & "° C"
            Case "loop_1_ps_mode"
                strTemp = "PS" & value.ToString
            Case "loop_1_chip_enable"
                ' Only exactly 1 reads as On; every other value reads as Off.
                If value = 1 Then strTemp = "On" Else strTemp = "Off"
            Case "en_half_drv_pad_1", "en_half_drv_pad_2", "en_half_drv_pad_3"
                ' Any nonzero value selects Enable. The same rule holds for every Disable/Enable
                ' pair below, so multi-bit fields still decode.
                If value = 0 Then strTemp = "Disable" Else strTemp = "Enable"
            Case "db_duration"
                ' The code counts 667 ns steps starting at one step. Value 2 gives 3 * 667 = 2001
                ' ns.
                strTemp = ((value + 1) * 667).ToString & " ns"
            Case "loop_1_d_boost"
                If value = 0 Then strTemp = "" Else strTemp = ""
            Case "loop_1_diode_brake"
                If value = 0 Then strTemp = "Disable" Else strTemp = "Enable"
            Case "loop_1_err_lth"
                ' Zero is the disable code; other values are 4 mV steps, so 5 gives 20mV.
                If value = 0 Then strTemp = "Disable" Else strTemp = (value * 4).ToString & "mV"
            Case "loop_1_fc_hth"
                ' 15 is the disable sentinel. Any other code is a 4 mV step, so 14 gives 56mV.
                If value = 15 Then strTemp = "Disable" Else strTemp = (value * 4).ToString & "mV"
            Case "loop_1_fc_shape"
                ' The & operator converts the Integer product to text. Value 4 gives "12%".
                strTemp = value * 3 & "%"
            Case "loop_1_fc_slope_th"
                strTemp = (value * 12).ToString & " mv/us"
            Case "loop_1_p_boost"
                strTemp = ""
            Case "trunc_en"
                If value = 0 Then strTemp = "Disable" Else strTemp = "Enable"
            Case "current_report_res"
                ' Matches the two current steps derived for sngCurrentOffset above.
                If value = 0 Then strTemp = "1A resolution" Else strTemp = "0.5 resolution"
            Case "loop_1_iscale_lsb"
                Dim intScale As Integer = GetRegisterValue(checkRegMap, KatahdinRegisterList.Katahdin.LOOP_1_ISCALE_MSB) * 256
                ' Joins the MSB field (times 256) with this LSB into one 16-bit number shown in
                ' hex. MSB 1 and LSB 44 give 300, shown as "x12C".
                strTemp = "x" & Hex(intScale + value)
            Case "loop_1_phase1_thresh"
                strTemp = (value * 2).ToString & " A"
            Case "loop_1_phase2_delta"
                strTemp = (value * 2).ToString & " A"
            Case "dvid_bb_delay"
                ' Value 0 gives (1 * 64 + 63) / 48 = 127 / 48, formatted as "2.646 us". The format
                ' pattern "#.000" drops a leading zero for results below 1.
                strTemp = Format(((value + 1) * 64 + 63) / 48, "#.000") & " us"
            Case "always_decay_down"
                If value = 0 Then strTemp = "Disable" Else strTemp = "Enable"
            Case "loop_1_c_down"
                strTemp = (value * 50).ToString & " uF"
            Case "loop_1_c_up"
                strTemp = (value * 50).ToString & " uF"
            Case "loop_1_dvid_delay"
                ' Double arithmetic converted with ToString. Value 1 gives 2 * 2.66 = 5.32 us.
                strTemp = ((value + 1) * 2.66).ToString & " us"
            Case "loop_1_ll_bw"
                Dim intF, intN As Integer
                Dim sngX As Single
                ' The first two characters of the 4-character binary string form the exponent F,
                ' and the last two form the mantissa N.
                intF = Bin2Int(Int2Bin(value, 4).Substring(0, 2), False)
                intN = Bin2Int(Int2Bin(value, 4).Substring(2, 2), False)
                ' X = (4 + N) * 2^(F - 9). Code 0 gives X = 4 / 512 = 0.0078125.
                sngX = (4 + intN) * Math.Pow(2, intF - 9)
                ' Code 0 gives 375 / (π * sqrt(4 - 0.03125 - 0.000061)) ≈ 375 / 6.2585 ≈ 59.92,
                ' shown as "59.92 KHz". The pattern "##00.00" always prints at least two integer
                ' digits.
                strTemp = Format(sngX * 48000 / (Math.PI * Math.Pow(4 - 4 * sngX - Math.Pow(sngX, 2), 0.5)), "##00.00") & " KHz"
            Case "loop_1_sr_fast", "loop_2_sr_fast"
                ' FastSlewRate supplies the number from the family and the raw code. Both loops
                ' share this branch and pass the same arguments.
                strTemp = FastSlewRate(family, value) & " mV/us"
            Case "loop_1_sr_slow"
                ' Only codes 0 to 3 are listed. Any other value leaves strTemp unset, and the
                ' function returns Nothing.
                Select Case value
                    Case 0
                        strTemp = "1/2"
                    Case 1
                        strTemp = "1/4"
                    Case 2
                        strTemp = "1/8"
                    Case 3
                        strTemp = "1/16"
                End Select
            Case "reduce_dvid_speed_by_10x"
                If value = 0 Then strTemp = "Do not reduce" Else strTemp = "Reduce slew rate"
            Case "vid_decay_mode"
                If value = 0 Then strTemp = "PS2 Only" Else strTemp = "PS1 and PS2"
            Case "alert_on_slew_rate_mode"
                If value = 0 Then strTemp = "Disable" Else strTemp = "Enable"
            Case "loop_1_c_comp_ovp_en"
                If value = 0 Then strTemp = "use the ADC for OVP" Else strTemp = "use the common comparator for OVP"
            Case "fix_ovp_thresh"
                ' The fix_ovp_thresh code indexes strVoutRange, so values above 3 raise
                ' IndexOutOfRangeException.
                strTemp = strVoutRange(value)
            Case "loop_1_c_comp_uvp_en"
                If value = 0 Then strTemp = "use the ADC for UVP" Else strTemp = "use the common comparator for UVP"
            Case "tsense_method"
                Select Case value
                    Case 0
                        strTemp = "Thermistor"
                    Case 1
                        strTemp = "Diode/PNP"
                    Case 2
                        strTemp = "Kineo"
                End Select
            Case "pi_fault_en"
                If value = 0 Then strTemp = "Disable" Else strTemp = "Enable"
            Case "avp_en_4uvp_loop_1"
                If value = 0 Then strTemp = "Loadline factored" Else strTemp = "Loadline not factored"
            Case "cfp_en"
                If value = 0 Then strTemp = "Disable" Else strTemp = "Enable"
            Case "delay_ocp"
                If value = 0 Then strTemp = "" Else strTemp = ""
            Case "disable_vcpu_high_with_no_v12"
                If value = 0 Then strTemp = "Enable Vcpu High all the time" Else strTemp = "Disable Vcpu High when 12V is off"
            Case "disable_vcpu_low_on_start_up"
                If value = 0 Then strTemp = "Enable Vcpu low on startup" Else strTemp = "Disable Vcpu low on startup"
            Case "driver_fault_en"
                If value = 0 Then strTemp = "Disalbe" Else strTemp = "Enable"
            Case "en_ovp_on_disable"
                If value = 0 Then strTemp = "OVP disabled on EN low" Else strTemp = "OVP enabled on EN low"
            Case "loop_1_icc_max"
                strTemp = value.ToString & " A"
            Case "loop_1_ocp_thr"
                Dim sngIcc_max As Single
                sngIcc_max = KatahdinLoop1Phase(GetRegisterValue(checkRegMap, KatahdinRegisterList.Katahdin.LOOPS_CONFIGURATION))
                ' Reported as 2 A steps, so 30 gives 60 A. The phase count computed on the
                ' previous line does not enter the text.
                strTemp = (value * 2).ToString & " A"
            Case "loop_1_slow_iph_max"
                Dim sngIcc_max As Single
                sngIcc_max = KatahdinLoop1Phase(GetRegisterValue(checkRegMap, KatahdinRegisterList.Katahdin.LOOPS_CONFIGURATION))
                ' Same 2 A scaling as loop_1_ocp_thr.
                strTemp = (value * 2).ToString & " A"
            Case "loop_1_v_lift_err_th"
                ' 8 mV per count, so 6 gives 48 mV.
                strTemp = (value * 8).ToString & " mV"
            Case "oc_en"
                If value = 0 Then strTemp = "Disable" Else strTemp = "enable"
            Case "ocp_mode"
                Select Case value
                    Case 0
                        strTemp = "Shutdown Immediately"
                    Case 1
                        strTemp = "Shutdown After 7 Tries"
                    Case 2
                        strTemp = "Continuous Hiccup"
                    Case 3
                        ' Mode 3 distinguishes startup from normal operation. Codes above 3 return
                        ' Nothing.
                        strTemp = "shutdown after 2 tries at startup/shutdown immediately during operation"
                End Select
            Case "otp_en"
                If value = 0 Then strTemp = "Disable" Else strTemp = "Enable"
            Case "ovp_thresh"
                ' ovp_thresh shares the eight millivolt steps of strVmax.
                strTemp = strVmax(value)
            Case "ovp_uvp_delay"
                If value = 0 Then strTemp = "Disable" Else strTemp = "Enable"
            Case "ovtp_thresh"
                intPSI = GetRegisterValue(checkRegMap, KatahdinRegisterList.Katahdin.TEMP_MAX)
                ' The threshold is relative to the TEMP_MAX register, so it depends on both
                ' fields. TEMP_MAX 36 and value 5 give 64 + 36 + 5 = 105 °C. ChrW converts the
                ' string "&HB0" to code 176, the degree sign.
                strTemp = (64 + intPSI + value).ToString & " " & ChrW("&HB0") & "C"
            Case "temp_max"
                ' TEMP_MAX is offset by 64 degrees, so 36 reads as 100 °C.
                strTemp = (64 + value).ToString & " " & ChrW("&HB0") & "C"
            Case "uvp_thresh"
                strTemp = strVdropoutThreshold(value)
            Case "v12_high_en"
                If value = 0 Then strTemp = "Disable" Else strTemp = "Enable"
            Case "v12_low_en"
                If value = 0 Then strTemp = "Disable" Else strTemp = "Enable"
            Case "v3_low_en"
                If value = 0 Then strTemp = "Disable" Else strTemp = "Enable"
            Case "vcpu_high_en"
                If value = 0 Then strTemp = "Disable" Else strTemp = "Enable"
            Case "vcpu_high_release_en"
                If value = 0 Then strTemp = "Disable" Else strTemp = "Enable"
            Case "vcpu_low_en"
                If value = 0 Then strTemp = "Disable" Else strTemp = "Enable"
            Case "vin_uv_hth"
                ' 16 counts per volt, so 160 gives 10 V. Non-multiples print as decimals, such as
                ' 0.5625 for 9.
                strTemp = (value / 16).ToString & " V"
            Case "vin_uv_lth"
                strTemp = (value / 16).ToString & " V"
            Case "vr_hot_mode"
                Select Case value
                    Case 0
                        strTemp = "VR_Hot"
                    Case 1
                        strTemp = "VR_Hot or Icritical"
                    Case 2
                        strTemp = "VR_Hot or OCP"
                    Case 3
                        strTemp = "Icritical"
                End Select
            Case "dont_restart_gamer_on_0_v"
                ' This and the similar branches that follow return an empty string whatever the
                ' value, so these fields show no decoded text.
                If value = 0 Then strTemp = "" Else strTemp = ""
            Case "loop_1_config_chip_enable"
                If value = 0 Then strTemp = "" Else strTemp = ""
            Case "eco_mfr1"
                If value = 0 Then strTemp = "" Else strTemp = ""
            Case "gpr_mfr1"
                If value = 0 Then strTemp = "" Else strTemp = ""
            Case "gpr_mfr2"
                If value = 0 Then strTemp = "" Else strTemp = ""
            Case "gpr_mfr5"
                If value = 0 Then strTemp = "" Else strTemp = ""
            Case "gpr_mfr6"
                If value = 0 Then strTemp = "" Else strTemp = ""
            Case "gpr_mfr7"
                If value = 0 Then strTemp = "" Else strTemp = ""
            Case "gpr_usr1"
                If value = 0 Then strTemp = "" Else strTemp = ""
            Case "gpr_usr10"
                If value = 0 Then strTemp = "" Else strTemp = ""
            Case "gpr_usr11"
                If value = 0 Then strTemp = "" Else strTemp = ""
            Case "gpr_usr12"
                If value = 0 Then strTemp = "" Else strTemp = ""
            Case "gpr_usr13"
                If value = 0 Then strTemp = "" Else strTemp = ""
            Case "gpr_usr14"
                If value = 0 Then strTemp = "" Else strTemp = ""
            Case "gpr_usr15"
                If value = 0 Then strTemp = "" Else strTemp = ""
            Case "gpr_usr2"
                If value = 0 Then strTemp = "" Else strTemp = ""
            Case "gpr_usr3"
                If value = 0 Then strTemp = "" Else strTemp = ""
            Case "gpr_usr4"
                If value = 0 Then strTemp = "" Else strTemp = ""
            Case "gpr_usr5"
                If value = 0 Then strTemp = "" Else strTemp = ""
            Case "gpr_usr7"
                If value = 0 Then strTemp = "" Else strTemp = ""
            Case "gpr_usr8"
                If value = 0 Then strTemp = "" Else strTemp = ""
            Case "gpr_usr9"
                If value = 0 Then strTemp = "" Else strTemp = ""
            Case "gpu_loop_1_dvid_speed"
                ' Reads two fields through the Comanche register list against the same
                ' checkRegMap. Both must equal 1 for the DVID speed to decode. And does not
                ' short-circuit, so both reads always run.
                If GetRegisterValue(checkRegMap, ComancheRegisterList.Comanche.DEVICE_PERSONALITIES) = 1 And GetRegisterValue(checkRegMap, ComancheRegisterList.Comanche.APPLICATION_MODE) = 1 Then
                    If value = 0 Then strTemp = "Fast DVID" Else strTemp = "Slow DVID"
                Else
                    strTemp = "Not valid for this device mode"
                End If
            Case "gpu_main_vid_value_0"
                If value = 0 Then strTemp = "" Else strTemp = ""
            Case "gpu_main_vid_value_1"
                If value = 0 Then strTemp = "" Else strTemp = ""
            Case "loop_1_gpu_start_dvid"
                If value = 0 Then strTemp = "" Else strTemp = ""
            Case "vboot_trans_enable"
                If value = 0 Then strTemp = "" Else strTemp = ""
            Case "addr_16_mode" 'Katahdin
                If value = 0 Then strTemp = "12 Bins" Else strTemp = "16 Bins"
            Case "i2c_address"
                strTemp = ""
            Case "i2c_high_speed_mode"
                If value = 0 Then strTemp = "Normal & fast mode" Else strTemp = "HS mode enabled"
            Case "i2c_lock"
                If value = 0 Then strTemp = "Unlock i2c address" Else strTemp = "Lock i2c address"
            Case "i2c_take_addr_from_ext"
                ' The Integer is compared with the String "0". VB converts the string to a number,
                ' so this behaves like value = 0.
                If value = "0" Then strTemp = "NVM only" Else strTemp = "NVM + Ext Resistor"
            Case "loop_1_lock_vid"
                If value = 0 Then strTemp = "Unlock" Else strTemp = "Lock"
            Case "loop_1_vr_ready_0v"
                If value = 0 Then strTemp = "Shutdown" Else strTemp = "Stays ready"
            Case "multi_vr_default"
                strTemp = ""
            Case "vr125_alert_on_startup_reg"
                If value = 0 Then strTemp = " No alert on startup" Else strTemp = " Alert gets asserted on startup"
            Case "alert_on_0v_reg"
                If value = 0 Then strTemp = "Do not alert on 0V" Else strTemp = "Alert is asserted when the vid reaches 0 V"
            Case "auto_alert"
                If value = 0 Then strTemp = "Disable" Else strTemp = "Enable"
            Case "early_clear_enable"
                If value = 0 Then strTemp = "Disable" Else strTemp = "Enable"
            Case "loop_1_svid_local_addr"
                strTemp = "SVID Address : " & value.ToString
            Case "loop_1_VoutMax"
                ' Zero is special-cased as 0 V. Other codes start 49 steps up, so 1 gives 50 *
                ' 0.005 = 0.25 V and 51 gives 0.5 V.
                If value = 0 Then strTemp = "0 V" Else strTemp = ((value + 49) * sngVdiv).ToString & " V"
            Case "ps3_slow_clk_disable"
                If value = 0 Then strTemp = "Clock freq reduced" Else strTemp = "Normal clock freq"
            Case "slow_end_dvid_enable"
                If value = 0 Then strTemp = "Disable slower rate" Else strTemp = "Enable slower rate"
            Case "svid_power_state_read_mode"
                If value = 0 Then strTemp = "Read VR power state" Else strTemp = "Read CPU power state"
            Case "svid_take_addr_from_ext"
                If value = 0 Then strTemp = "NVM only" Else strTemp = "NVM + Ext offset"
            Case "v12_clear_register_enable"
                If value = 0 Then strTemp = "Disable" Else strTemp = "Enable"
            Case "vr125_vboot_value_reg"
                ' Only codes 0 to 3 are listed; any other value returns Nothing.
                Select Case value
                    Case 0
                        strTemp = "0V"
                    Case 1
                        strTemp = "1.65V"
                    Case 2
                        strTemp = "1.7V"
                    Case 3
                        strTemp = "1.75V"
                End Select
            Case "vr125_translate_reg"
                If value = 0 Then strTemp = "go to the nvm vboot value during VR12.5" Else strTemp = "boot up to the boot voltage specified in the vr125_vboot_value"
            Case "vr125_server_bw"
                If value = 0 Then strTemp = "VR12.5 server not supported" Else strTemp = "VR12.5 server supported"
            Case "ps4_dvid_or_decay_reg"
                If value = 0 Then strTemp = "dvid down to 0V before going to the low power state" Else strTemp = "tristate the pwm's, go to low power state"
            Case "ps4_enable_reg"
                If value = 0 Then strTemp = "PS4 behavior is disabled" Else strTemp = " PS4 behavior is enabled"
            Case "decay_alert_mode"
                If value = 0 Then strTemp = "Don't set alert" Else strTemp = "Set the alert"
            Case "disable_ps_in_dvid"
                ' The value 0 text contains a line break, so display controls must allow two
                ' lines.
                If value = 0 Then strTemp = "SetPS Allowed During DVID in VR12.5 Only." & vbCrLf & "Disabled in other VR Modes" Else strTemp = "SetPS Disabled During DVID in all VR Modes."
            Case "ps3_isense_shutdown_disable"
                If value = 0 Then strTemp = "Isense off during PS3" Else strTemp = "Isense on during PS3"
            Case "second_enable_pin_select"
                If value = 0 Then strTemp = "Set VR12.X from NVM" Else strTemp = "Set VR12.X from pin"
            Case "vr125_alert_on_startup"
                If value = 0 Then strTemp = "Off" Else strTemp = "On"
            Case "vr125_disable_second_loop"
                If value = 0 Then strTemp = "Loop 2 Vout Enabled" Else strTemp = "Loop 2 Vout Disabled"
            Case "vr125_loop_2_addr_active"
                If value = 0 Then strTemp = "" Else strTemp = ""
            Case "vr125_mode_nvm_reg"
                If value = 0 Then strTemp = "Not in VR12.5 mode" Else strTemp = "VR12.5 mode is enabled"
            Case "vr126_mode_reg"
                If value = 0 Then strTemp = "Not in VR12.6 mode" Else strTemp = "VR12.6 mode is enabled"
            Case "alert_on_0v"
                If value = 0 Then strTemp = "Don't Set Alert# When Vout = 0V" Else strTemp = "Set Alert# When Vout = 0V"
            Case "ps4_dvid_or_decay"
                If value = 0 Then strTemp = "DVID" Else strTemp = "Decay"
            Case "ps4_enable"
                If value = 0 Then strTemp = "Disable" Else strTemp = "Enable"
            Case "ps4_single_multi_out"
                If value = 0 Then strTemp = "Single" Else strTemp = "Multi_out"
            Case "vr126_mode"
                If value = 0 Then strTemp = "V12.6 Disable" Else strTemp = "V12.6 Enable"
            Case "loop_1_iscale_msb"
                Dim sngRimax, sngRlli, sngIph_max, sngImax, sngRcs As Single
                Dim intAvp_np As Integer
                ' The raw OCP threshold code is used unscaled here, unlike the 2 A steps in the
                ' loop_1_ocp_thr branch.
                sngRimax = GetRegisterValue(checkRegMap, KatahdinRegisterList.Katahdin.LOOP_1_OCP_THR)
                ' Load-line resistance in milliohms, at 0.025 per count. LL_REG 40 gives 1.0.
                sngRlli = (GetRegisterValue(checkRegMap, KatahdinRegisterList.Katahdin.LOOP_1_LL_REG) * .025)
                sngIph_max = KatahdinLoop1Phase(GetRegisterValue(checkRegMap, KatahdinRegisterList.Katahdin.LOOPS_CONFIGURATION))
                ' The product of the three values is rounded to an Integer. It selects the
                ' multiplier in the If chain below: under 120 gives 8, under 240 gives 4, and
                ' anything higher gives 2.
                intAvp_np = CInt(sngRimax * sngIph_max * sngRlli)
                If intAvp_np < 120 Then
                    sngImax = 8
                ElseIf intAvp_np < 240 Then
                    sngImax = 4
                Else
                    sngImax = 2
                End If
                ' Rlli 1.0 and Imax 8 give 2560 / (1023 * 1.0 * 0.001 * 8) = 2560 / 8.184 ≈ 312.8.
                ' When LL_REG is 0, Single division gives Infinity, and the result below becomes
                ' 0.0 %.
                sngRcs = (2560 / (1023 * sngRlli * .001 * sngImax))
                ' With Rcs ≈ 312.8, value 100 gives 10000 / 312.8 ≈ 31.97, shown as "32.0 %".
                strTemp = Format(value * 100 / sngRcs, "##0.0") & " %"
            Case "loadline_trim"
                ' Codes 8 to 15 act as 4-bit negatives through value - 16. Code 8 gives
                ' "Decrease 40%" and 15 gives "Decrease 5%".
                If value < 8 Then strTemp = "Increase " & (value * 5).ToString & "%" Else strTemp = "Decrease " & ((16 - value) * 5).ToString & "%"
            Case "loop_1_ll_en"
                If value = 0 Then strTemp = "Disable" Else strTemp = "Enable"
            Case "loop_1_ll_reg"
                ' 0.025 mohm per count, so 40 gives 1 mohm.
                strTemp = (value * .025).ToString & " mohm"
            Case "loop_1_rll"
                ' A nested single-line If. Codes 0 to 4 rise in 15% steps from -100% (4 gives
                ' -40%). Codes 5 to 28 rise in 5% steps from -35% up to 80% at 28. Codes 29 and
                ' above stay at 80%.
                If value < 5 Then strTemp = (-100 + value * 15).ToString & "%" Else If value < 29 Then strTemp = (-60 + value * 5).ToString & "%" Else strTemp = "80%"
            Case "rll_override"
                If value = 0 Then strTemp = "Disable loop_1_rll" Else strTemp = "Enable loop_1_rll"
            Case "scale_speed"
                If value = 0 Then strTemp = "1.25 us" Else strTemp = "10 us"
            Case "address_lock"
                If value = 0 Then strTemp = "Address registers unlocked" Else strTemp = "Address registers locked"
            Case "ir_lock"
                If value = 0 Then strTemp = "" Else strTemp = ""
            Case "loop_1_manual_gamer_ps"
                strTemp = "Override to PS" & value.ToString
            Case "loop_1_manual_ll_scale"
                Select Case value
                    Case 0
                        strTemp = "0%"
                    Case 1
                        strTemp = "20%"
                    Case 2
                        strTemp = "40%"
                    Case 3
                        strTemp = "Disable"
                End Select
            Case "loop_1_manual_ps"
                strTemp = "Override to PS" & value.ToString
            Case "loop_1_manual_type"
                If value = 0 Then strTemp = "Fixed voltage" Else strTemp = "Fixed offset"
            Case "loop_1_manual_vid"
                ' The meaning of this field depends on LOOP_1_MANUAL_TYPE, so both must be read
                ' from the same checkRegMap.
                Dim intManualType As Integer = GetRegisterValue(checkRegMap, KatahdinRegisterList.Katahdin.LOOP_1_MANUAL_TYPE)
                Dim intSign As Integer
                If intManualType = 0 Then
                    If value = 0 Then
                        strTemp = "Manual VID disabled"
                    Else
                        ' Fixed-voltage mode counts from one step above the code, so 99 gives 100
                        ' * 0.005 = 0.500 V. Code 0 is reserved for disable.
                        strTemp = Format((value + 1) * sngVdiv, "0.000") & " V"
                    End If
                Else
                    ' In offset mode the lowest bit is the sign and the remaining bits are the
                    ' magnitude. The value parameter is overwritten with the magnitude.
                    intSign = value Mod 2
                    value = value \ 2
                    ' Raw codes 0 and 1 both leave a magnitude of 0, so either sign disables
                    ' manual VID.
                    If value = 0 Then
                        strTemp = "Manual VID disabled"
                    Else

                        ' Raw 21 gives sign 0 and magnitude 10, shown as "+0.050 V". Raw 501 gives
                        ' sign 1 and magnitude 250, so the negative offset is (256 - 250) * 0.005,
                        ' shown as "-0.030 V".
                        If intSign = 1 Then strTemp = "-" & Format((256 - value) * sngVdiv, "0.000") & " V" Else strTemp = "+" & Format(value * sngVdiv, "0.000") & " V"
                    End If
                End If
            Case "loop_1_ps_gamer_enable"
                If value = 0 Then strTemp = "Disable" Else strTemp = "Enable"
            Case "loop_1_ps_override"
                If value = 0 Then strTemp = "Disable" Else strTemp = "Enable"
            Case "smb_del_skew"
                Select Case value
                    Case 0
                        strTemp = "0.56 ns"
                    Case 1
                        strTemp = "1.8 ns"
                    Case 2
                        strTemp = "2.7 ns"
                    Case 3
                        strTemp = "4.5 ns"
                End Select
            Case "smb_filter_corner"
                Select Case value
                    Case 0
                        strTemp = "time constant=0.1ns"
                    Case 1
                        strTemp = "time constant=1.4ns"
                    Case 2
                        strTemp = "time constant=2.44ns"
                    Case 3
                        strTemp = "time constant=4.5ns"
                End Select
            Case "smb_glitch_eater_del"
                Select Case value
                    Case 0
                        strTemp = "1.2 ns"
                    Case 1
                        strTemp = "2.4 ns"
                    Case 2
                        strTemp = "3.3 ns"
                    Case 3
                        strTemp = "5 ns"
                End Select
            Case "smb_tco_delay_mode"
                If value = 0 Then strTemp = "Dout Pre-glitch Eater" Else strTemp = "Dout Post-glitch Eater"
            Case "svid_del_skew"
                Select Case value
                    Case 0
                        strTemp = "0.56 ns"
                    Case 1
                        strTemp = "1.8 ns"
                    Case 2
                        strTemp = "2.7 ns"
                    Case 3
                        strTemp = "4.5 ns"
                End Select
            Case "svid_filter_corner"
                Select Case value
                    Case 0
                        strTemp = "0.1 ns"
                    Case 1
                        strTemp = "1.4 ns"
                    Case 2
                        strTemp = "2.44 ns"
                    Case 3
                        strTemp = "4.5 ns"
                End Select
            Case "svid_glitch_eater_del"
                Select Case value
                    Case 0
                        strTemp = "1.2 ns"
                    Case 1
                        strTemp = "2.4 ns"
                    Case 2
                        strTemp = "3.3 ns"
                    Case 3
                        strTemp = "5 ns"
                End Select
            Case "svid_tco_delay_mode"
                If value = 0 Then strTemp = "Dout Pre-glitch Eater" Else strTemp = "Dout Post-glitch Eater"
            Case "loop_1_current_offset"
                ' A 5-bit two's complement value: 31 becomes -1 (-0.5 A) and 16 becomes -16 (-8
                ' A). The value then scales at 0.5 A per count.
                If value > 15 Then value = value - 32
                strTemp = (0.5 * value).ToString & " A"
            Case "loop_1_iin_fixed_offset"
                ' 32 counts per amp, so 16 gives 0.5 A.
                strTemp = (value / 32).ToString & " A"
            Case "loop_1_iin_per_phase_offset"
                strTemp = (value / 32).ToString & " A"
            Case "loop_1_temp_offset"
                ' A 6-bit two's complement value: 63 becomes -1°C, and 31 stays 31°C.
                If value > 31 Then value = value - 64
                strTemp = value.ToString & ChrW("&HB0") & "C"
            Case "loop_1_vid_offset"
                ' A 4-bit two's complement value, then 5 mV steps starting at one step. Code 7
                ' gives 40 mV, 15 (-1) gives 0 mV, and 8 (-8) gives -35 mV.
                If value > 7 Then value = value - 16
                strTemp = ((value + 1) * 5).ToString & " mV"
            Case "loop_1_vout_offset"
                ' An 8-bit two's complement value shown without a unit, so 200 becomes -56.
                If value > 127 Then value = value - 256
                strTemp = value.ToString
            Case "clear_gamer_with_0_v_enable"
                If value = 0 Then strTemp = "Disable" Else strTemp = "Enable"
            Case "dont_stop_dac"
                If value = 0 Then strTemp = "Enable DAC Stop" Else strTemp = "Prevent DAC Stop"
            Case "dvid_alert_mode"
                If value = 0 Then strTemp = "Disable" Else strTemp = "Enable"
            Case "loops_configuration"
                ' Reads the part number of the selected device from GlobalVariables, so
                ' SelectedDeviceIndex must point at a valid entry. Only part IR3588 with code 0
                ' gets "Reserved".
                If GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).PartNumber = "IR3588" And value = 0 Then
                    strTemp = "Reserved"
                Else
                    ' Codes 1 and 2 both read as "2". Codes above 3 return Nothing.
                    Select Case value
                        Case 0 'IR3595/83
                            strTemp = "3"
                        Case 1
                            strTemp = "2"
                        Case 2
                            strTemp = "2"
                        Case 3
                            strTemp = "1"
                    End Select
                End If
            Case "low_power_on_disable"
                If value = 0 Then strTemp = "Disable" Else strTemp = "Enable"
            Case "timeout_value"
                ' Double product converted with ToString. Value 12 gives about 1.00008 us.
                strTemp = (value * 0.08334).ToString & " us"
            Case "tsense_sel"
                If value = 0 Then strTemp = "Thermistor" Else strTemp = "Diode/PNP"
            Case "vin_div_mode"
                If value = 0 Then strTemp = "1/14" Else strTemp = "1/22"
            Case "pi_scale_factor"
                ' Decreases by 1/8 per code: 0 gives 0.125, 1 gives 0, and 3 gives -0.25.
                strTemp = CStr((1 - value) / 8)
            Case "loop_1_i_gain", "loop_2_i_gain"
                ' Codes 0, 1 and 2 double the gain each time, and every other code reads as "Not
                ' Valid".
                If value = 0 Then
                    strTemp = "2"
                ElseIf value = 1 Then
                    strTemp = "4"
                ElseIf value = 2 Then
                    strTemp = "8"
                Else
                    strTemp = "Not Valid"
                End If
            Case "loop_1_low_pbal_en"
                If value = 0 Then strTemp = "Disable" Else strTemp = "Enable"
            Case "ph1_gain", "ph2_gain"
                ' Converts the code to a percentage above unity. Value 16 gives 1 / 0.75 - 1 ≈
                ' 0.333, and the % pattern shows it as "33.3%".
                strTemp = Format((1 / (1 - (value / 64)) - 1), "#0.0%")
            Case "ph3_gain"
                ' The same part number check as loops_configuration, so ph3_gain decodes only for
                ' other parts.
                If GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).PartNumber = "IR3588" Then
                    strTemp = "Not valid for this device"
                Else
                    strTemp = Format((1 / (1 - (value / 64)) - 1), "#0.0%")
                End If
            Case "loop_1_p_active_register"
                ' Stored as the phase count minus one, so 0 reads as "1 Phases".
                strTemp = (value + 1).ToString & " Phases"
            Case "loop_1_phase_mult"
                If value = 0 Then strTemp = "Disable doubling" Else strTemp = "Enable doubling"
            Case "psi_pin_mode"
                Select Case value
                    Case 0
                        strTemp = "psi -> listen mode only; psi pads -> act as input only"
                    Case 1
                        strTemp = "3588: psi#1 & 2 active; 3571: psi#1 active"
                    Case 2
                        strTemp = "psi#2 not active"
                    Case 3
                        strTemp = "pad_19 -> write protect mode; psi#1 not active"
                    Case 4
                        strTemp = "driver fault on psi#1 not active"
                    Case 5
                        strTemp = "driver fault on psi#2 not active"
                    ' Case Else catches every code from 6 upward.
                    Case Else
                        strTemp = "psi pins are not active"
                End Select
            Case "enab_vid_c_d_pullup", "enab_vid_a_pullup"
                If value = 0 Then strTemp = "Disable" Else strTemp = "Enable"
            Case "pad_output_mode"
                Select Case value
                    Case 0
                        strTemp = "open drain"
                    Case 1
                        strTemp = "PMOS"
                    Case 2
                        strTemp = "NMOS"
                End Select
            Case "loop_1_ki_bw"
                If value = 0 Then strTemp = "use filtered voltage error for the I term" Else strTemp = "use unfiltered voltage error for the I term"
            Case "loop_1_kpole0"
                If value = 0 Then strTemp = "1.1 MHz" Else strTemp = "2.2 MHz"
            Case "bypass_pole2"
                If value = 0 Then strTemp = "Not Bypass" Else strTemp = "Bypass"
            Case "loop_1_kd", "loop_2_kd"
                ' ModifyKd adjusts the raw code for the family and loop number before decoding.
                ' The loop number comes from which of the two command names matched.
                If command = "loop_1_kd" Then
                    value = ModifyKd(family, value, 1)
                Else
                    value = ModifyKd(family, value, 2)
                End If
                ' The last two characters of the 6-character binary string are the mantissa M, and
                ' the first four are the exponent E.
                intM = Bin2Int(Int2Bin(value, 6).Substring(4, 2), False)
                intResult = Bin2Int(Int2Bin(value, 6).Substring(0, 4), False)
                ' Gain = (4 + M) * 2^(E - 10). Code 0 gives 4 / 1024 = 0.00390625.
                sngResult = (4 + intM) * Math.Pow(2, intResult - 10)
                ' Converted to decibels, so code 0 gives 20 * log10(0.00390625) ≈ -48.2 dB.
                strTemp = Format(20 * Math.Log10(sngResult), "##0.0") & " dB"
            Case "loop_1_ki", "loop_2_ki"
                ' ki has no family adjustment step, so the raw code is split directly, using the
                ' same mantissa/exponent layout as kd.
                intM = Bin2Int(Int2Bin(value, 6).Substring(4, 2), False)
                intResult = Bin2Int(Int2Bin(value, 6).Substring(0, 4), False)
                ' The exponent offset is 23 here. Code 0 gives 4 * 2^-23, about -126.4 dB after
                ' the conversion below.
                sngResult = (4 + intM) * Math.Pow(2, intResult - 23)
                strTemp = Format(20 * Math.Log10(sngResult), "##0.0") & " dB"
            Case "loop_1_kp", "loop_2_kp"
                If command = "loop_1_kp" Then
                    ' The same flow as kd but through ModifyKp.
                    value = ModifyKp(family, value, 1)
                Else
                    value = ModifyKp(family, value, 2)
                End If
                intM = Bin2Int(Int2Bin(value, 6).Substring(4, 2), False)
                intResult = Bin2Int(Int2Bin(value, 6).Substring(0, 4), False)
                ' The exponent offset is 13 here. Code 0 gives 4 * 2^-13, about -66.2 dB.
                sngResult = (4 + intM) * Math.Pow(2, intResult - 13)
                strTemp = Format(20 * Math.Log10(sngResult), "##0.0") & " dB"
            Case "loop_1_kpole1", "loop_2_kpole1"
                If command = "loop_1_kpole1" Then
                    ' ModifyKpoles is shared by kpole1 and kpole2. Only the loop number passed to
                    ' it changes.
                    value = ModifyKpoles(family, value, 1)
                Else
                    value = ModifyKpoles(family, value, 2)
                End If
                ' A 5-bit layout: the last two characters are the mantissa and the first three are
                ' the exponent.
                intM = Bin2Int(Int2Bin(value, 5).Substring(3, 2), False)
                intResult = Bin2Int(Int2Bin(value, 5).Substring(0, 3), False)
                ' X = (4 + M) * 2^(E - 8), so code 0 gives 4 / 256 = 0.015625.
                sngResult = (4 + intM) * Math.Pow(2, intResult - 8)
                ' Code 0 gives 375 / (π * sqrt(4 - 0.0625 - 0.000244)) ≈ 375 / 6.234 ≈ 60.2 kHz.
                ' Once X goes above about 0.83 (for example E = 5 and M = 3 gives 0.875), the
                ' square-root argument is negative and Math.Pow returns NaN.
                sngResult1 = sngResult * 24000 / (Math.PI * Math.Pow(4 - 4 * sngResult - Math.Pow(sngResult, 2), 0.5))
                strTemp = Format(sngResult1, "###0.0") & " kHz"
            Case "loop_1_kpole2", "loop_2_kpole2"
                If command = "loop_1_kpole2" Then
                    value = ModifyKpoles(family, value, 1)
                Else
                    value = ModifyKpoles(family, value, 2)
                End If
                intM = Bin2Int(Int2Bin(value, 5).Substring(3, 2), False)
                intResult = Bin2Int(Int2Bin(value, 5).Substring(0, 3), False)
                sngResult = (4 + intM) * Math.Pow(2, intResult - 8)
                ' The same decoding as kpole1 with half the constant, so code 0 gives about 30.1
                ' kHz.
                sngResult1 = sngResult * 12000 / (Math.PI * Math.Pow(4 - 4 * sngResult - Math.Pow(sngResult, 2), 0.5))
                strTemp = Format(sngResult1, "###0.0") & " kHz"
            Case "read_protect_mode"
                Select Case value
                    Case 0
                        strTemp = "Password"
                    Case 1
                        strTemp = "Pin"
                    Case 2
                        strTemp = "Pin and password"
                    Case 3
                        strTemp = "Lock forever"
                End Select
            Case "read_protect_section"
                Select Case value
                    Case 0
                        strTemp = "No Protection"
                    Case 1
                        strTemp = "Protect configuration"
                    Case 2
                        strTemp = "Protect all"
                    Case 3
                        strTemp = "Protect all but telemetry"
                End Select
            Case "usr_password_lsb"
                strTemp = ""
            Case "usr_password_msb"
                strTemp = ""
            Case "usr_try_password_lsb"
                ' Hex padded to two digits, so 10 shows as "0x0A". Values above 255 print more
                ' digits.
                strTemp = "0x" & Hex(value).PadLeft(2, "0"c)
            Case "usr_try_password_msb"
                strTemp = "0x" & Hex(value).PadLeft(2, "0"c)
            Case "write_protect_mode"
                Select Case value
                    Case 0
                        strTemp = "Password"
                    Case 1
                        strTemp = "Pin"
                    Case 2
                        strTemp = "Pin and password"
                    Case 3
                        strTemp = "Lock forever"
                End Select
            Case "write_protect_section"
                Select Case value
                    Case 0
                        strTemp = "No Protection"
                    Case 1
                        strTemp = "Protect configuration"
                    Case 2
                        strTemp = "Reserved"
                    Case 3
                        strTemp = "Protect all"
                End Select
            Case "write_protect_forever_override"
                If value = 0 Then strTemp = "Disable" Else strTemp = "Enable"
            Case "lsadc_shutdown_in_ps4"
                If value = 0 Then strTemp = "LSADC gets shutdown during PS4" Else strTemp = "LSADC does not get shutdown during PS4"
            Case "dutyc_isc"
                ' Scales the code by the analog current computed before the dispatch and divides
                ' by 4096. The % pattern multiplies by 100, so value 100 with current 41 gives
                ' 4100 / 4096, shown as "100.1%".
                strTemp = Format((value * intAnalogCurrent) / 4096, "#0.0%")
            Case "ps3_delay_time"
                Select Case value
                    Case 0
                        strTemp = "no delay"
                    Case 1
                        strTemp = "7 us"
                    Case 2
                        strTemp = "4 us"
                    Case 3
                        strTemp = "10 us"
                End Select
            Case "comp_pwr_dn_disable"
                ' The labels are inverted relative to the usual flags: 0 reads as Enable, because
                ' the field is a disable bit.
                If value = 0 Then strTemp = "Enable" Else strTemp = "Disable"
            Case "loop_1_auto_ps_mode", "loop_2_auto_ps_mode"
                If value = 0 Then strTemp = "Disable" Else strTemp = "Enable"
            Case "loop_1_de_thresh", "loop_2_de_thresh"
                strTemp = (value * 3).ToString & " mV"
            Case "loop_1_le_th", "loop_2_le_th"
                strTemp = (value * 4).ToString & " mV"
            Case "loop_1_ni_thresh", "loop_2_ni_thresh"
                ' Quarter-amp steps, so 6 gives 1.5 A.
                strTemp = (0.25 * value).ToString & " A"
            Case "loop_1_off_time_adj"
                strTemp = (value * 60).ToString & " ns"
            Case "loop_1_p_active_min"
                If value = 0 Then strTemp = "1 Phase" Else strTemp = "2 Phases"
            Case "loop_1_p_active_psi"
                If value = 0 Then strTemp = "1 Phase" Else strTemp = "2 Phases"
            Case "loop_1_min_pulse_width", "loop_1_start_min_pulse_width"
                ' A 20 ns base plus 10 ns per count, so 3 gives 50 ns. loop_2 uses a 30 ns base in
                ' its own branch below.
                strTemp = (20 + (value * 10)).ToString & " ns"
            Case "loop_1_de_pw"
                ' 40 ns steps counted from one step, so 0 gives 40 ns.
                strTemp = ((value + 1) * 40).ToString & " ns"
            Case "loop_1_dutyc_adj"
                ' Subtracts 1/256 per count from 100%, so 64 gives "75%". The pattern "#0.##%"
                ' drops trailing zeros.
                strTemp = Format(1 - (value * 0.00390625), "#0.##%")
            Case "loop_1_force_off_time"
                If value = 0 Then strTemp = "Disable" Else strTemp = "Enable"
            Case "loop_2_min_pulse_width"
                strTemp = (30 + (10 * value)).ToString & " ns"
            Case "loop_1_sw_period", "loop_2_sw_period"
                ' The first two characters of the 5-character binary string are the exponent E,
                ' and the last three are the mantissa M. The period is (8 + M) * 2^E * 41.66 ns,
                ' and its reciprocal is taken in kHz. Code 0 gives 1 / (8 * 41.66 / 1000000) ≈
                ' 3000.5 KHz.
                strTemp = Format(1 / ((8 + Bin2Int(Int2Bin(value, 5).Substring(2), False)) * Math.Pow(2, Bin2Int(Int2Bin(value, 5).Substring(0, 2), False)) * 41.66 / 1000000), "###0.0") & " KHz"
            Case "populated_check_nvm"
                If value = 0 Then strTemp = "Disable" Else strTemp = "Enable"
            Case "pwm_en_ats"
                If value = 0 Then strTemp = "Tri-state Driver" Else strTemp = "Active Driver"
            Case "dither_clock_rate"
                ' Indexes strFc, so codes 6 and 7 show "not valid".
                strTemp = strFc(value)
            Case "dither_enable"
                If value = 0 Then strTemp = "Disable" Else strTemp = "Enable"
            Case "high_size"
                ' Stored as the count minus one, so 0 gives "1cycles" with no space before the
                ' unit.
                strTemp = (value + 1).ToString & "cycles"
            Case "low_size"
                strTemp = (value + 1).ToString & "cycles"
            Case "loop_1_vboot", "loop_2_vboot"
                ' Either VR12.6 mode or the VR12.5 NVM flag selects 10 mV steps starting at 0.5 V
                ' for code 1. Code 1 gives 0.500 V and 51 gives 1.000 V.
                If GetRegisterValue(checkRegMap, KatahdinRegisterList.Katahdin.VR126_MODE_REG) = 1 Then
                    strTemp = Format((0.5 + ((value - 1) * 0.01)), "0.000") & " V"
                ElseIf GetRegisterValue(checkRegMap, KatahdinRegisterList.Katahdin.VR125_MODE_NVM_REG) = 1 Then
                    strTemp = Format((0.5 + ((value - 1) * 0.01)), "0.000") & " V"
                Else
                    ' Otherwise the step is 5 mV from 0.25 V at code 1, so 51 gives 0.500 V. Code
                    ' 0 is not special-cased and gives 0.245 V.
                    strTemp = Format((0.25 + ((value - 1) * 0.005)), "0.000") & " V"
                End If
            Case "loop_1_vmax"
                ' A 0.645 V base plus 0.12 V per count, joined with Double ToString, so 0 gives
                ' "0.645 V".
                strTemp = (0.645 + (value * 0.12)) & " V"
            Case "vmax_lock"
                If value = 0 Then strTemp = "Unlock loop_1_vmax register" Else strTemp = "Lock loop_1_vmax register"
        End Select
        ' When no branch assigned strTemp, the return value is Nothing rather than an empty
        ' string.
        Return strTemp
    End Function

End Module
