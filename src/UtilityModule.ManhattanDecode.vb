Partial Module UtilityModule

    ''' <summary>
    ''' Turns one named register field's raw code into display text. It branches only on command,
    ''' and family reaches only FastSlewRate and iout_oc_fault_limit_low. If command matches no Case, or the code matches no
    ''' inner Case, strValue is never assigned and the function returns Nothing. Callers must accept
    ''' Nothing as well as text.
    ''' </summary>
    Private Function DecodeRegisterValueManhattan(ByVal family As String, ByVal command As String, ByVal value As Integer, ByVal checkRegMap As String()) As String
        'Used to display the register values in the anime textbox
        'Added support for new Manhattan REV1.2

        Dim strValue As String
        Dim fStep As Single = 0.005
        ' iTemp, iTemp2 and fTemp hold the split fields and the intermediate result for the ll_bw
        ' and de_pw cases only.
        Dim iTemp As Integer
        Dim iTemp2 As Integer
        Dim fTemp As Single

        'For NVM page 2 register map only
        Dim dutyThresh As String() = New String() {"150 mV", "200 mV", "250 mV", "325 mV", "350 mV", "375 mV", "400 mV", "500 mV"}
        Dim singleOnTM As String() = New String() {"25%", "50%", "75%", "100%"}
        Dim svidFilterCorner As String() = New String() {"0.1 ns", "1.4 ns", "2.44 ns", "4.5 ns"}
        Dim fastSTLevel As String() = New String() {"1591.5 MHz", "113.7 MHz", "65.4 MHz", "35.4 MHz"}
        Dim gPdcThresh As String() = New String() {"100%", "102%", "104%", "106%", "100%", "98%", "96%", "94%"}
        Dim gPdcOn As String() = New String() {"1.2 ns", "2.4 ns", "3.3 ns", "5 ns"}
        Dim gPdcOff As String() = New String() {"0 ns", "1.24 ns", "2.14 ns", "3.94 ns"}

        ' Indexed by the raw dither_clock_rate code, so entry order must match the code. Each step
        ' halves the frequency, from 48MHz at code 0 to 1.5MHz at code 5.
        Dim ChargingPumpOscFrequency As String() = New String() {"48MHz", "24MHz", "12MHz", "6MHz", "3MHz", "1.5MHz", "Not Valid", "Not Valid"}
        ' Indexed by the raw telemetry_bw code, so entry order must match the code. Each step
        ' roughly doubles the bandwidth.
        Dim telemetryBW As String() = New String() {"0.69 Hz", "1.39 Hz", "2.78 Hz", "5.55 Hz", "11.1 Hz", "22.2 Hz", "44.6 Hz", "89.5 HZ"}
        ' Fields are matched by name. Names listed in one Case share a scale, so loop 1 and loop 2
        ' read alike unless they have separate Cases.
        Select Case command
            Case "amd_cmd_mode"
                'Disable,Enable
                If value = 0 Then
                    strValue = "Disable"
                Else
                    strValue = "Enable"
                End If
            Case "ack_support"
                'Not support,Support
                If value = 0 Then
                    strValue = "Not support"
                Else
                    strValue = "Support"
                End If

            Case "enab_svi_c_d_pullup"
                '0 = disable 1 = enable
                If value = 0 Then
                    strValue = "Disable"
                Else
                    strValue = "Enable"
                End If
            Case "enab_svi_t_pullup"
                '0 = disable 1 = enable
                If value = 0 Then
                    strValue = "Disable"
                Else
                    strValue = "Enable"
                End If
            Case "loop_1_amd_address", "loop_2_amd_address"
                '0 = VDD0 1 = NB 2 = VDD1
                Select Case value
                    Case 0
                        strValue = "VDD0"
                    Case 1
                        strValue = "NB"
                    Case 2
                        strValue = "VDD1"
                    Case Else
                End Select

            Case "amd_not_p2p_mode"
                '0 = Reserved for no other loops P2P mode support other than Loop1 High and Loop2 low, only affects turning off power good behavior during initializatin sequence of the second and 3rd enable pins
                strValue = ""

            Case "interface_mode"
                ' 0 = CMOS driven to 3.3V or 1.8V level, 1 = open drain, pullup
                If value = 0 Then
                    strValue = "CMOS"
                Else
                    strValue = "Open Drain"
                End If

            Case "loop_1_d_boost", "loop_2_d_boost"
                '0 = disable 1 = enable
                If value = 0 Then
                    strValue = ""
                Else
                    strValue = ""
                End If

            Case "loop_1_p_boost", "loop_2_p_boost"
                strValue = ""

            ' 12 mV/us per step: 5 gives 60mV/us.
            Case "loop_1_fc_slope_th", "loop_2_fc_slope_th"
                'fcdcradj_vslope_th()= = *12mV/us
                strValue = value * 12 & "mV/us"

            ' 2 mV per step: 25 gives 50 mV.
            Case "loop_1_v_lift", "loop_2_v_lift"
                'Voltage lift = 2 * value ,unit is mV
                strValue = (2 * value) & " mV"

            Case "loop_1_diode_brake", "loop_2_diode_brake"
                '0 = disable diode brake, 1 = enable diode brake
                If value = 0 Then
                    strValue = "Disable Diode Braking During Load Release"
                Else
                    strValue = "Enable Diode Braking During Load Release"
                End If

            Case "loop_1_db_duration", "loop_2_db_duration"
                'Timing value = 625ns+667ns*value
                value = 625 + value * 667
                ' Above 1000 ns the text switches to microseconds with three decimals. Every code
                ' from 1 up therefore reads in us, e.g. 1292 becomes "1.292 us". Only code 0 stays
                ' in ns.
                If value > 1000 Then
                    strValue = Format(value / 1000, "0.000").ToString & " us"
                Else
                    strValue = value.ToString & " ns"
                End If

            Case "loop_1_err_lth", "loop_2_err_lth"
                '0 = disable ,from 4mv to 60mv (4mv per step)
                If value = 0 Then
                    strValue = "Disable"
                Else
                    ' 0 disables. Codes 1-15 give 4-60 mV.
                    strValue = (value * 4).ToString & "mV"
                End If

            Case "loop_1_fc_shape", "loop_2_fc_shape"
                '0-21 = 0-63%
                'fcdcradj_shape()= = *3%
                strValue = (value * 3).ToString & "%"

            Case "loop_1_fc_hth", "loop_2_fc_hth"
                ' 15 = "ATA Disabled",
                ' 0-14 = (4*value)mV
                'phase_pressure_hth()
                If value = 15 Then
                    ' 15 is the disable value. Codes 0-14 give 0-56 mV in 4 mV steps.
                    strValue = "ATA Disabled"
                Else
                    strValue = (value * 4).ToString & "mV"
                End If

            Case "loop_1_fc_d", "loop_2_fc_d"
                'time_pc_in_d=value *8
                'fcdc_radj_inc_itime_d()
                strValue = (value * 8).ToString

            Case "loop_1_fc_p", "loop_2_fc_p"
                ' fcdc_radj_inc_itime_p()
                ' 0 = bypass ata disabled
                ' 1- 15 = step size = 250 ns
                If value = 0 Then
                    ' Code 0 bypasses. Codes 1-15 are quarter-unit steps shown without a unit: 3
                    ' gives "0.75".
                    strValue = "ATA disabled"
                Else
                    strValue = Format(value * 0.25, "0.00")
                End If

            Case "trunc_en"
                '0 = disable 1 = enable
                strValue = If(value = 0, "Disable", "Enable")

                '********* addition per feedback *******
            Case "alert_on_slew_rate_mode"
                If value = 0 Then
                    strValue = "Set alert according to DAC"
                Else
                    strValue = "Set alert according to slew rate"
                End If

            Case "always_decay_down"
                '0 = Do not automatically decay
                '1 = Automatically decay the VR output down and set viddonen after SetVid() commmand.
                If value = 0 Then
                    strValue = "Do not automatically decay"
                Else
                    strValue = "Automatically decay"
                End If

            Case "dvid_dalert_mode"
                If value = 0 Then
                    strValue = "Disable"
                Else
                    strValue = "Enable alert on DAC reaches target voltage"
                End If

                '*******************

            Case "loop_1_dvid_bb_delay", "loop_2_dvid_bb_delay"
                'addition per feedback
                strValue = (Format((((value + 1) * 64) + 63) / 96, "0.000")) & " us"

            Case "loop_1_c", "loop_2_c"
                'addition per feedback
                strValue = "Load Capacitance: " & (value * 50).ToString & " uF"

            Case "loop_1_c_down"
                'addition per feedback
                strValue = (value * 50).ToString & " uF"
            Case "loop_1_c_up"
                'addition per feedback
                strValue = (value * 50).ToString & " uF"
            Case "loop_1_ll_bw", "loop_2_ll_bw"
                'Modified per feedback
                'OSC_OUT (Af) = 600 KHz x 2^(K) x (4+N) / (3.14 x (4 - 4N - (2^N)^2))^1/2
                'Order: N, K
                iTemp = UtilityModule.Bin2Int(Int2Bin(value, 4).Substring(0, 2), False)
                iTemp2 = UtilityModule.Bin2Int(Int2Bin(value, 4).Substring(2, 2), False)
                ' fTemp = (4 + iTemp2) * 2^(iTemp - 9). Both fields 0 give 4/512 = 0.0078125, and
                ' both fields 3 give 7/64 = 0.109375. Over that range 4 - 4*fTemp - fTemp^2 stays
                ' above 3.5, so the square root below is always of a positive number.
                fTemp = (4 + iTemp2) * 2 ^ (iTemp - 9)
                ' Worked values: code 0 gives 375 / (pi * sqrt(3.96869)) = 59.92 KHz, and code 15
                ' gives 5250 / (pi * sqrt(3.55054)) = 886.88 KHz. "##00.00" keeps at least two
                ' integer digits and two decimals.
                strValue = Format(fTemp * 48000 / (Math.PI * (4 - 4 * fTemp - fTemp ^ 2) ^ (0.5)), "##00.00") + " KHz"

                '**************************

            Case "loop_1_dvid_delay", "loop_2_dvid_delay"
                'Timing value = (value + 1) * 1.33
                strValue = ((value + 1) * 1.33).ToString & " us"

            Case "loop_1_sr_fast", "loop_2_sr_fast"
                ' family is passed through to FastSlewRate.
                strValue = (FastSlewRate(family, value)).ToString & " mV/us"

            Case "reduce_dvid_speed"
                '0: Speed as programmed
                '1-9: Reduce by 1/2^value. i.e. 1 -> Reduce by 1/2

                If value = 0 Then
                    strValue = "Speed as programmed"
                Else
                    ' 2 ^ value is a Double, so code 3 shows "1/8". Code 0 is handled above
                    ' because 1/1 would mean no reduction.
                    strValue = "Reduce slew rate to 1/" + (2 ^ value).ToString
                End If

            Case "vid_decay_mode"
                If value = 0 Then
                    strValue = "PS2 Only"
                Else
                    strValue = "PS1 and PS2"
                End If

            Case "v3_low_en"
                '0 = disable 1 = enable
                strValue = If(value = 0, "Disable", "Enable")

            Case "cfp_en"
                '0 = disable 1 = enable
                strValue = If(value = 0, "Disable", "Enable")

            Case "driver_fault_en"
                '0 = disable 1 = enable
                strValue = If(value = 0, "Disable", "Enable")

            Case "iout_oc_fault_limit_low"
                ' For any family other than ManhattanSVIDR1 this branch assigns nothing and the
                ' function returns Nothing.
                If family = "ManhattanSVIDR1" Then
                    'Enable if (0<hex<15) then iout_lo_ocp = hex
                    'Set, it set.
                    'If (hex>15) then iout_lo_ocp = "set hex. "
                    'Also display value in A(multiply by 0.5A). If A isn't multiply by 4 display -> not a good value : A need to be multiply by 4. This is for manhattan
                    If value * 0.5 Mod 4 <> 0 Then
                        strValue = "OCP setting needs to be a multiple of 4A."
                    Else
                        ' Only multiples of 4 A reach this test. Code 0 passes the Mod test and
                        ' lands here as 0 A, below the 16 A floor.
                        If value * 0.5 < 16 Then
                            strValue = "Any OCP setting smaller than 16A is not valid."
                        Else
                            ' Shows two-digit hex plus amps: code 32 gives "0x20(16A)" and code 40
                            ' gives "0x28(20A)".
                            strValue = "0x" + Hex(value).PadLeft(2, "0") + "(" + CStr(value * 0.5) + "A)"
                        End If
                    End If
                End If
            Case "iout_oc_fault_low"
                'OCP also needs to reject any setting less than 16A.
                'On T3CS2 - manual entry of registers allowed a setting of 0xA = 10A, from the spec table it should not be allowed
                'also on manual setting, the anime textbox message needs to indicate the 0xF setting and higher as not applicable to T3CS2
                If value * 0.5 Mod 4 <> 0 Then
                    strValue = "OCP setting is only valid with any value >= 16A and is the multiple of 4A."
                ElseIf value * 0.5 < 16 Then
                    strValue = "OCP setting is only valid with any value >= 16A and is the multiple of 4A."
                Else
                    ' Shows hex with no padding and no amps. Only codes of 32 and above reach
                    ' here, so there are always at least two digits: 32 gives "0x20".
                    strValue = "0x" + Hex(value)
                End If

            Case "current_limiting_en"
                '0 = disable 1 = enable
                strValue = If(value = 0, "Disable", "Enable")

            Case "delay_ocp"
                '0 = disable 1 = enable
                strValue = If(value = 0, "Disable", "Enable")

            Case "loop_1_ocp_thr", "loop_2_ocp_thr"
                ' 2 A per LSB: 25 gives 50 A.
                strValue = (value * 2).ToString & " A"  '"out_oc_soft_hi =* 2A / LSB"

            Case "loop_1_icc_max", "loop_2_icc_max"
                strValue = value.ToString & " A"  '"iout_cc()"

            Case "loop_1_slow_iph_max", "loop_2_slow_iph_max"
                'com_iout_dds_max()
                strValue = (value * 2).ToString & " A"

            Case "oc_en"
                '0 = disable 1 = enable
                strValue = If(value = 0, "Disable", "enable")

            Case "individual_mode"
                '0 = all 2 loops are disabled together
                '1 = only the faulted loop is disabled
                'include VCPU low and VCPU high fault
                If value = 0 Then
                    strValue = "Both loops react"
                Else
                    strValue = "Only the faulted loop reacts"
                End If

            Case "ocp_mode"
                '00 = shutdown immediately
                '01 = shutdown after 7 tries following startup
                '10 = continuous Hiccup
                '11 = shutdown after 2 tries at startup, shutdown immediately during operation
                Select Case value
                    Case 0
                        strValue = "Shutdown Immediately"
                    Case 1
                        strValue = "Shutdown After 7 Tries"
                    Case 2
                        strValue = "Continuous Hiccup"
                    Case 3
                        strValue = "shutdown after 2 tries at startup/shutdown immediately during operation"
                    Case Else
                End Select

            Case "pi_fault_en"
                '00 = disable phase current fault
                '01 = shut down the faulted loop only
                ' 10 / 11 shuts down both loop
                Select Case value
                    Case 0
                        strValue = "Disable phase current fault"
                    Case 1
                        strValue = "Shutdown the faulted loop"
                    Case 2
                        strValue = "Shutdown the loop"
                    Case 3
                        strValue = "Shutdown the loop"
                    Case Else
                End Select

            Case "otp_en"
                '0 = disable 1 = enable
                strValue = If(value = 0, "Disable", "Enable")

            ' Offset of 64 °C, and ChrW(&HB0) is the degree sign. Code 21 gives "85 °C".
            Case "temp_max"
                'addition for xpress a soc
                strValue = (64 + value).ToString & " " & ChrW(&HB0) & "C" 'temp1 = (temp + 64)

            Case "loop_1_c_comp_ovp_en", "loop_2_c_comp_ovp_en"
                strValue = If(value = 0, "Use ADC for OVP 248mV", "Use the common comparator")

            Case "en_ovp_on_disable"
                strValue = If(value = 0, "OVP disabled on EN low", "OVP enabled on EN low")

            Case "fix_ovp_thresh"
                Select Case value
                    Case 0
                        strValue = "2.5V"
                    Case 2
                        strValue = "1.2V"
                    Case 1
                        strValue = "1.275V"
                    Case 3
                        strValue = "1.35V"
                End Select

            Case "vcpu_high_release_en"
                strValue = If(value = 0, "Disable", "Enable")

            Case "vcpu_high_en"
                strValue = If(value = 0, "Disable", "Enable")

            Case "disable_vcpu_high_with_no_vin"
                strValue = If(value = 0, "Enable Vcpu high all the time", "Disable Vcpu high when input voltage is not present")

            Case "loop_1_c_comp_uvp_en", "loop_2_c_comp_uvp_en"
                strValue = If(value = 0, "Use ADC for UVP 248mV", "Use the common comparator")

            Case "disable_vcpu_low_on_start_up"
                strValue = If(value = 0, "Enable Vcpu low on startup", "Disable Vcpu low on startup")

            Case "vcpu_low_en"
                strValue = If(value = 0, "Disable", "Enable")

            Case "vaux_en"
                'addition for Pecos
                strValue = If(value = 0, "Disable", "Enable")

            Case "vin2_en"
                'addition for Pecos
                strValue = If(value = 0, "Disable", "Enable")

            ' 1/16 V per step, and VB's / yields a Double so fractions show: 200 gives 12.5 V and
            ' 195 gives 12.1875 V.
            Case "vin1_uv_hth"
                'addition for Pecos '*****
                strValue = (value / 16).ToString & " V"

            Case "vin1_uv_lth"
                'addition for Pecos
                strValue = (value / 16).ToString & " V"

            Case "vin2_uv_hth"
                'addition for Pecos '****
                strValue = (value / 16).ToString & " V"

            Case "vin2_uv_lth"
                'addition for Pecos
                strValue = (value / 16).ToString & " V"

            Case "salert_palarity"
                'addition for Pecos
                Select Case value
                    Case 0
                        strValue = "Open drain active low"
                    Case 1
                        strValue = "Open drain active high"
                    Case 2
                        strValue = "CMOS active low"
                    Case 3
                        strValue = "CMOS active high"
                    Case Else
                End Select
            Case "loop_1_v_lift_err_th", "loop_2_v_lift_err_th"
                'addition for Pecos
                strValue = (value * 4).ToString & " mV"

            Case "ovp_thresh"
                'addition for Pecos,Full SCAN VR does not support

            Case "ovp_uvp_delay"
                'addition for Pecos
                strValue = If(value = 0, "Disable", "Enable")

            Case "disable_vcpu_high_with_no_v12"
                'addition for Pecos
                strValue = If(value = 0, "Enable Vcpu High all the time", "Disable Vcpu High when 12V is off")

            Case "uvp_thresh"
                'addition for Pecos, Full scan VR does not support

            Case "v12_high_en"
                'addition for Pecos
                strValue = If(value = 0, "Disable", "Enable")

            Case "v12_low_en"
                'addition for Pecos
                strValue = If(value = 0, "Disable", "Enable")

            Case "dont_restart_gamer_on_0_v"
                'addition for Pecos
                strValue = If(value = 0, "", "")

            Case "loop_1_config_chip_enable"
                'addition for Pecos
                strValue = If(value = 0, "", "")

            Case "gpr_1", "gpr_2"

                ' even though gpr_1 and gpr_2 really have 6 bits, the code here assumes that bit 7 and bit 8 are blank and adds them
                ' Take out tweak
                ' Just return string same as number
                ' Previously, multiplied value by 2
                strValue = "x" & Hex(value).PadLeft(2, "0")

            Case "loop_1_gpu_start_dvid", "loop_2_gpu_start_dvid"
                'addition for Pecos
                strValue = If(value = 0, "Go to Vboot", "Enable GPU Mode")

            Case "gpu_loop_1_dvid_speed", "gpu_loop_2_dvid_speed"
                'addition for Pecos
                strValue = If(value = 0, "Fast DVID", "Slow DVID")

            ' 0 means Off. Otherwise the voltage is 0.30625 V plus 6.25 mV per step, e.g. 16 gives
            ' 0.40625 V before rounding to three places.
            Case "gpu_main_vid_value_0", "gpu_main_vid_value_1", "gpu_main_vid_value_2", "gpu_main_vid_value_3", "gpu_main_vid_value_4", "gpu_main_vid_value_5", "gpu_main_vid_value_6", "gpu_main_vid_value_7"
                'addition for Pecos
                strValue = If(value = 0, "Off", Format(0.30625 + value * 0.00625, "0.000") & " V")

                '***************
            Case "gpu_second_vid_value_0", "gpu_second_vid_value_1"
                '0: VID value 0x00
                '245:  VID value 0xf5 = 2.453125v
                '246: VID value 0xf6
                '247: VID value 0xf7
                '248: (no offset) vid value 0xf8
                '249: value 0xf9
                '250: value 0xfa
                strValue = If(value > 247, "Off", Format((248 - value) * 0.00625, "0.000") & " V")
            Case "dis_sm_alert"
                'addition for Pecos
                strValue = If(value = 0, "Enable SM_ALERT", "Disable SM_ALERT")

            Case "i2c_take_addr_from_ext"
                '0 = NVM only
                '1 = NVM + Ext Resistor
                If value = "0" Then
                    strValue = "NVM only"
                Else
                    strValue = "NVM + Ext Resistor"
                End If

            Case "i2c_lock"
                '0 = i2c address is unlocked
                '1 = i2c address is locked
                strValue = If(value = 0, "Unlock i2c address", "Lock i2c address")

            ' Shows two hex digits after an "x" prefix: 5 gives "x05".
            Case "i2c_address"
                strValue = "x" & Hex(value).PadLeft(2, "0")

            Case "i2c_high_speed_mode"
                ' 00: Normal and fast mode (100 – 400 KHz)
                ' 01: HS mode enabled (1 MHz)
                strValue = If(value = 0, "Normal & fast mode (100 - 400 KHz)", "HS mode enabled (1 MHz)")

            Case "loop_1_pmbus_addr", "loop_2_pmbus_addr"
                'The second loop is in NVMBKUP1_PAGE2
                strValue = "x" & Hex(value).PadLeft(2, "0")

            Case "salert_polarity"
                '00 = open drain active low
                '01= open drain active high
                '10 = CMOS active low
                '11 = CMOS active high

                Select Case value
                    Case 0
                        strValue = "Open drain active low"
                    Case 1
                        strValue = "Open drain active high"
                    Case 2
                        strValue = "CMOS active high"
                    Case 3
                        strValue = "CMOS active low"
                    Case Else
                End Select

            Case "addr_16_mode"
                strValue = If(value = 0, "12 Bins", "16 Bins")

            Case "pmbus_mfr_id_byte1", "pmbus_mfr_id_byte2"
                ' The byte is shown as the character it encodes, e.g. 65 gives "A".
                strValue = Chr(value)

            Case "pec_mode"
                '00 = ACK transactions with or without PEC
                '01 = Only ACK transactions without PEC
                '10 = Only ACK transactions with PEC
                '11 = reserved
                Select Case value
                    Case 0
                        strValue = "ACK Transactions With or Without PEC"
                    Case 1
                        strValue = "Only ACK Transactions Without PEC"
                    Case 2
                        strValue = "Only ACK Transactions With PEC"
                    Case 3
                        strValue = "Reserved"
                    Case Else
                End Select

            ' No padding here, unlike the other addresses: 5 gives "x5".
            Case "loop_1_svid_local_addr", "loop_2_svid_local_addr"
                strValue = "x" & Hex(value)

            Case "address_lock"
                strValue = If(value = 0, "Unlock PMBus and SVID address registers", "Lock PMBus and SVID address registers")

            Case "pmbus_timeout_value"
                ' 0 disables the timeout. Otherwise it is 1.365 ms per step: 2 gives 2.73 ms.
                strValue = If(value = 0, "Disable timeout", (value * 1.365).ToString & " ms")

            Case "add_delay_to_i2c"
                strValue = If(value = 0, "Use normal 30ns hold time", "Select 300ns hold time")

            Case "ara_enabled"
                strValue = If(value = 0, "Disable ARA", "Enable ARA")

            Case "loop_1_vr_ready_0v", "loop_2_vr_ready_0v"
                strValue = If(value = 0, "Shutdown", "Stays ready")

            Case "auto_alert"
                strValue = If(value = 0, "Disable", "Enable")

            Case "early_clear_enable"
                strValue = If(value = 0, "Disable", "Enable")

            Case "loop_1_VoutMax", "loop_2_VoutMax"
                'addition for Haswell
                'Bit 0 to bit 3
                '0000=0V
                '0001=0.065V
                '0010=0.13V
                '0011=0.195V
                '0100=0.26V
                '0101=0.325V
                '0110=0.39V
                '0111=0.455V
                '1000=0.52V
                '1001=0.585V
                '1010=0.65V
                '1011=0.715V
                '1100=0.78V
                '1101=0.845V
                '1110=0.91V
                '1111=0.975V & above

                strValue = If(value = 0, "0 V", ((49 + value) * fStep).ToString & " V")

            Case "ps3_slow_clk_disable"
                'addition for Haswell
                strValue = If(value = 0, "Clock freq reduced", "Normal clock freq")

            Case "slow_end_dvid_enable"
                'addition for Haswell
                strValue = If(value = 0, "Disable slower rate", "Enable slower rate")

            Case "svid_power_state_read_mode"
                'addition for Haswell
                strValue = If(value = 0, "Read VR power state", "Read CPU power state")

            Case "svid_take_addr_from_ext"
                'addition for Haswell
                strValue = If(value = 0, "NVM only", "NVM + Ext offset")

            Case "v12_clear_register_enable"
                'addition for Haswell
                strValue = If(value = 0, "Disable", "Enable")

            Case "en_half_drv_pad_1"
                'addition for Haswell
                strValue = If(value = 0, "SVT driver uses half strength", "SVT driver uses full strength")

            Case "en_half_drv_pad_2"
                'addition for Haswell
                strValue = If(value = 0, "SVC driver uses half strength", "SVC driver uses full strength")

            Case "en_half_drv_pad_3"
                'addition for Haswell
                strValue = If(value = 0, "SVD driver uses half strength", "SVD driver uses full strength")

            Case "loop_1_lock_vid", "loop_2_lock_vid"
                'addition for Haswell
                strValue = If(value = 0, "Unlock SVID interface", "Lock SVID interface")

            Case "svid_bw"
                'addition for Haswell
                strValue = If(value = 0, "102 Hz", "879 Hz")

            Case "decay_alert_mode"
                'addition for Haswell
                strValue = If(value = 0, "Don't set alert", "Set the alert")

            Case "disable_ps_in_dvid"
                'addition for Haswell
                strValue = If(value = 0, "SetPS Allowed During DVID in VR12.5 Only." + vbNewLine + "Disabled in other VR Modes", "SetPS Disabled During DVID in all VR Modes.")

            Case "ps3_isense_shutdown_disable"
                'addition for Haswell
                strValue = If(value = 0, "Isense off during PS3", "Isense on during PS3")

            Case "second_enable_pin_select"
                'addition for Haswell
                strValue = If(value = 0, "Set VR12.X from NVM", "Set VR12.X from pin")

            Case "vr125_alert_on_startup"
                'addition for Haswell, need check for this
                strValue = If(value = 0, "Off", "On")

            Case "vr125_disable_second_loop"
                'addition for Haswell, need check for this
                strValue = If(value = 0, "Loop 2 Vout Enabled", "Loop 2 Vout Disabled")

            Case "vr125_loop_2_addr_active"
                'addition for Haswell, need check for this
                strValue = If(value = 0, "Loop 2 Address Inactive", "Loop 2 Address Active")

            Case "vr125_mode_nvm"
                'addition for Haswell, need check for this
                strValue = If(value = 0, "VR12 Mode", "VR12.5 Mode")

            Case "vr125_translate"
                'addition for Haswell, need check for this
                strValue = If(value = 0, "Take Vboot from Vboot Register", "Take Vboot from Translate Vboot")

            Case "alert_on_0v"
                'addition for Haswell
                strValue = If(value = 0, "Don't Set Alert# When Vout = 0V", "Set Alert# When Vout = 0V")

            Case "ps4_dvid_or_decay"
                'addition for Haswell
                strValue = If(value = 0, "DVID", "Decay")

            Case "ps4_enable"
                'addition for Haswell
                strValue = If(value = 0, "Disable", "Enable")

            Case "ps4_single_multi_out"
                'addition for Haswell
                strValue = If(value = 0, "Single", "Multi_out")

            Case "vr126_mode"
                'addition for Haswell
                strValue = If(value = 0, "V12.6 Disable", "V12.6 Enable")

            Case "loop_1_ll_reg"
                'addition for Haswell
                strValue = (value * 0.025).ToString & " mohm"

            ' Loop 2 steps in 0.05 mohm, twice loop 1's 0.025 mohm, so the same code reads double.
            ' Code 20 gives 1 mohm here and 0.5 mohm on loop 1.
            Case "loop_2_ll_reg"
                'addition for Haswell
                strValue = (value * 0.05).ToString & " mohm"

            Case "loop_1_ll_en", "loop_2_ll_en"
                'addition for Haswell
                strValue = If(value = 0, "Disable", "Enable")

            Case "loop_1_rll", "loop_2_rll"
                'addition for Haswell
                If value < 5 Then
                    ' Codes 0-4 use 15% steps starting at -100%: 0 gives -100% and 4 gives -40%.
                    strValue = (-100 + (value * 15)).ToString & "%"
                ElseIf value < 29 Then
                    ' Codes 5-28 use 5% steps starting at -60%. Code 5 gives -35%, continuing on
                    ' from -40%, and code 28 gives 80%.
                    strValue = (-60 + (value * 5)).ToString & "%"
                Else
                    ' Codes 29 and above are held at the 80% that code 28 reaches.
                    strValue = "80%"
                End If

            Case "loop_1_rll_override"
                'addition for Haswell, need check
                strValue = If(value = 0, "Disable loop 1 rll", "Enable loop 1 rll")

            Case "loop_2_rll_override"
                'addition for Haswell, need check
                strValue = If(value = 0, "Disable loop 2 rll", "Enable loop 2 rll")

            Case "loop_1_manual_ll_scale", "loop_2_manual_ll_scale"
                'addition for Haswell
                Select Case value
                    Case 0
                        strValue = "No change"
                    Case 1, 2
                        ' 20% cuts: 1 gives -20% and 2 gives -40%.
                        strValue = (-20 * value).ToString & "%"
                    Case 3
                        strValue = "Disable loadline"
                    Case Else
                End Select

            Case "loop_1_loadline_trim", "loop_2_loadline_trim"
                'addition for Haswell
                If value < 8 Then
                    ' Codes 0-7 are 5% steps, from 0 to 35%.
                    strValue = "Increase " & (value * 5).ToString & "%"
                Else
                    ' Codes 8-15 are read as 4-bit two's complement (value - 16), and the text
                    ' shows its magnitude: code 12 gives (16 - 12) * 5 = 20.
                    strValue = "Decrease " & ((16 - value) * 5).ToString & "%"
                End If

            Case "scale_speed"
                'addition for Haswell
                strValue = If(value = 0, "1.25 us", "10 us")

            Case "loop_1_manual_type", "loop_2_manual_type"
                'addition for Haswell
                strValue = If(value = 0, "Fixed voltage", "Fixed offset")

            Case "loop_1_manual_ps", "loop_2_manual_ps"
                'addition for Haswell
                strValue = "Override to PS" & value.ToString

            Case "loop_1_ps_override", "loop_2_ps_override"
                'addition for Haswell
                strValue = If(value = 0, "Disable manual PS", "Enable manual PS")

            Case "smb_del_skew"
                'addition for Haswell
                Select Case value
                    Case 0
                        strValue = "0.56 ns"
                    Case 1
                        strValue = "1.8 ns"
                    Case 2
                        strValue = "2.7 ns"
                    Case 3
                        strValue = "4.5 ns"
                    Case Else
                End Select

            Case "smb_filter_corner"
                'addition for Haswell
                'SMB_FILTER_CORNER     00 = .56 ns
                '                  01 = 1.8 ns
                '                  10 = 2.7 ns
                '                  11 = 4.5 ns
                Select Case value
                    Case 0
                        strValue = "0.56 ns"
                    Case 1
                        strValue = "1.8 ns"
                    Case 2
                        strValue = "2.7 ns"
                    Case 3
                        strValue = "4.5 ns"
                    Case Else
                End Select


            Case "smb_glitch_eater_del"
                'addition for Haswell
                Select Case value
                    Case 0
                        strValue = "1.2 ns"
                    Case 1
                        strValue = "2.4 ns"
                    Case 2
                        strValue = "3.3 ns"
                    Case 3
                        strValue = "5 ns"
                    Case Else
                End Select

            Case "smb_tco_delay_mode"
                'addition for Haswell
                strValue = If(value = 0, "Dout Pre-glitch Eater", "Dout Post-glitch Eater")

            Case "svid_del_skew"
                'addition for Haswell
                '00 = .56 ns
                '01 = 1.8 ns
                '10 = 2.7 ns
                '11 = 4.5 ns
                Select Case value
                    Case 0
                        strValue = "0.56 ns"
                    Case 1
                        strValue = "1.8 ns"
                    Case 2
                        strValue = "2.7 ns"
                    Case 3
                        strValue = "4.5 ns"
                    Case Else
                End Select

            Case "svid_filter_corner"
                'addition for Haswell
                '00 = .1 ns
                '01 = 1.4 ns
                '10 = 2.44 ns
                '11 = 4.5 ns
                Select Case value
                    Case 0
                        strValue = "0.1 ns"
                    Case 1
                        strValue = "1.4 ns"
                    Case 2
                        strValue = "2.44 ns"
                    Case 3
                        strValue = "4.5 ns"
                    Case Else
                End Select

            Case "svid_glitch_eater_del"
                'addition for Haswell
                '00 = 1.2 ns
                '01 = 2.4 ns
                '10 = 3.3 ns
                '11 = 5 ns

                Select Case value
                    Case 0
                        strValue = "1.2 ns"
                    Case 1
                        strValue = "2.4 ns"
                    Case 2
                        strValue = "3.3 ns"
                    Case 3
                        strValue = "5 ns"
                    Case Else
                End Select

            Case "svid_tco_delay_mode"
                'addition for Haswell
                strValue = If(value = 0, "Dout Pre-glitch Eater", "Dout Post-glitch Eater")

            Case "pwm_moving_avg_en"
                'common for manhattan
                strValue = If(value = 0, "Disable", "Enable")

            Case "pwm_vid_resolution"
                'common for manhattan
                strValue = If(value = 0, "5 mV", "10 mV")

            ' Fixed offset is 1/32 A per step, e.g. 16 gives 0.5 A. The per-phase offset below
            ' uses 1/128 A.
            Case "loop_1_iin_fixed_offset", "loop_2_iin_fixed_offset"
                'common for manhattan
                strValue = (value / 32).ToString & " A"

            Case "loop_1_iin_per_phase_offset", "loop_2_iin_per_phase_offset"
                'common for manhattan
                strValue = (value / 128).ToString & " A"

            Case "loop_1_temp_offset", "loop_2_temp_offset"
                'common for manhattan
                If value > 31 Then value = value - 64
                ' value has just been folded from 6-bit two's complement: 0-31 stay positive and
                ' 32-63 become -32 to -1. For example, 60 gives -4 °C.
                strValue = value.ToString & ChrW(&HB0) & "C"

            Case "loop_1_vid_offset", "loop_2_vid_offset"
                'common for manhattan

                If value > 7 Then value = value - 16
                strValue = ((value + 1) * fStep * 1000).ToString & " mV"

            Case "loop_1_vout_offset", "loop_2_vout_offset"
                'common for manhattan

                'The 8 bit 2 complement VOUT offset can be +/- 255mV
                ' Based on DC-Loop Adjust. Using the DACs (ADCTRADJ & 1tRADJ) to adjust the voltage error
                If value > 127 Then value = value - 256
                strValue = (value * fStep * 1000).ToString & " mV"

            Case "loop_1_hspb_enable", "loop_2_hspb_enable"
                'common for manhattan
                strValue = If(value = 0, "Disable", "Enable")

            ' 0 disables. Otherwise the delta is (value + 1) * 40 ns, so code 1 starts at 80 ns,
            ' not 40.
            Case "loop_1_hspb_delta", "loop_2_hspb_delta"
                'common for manhattan
                strValue = If(value = 0, "Disable HSPB", CType(value + 1, Double) * CType(40.ToString, Double) & " ns")

            ' 4 mV per step.
            Case "loop_1_hspb_hth", "loop_2_hspb_hth"
                'common for manhattan
                strValue = value * CType(4.ToString, Double) & " mV"

            ' 46.9 KHz per step: 10 gives 469 KHz.
            Case "loop_1_hspb_fth", "loop_2_hspb_fth"
                'common for manhattan
                strValue = (value * 46.9).ToString & " KHz"

            Case "loop_1_low_pbal_en", "loop_2_low_pbal_en"
                'common for manhattan
                strValue = If(value = 0, "Disable", "Enable")

            ' Gain = 1 / (1 - value/64) - 1, shown as a percentage: 0 gives 0.0%, 16 gives 33.3%
            ' and 32 gives 100.0%. It grows faster the higher the code.
            Case "ph1_gain", "ph2_gain", "ph3_gain", "ph4_gain", "ph5_gain", "ph6_gain", "ph7_gain", "ph8_gain"
                'common for manhattan
                strValue = Format((1 / (1 - (value / 64))) - 1, "#0.0%")

            ' 0.25 A per step: 8 gives 2 A.
            Case "loop_1_ni_thresh", "loop_2_ni_thresh"
                'common for manhattan
                strValue = (value * 0.25).ToString & " A"

            Case "bypass_pole2"
                'common for manhattan
                strValue = If(value = 0, "Not Bypass", "Bypass")

            Case "loop_1_phase1_thresh", "loop_2_phase1_thresh"
                'common for manhattan
                strValue = (value * 2).ToString & " A"

            Case "loop_1_auto_ps_mode", "loop_2_auto_ps_mode"
                'common for manhattan
                strValue = If(value = 0, "Disable", "Enable")

            Case "loop_1_de_x2", "loop_2_de_x2"
                'common for manhattan
                strValue = If(value = 0, "Normal On/Off time", "Double On/Off time")

            ' 3 mV per step.
            Case "loop_1_de_thresh", "loop_2_de_thresh"
                'common for manhattan
                strValue = (value * 3).ToString & " mV"

            Case "loop_1_de_pw", "loop_2_de_pw"
                'common for manhattan
                'Bit 4 to bit 0 represent NOn[1:0] and Non[1:0]
                value = value + 6
                iTemp2 = UtilityModule.Bin2Int(Int2Bin(value, 4).Substring(2, 2), False)
                iTemp = UtilityModule.Bin2Int(Int2Bin(value, 4).Substring(0, 2), False)
                ' Pulse width in ns = (4 + iTemp2) * 2^iTemp * 160 / 12, rounded to whole ns. The
                ' 160/12 factor carries the Vout = 1 V, Vin = 12 V assumption named in the result.
                ' For example, iTemp = 1 and iTemp2 = 2 give 6 * 2 * 160 / 12 = 160 ns.
                fTemp = System.Math.Round((4 + iTemp2) * 2 ^ (iTemp) * 160 / 12, 0)  'With assumption of Vo= 1 V and Vin= 12V
                strValue = fTemp.ToString & " ns" & vbCrLf & "Assuming Vout=1V, Vin=12V"

            Case "loop_1_phase2_delta", "loop_1_phase3_delta", "loop_1_phase4_delta", "loop_1_phase5_delta", "loop_1_phase6_delta", "loop_1_phase7_delta"
                'common for manhattan
                strValue = (value * 2).ToString & " A"

            Case "loop_1_p_active_register", "loop_2_p_active_register"
                ' The register holds the phase count minus one, so 0 gives 1 Phase.
                strValue = (value + 1).ToString & " Phases"

            Case "loop_1_p_active_min", "loop_2_p_active_min"
                strValue = If(value = 0, "1 Phase", "2 Phases")

            Case "loop_1_le_th", "loop_2_le_th"
                strValue = (value * 4).ToString & " mV"

            Case "loop_1_p_active_psi"
                strValue = If(value = 0, "1 Phase", "2 Phases")

            Case "loop_1_off_time_adj", "loop_2_off_time_adj"
                ' 60 ns per step.
                strValue = (value * 60).ToString & " ns"
            Case "low_power_on_disable"
                strValue = If(value = 0, "Disable", "Enable")

            ' A 20 ns floor plus 10 ns per step: 3 gives 50 ns. start_min_pulse_width below uses a
            ' 30 ns floor instead.
            Case "min_pulse_width"
                'addition for Kona (in NVMBKUP1_PAGE3)
                strValue = (20 + (10 * value)).ToString & " ns"

            Case "start_min_pulse_width"
                'addition for Kona (in NVMBKUP1_PAGE3)
                strValue = (30 + (10 * value)).ToString & " ns"

            Case "populated_check_nvm"
                'addition for Kona (in NVMBKUP1_PAGE3)
                strValue = If(value = 0, "Disable", "Enable")

            ' Each step takes 100/256 = 0.390625% off 100%: 0 gives 100%, 128 gives 50% and 255
            ' gives 0.39%.
            Case "loop_1_dutyc_adj", "loop_2_dutyc_adj"
                'addition for Kona (in NVMBKUP1_PAGE3)
                strValue = Format(100 - (value * 0.390625), "#0.##") & "%"

            Case "loop_1_force_off_time", "loop_2_force_off_time"
                'addition for Kona (in NVMBKUP1_PAGE3)
                strValue = If(value = 0, "Disable", "Enable")

            Case "loop_1_k_vref", "loop_2_k_vref"
                'addition for Kona (in NVMBKUP1_PAGE3)
                strValue = value.ToString

            Case "loop_1_phase_mult", "loop_2_phase_mult"
                'common for KONA
                Select Case value
                    ' Codes 0 and 2 both mean no multiplication.
                    Case 0, 2
                        strValue = "No multiplication"
                    Case 1
                        strValue = "Phase doubling"
                    Case Else
                End Select

            Case "loop_1_sw_period", "loop_2_sw_period"
                strValue = Format(SwitchingFrequency(value) / 1000, "###0.0") + " KHz"

            Case "loop_1_sw_period_skew"
                Select Case value
                    ' Codes 0 and 4 both mean no change. Codes 5-7 use the same offsets as 1-3
                    ' with about twice the divisor (64/128, 43/86, 32/64). The text shows the
                    ' scale formula in I, not a number.
                    Case 0, 4
                        strValue = "No change"
                    Case 1
                        strValue = "(1 + (I-20)/64"
                    Case 2
                        strValue = "(1 + (I-36)/43"
                    Case 3
                        strValue = "(1 + (I-52)/32"
                    Case 5
                        strValue = "(1 + (I-20)/128"
                    Case 6
                        strValue = "(1 + (I-36)/86"
                    Case 7
                        strValue = "(1 + (I-52)/64"
                    Case Else
                End Select

            Case "usr_sync_enable"
                strValue = If(value = 0, "Disable Sync", "Enable Sync")

            Case "read_protect_mode"
                Select Case value
                    Case 0
                        strValue = "Password"
                    Case 1
                        strValue = "Pin"
                    Case 2
                        strValue = "Pin and password"
                    Case 3
                        strValue = "Lock forever"
                    Case Else
                End Select

            Case "read_protect_section"
                'ReadProtectedSection
                Select Case value
                    Case 0
                        strValue = "No Protection"
                    Case 1
                        strValue = "Protect configuration"
                    Case 2
                        strValue = "Protect all but telemetry"
                    Case 3
                        strValue = "Protect all"
                    Case Else
                End Select
            ' Password bytes use a "0x" prefix and two digits, unlike the "x" prefix used for
            ' addresses.
            Case "usr_password_lsb"
                strValue = "0x" & Hex(value).PadLeft(2, "0")

            Case "usr_password_msb"
                strValue = "0x" & Hex(value).PadLeft(2, "0")

            Case "usr_try_password_lsb"
                strValue = "0x" & Hex(value).PadLeft(2, "0")

            Case "usr_try_password_msb"
                strValue = "0x" & Hex(value).PadLeft(2, "0")

            Case "write_protect_mode"
                Select Case value
                    Case 0
                        strValue = "Password"
                    Case 1
                        strValue = "Pin"
                    Case 2
                        strValue = "Pin and password"
                    Case 3
                        strValue = "Lock forever"
                    Case Else
                End Select

            Case "write_protect_section"
                Select Case value
                    Case 0
                        strValue = "No Protection"
                    Case 1
                        strValue = "Protect configuration"
                    Case 2
                        strValue = "Reserved"
                    Case 3
                        strValue = "Protect all"
                    Case Else
                End Select

            Case "write_protect_forever_override"
                strValue = If(value = 0, "Disable", "Enable")

            Case "delay_mode"
                strValue = If(value = 0, "Delay from loop ready", "Delay from Pad")

            Case "enable_delay_time"
                Select Case value
                    Case 0
                        strValue = "0 ms"
                    Case 1
                        strValue = "0.25 ms"
                    Case 2
                        strValue = "0.5 ms"
                    Case 3
                        strValue = "1 ms"
                    Case 4
                        strValue = "2.5 ms"
                    Case 5
                        strValue = "5 ms"
                    Case 6
                        strValue = "10 ms"
                    Case Else
                End Select

            Case "sequence_mode"
                Select Case value
                    Case 0
                        strValue = "Both loops start together"
                    Case 1
                        strValue = "Loop 2 follows loop 1"
                    Case 2
                        strValue = "Loop 1 follows loop 2"
                    Case 3
                        strValue = "Reserved"
                    Case Else
                End Select

            Case "current_sense_method"
                'common for KONA
                Select Case value
                    Case 0
                        strValue = "Inductor DCR"
                    Case 1
                        strValue = "IR3550 DCR"
                    Case 2
                        strValue = "Kineo RDSon"
                    Case 3
                        strValue = "Reserved"
                    Case Else
                End Select
            Case "loop_1_i_gain", "loop_2_i_gain"
                'common for Kona

                If value = 0 Then
                    strValue = "2"
                ElseIf value = 1 Then
                    strValue = "4"
                ElseIf value = 2 Then
                    strValue = "8"
                Else
                    ' Only codes 0-2 are defined gains (2, 4 and 8). Code 3 and above shows "Not
                    ' Valid".
                    strValue = "Not Valid"
                End If

            Case "pwm_en_ats"
                'addition for 35400 DC
                strValue = If(value = 0, "Tri-state Driver", "Active Driver")

                '*****

            Case "decay_delay"
                'addition for 35300 DL
                strValue = (value * 41.66).ToString & " ns"

            Case "decay_error_check_mode"
                strValue = If(value = 0, "From filter", "No filter")

            Case "application_mode"
                'common for KONA 35300DL
                strValue = If(value = 0, "CPU/nVidia", "MPOL/GPU")

            Case "briveria_mode"
                strValue = If(value = 0, "Disable", "Enable")

            Case "device_personalities"
                Select Case value
                    Case 0
                        strValue = "Intel"
                    Case 1
                        strValue = "AMD/GPU"
                    Case 2
                        strValue = "nVidia"
                    Case 3
                        strValue = "IBM"
                    Case Else
                End Select

            ' The field is a disable bit, so 0 leaves the clamp on and shows "Enable".
            ' comp_pwr_dn_disable reads the same way.
            Case "dig_reg_clamp_disable"
                'addition for KONA
                strValue = If(value = 0, "Enable", "Disable")

            Case "loop_1_pwm_en_ats", "loop_2_pwm_en_ats"
                'common for Kona 35400C/D
                strValue = If(value = 0, "Tri-state Driver", "Active Driver")
                '*******

            Case "loops_configuration"
                'common for Karoo 3R1P+1P
                strValue = Loop1Phase(value) & " + " & Loop2Phase(value)

            Case "chip_enable_polarity"
                'common for 35400dc and 35400DL
                strValue = If(value = 0, "Active high", "Active low")

            Case "disable_vr_shutdown_pin"
                'common for Karoo
                strValue = If(value = 0, "Activate VR Shutdown Pin", "Trisate VR Shutdown Pin")

            Case "denable_thresh"
                'common for Karoo
                strValue = If(value = 0, "VIL = 0.8V; VIH = 2.1V", "VIL = 0.35V; VIH = 0.7V")

            Case "gamer_pin_en"
                'common for Karoo
                strValue = If(value = 0, "Disable", "Enable")

            Case "en_inmode"
                'common for Karoo and present in NVM page defaults
                strValue = If(value = 0, "Disable", "Enable")

            Case "driver_off_psi"
                'common for Karoo and present in NVM page defaults
                strValue = If(value = 0, "Disable", "Enable")

            Case "psi_pin_mode"
                'common for Karoo
                Select Case value
                    Case 0
                        strValue = "psi is only in listen mode only"
                    Case 1
                        strValue = "pad 28 is in wp mode pad psi is in listen mode only"
                    Case 2
                        strValue = "pad 28 is in wp mode pad psi is in L1 mode"
                    Case 3
                        strValue = "both pads are in L1 mode"
                    Case 4
                        strValue = "pad 28 is in L2 mode pad psi is in L1 mode"
                    Case 5
                        strValue = "pad 28 is in L1 and L2 mode pad psi is in L1 mode"
                    Case 6
                        strValue = "pad 28 is in wp mode pad psi is in L2 mode"
                    Case 7
                        strValue = "pad 28 is in L1 mode pad psi is in L2 mode"
                    Case 8
                        strValue = "pad 28 is in wp mode pad psi is in L1 and L2 mode"
                    Case Else
                End Select
            Case "en_off_mode"
                'common for Karoo and present in NVM page defaults
                strValue = If(value = 0, "Disable", "Enable")

            Case "sm_alert_share_pad"
                'common for Karoo and present in NVM page defaults
                strValue = If(value = 0, "SM_ALERT has its own pad", "SM_ALERT shares pad with PSI and VINSEN2")

            Case "vin1_div_mode", "vin2_div_mode"
                'common for Karoo
                strValue = If(value = 0, "1/14; OVP threshold = 14.5V", "1/22; OVP threshold = 23.5V")

            Case "vr_hot_mode"
                'common for Karoo
                Select Case value
                    Case 0
                        strValue = "VR_Hot"
                    Case 1
                        strValue = "VR_Hot or Icritical"
                    Case 2
                        strValue = "VR_Hot or OCP"
                    Case 3
                        strValue = "Reserved"
                    Case Else
                End Select

            Case "enable_thresh"
                'common for Karoo and present in NVM page defaults
                strValue = If(value = 0, "Choose TTL level", "Choose VTT level")

            Case "second_enable_from_pin"
                'common for Karoo and present in NVM page defaults
                strValue = If(value = 0, "Disable second EN pin", "Enable second EN pin")

            ' Indexes telemetryBW directly. Codes 0-7 map to its eight entries, and a code outside
            ' 0-7 throws IndexOutOfRangeException instead of returning text.
            Case "telemetry_bw"
                'common for Karoo and present in NVM page defaults
                strValue = telemetryBW(value)

            Case "loop_1_tsense_method", "loop_2_tsense_method"
                'common for Karoo, Germain and present in NVM page defaults
                Select Case value
                    Case 0
                        strValue = "NTC"
                    Case 1
                        strValue = "Reserved"
                    Case 2
                        strValue = "IR3555"
                    Case 3
                        strValue = "Reserved"
                    Case Else
                End Select

            Case "second_tsen_en_reg"
                'common for Karoo, Germain and present in NVM page defaults
                strValue = If(value = 0, "Disable", "Enable")

            ' Computes 1 - value/256: 0 gives 1 and 32 gives 0.875.
            Case "tsense_gain_adjust"
                'common for Karoo, Germain and present in NVM page defaults
                ' Gain adjust VTsense_gain = (256 - n)/256,
                ' where n= 8 bit twos complement number
                ' Simple/Common method: ntc_gain_adjust = 1 - Reg_value/256
                strValue = (1 - (value / 256)).ToString

            Case "vmax_lock"
                strValue = If(value = 0, "Unlock Vmax register", "Lock Vmax register")

            Case "enable_pin_vboot"
                'addition for Banff
                strValue = If(value = 0, "Disable", "Enable")

            Case "vboot_trans_enable"
                'addition for Banff
                strValue = If(value = 0, "Disable", "Enable")

            Case "enable_vboot_100u"
                'addition for Banff
                strValue = If(value = 0, "Disable", "Enable")

            Case "vgd_en_ats"
                'common for Banff
                strValue = If(value = 0, "Disable Active Trilevel Drivers", "Enable Active Trilevel Drivers")

            Case "vgd_invert"
                'common for Banff
                strValue = If(value = 0, "Normal Pulses", "Inverted Pulses")

            ' 1/32 ohm per step: 16 gives 0.5 Ω.
            Case "r_vgd"
                'common for Banff
                strValue = (value / 32).ToString & " Ω"

            ' 0 turns VGD off. Otherwise it is 4 V plus 0.5 V per step: 3 gives 5.5 V.
            Case "vgd_min"
                'common for Banff
                strValue = If(value = 0, "VGD Off", (4 + (value / 2)).ToString & " V")

            Case "clear_gamer_with_0_v_enable"
                'common for 35400DC and NVM page defaults
                strValue = If(value = 0, "Disable", "Enable")

            Case "dont_stop_dac"
                'common for 35400DC and NVM page defaults
                strValue = If(value = 0, "Enable DAC Stop", "Prevent DAC Stop")

            Case "dvid_alert_mode"
                'common for 35400DC and NVM page defaults
                strValue = If(value = 0, "Disable", "Enable")

            ' 0.08334 us per step, about 12 steps per us: 12 gives 1.00008 us.
            Case "timeout_value"
                'common for 35400DC and NVM page defaults
                strValue = (value * 0.08334).ToString & " us"

            Case "tsense_sel"
                'common for 35400DC and NVM page defaults
                strValue = If(value = 0, "Thermistor", "Diode/PNP")

            Case "vin_div_mode"
                'common for 35400DC and NVM page defaults
                strValue = If(value = 0, "1/14", "1/22")

            Case "comp_pwr_dn_disable"
                'common for 35400DC and NVM page defaults
                strValue = If(value = 0, "Enable", "Disable")

            ' Indexes ChargingPumpOscFrequency directly. Codes 6 and 7 read "Not Valid", and codes
            ' above 7 throw IndexOutOfRangeException.
            Case "dither_clock_rate"
                'common for 35400DC and NVM page defaults

                strValue = ChargingPumpOscFrequency(value)

            Case "dither_enable"
                'common for 35400DC and NVM page defaults
                strValue = If(value = 0, "Disable", "Enable")

            ' Stored as the cycle count minus one, so 0 gives 1cycles. low_size below is read the
            ' same way.
            Case "high_size"
                'common for 35400DC and NVM page defaults
                strValue = (value + 1).ToString & "cycles"

            Case "low_size"
                'common for 35400DC and NVM page defaults
                strValue = (value + 1).ToString & "cycles"

            Case "product_id"
                'common for 35400DC and NVM page defaults
                'More device supported added here 10/08/09
                Select Case value
                    Case 70
                        strValue = "ASP1257"
                    Case 71
                        strValue = "IR3580"
                    Case 72
                        strValue = "IR3581"
                    Case 73
                        strValue = "IR3592"
                    Case 74
                        strValue = "IR3584"
                    Case 75
                        strValue = "IR3594"
                    Case Else
                        ' Only this Select has a Case Else that assigns. An unlisted product code
                        ' shows a generic placeholder instead of Nothing.
                        strValue = "IRxxxx"
                End Select

            Case "silicon_ver"
                'common for 35400DC and NVM page defaults
                strValue = value.ToString

        End Select

        ' Returns Nothing when no branch assigned strValue, and the decoded text otherwise.
        Return strValue

    End Function
End Module
