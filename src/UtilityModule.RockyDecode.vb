' Turns one raw register code into display text for the Rocky device family. The caller passes the
' field's command name and its integer code, and a single Select Case on that name picks the
' decoding rule. Most rules are fixed label lookups or a linear scale, such as code × step plus an
' offset with a unit appended. A few split the code into sign or exponent and mantissa bit groups
' through Int2Bin and Bin2Int, or first pass it through family helpers such as ModifyKd, ModifyKp,
' ModifyKpoles, FastSlewRate and SwitchingFrequency. Voltage fields share one step_size chosen
' before the Select from the v_l, v_j and v_k flags, and several cases branch on other local flags
' in the same way. All working state is local to the call, and value is passed ByVal, so cases
' that rewrite it leave the caller's copy alone.
Partial Module UtilityModule
    'Decode register with value (new type)
    'Revision 22 add support for VR125 device (Rocky family)
    Private Function DecodeRegisterValueRocky(ByVal family As String, ByVal command As String, ByVal value As Integer, ByVal checkRegMap As String()) As String

        ' Exponent (PH) and mantissa (NL) halves of the Kd, Ki, Kp and pole codes. Each gain case
        ' fills its pair from the code's binary text and computes (4 + NL) × 2^(PH − shift), where
        ' the shift differs per gain.
        Dim Kd_PH, Kd_NL As Integer
        Dim Ki_PH, Ki_NL As Integer
        Dim Kp_PH, Kp_NL As Integer
        Dim Kp_Pole1_PH, Kp_Pole1_NL As Integer
        Dim Kp_Pole2_PH, Kp_Pole2_NL As Integer
        ' k1 holds the linear gain of a Kd, Ki or Kp code before it is turned into dB. k2 holds a
        ' pole coefficient and k3 the frequency derived from it.
        Dim k1, k2, k3 As Single
        ' mantissa is filled by the ll_bw case from the low two bits of the code, and the sr_slow
        ' case passes it to FastSlewRate.
        Dim mantissa As Integer
        ' Flags that steer later cases. ps_l gates the gamer PS texts, and dacl picks absolute or
        ' signed manual VID. ovp_l with ovp_lp, and ntc_l with ntc_x, pick a fixed ADC level or a
        ' coded threshold for each loop.
        Dim ps_l, dacl, ovp_l, ovp_lp, ntc_l, ntc_x As Integer
        ' v_l picks the device class used by step_size, svi2_mode, vmax and vboot, and v_j, v_k,
        ' v_h, v_i and v_m refine those choices. iscale_msb is added to the iscale low byte, and
        ' rs_l scales the current offsets.
        Dim v_l, v_h, v_j, v_k, v_i, v_m, iscale_msb, rs_l As Integer


        Dim ocp_str() As String = {"150 mV", "200 mV", "250 mV", "325 mV", "350 mV", "375 mV", "400 mV", "500 mV"}
        Dim fsw_str() As String = {"25%", "50%", "75%", "100%"}
        Dim ocp_RVholdoff_str() As String = {"0.1 ns", "1.4 ns", "2.44 ns", "4.5 ns"}
        Dim fnlp_str() As String = {"1591.5 MHz", "113.7 MHz", "65.4 MHz", "35.4 MHz"}
        Dim slew_str() As String = {"100%", "102%", "104%", "106%", "100%", "98%", "96%", "94%"}
        Dim dslew_str() As String = {"1.2 ns", "2.4 ns", "3.3 ns", "5 ns"}
        Dim dslewNV_str() As String = {"0 ns", "1.24 ns", "2.14 ns", "3.94 ns"}
        ' Indexed directly by dither_clock_rate. Each code halves the clock from 48MHz down to
        ' 1.5MHz, and codes 6 and 7 are labelled Not Valid. An index above 7 or below 0 throws
        ' IndexOutOfRangeException.
        Dim fin_val() As String = {"48MHz", "24MHz", "12MHz", "6MHz", "3MHz", "1.5MHz", "Not Valid", "Not Valid"}
        ' Indexed directly by telemetry_bw, with each step roughly doubling the bandwidth. Codes
        ' outside 0 to 7 throw IndexOutOfRangeException because nothing checks the range first.
        Dim sense_value() As String = {"0.97 Hz", "1.94 Hz", "3.88 Hz", "7.78 Hz", "15.57 Hz", "31.2 Hz", "62.66 Hz", "126.34 HZ"}
        ' Volts per VID code, shared by VoutMax, manual VID, the VID and Vout offsets and the
        ' class 0 vboot path. It is set once before the Select, so all of those cases see the same
        ' resolution.
        Dim step_size As Single
        ' Holds the low bit of a manual VID code when dacl selects the signed form. A value of 1
        ' marks the offset as negative.
        Dim bitResVal As Integer


        ' Classes 1 and 3 of v_l use 6.25 mV per code. Any other class uses 5 mV, raised to 10 mV
        ' when v_j or v_k is 1, so v_l = 0 with v_j = 1 gives step_size 0.01.
        If v_l = 1 Or v_l = 3 Then
            step_size = 0.00625
        Else
            step_size = 0.005
            If (v_j = 1 Or v_k = 1) Then
                step_size = 0.01
            End If
        End If
        ' Each Case matches the command name exactly. Loop 1 and loop 2 names share one Case when
        ' both loops decode the same way, and cases that must tell them apart test command again
        ' inside.
        Select Case command

            Case "amd_cmd_mode"
                ' One-bit flags here and in the many cases below map 0 to the first label and any
                ' nonzero code to the second. A wider stray code therefore still reads as the set
                ' state.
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
            Case "loop_1_amd_address", "loop_2_amd_address"
                ' Codes 0, 1 and 2 name the address target. Other codes return nothing from this
                ' Case, so control leaves the Select.
                If value = 0 Then
                    Return "VDD0"
                ElseIf value = 1 Then
                    Return "NB"
                ElseIf value = 2 Then
                    Return "VDD1"
                Else

                End If

            Case "amd_not_p2p_mode"
                Return ""

            Case "interface_mode"
                If value = 0 Then
                    Return "CMOS"
                Else
                    Return "Open Drain"
                End If

            Case "loop_1_d_boost", "loop_2_d_boost"
                If value = 0 Then
                    Return ""
                Else
                    Return ""
                End If

            Case "loop_1_p_boost", "loop_2_p_boost"
                Return ""

            Case "loop_1_fc_slope_th", "loop_2_fc_slope_th"
                ' 12 mV/us per code, so code 5 reads 60mV/us. There is no space before the unit,
                ' unlike most cases.
                Return CStr(value * 12) & "mV/us"

            Case "loop_1_v_lift", "loop_2_v_lift"
                ' 2 mV per code, so code 3 gives 6 mV.
                Return CStr(2 * value) & " mV"

            Case "loop_1_diode_brake", "loop_2_diode_brake"
                If value = 0 Then
                    Return ("Disable Diode Braking During Load Release")
                Else
                    Return ("Enable Diode Braking During Load Release")
                End If

            Case "loop_1_db_duration", "loop_2_db_duration"
                ' The duration in ns is 625 plus 667 per code, stored back into value. Code 0
                ' gives 625 ns and code 3 gives 2626 ns.
                value = 625 + value * 667

                ' Above 1000 ns the text switches to microseconds with three decimals: code 3
                ' gives 2626 / 1000 → "2.626 us", while code 0 stays "625 ns". No code lands on
                ' exactly 1000.
                If (value > 1000) Then
                    Return Format(value / 1000.0, "0.000").ToString & " us"
                Else
                    Return (value.ToString & " ns")
                End If

            Case "loop_1_err_lth", "loop_2_err_lth"
                ' Code 0 turns the threshold off. Otherwise each code is 4 mV, so code 3 reads
                ' 12mV.
                If value = 0 Then
                    Return "Disable"
                Else
                    Return CStr(value * 4) & "mV"
                End If
            Case "loop_1_fc_shape", "loop_2_fc_shape"
                ' 3% per code, so code 10 reads 30%.
                Return CStr(value * 3) & "%"

            Case "loop_1_fc_hth", "loop_2_fc_hth"
                ' Only code 15 means disabled. Every other code scales at 4 mV, so code 14 reads
                ' 56mV.
                If value = 15 Then
                    Return "ATA Disabled"
                Else
                    Return (CStr(value * 4) & "mV")
                End If

            Case "loop_1_fc_d", "loop_2_fc_d"
                ' 8 per code with no unit, so code 4 gives "32".
                Return CStr(value * 8)

            Case "loop_1_fc_p", "loop_2_fc_p"
                ' Code 0 turns the term off. Otherwise each code adds a quarter, so code 3 reads
                ' "0.75".
                If value = 0 Then
                    Return "ATA disabled"
                Else
                    Return Format(value * 0.25, "0.00")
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
                ' The delay in us is ((code + 1) × 64 + 63) / 96. Code 0 gives 127 / 96 → 1.323
                ' us, and code 2 gives 255 / 96 → 2.656 us.
                Return Format(((value + 1) * 64 + 63) / 96.0, "0.000") & " us"

            Case "loop_1_c", "loop_2_c"
                ' 50 uF per code with a descriptive prefix, so code 4 reads "Load Capacitance: 200
                ' uF".
                Return "Load Capacitance: " & CStr(value * 50) & " uF"

            Case "loop_1_c_down", "loop_1_c_up"
                ' Same 50 uF scale as loop_1_c but with no prefix. This Case is reached by the
                ' names loop_1_c_down and loop_1_c_up.
                Return CStr(value * 50) & " uF"

            Case "loop_1_ll_bw", "loop_2_ll_bw"
                Dim exp1 As Integer
                Dim alpha As Single

                ' The first two characters of Int2Bin's text for the code become exp1, and the
                ' last two become mantissa. The mantissa written here is the function-level local,
                ' not a variable declared in this Case.
                exp1 = Bin2Int(Int2Bin(value, 4).Substring(0, 2), False)
                mantissa = Bin2Int(Int2Bin(value, 4).Substring(2, 2), False)

                ' alpha = (4 + mantissa) × 2^(exp1 − 9). For example, exp1 = 2 and mantissa = 1
                ' give 5 / 128 = 0.0390625.
                alpha = CSng((4 + mantissa) * 2 ^ (exp1 - 9))

                ' Bandwidth is alpha × 48000 / (π × √(4 − 4·alpha − alpha²)). For alpha =
                ' 0.0390625 that is 1875 / 6.158 ≈ 304.48, shown as "304.48 KHz".
                Return Format(alpha * 48000 / (Math.PI * (4 - 4 * alpha - alpha ^ 2) ^ 0.5), "##00.00") & " KHz"

            Case "loop_1_dvid_delay", "loop_2_dvid_delay"
                ' 1.33 us per step after adding one, so code 0 already gives 1.33 us and code 2
                ' gives about 3.99 us. ToString on the Double may show extra rounding digits.
                Return ((value + 1) * 1.33).ToString & " us"


            Case "loop_1_sr_fast", "loop_2_sr_fast"
                ' The rate comes from FastSlewRate for this family and code and is printed
                ' unformatted.
                Return (FastSlewRate(family, value).ToString & " mV/us")


            Case "loop_1_sr_slow", "loop_2_sr_slow"
                ' The slow rate is FastSlewRate for the family and mantissa, divided by 2^(code +
                ' 1). Code 0 halves it, and code 2 divides it by 8.
                Return (Format(FastSlewRate(family, mantissa) / 2 ^ (value + 1), "#0.00") & " mV/us")


            Case "reduce_dvid_speed"
                If value = 0 Then
                    Return "Speed as programmed"
                Else
                    ' Codes above 0 divide the rate by 2^code, so code 2 reads "Reduce slew rate
                    ' to 1/4".
                    Return "Reduce slew rate to 1/" & (2 ^ value).ToString
                End If

            Case "vid_decay_mode"
                If value = 0 Then
                    Return "PS2 Only"
                Else
                    Return "PS1 and PS2"
                End If

            Case "v3_low_en"
                If value = 0 Then
                    Return "Disable"
                Else
                    Return "Enable"
                End If

            Case "cfp_en"
                If value = 0 Then
                    Return "Disable"
                Else
                    Return "Enable"
                End If

            Case "driver_fault_en"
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

            Case "loop_1_ocp_thr", "loop_2_ocp_thr"
                ' 2 A per code, so code 30 reads 60 A. The slow_iph_max case below uses the same
                ' scale, while icc_max uses 1 A per code.
                Return CStr(value * 2) & " A"

            Case "loop_1_icc_max", "loop_2_icc_max"
                Return value.ToString & " A"

            Case "loop_1_slow_iph_max", "loop_2_slow_iph_max"
                Return CStr(value * 2) & " A"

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
                ' Four fault responses for codes 0 to 3. Higher codes return no text from this
                ' Case.
                Select Case value
                    Case 0
                        Return "Shutdown Immediately"
                    Case 1
                        Return "Shutdown After 7 Tries"
                    Case 2
                        Return "Continuous Hiccup"
                    Case 3
                        Return "shutdown after 2 tries at startup/shutdown immediately during operation"
                    Case Else
                End Select

            Case "pi_fault_en"
                ' Codes 2 and 3 share the same text. Other codes return nothing from this Case.
                Select Case value
                    Case 0
                        Return "Disable phase current fault"
                    Case 1
                        Return "Shutdown the faulted loop"
                    Case 2
                        Return "Shutdown the loop"
                    Case 3
                        Return "Shutdown the loop"
                    Case Else
                End Select

            Case "otp_en"
                If value = 0 Then
                    Return "Disable"
                Else
                    Return "Enable"
                End If

            Case "temp_max"
                ' 64 °C base plus 1 °C per code. ChrW converts "&HB0" to the degree sign, so code
                ' 10 reads "74 °C".
                Return (64 + value).ToString & " " & ChrW("&HB0") & "C"

            Case "ovtp_thresh"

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
                ' The cases appear in the order 0, 2, 1, 3, and the voltages do not rise with the
                ' code: 0 → 2.5V, 1 → 1.275V, 2 → 1.2V, 3 → 1.35V.
                Select Case value
                    Case 0
                        Return "2.5V"
                    Case 2
                        Return "1.2V"
                    Case 1
                        Return "1.275V"
                    Case 3
                        Return "1.35V"
                    Case Else
                End Select

            Case "vcpu_high_release_en"
                If value = 0 Then
                    Return "Disable"
                Else
                    Return "Enable"
                End If


            Case "ovp_thresh"
                ' ovp_l × 2 + ovp_lp packs two per-loop flags into the range 0 to 3, with ovp_l
                ' for loop 1 and ovp_lp for loop 2. A loop whose flag is 0 shows the fixed ADC
                ' 248mV; otherwise it shows (code + 1) × 50 mV. Chr(13) & Chr(10) puts the two
                ' loops on separate lines.
                Select Case ovp_l * 2 + ovp_lp
                    Case 0
                        Return "Loop 1 : ADC 248mV" & Chr(13) & Chr(10) & "Loop 2 : ADC 248mV"
                    Case 1
                        ' 50.ToString and the multiplication bind before &, so the string "50" is
                        ' converted back to a number. Code 3 therefore gives 4 × 50 → "200mV".
                        Return "Loop 1 : ADC 248 mV" & Chr(13) & Chr(10) & "Loop 2 : " & (value + 1) * 50.ToString & "mV"
                    Case 2
                        Return "Loop 1 : " & (value + 1) * 50.ToString & "mV" & Chr(13) & Chr(10) & "Loop 2 : ADC 248mV"
                    Case 3
                        Return "Loop 1 : " & (value + 1) * 50.ToString & "mV" & Chr(13) & Chr(10) & "Loop 2 : " & (value + 1) * 50.ToString & "mV"
                    Case Else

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
                ' The code chooses the loadline wording only when ntc_l is 1. Otherwise loop 1
                ' reports the ADC fallback whatever the code.
                If ntc_l = 1 Then
                    If value = 0 Then
                        Return "Include the loadline term"
                    Else
                        Return "Exclude the loadline term"
                    End If
                Else
                    Return "ADC 248mV is selected"
                End If


            Case "avp_en_4uvp_loop_2"
                ' Same rule as loop 1, but gated by ntc_x.
                If ntc_x = 1 Then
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
                ' Same packing as ovp_thresh, with ntc_l for loop 1 and ntc_x for loop 2. For
                ' example, ntc_l = 1 and ntc_x = 0 give 2, so loop 1 shows (code + 1) × 50 mV and
                ' loop 2 shows the ADC level.
                Select Case ntc_l * 2 + ntc_x
                    Case 0
                        Return "Loop 1 : ADC 248mV" & Chr(13) & Chr(10) & "Loop 2 : ADC 248mV"
                    Case 1
                        Return "Loop 1 : ADC 248mV" & Chr(13) & Chr(10) & "Loop 2 : " & (value + 1) * 50.ToString & "mV"
                    Case 2
                        Return "Loop 1 : " & (value + 1) * 50.ToString & "mV" & Chr(13) & Chr(10) & "Loop 2 : ADC 248mV"
                    Case 3
                        Return "Loop 1 : " & (value + 1) * 50.ToString & "mV" & Chr(13) & Chr(10) & "Loop 2 : " & (value + 1) * 50.ToString & "mV"
                    Case Else
                End Select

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
                ' 1/16 V per code, so code 200 reads 12.5 V. Both thresholds of both inputs use
                ' the same scale.
                Return (value / 16.0).ToString & " V"
            Case "vin1_uv_lth"
                Return (value / 16.0).ToString & " V"

            Case "vin2_uv_hth"
                Return (value / 16.0).ToString & " V"

            Case "vin2_uv_lth"
                Return (value / 16.0).ToString & " V"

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
                    Case Else
                End Select

            Case "loop_1_v_lift_err_th", "loop_2_v_lift_err_th"
                ' 4 mV per code, so code 5 reads 20 mV.
                Return CStr(value * 4) & " mV"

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
                    Return ""
                Else
                    Return ""
                End If

            Case "loop_1_config_chip_enable"
                If value = 0 Then
                    Return ""
                Else
                    Return ""
                End If

            Case "gpr_1", "gpr_2"
                ' Two-digit uppercase hex with an x prefix, so code 10 reads "x0A". PadLeft only
                ' adds digits, so codes above 255 show three digits.
                Return "x" & Hex(value).PadLeft(2, "0"c)

            Case "loop_1_gpu_start_dvid", "loop_2_gpu_start_dvid"
                If value = 0 Then
                    Return "Go to Vboot"
                Else
                    Return "Enable GPU Mode"
                End If

            Case "gpu_loop_1_dvid_speed", "gpu_loop_2_dvid_speed"
                If value = 0 Then
                    Return "Fast DVID"
                Else
                    Return "Slow DVID"
                End If

            Case "gpu_main_vid_value_0", "gpu_main_vid_value_1", "gpu_main_vid_value_2", "gpu_main_vid_value_3", "gpu_main_vid_value_4", "gpu_main_vid_value_5", "gpu_main_vid_value_6", "gpu_main_vid_value_7"
                ' Code 0 means off. Otherwise the level is 0.30625 V plus 6.25 mV per code, so
                ' code 15 reads 0.30625 + 0.09375 → "0.400 V".
                If value = 0 Then
                    Return "Off"
                Else
                    Return Format(0.30625 + value * 0.00625, "0.000") & " V"
                End If


            Case "gpu_second_vid_value_0", "gpu_second_vid_value_1"
                ' This scale runs downwards at (248 − code) × 6.25 mV. Code 88 reads 160 × 0.00625
                ' → "1.000 V", code 247 is the lowest nonzero step, and codes 248 and up read Off.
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
                Return "x" & Hex(value).PadLeft(2, "0"c)

            Case "i2c_high_speed_mode"
                If value = 0 Then
                    Return "Normal & fast mode (100 - 400 KHz)"
                Else
                    Return "HS mode enabled (1 MHz)"
                End If

            Case "loop_1_pmbus_addr", "loop_2_pmbus_addr"
                Return "x" & Hex(value).PadLeft(2, "0"c)

            Case "salert_polarity"
                ' Codes 2 and 3 here give CMOS active high and then active low, the reverse order
                ' of the salert_palarity Case.
                Select Case value
                    Case 0
                        Return "Open drain active low"
                    Case 1
                        Return "Open drain active high"
                    Case 2
                        Return "CMOS active high"
                    Case 3
                        Return "CMOS active low"
                    Case Else
                End Select

            Case "addr_16_mode"
                If value = 0 Then
                    Return "12 Bins"
                Else
                    Return "16 Bins"
                End If

            Case "pmbus_mfr_id_byte1", "pmbus_mfr_id_byte2"
                ' The byte is shown as a character through Chr, so 65 reads "A". Codes above 127
                ' depend on the system code page.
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
                    Case Else

                End Select

            Case "loop_1_svid_local_addr", "loop_2_svid_local_addr"
                ' Hex without padding, so code 5 reads "x5", unlike the two-digit address cases.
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
                    ' Code 0 disables the timeout. Otherwise each code is 1.365 ms, so code 4
                    ' reads about 5.46 ms.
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
                    ' Code 0 reads 0 V. Otherwise the level is (code + 49) steps of step_size: at
                    ' 5 mV, code 51 gives 100 × 0.005 = 0.5 V, and at 6.25 mV, code 111 gives 1.0
                    ' V.
                    Return ((value + 49) * step_size).ToString & " V"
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
                    Return "SetPS Allowed During DVID in VR12.5 Only." & Chr(13) & Chr(10) & "Disabled in other VR Modes"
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
                    Return "Set VR12.X from NVM"
                Else
                    Return "Set VR12.X from pin"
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
                If value = 0 Then
                    Return "VR12 Mode"
                Else
                    Return "VR12.5 Mode"
                End If

            Case "vr125_translate"
                If value = 0 Then
                    Return "Take Vboot from Vboot Register"
                Else
                    Return "Take Vboot from Translate Vboot"
                End If

            Case "vr125_vboot_value"

            Case "alert_on_0v"
                If value = 0 Then
                    Return "Don't Set Alert# When Vout = 0V"
                Else
                    Return "Set Alert# When Vout = 0V"
                End If

            Case "ps4_dvid_or_decay"
                If value = 0 Then
                    Return "DVID"
                Else
                    Return "Decay"
                End If

            Case "ps4_enable"
                If value = 0 Then
                    Return "Disable"
                Else
                    Return "Enable"
                End If

            Case "ps4_single_multi_out"
                If value = 0 Then
                    Return "Single"
                Else
                    Return "Multi_out"
                End If

            Case "vr126_mode"
                If value = 0 Then
                    Return "V12.6 Disable"
                Else
                    Return "V12.6 Enable"
                End If

            Case "loop_1_iscale_msb"

            Case "loop_1_ll_reg"
                ' 0.025 mohm per code for loop 1, so code 20 reads 0.5 mohm.
                Return (value * 0.025).ToString & " mohm"

            Case "loop_2_ll_reg"
                ' Loop 2 uses twice the loop 1 step, 0.05 per code, so code 20 reads 1 mohm.
                Return (value * 0.05).ToString & " mohm"

            Case "loop_1_ll_en", "loop_2_ll_en"
                If value = 0 Then
                    Return "Disable"
                Else
                    Return "Enable"
                End If

            Case "loop_1_rll", "loop_2_rll"
                ' There are three ranges. Codes 0 to 4 step 15% up from −100% (4 → −40%). Codes 5
                ' to 28 step 5% from −35% up to 80%. Codes 29 and above stay at 80%.
                If value < 5 Then
                    Return CStr(-100 + value * 15) & "%"
                ElseIf value < 29 Then
                    Return CStr(-60 + value * 5) & "%"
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
                Select Case value
                    Case 0
                        Return "No change"
                    Case 1, 2
                        ' Codes 1 and 2 each scale by −20%, so code 2 reads −40%. Codes above 3
                        ' return nothing from this Case.
                        Return CStr(-20 * value) & "%"
                    Case 3
                        Return "Disable loadline"
                    Case Else
                End Select

            Case "loop_1_loadline_trim", "loop_2_loadline_trim"
                ' The result comes in 5% steps. Codes 0 to 7 increase by 0 to 35%. Codes 8 to 15
                ' decrease by (16 - value) * 5, which is 40 down to 5.
                If value < 8 Then
                    Return "Increase " & CStr(value * 5) & "%"
                Else
                    Return "Decrease " & CStr((16 - value) * 5) & "%"
                End If

            Case "scale_speed"
                If value = 0 Then
                    Return "1.25 us"
                Else
                    Return "10 us"
                End If

            Case "loop_1_manual_type", "loop_2_manual_type"
                If value = 0 Then
                    Return "Fixed voltage"
                Else
                    Return "Fixed offset"
                End If

            Case "loop_1_manual_gamer_ps"
                ' ps_l must be above 0 for the override PS number to be shown; at 0 a notice
                ' replaces it. loop_2_manual_gamer_ps and both ps_gamer_enable Cases use the same
                ' ps_l gate.
                If ps_l > 0 Then
                    Return "Override loop 1 to PS" & value.ToString
                Else
                    Return "Only work if loop 1 manual VID is enabled"
                End If

            Case "loop_1_ps_gamer_enable"
                If ps_l > 0 Then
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
                ' When dacl is 0 the code is an absolute VID: 0 disables it, and any other code
                ' gives (code + 1) × step_size, so code 99 at 5 mV reads "0.500 V". Any other dacl
                ' reads a signed offset, with the low bit as the sign and the remaining bits as
                ' the magnitude.
                If dacl = 0 Then

                    If value = 0 Then
                        Return "Manual VID disabled"
                    Else
                        Return Format((value + 1) * step_size, "0.000") & " V"
                    End If

                Else
                    ' Mod 2 keeps the sign bit and \ 2 drops it. Code 21 gives bitResVal 1 and
                    ' value 10; code 20 gives bitResVal 0 and value 10. A magnitude of 0 reads as
                    ' disabled whatever the sign bit.
                    bitResVal = value Mod 2
                    value = value \ 2
                    If value = 0 Then
                        Return "Manual VID disabled"
                    Else
                        ' With the sign bit set, the text shows (256 − magnitude) steps after a
                        ' minus sign, so code 21 at 5 mV reads "-1.230 V". With the sign bit
                        ' clear, it shows "+" and magnitude × step_size, so code 20 reads "+0.050
                        ' V".
                        If bitResVal = 1 Then
                            Return "-" & Format((256 - value) * step_size, "0.000") & " V"
                        Else
                            Return "+" & Format(value * step_size, "0.000") & " V"
                        End If

                    End If
                End If

            Case "loop_2_manual_vid"
                ' Same decoding as loop_1_manual_vid, switched by the same dacl and step_size.
                If dacl = 0 Then

                    If value = 0 Then
                        Return "Manual VID disabled"
                    Else
                        Return Format((value + 1) * step_size, "0.000") & " V"
                    End If

                Else
                    bitResVal = value Mod 2
                    value = value \ 2
                    If value = 0 Then
                        Return "Manual VID disabled"
                    Else
                        If bitResVal = 1 Then
                            Return "-" & Format((256 - value) * step_size, "0.000") & " V"
                        Else
                            Return "+" & Format(value * step_size, "0.000") & " V"
                        End If

                    End If
                End If


            Case "loop_2_manual_gamer_ps"
                If ps_l > 0 Then
                    Return "Override loop 2 to PS" & value.ToString
                Else
                    Return "Only work if loop 2 manual VID is enabled"
                End If

            Case "loop_2_ps_gamer_enable"
                If ps_l > 0 Then
                    Return "Enable loop 2 gamer PS control"
                Else
                    Return "Only work if manual VID is enabled"
                End If

            Case "smb_del_skew"
                ' Same four delays as smb_filter_corner and svid_del_skew. Codes above 3 return
                ' nothing from this Case.
                Select Case value
                    Case 0
                        Return "0.56 ns"
                    Case 1
                        Return "1.8 ns"
                    Case 2
                        Return "2.7 ns"
                    Case 3
                        Return "4.5 ns"
                    Case Else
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
                    Case Else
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
                    Case Else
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
                    Case Else
                End Select

            Case "svid_filter_corner"
                ' This Case uses its own delay table, unlike the other filter and skew Cases,
                ' which share 0.56 to 4.5 ns.
                Select Case value
                    Case 0
                        Return "0.1 ns"
                    Case 1
                        Return "1.4 ns"
                    Case 2
                        Return "2.44 ns"
                    Case 3
                        Return "4.5 ns"
                    Case Else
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
                    Case Else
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
                ' The 5-bit field is read as two's complement, so codes 16 to 31 become −16 to −1.
                ' The result is 0.125 A × code × rs_l, so code 30 becomes −2 and gives −0.25 ×
                ' rs_l.
                If value > 15 Then value = value - 32
                Return (0.125 * value * rs_l).ToString & " A"

            Case "loop_2_current_offset"
                ' Same signed decoding and rs_l scale as loop 1.
                If value > 15 Then value = value - 32
                Return (0.125 * value * rs_l).ToString & " A"

            Case "loop_1_iin_fixed_offset", "loop_2_iin_fixed_offset"
                ' 1/32 A per code, so code 16 reads 0.5 A.
                Return (value / 32.0).ToString & " A"

            Case "loop_1_iin_per_phase_offset", "loop_2_iin_per_phase_offset"
                ' 1/128 A per code, so code 32 reads 0.25 A.
                Return (value / 128.0).ToString & " A"

            Case "loop_1_temp_offset", "loop_2_temp_offset"
                ' Codes 32 to 63 wrap by 64 to become −32 to −1, so code 62 reads "-2°C" with no
                ' space before the unit.
                If value > 31 Then value = value - &H40
                Return value.ToString & ChrW("&HB0") & "C"

            Case "loop_1_vid_offset", "loop_2_vid_offset"
                ' Codes 8 to 15 become −8 to −1, and one is added before scaling. At 5 mV, code 7
                ' reads 40 mV, code 8 reads −35 mV and code 15 reads 0 mV.
                If value > 7 Then value = value - 16
                Return ((value + 1) * step_size * 1000).ToString & " mV"

            Case "loop_1_vout_offset", "loop_2_vout_offset"
                ' An 8-bit two's-complement offset in whole steps, with no +1. Code 250 becomes
                ' −6, giving −30 mV at 5 mV per step.
                If value > 127 Then value = value - 256
                Return (value * step_size * 1000).ToString & " mV"

            Case "loop_1_hspb_enable", "loop_2_hspb_enable"
                If value = 0 Then
                    Return "Disable"
                Else
                    Return "Enable"
                End If


            Case "loop_1_hspb_delta", "loop_2_hspb_delta"
                ' Code 0 disables the delta. Otherwise it is (code + 1) × 40 ns, so code 1 gives
                ' 80 ns and 40 ns is never shown.
                If value = 0 Then
                    Return "Disable HSPB"
                Else
                    Return CStr((value + 1) * 40) & " ns"
                End If


            Case "loop_1_hspb_hth", "loop_2_hspb_hth"
                ' 4 mV per code, so code 6 reads 24 mV.
                Return CStr(value * 4) & " mV"

            Case "loop_1_hspb_fth", "loop_2_hspb_fth"
                ' 46.9 KHz per code, so code 10 reads 469 KHz.
                Return (value * 46.9).ToString & " KHz"

            Case "loop_1_low_pbal_en", "loop_2_low_pbal_en"
                If value = 0 Then
                    Return "Disable"
                Else
                    Return "Enable"
                End If

            Case "ph1_gain", "ph2_gain", "ph3_gain", "ph4_gain", "ph5_gain", "ph6_gain", "ph7_gain", "ph8_gain"
                ' The gain change is 1 / (1 − code / 64) − 1, shown as a percent with one decimal.
                ' Code 16 gives 1 / 0.75 − 1 → "33.3%", and code 32 gives "100.0%".
                Return Format((1.0 / (1.0 - value / 64.0) - 1.0), "#0.0%")

            Case "loop_1_ni_thresh", "loop_2_ni_thresh"
                ' 0.25 A per code, so code 10 reads 2.5 A.
                Return (0.25 * value).ToString & " A"

            Case "bypass_pole2"
                If value = 0 Then
                    Return "Not Bypass"
                Else
                    Return "Bypass"
                End If

            Case "loop_1_kd", "loop_2_kd"
                ' The raw code is first remapped by ModifyKd for the family and for loop 1 or 2,
                ' taken from the command name. Only the remapped code is split and scaled.
                If (command = "loop_1_kd") Then
                    value = ModifyKd(family, value, 1)
                Else
                    value = ModifyKd(family, value, 2)
                End If

                ' In Int2Bin(value, 6), the last two characters are NL and the first four are PH.
                ' k1 = (4 + NL) × 2^(PH − 10), so PH 8 with NL 0 gives 1 and PH 10 with NL 0 gives
                ' 4.
                Kd_NL = (Bin2Int(Int2Bin(value, 6).Substring(4, 2), False))
                Kd_PH = (Bin2Int(Int2Bin(value, 6).Substring(0, 4), False))
                k1 = CSng((4 + Kd_NL) * 2 ^ (Kd_PH - 10))

                ' 20·log10 turns the linear gain into dB with one decimal. A gain of 1 prints "0.0
                ' dB" and a gain of 4 prints about "12.0 dB". Kp and Ki end the same way.
                Return Format(20 * Math.Log10(k1), "##0.0") & " dB"


            Case "loop_1_ki", "loop_2_ki"
                ' Ki has no family remap and uses a shift of 23. PH 15 with NL 0 gives 4 / 256 =
                ' 1/64, so 20·log10 prints "-36.1 dB".
                Ki_NL = (Bin2Int(Int2Bin(value, 6).Substring(4, 2), False))
                Ki_PH = (Bin2Int(Int2Bin(value, 6).Substring(0, 4), False))
                k1 = CSng((4 + Ki_NL) * 2 ^ (Ki_PH - 23))
                Return Format(20 * Math.Log10(k1), "##0.0") & " dB"

            Case "loop_1_kp", "loop_2_kp"
                ' Kp is remapped by ModifyKp for each loop, then decoded like Kd with a shift of
                ' 13. PH 11 with NL 0 gives 1 → "0.0 dB".
                If (command = "loop_1_kp") Then
                    value = ModifyKp(family, value, 1)
                Else
                    value = ModifyKp(family, value, 2)
                End If

                Kp_NL = (Bin2Int(Int2Bin(value, 6).Substring(4, 2), False))
                Kp_PH = (Bin2Int(Int2Bin(value, 6).Substring(0, 4), False))
                k1 = CSng((4 + Kp_NL) * 2 ^ (Kp_PH - 13))

                Return Format(20 * Math.Log10(k1), "##0.0") & " dB"


            Case "loop_1_kpole1", "loop_2_kpole1"
                ' Both pole cases remap through ModifyKpoles. They then read Int2Bin(value, 5),
                ' taking the first three characters as PH and the last two as NL.
                If (command = "loop_1_kpole1") Then
                    value = ModifyKpoles(family, value, 1)
                Else
                    value = ModifyKpoles(family, value, 2)
                End If

                Kp_Pole1_NL = (Bin2Int(Int2Bin(value, 5).Substring(3, 2), False))
                Kp_Pole1_PH = (Bin2Int(Int2Bin(value, 5).Substring(0, 3), False))
                ' k2 = (4 + NL) × 2^(PH − 9), and the pole sits at k2 × 48000 / (π × √(4 − 4·k2 −
                ' k2²)). PH 4 with NL 0 gives k2 = 0.125 and about 6000 / 5.864 → "1023.1 KHz".
                k2 = CSng((4 + Kp_Pole1_NL) * 2 ^ (Kp_Pole1_PH - 9))
                k3 = CSng(k2 * 48000 / (Math.PI * (4 - 4 * k2 - (k2 ^ 2)) ^ 0.5))


                Return Format(k3, "###0.0") & " KHz"

            Case "loop_1_kpole2", "loop_2_kpole2"
                If (command = "loop_1_kpole2") Then
                    value = ModifyKpoles(family, value, 1)
                Else
                    value = ModifyKpoles(family, value, 2)
                End If

                Kp_Pole2_NL = (Bin2Int(Int2Bin(value, 5).Substring(3, 2), False))
                Kp_Pole2_PH = (Bin2Int(Int2Bin(value, 5).Substring(0, 3), False))
                ' Pole 2 shifts by 8 and uses 24000 instead of 48000. PH 3 with NL 0 gives the
                ' same k2 = 0.125 and half the pole 1 figure, about 3000 / 5.864 → "511.6 KHz".
                k2 = CSng((4 + Kp_Pole2_NL) * 2 ^ (Kp_Pole2_PH - 8))
                k3 = CSng(k2 * 24000 / (Math.PI * (4 - 4 * k2 - (k2 ^ 2)) ^ 0.5))

                Return Format(k3, "###0.0") & " KHz"

            Case "loop_1_phase1_thresh", "loop_2_phase1_thresh"
                ' 2 A per code, so code 8 reads 16 A.
                Return CStr(value * 2) & " A"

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
                ' 3 mV per code, so code 4 reads 12 mV.
                Return CStr(value * 3) & " mV"

            Case "loop_1_de_pw", "loop_2_de_pw"
                ' 200 ns minimum plus 40 ns per code, so code 5 reads 400 ns.
                Return CStr(value * 40 + 200) & " ns"

            Case "loop_1_phase2_delta", "loop_1_phase3_delta", "loop_1_phase4_delta", "loop_1_phase5_delta", "loop_1_phase6_delta", "loop_1_phase7_delta"
                ' This Case covers only loop 1 phases 2 to 7, at 2 A per code.
                Return CStr(value * 2) & " A"

            Case "loop_1_p_active_register", "loop_2_p_active_register"
                ' The code counts phases from zero, so code 3 reads 4 Phases.
                Return (value + 1).ToString & " Phases"

            Case "loop_1_p_active_min", "loop_2_p_active_min"
                If value = 0 Then
                    Return "1 Phase"
                Else
                    Return "2 Phases"
                End If

            Case "loop_1_le_th", "loop_2_le_th"
                ' 4 mV per code, so code 3 reads 12 mV.
                Return CStr(value * 4) & " mV"

            Case "loop_1_p_active_psi"
                If value = 0 Then
                    Return "1 Phase"
                Else
                    Return "2 Phases"
                End If

            Case "loop_1_off_time_adj", "loop_2_off_time_adj"
                ' 60 ns per code, so code 5 reads 300 ns.
                Return CStr(value * 60) & " ns"

            Case "low_power_on_disable"
                If value = 0 Then
                    Return "Disable"
                Else
                    Return "Enable"
                End If


            Case "populated_check_nvm"
                If value = 0 Then
                    Return "Disable"
                Else
                    Return "Enable"
                End If

            Case "loop_1_dutyc_adj", "loop_2_dutyc_adj"
                ' Each code removes 0.390625% (100/256) from 100%, so code 64 reads "75%". The
                ' "#0.##" format drops trailing zeros.
                Return Format(100.0 - (value * 0.390625), "#0.##") & "%"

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
                    ' Codes 0 and 2 both mean no multiplication, and only code 1 doubles. Code 3
                    ' returns nothing from this Case.
                    Case 0, 2
                        Return "No multiplication"
                    Case 1
                        Return "Phase doubling"
                    Case Else
                End Select

            Case "loop_1_sw_period", "loop_2_sw_period"
                ' SwitchingFrequency's result for the code is divided by 1000 and shown with one
                ' decimal as KHz.
                Return Format(SwitchingFrequency(value) / 1000, "###0.0") & " KHz"

            Case "loop_1_sw_period_skew"
                Select Case value
                    ' Codes 0 and 4 mean no change. Codes 5 to 7 repeat the offsets of codes 1 to
                    ' 3 (20, 36, 52) with each divisor doubled: 64 → 128, 43 → 86, 32 → 64.
                    Case 0, 4
                        Return "No change"
                    Case 1
                        Return "(1 + (I-20)/64"
                    Case 2
                        Return "(1 + (I-36)/43"
                    Case 3
                        Return "(1 + (I-52)/32"
                    Case 5
                        Return "(1 + (I-20)/128"
                    Case 6
                        Return "(1 + (I-36)/86"
                    Case 7
                        Return "(1 + (I-52)/64"
                    Case Else
                End Select

            Case "min_pulse_width"
                ' 20 ns base plus 10 ns per code, so code 3 reads 50 ns.
                Return CStr(20 + 10 * value) & " ns"

            Case "usr_sync_enable"
                If value = 0 Then
                    Return "Disable Sync"
                Else
                    Return "Enable Sync"
                End If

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
                    Case Else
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
                    Case Else
                End Select

            Case "usr_password_lsb"
                ' Password bytes use a 0x prefix with two hex digits, unlike the x prefix in the
                ' address cases.
                Return "0x" & Hex(value).PadLeft(2, "0"c)

            Case "usr_password_msb"
                Return "0x" & Hex(value).PadLeft(2, "0"c)

            Case "usr_try_password_lsb"
                Return "0x" & Hex(value).PadLeft(2, "0"c)

            Case "usr_try_password_msb"
                Return "0x" & Hex(value).PadLeft(2, "0"c)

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
                    Case Else
                End Select

            Case "write_protect_section"
                Select Case value
                    Case 0
                        Return "No Protection"
                    Case 1
                        Return "Protect configuration"
                    Case 2
                        ' write_protect_section marks code 2 Reserved, where read_protect_section
                        ' names a section for it.
                        Return "Reserved"
                    Case 3
                        Return "Protect all"
                    Case Else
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
                ' Seven fixed delays for codes 0 to 6. Code 7 and above return nothing from this
                ' Case.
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
                    Case Else
                End Select

            Case "sequence_mode"
                Select Case value
                    Case 0
                        Return "Both loops start together"
                    Case 1
                        Return "Loop 2 follows loop 1"
                    Case 2, 3
                        Return "Reserved"
                    Case Else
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
                    Case Else
                End Select

            Case "d2a_ecs_gain"
                ' Codes 0 to 4 give 10 to 50 in steps of 10, and codes 5 and above are Reserved.
                If value < 5 Then
                    Return CStr((value + 1) * 10)
                Else
                    Return "Reserved"
                End If


            Case "ecs_scale"
                ' Each code is 1/1024 A, printed in mA. Code 1024 reads "1000.000 mA" and code 1
                ' reads "0.977 mA".
                Return Format(value * 0.0009765625 * 1000, "0.000") & " mA"

            Case "loop_1_iscale_lsb"
                ' iscale_msb is added to the low byte before conversion, so the text is the
                ' unpadded hex of the sum. Loop 2 uses the same sum.
                Return "x" & Hex(iscale_msb + value)

            Case "loop_2_iscale_lsb"
                Return "x" & Hex(iscale_msb + value)

            Case "loop_1_i_gain", "loop_2_i_gain"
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
                ' 41.66 ns per code, so code 3 reads about 124.98 ns. bcc_time uses the same
                ' scale.
                Return (value * 41.66).ToString & " ns"

            Case "decay_error_check_mode"
                If value = 0 Then
                    Return "From filter"
                Else
                    Return "No filter"
                End If

            Case "application_mode"
                If value = 0 Then
                    Return "CPU/nVidia"
                Else
                    Return "MPOL/GPU"
                End If

            Case "briveria_mode"
                If value = 0 Then
                    Return "Disable"
                Else
                    Return "Enable"
                End If

            Case "device_personalities"
                Select Case value
                    Case 0
                        Return "Intel"
                    Case 1
                        Return "AMD/GPU"
                    Case 2
                        Return "nVidia"
                    Case 3
                        Return "IBM"
                    Case Else
                End Select

            Case "svi2_mode"
                ' The two labels for the code depend on v_l. Classes 0 to 2 each have a pair
                ' chosen by code 0 versus nonzero. Class 3 returns one fixed label whatever the
                ' code, and other classes return nothing.
                Select Case v_l
                    Case 0
                        If value = 0 Then Return "Intel" Else Return "SVI or nVidia PWM"
                    Case 1
                        If value = 0 Then Return "SVI 1.0" Else Return "SVI 2.0"
                    Case 2
                        If value = 0 Then Return "Intel or AMD" Else Return "nVidia PWM"
                    Case 3
                        Return "IBM"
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
                ' The text is Loop1Phase and Loop2Phase for the same code, joined with " + ".
                Return Loop1Phase(value) & " + " & Loop2Phase(value)
            Case "bcc_time"
                Return (value * 41.66).ToString & " ns"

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
                ' Nine pad arrangements for codes 0 to 8. Higher codes return nothing from this
                ' Case.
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
                    Case Else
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
                Select Case value
                    Case 0
                        Return "VR_Hot"
                    Case 1
                        Return "VR_Hot or Icritical"
                    Case 2
                        Return "VR_Hot or OCP"
                    Case 3
                        Return "Icritical"
                    Case Else
                End Select

            Case "enable_thresh"
                If value = 0 Then
                    Return "Choose TTL level"
                Else
                    Return "Choose VTT level"
                End If

            Case "second_enable_from_pin"
                If value = 0 Then
                    Return "Disable second EN pin"
                Else
                    Return "Enable second EN pin"
                End If

            Case "telemetry_bw"
                Return sense_value(value)
            Case "loop_1_tsense_method", "loop_2_tsense_method"
                Select Case value
                    Case 0
                        Return "NTC"
                    Case 1
                        Return "Diode"
                    Case 2
                        Return "Kineo"
                    Case 3
                        Return "Reserved"
                    Case Else
                End Select

            Case "second_tsen_en_reg"
                If value = 0 Then
                    Return "Disable"
                Else
                    Return "Enable"
                End If
            Case "tsense_gain_adjust"
                ' The gain is 1 − code / 256 as a plain number, so code 64 reads 0.75.
                Return (1 - value / 256.0).ToString

            Case "loop_1_vmax", "loop_2_vmax"
                ' v_l = 1 uses 0.80625 V plus 112.5 mV per code. Otherwise the level is 0.645 V
                ' plus 120 mV per code, doubled when v_j or v_k is 1.
                If v_l = 1 Then
                    Return (0.80625 + value * 0.1125).ToString & " V"
                Else
                    If v_j = 1 Or v_k = 1 Then
                        ' 2.ToString binds first, and the string "2" is converted back for the
                        ' multiply. Code 5 therefore gives 1.245 × 2 → "2.49 V" here and "1.245 V"
                        ' in the branch below.
                        Return (0.645 + value * 0.12) * 2.ToString & " V"
                    Else
                        Return (0.645 + value * 0.12).ToString & " V"
                    End If
                End If

            Case "vmax_lock"
                If value = 0 Then
                    Return "Unlock Vmax register"
                Else
                    Return "Lock Vmax register"
                End If

                ' Revision 12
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

            Case "loop_1_vboot", "loop_2_vboot"
                ' v_l selects the VID table. Class 0 with v_j or v_k set uses step_size, which is
                ' then 10 mV: v_m = 0 gives 0.5 V plus one step per code above 1, so code 51 reads
                ' "1.000 V", and any other v_m maps codes 0 to 3 to fixed levels. Class 0
                ' otherwise, and class 2, use 0.25 V plus 5 mV per code above 1, so code 151 reads
                ' "1.000 V".
                Select Case v_l
                    ' Revision 12
                    Case 0 'Haswell class
                        If v_j = 1 Or v_k = 1 Then
                            If v_m = 0 Then
                                If value = 0 Then Return "Off" Else Return Format(0.5 + (value - 1) * step_size, "0.000 V")
                            Else
                                Select Case value
                                    Case 0
                                        Return ("0.00 V")
                                    Case 1
                                        Return ("1.65 V")
                                    Case 2
                                        Return ("1.70 V")
                                    Case 3
                                        Return ("1.75 V")
                                    Case Else
                                        Return ("")
                                End Select
                            End If
                        Else
                            If value = 0 Then Return "Off" Else Return Format(0.25 + (value - 1) * 0.005, "0.000") & " V"
                        End If
                    Case 1
                        ' Class 1 with v_h = 0: codes below 128 return the pin-selected levels as
                        ' one text, and from 128 up the code has 128 subtracted. v_i = 1 then
                        ' doubles it onto the 6.25 mV table; otherwise a 12.5 mV table is used.
                        ' Code 188 becomes 60 and reads 0.8 V either way, as (248 − 120) × 0.00625
                        ' or (124 − 60) × 0.0125, but with three or four decimals. Codes past 247
                        ' or 123 read Off.
                        If v_h = 0 Then
                            If value < 128 Then
                                Return ("SVC=0 SVD=0 1.1V; SVC=0 SVD=1 1.0V; SVC=1 SVD=0 0.9V; SVC=1 SVD=1 0.8V")
                            Else
                                value = value - 128
                                If v_i = 1 Then
                                    value = value * 2
                                    If value > 247 Then Return "Off" Else Return Format((248 - value) * 0.00625, "0.000") & " V"
                                Else
                                    If value > 123 Then Return "Off" Else Return Format((124 - value) * 0.0125, "0.0000") & " V"
                                End If

                            End If
                        Else
                            ' Class 1 with v_h nonzero uses the gpu_main_vid scale: 0.30625 V plus
                            ' 6.25 mV per code, with 0 as Off.
                            If value = 0 Then Return "Off" Else Return Format(0.30625 + value * 0.00625, "0.000") & " V"
                        End If
                        'Maddox class
                    Case 2
                        If value = 0 Then Return "Off" Else Return Format(0.25 + (value - 1) * 0.005, "0.000") & " V"
                        'Rocky class
                    Case 3
                        ' Class 3 counts down from 1.6 V in 6.25 mV steps starting at code 2, so
                        ' code 66 reads 1.6 − 64 × 0.00625 → "1.2000 V". Codes 0, 1, 254 and 255
                        ' read Off.
                        If value = 0 Or value = 1 Or value = 254 Or value = 255 Then
                            Return "Off"
                        Else
                            Return Format(1.6 - (value - 2) * 0.00625, "0.0000") & " V"
                        End If
                    Case Else
                End Select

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

            Case "r_vgd"
                ' 1/32 ohm per code, so code 16 reads 0.5 Ω.
                Return (value / 32.0).ToString & " Ω"

            Case "vgd_min"
                If value = 0 Then
                    Return "VGD Off"
                Else
                    ' Code 0 is off. Otherwise the level is 4 V plus 0.5 V per code, so code 3
                    ' reads 5.5 V.
                    Return (4 + value / 2.0).ToString & " V"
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
                ' 0.08334 us per code, so code 12 reads about 1.0001 us.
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
                Return fin_val(value)

            Case "dither_enable"
                If value = 0 Then
                    Return "Disable"
                Else
                    Return "Enable"
                End If

            Case "high_size"
                ' The count is code + 1 with no space before the unit, so code 0 reads "1cycles".
                ' low_size formats the same way.
                Return (value + 1).ToString & "cycles"

            Case "low_size"
                Return (value + 1).ToString & "cycles"

            Case "product_id"
                ' Codes 70 to 75 each map to a fixed part name, and every other code gets the
                ' generic name from Case Else.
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
                Return value.ToString

            ' A command name that no Case matches lands here. Since no Return follows the Select,
            ' the function yields Nothing, the String default, as it also does when a matched Case
            ' returns no text.
            Case Else
        End Select


    End Function

End Module
