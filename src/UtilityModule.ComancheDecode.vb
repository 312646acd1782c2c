' Turns one raw register field of a Comanche device into display text. The caller passes the
' field's command name and its integer value, and a single large Select Case picks the decoding
' for that name. Before dispatch the function reads the device personality, application mode,
' VR12.5 mode and SVI2 mode from checkRegMap, and it picks the voltage step from the selected
' device's mode; many voltage cases share that step. Some cases decode only their own value, while
' others pull further registers from the same map, such as slew rates, phase thresholds, current
' scale and Vboot. A name that no case matches, or a value outside a case's listed codes, leaves
' the function without a Return, so it yields Nothing.
Imports System.Runtime.InteropServices
Imports System.Threading
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Numerics

Partial Module UtilityModule

    ''' <summary>
    ''' Turns one field value into text. checkRegMap must hold the current register image, because
    ''' several cases read other fields from it through GetRegisterValue.
    ''' Device(SelectedDeviceIndex) must point at a valid entry, because its DeviceMode and
    ''' PartNumber steer the voltage step and some cases. value is ByVal, as VB.NET parameters are
    ''' by default, so the cases that re-centre or rescale it in place do not change the caller's
    ''' variable. A VB function that ends without Return yields Nothing for a String result.
    ''' </summary>
    Private Function DecodeRegisterValueComanche(ByVal family As String, ByVal command As String, value As Integer, ByVal checkRegMap As String()) As String

        Dim comancheLoopsConfigurationMapLoop1 = New String() {
            "8+0",
            "7+0",
            "6+0",
            "5+0",
            "4+0",
            "3+0",
            "2+0",
            "1+0",
            "7+1",
            "6+1",
            "5+1",
            "4+1",
            "3+1",
            "2+1",
            "1+1",
            "6+2",
            "5+2",
            "4+2",
            "3+2",
            "2+2",
            "1+2",
            "Not Valid",
            "Not Valid",
            "Not Valid",
            "Not Valid",
            "Not Valid",
            "Not Valid",
            "Not Valid",
            "Not Valid",
            "Not Valid",
            "Not Valid",
            "Not Valid"}

        ' Table for uvp_thresh. The field value is used directly as the index, so only codes 0 to
        ' 7 map to an entry, and any larger code raises an index-out-of-range exception.
        Dim comancheVr125Voltages As String() = {"150 mV", "200 mV", "250 mV", "325 mV", "350 mV", "375 mV", "400 mV", "500 mV"}
        ' Table for ovp_thresh, indexed the same way as the UVP table with codes 0 to 7. It
        ' currently holds the same eight voltages.
        Dim comancheVr137Voltages As String() = {"150 mV", "200 mV", "250 mV", "325 mV", "350 mV", "375 mV", "400 mV", "500 mV"}
        Dim comancheVr125kdValues As String() = {"25%", "50%", "75%", "100%"}
        Dim comancheKeepAlivePeriod As String() = {"0.1 ns", "1.4 ns", "2.44 ns", "4.5 ns"}
        Dim comancheKeepAliveFrequency As String() = {"1591.5 MHz", "113.7 MHz", "65.4 MHz", "35.4 MHz"}
        Dim comancheLoadlineBins As String() = {"100%", "102%", "104%", "106%", "100%", "98%", "96%", "94%"}
        Dim comancheKeepAlivePulseWidth As String() = {"1.2 ns", "2.4 ns", "3.3 ns", "5 ns"}
        Dim comancheDvidDeadbandSkew As String() = {"0 ns", "1.24 ns", "2.14 ns", "3.94 ns"}
        ' Table for dither_clock_rate. Each code from 0 to 5 halves the frequency, starting at 48
        ' MHz, and codes 6 and 7 read Not Valid.
        Dim comancheTelemetryFiFrequency As String() = {"48MHz", "24MHz", "12MHz", "6MHz", "3MHz", "1.5MHz", "Not Valid", "Not Valid"}
        ' Used by i2c_address only when the field is 0. It is indexed by the LOCAL_PMBUS_ADDR
        ' register, so that register must hold 0 to 15: 0 gives 0x28 and 15 gives 0x37.
        Dim comanchei2cAddress As String() = {"0x28", "0x29", "0x2A", "0x2B", "0x2C", "0x2D", "0x2E", "0x2F", "0x30", "0x31", "0x32", "0x33", "0x34", "0x35", "0x36", "0x37"}
        ' Two-entry table for telemetry_bw, so that field must be 0 or 1.
        Dim vr125cswDigit1bit0 As String() = {"3.2 Hz", "52 Hz"}

        'Voltage translation variable
        Dim vout_scale_loop_1 As Single

        ' These four register reads run on every call, whatever the command. Only the
        ' loop_1/loop_2_vboot, loop_1/loop_2_vmax, svi2_mode and voltage-scale logic below depend
        ' on them.
        Dim loop1DevPers As Integer = GetRegisterValue(checkRegMap, ComancheRegisterList.Comanche.DEVICE_PERSONALITIES)
        Dim loop1AppMode As Integer = GetRegisterValue(checkRegMap, ComancheRegisterList.Comanche.APPLICATION_MODE)
        ' 1 selects VR12.5 mode. Outside AMD and GPU device modes this doubles the voltage step to
        ' 10 mV, and it also moves the Vboot base from 0.25 V to 0.5 V in the Vboot cases.
        Dim vr125Mode As Integer = GetRegisterValue(checkRegMap, ComancheRegisterList.Comanche.VR125_MODE_NVM)
        ' Read only by the Vboot decode. There, when the application mode is 0, a value of 1
        ' selects the finer 6.25 mV SVI2 table over the 12.5 mV SVI1 table.
        Dim svi2Mode As Integer = GetRegisterValue(checkRegMap, ComancheRegisterList.Comanche.SVI2_MODE)

        'Compute voltage translation variable
        If ((Device(SelectedDeviceIndex).DeviceMode = "AMD") Or (Device(SelectedDeviceIndex).DeviceMode = "GPU")) Then
            ' AMD and GPU device modes use a fixed 6.25 mV step, whatever vr125Mode says.
            vout_scale_loop_1 = 0.00625
        Else
            ' Intel-style default of 5 mV per step. For example, a VoutMax code of 51 decodes as
            ' (49 + 51) × 0.005 = 0.5 V.
            vout_scale_loop_1 = 0.005
            ' In VR12.5 mode the same code 51 decodes as 100 × 0.01 = 1.0 V.
            If (vr125Mode = 1) Then vout_scale_loop_1 = 0.01
        End If

        ' Dispatch is by exact command-name match. Many single-bit flags follow one pattern: 0
        ' returns the first text, and any non-zero value returns the second, so stray higher bits
        ' are never rejected.
        Select Case command
            Case "amd_cmd_mode"
                If (value = 0) Then
                    Return ("Disable")
                End If
                Return ("Enable")
            Case "ack_support"
                If (value = 0) Then
                    Return ("Not support")
                End If
                Return ("Support")
            Case "enab_svi_c_d_pullup"
                If (value = 0) Then
                    Return ("Disable")
                End If
                Return ("Enable")
            Case "enab_svi_t_pullup"
                If (value = 0) Then
                    Return ("Disable")
                End If
                Return ("Enable")
            ' Only codes 0 to 2 are named. Code 3 falls through with no Return, so the function
            ' yields Nothing.
            Case "loop_1_amd_address", "loop_2_amd_address"
                Select Case value
                    Case 0
                        Return ("VDD0")
                    Case 1
                        Return ("NB")
                    Case 2
                        Return ("VDD1")
                End Select
            Case "amd_not_p2p_mode"
                Return ("")
            Case "interface_mode"
                If (value = 0) Then
                    Return ("CMOS")
                End If
                Return ("Open Drain")
            Case "loop_1_d_boost", "loop_2_d_boost"
                If (value = 0) Then
                    Return ("")
                End If
                Return ("")
            Case "loop_1_p_boost", "loop_2_p_boost"
                Return ("")
            Case "loop_1_fc_slope_th", "loop_2_fc_slope_th"
                ' Each step is 12 mV/us, so a value of 5 reads 60mV/us.
                Return (value * 12).ToString & "mV/us"
            Case "loop_1_v_lift", "loop_2_v_lift"
                ' Each step is 2 mV, so a value of 10 reads 20 mV.
                Return (2 * value).ToString & " mV"
            Case "loop_1_diode_brake", "loop_2_diode_brake"
                If (value = 0) Then
                    Return ("Disable Diode Braking During Load Release")
                End If
                Return ("Enable Diode Braking During Load Release")
            Case "loop_1_db_duration", "loop_2_db_duration"
                ' The field is turned into nanoseconds as 625 ns plus 667 ns per step. Results
                ' above 1000 ns are shown in microseconds with three decimals: code 0 gives 625
                ' ns, and code 1 gives 1292 ns, shown as 1.292 us.
                value = 625 + value * 667
                If (value > 1000) Then
                    Return (Format(value / 1000, "0.000").ToString & " us")
                End If
                Return (value.ToString & " ns")
            ' 0 is reserved to mean disabled. Otherwise each step is 4 mV, so 3 reads 12mV.
            Case "loop_1_err_lth", "loop_2_err_lth"
                If (value = 0) Then
                    Return ("Disable")
                End If
                Return (value * 4).ToString & "mV"
            Case "loop_1_fc_shape", "loop_2_fc_shape"
                ' Each step is 3 percent, so a value of 10 reads 30%.
                Return (value * 3).ToString & "%"
            Case "loop_1_fc_hth", "loop_2_fc_hth"
                Return (value * 4).ToString & "mV"
            Case "loop_1_fc_d", "loop_2_fc_d"
                Return (value * 8).ToString
            Case "loop_1_fc_p", "loop_2_fc_p"
                If (value = 0) Then
                    Return ("ATA disabled")
                End If
                ' Each non-zero step is 0.25, with two decimals, so a value of 3 reads 0.75.
                Return (Format(value * 0.25, "0.00"))
            Case "trunc_en"
                If (value = 0) Then
                    Return ("Disable")
                End If
                Return ("Enable")
            Case "alert_on_slew_rate_mode"
                If (value = 0) Then
                    Return ("Set alert according to DAC")
                End If
                Return ("Set alert according to slew rate")
            Case "always_decay_down"
                If (value = 0) Then
                    Return ("Do not automatically decay")
                End If
                Return ("Automatically decay")
            Case "dvid_dalert_mode"
                If (value = 0) Then
                    Return ("Disable")
                End If
                Return ("Enable alert on DAC reaches target voltage")
            Case "loop_1_dvid_bb_delay", "loop_2_dvid_bb_delay"
                ' Converts the code to a time with ((value + 1) × 64 + 63) / 96 microseconds. Code
                ' 0 gives 127 / 96 = 1.323 us, and code 2 gives 255 / 96 = 2.656 us.
                Return (Format((((value + 1) * 64 + 63) / 96), "0.000").ToString & " us")
            Case "loop_1_c", "loop_2_c"
                ' The loop_1_c/loop_2_c, loop_1_c_down and loop_1_c_up fields all count in 50 uF
                ' steps. Only loop_1_c/loop_2_c adds the Load Capacitance prefix.
                Return ("Load Capacitance: " & (value * 50).ToString & " uF")
            Case "loop_1_c_down"
                Return ((value * 50).ToString & " uF")
            Case "loop_1_c_up"
                Return ((value * 50).ToString & " uF")
            Case "loop_1_ll_bw", "loop_2_ll_bw"
                Dim clsm As Integer
                Dim sm As Integer
                ' Splits the 4-digit binary text of value into two 2-digit parts. The first two
                ' characters give clsm and the last two give sm; written most-significant first,
                ' code 9 (1001) gives clsm 2 and sm 1.
                clsm = Bin2Int(Int2Bin(value, 4).Substring(0, 2), False)
                sm = Bin2Int(Int2Bin(value, 4).Substring(2, 2), False)
                Dim k_cl As Single
                ' The gain is a small mantissa (4 to 7) scaled by a power of two. For code 9 this
                ' gives 5 × 2^(2 − 9) = 0.0390625.
                k_cl = (4 + sm) * (2 ^ (clsm - 9))
                ' Turns the gain into a bandwidth with the same 48000-based expression used for
                ' kpole1. For k = 0.0390625 the square root is about 1.960, so 1875 / (π × 1.960)
                ' ≈ 304.48 KHz.
                Return (Format(((k_cl * 48000) / (Math.PI * (4 - 4 * k_cl - k_cl ^ 2) ^ 0.5)), "##00.00") & " KHz")
            Case "loop_1_dvid_delay", "loop_2_dvid_delay"
                ' The delay is (value + 1) × 1.33 us, so code 2 reads about 3.99 us. The raw
                ' Double is printed without rounding.
                Return (((value + 1) * 1.33).ToString & " us")
            Case "loop_1_sr_fast", "loop_2_sr_fast"
                ' The code-to-rate table lives in FastSlewRate. Passing the name Comanche picks
                ' this device's table there.
                Return ((FastSlewRate("Comanche", value)).ToString & " mV/us")
            Case "loop_1_sr_slow", "loop_2_sr_slow"
                Dim srFast As Integer
                ' The slow rate is stored as a divider of the same loop's fast rate, so the
                ' matching LOOP_n_SR_FAST register is read from checkRegMap rather than taken from
                ' the caller.
                If (command = "loop_1_sr_slow") Then
                    srFast = GetRegisterValue(checkRegMap, ComancheRegisterList.Comanche.LOOP_1_SR_FAST)
                Else
                    srFast = GetRegisterValue(checkRegMap, ComancheRegisterList.Comanche.LOOP_2_SR_FAST)
                End If

                ' Divides the fast rate by 2^(value + 1). Code 0 halves it and code 2 divides it
                ' by 8, so a 40 mV/us fast rate with code 2 reads 5.00 mV/us.
                Return (Format(FastSlewRate("Comanche", srFast) / (2 ^ (value + 1)), "#0.00") & " mV/us")
            Case "reduce_dvid_speed"
                If (value = 0) Then
                    Return ("Speed as programmed")
                End If
                ' Reports the divider as a power of two, so code 2 reads "Reduce slew rate to
                ' 1/4".
                Return ("Reduce slew rate to 1/" & (2 ^ value).ToString)
            Case "vid_decay_mode"
                If (value = 0) Then
                    Return ("PS2 Only")
                End If
                Return ("PS1 and PS2")
            Case "v3_low_en"
                If (value = 0) Then
                    Return ("Disable")
                End If
                Return ("Enable")
            Case "cfp_en"
                If (value = 0) Then
                    Return ("Disable")
                End If
                Return ("Enable")
            Case "driver_fault_en"
                If (value = 0) Then
                    Return ("Disable")
                End If
                Return ("Enable")
            Case "current_limiting_en"
                If (value = 0) Then
                    Return ("Disable")
                End If
                Return ("Enable")
            Case "delay_ocp"
                If (value = 0) Then
                    Return ("Disable")
                End If
                Return ("Enable")
            Case "loop_1_ocp_thr", "loop_2_ocp_thr"
                ' Each step is 2 A, so a value of 30 reads 60 A.
                Return ((value * 2).ToString & " A")
            Case "loop_1_icc_max", "loop_2_icc_max"
                ' Codes below 10 give a warning text instead of a current. Other codes map
                ' one-to-one to amperes.
                If (value < 10) Then
                    Return ("Minimum valid value is 10.")
                End If
                Return (value.ToString & " A")
            Case "loop_1_slow_iph_max", "loop_2_slow_iph_max"
                Return ((value * 2).ToString & " A")
            Case "oc_en"
                If (value = 0) Then
                    Return ("Disable")
                End If
                Return ("enable")
            Case "individual_mode"
                If (value = 0) Then
                    Return ("Both loops react")
                End If
                Return ("Only the faulted loop reacts")
            Case "ocp_mode"
                ' Only codes 0 to 3 are listed. Any other value yields Nothing.
                Select Case value
                    Case 0
                        Return ("Shutdown Immediately")
                    Case 1
                        Return ("Shutdown After 7 Tries")
                    Case 2
                        Return ("Continuous Hiccup")
                    Case 3
                        Return ("shutdown after 2 tries at startup/shutdown immediately during operation")
                End Select
            Case "pi_fault_en"
                Select Case value
                    Case 0
                        Return ("Disable phase current fault")
                    Case 1
                        Return ("Shutdown the faulted loop")
                    Case 2
                        Return ("Shutdown the loop")
                    Case 3
                        Return ("Shutdown the loop")
                End Select
            Case "otp_en"
                If (value = 0) Then
                    Return ("Disable")
                End If
                Return ("Enable")
            Case "temp_max"
                Return ((64 + value).ToString & " " & ChrW(CInt("&HB0")) & "C") 'degree C
            Case "otp_thresh"
                Dim LoopTempMax As Integer = GetRegisterValue(checkRegMap, ComancheRegisterList.Comanche.TEMP_MAX)
                ' The OTP threshold is an offset on top of TEMP_MAX, read from checkRegMap. With
                ' TEMP_MAX 36 and this field at 10, the text reads 64 + 36 + 10 = 110 followed by
                ' the degree sign and C.
                Return ((64 + LoopTempMax + value).ToString & " " & ChrW(CInt("&HB0")) & "C") 'degree C
            Case "loop_1_c_comp_ovp_en", "loop_2_c_comp_ovp_en"
                If (value = 0) Then
                    Return ("Use ADC for OVP 248mV")
                End If
                Return ("Use the common comparator")
            Case "en_ovp_on_disable"
                If (value = 0) Then
                    Return ("OVP disabled on EN low")
                End If
                Return ("OVP enabled on EN low")
            Case "fix_ovp_thresh"
                ' Codes 0 and 2 both decode to 1.275 V.
                Select Case value
                    Case 0, 2
                        Return ("1.275V")
                    Case 1
                        Return ("1.2V")
                    Case 3
                        Return ("1.35V")
                End Select
            Case "vcpu_high_release_en"
                If (value = 0) Then
                    Return ("Disable")
                End If
                Return ("Enable")
            Case "ovp_thresh"
                ' Relies on the field fitting the 8-entry table, so it must be 0 to 7.
                Return (comancheVr137Voltages(value))
            Case "vcpu_high_en"
                If (value = 0) Then
                    Return ("Disable")
                End If
                Return ("Enable")
            Case "disable_vcpu_high_with_no_vin"
                If (value = 0) Then
                    Return ("Enable Vcpu high all the time")
                End If
                Return ("Disable Vcpu high when input voltage is not present")
            Case "loop_1_c_comp_uvp_en", "loop_2_c_comp_uvp_en"
                If (value = 0) Then
                    Return ("Use ADC for UVP 248mV")
                End If
                Return ("Use the common comparator")
            Case "disable_vcpu_low_on_start_up"
                If (value = 0) Then
                    Return ("Enable Vcpu low on startup")
                End If
                Return ("Disable Vcpu low on startup")
            Case "avp_en_4uvp_loop_1", "avp_en_4uvp_loop_2"
                If (value = 0) Then
                    Return ("Loadline is factored in to UVP comparison")
                End If
                Return ("Loadline is not factored in to UVP comparison")
            Case "vcpu_low_en"
                If (value = 0) Then
                    Return ("Disable")
                End If
                Return ("Enable")
            Case "uvp_thresh"
                ' Same range rule as ovp_thresh: the value must be 0 to 7.
                Return (comancheVr125Voltages(value))
            Case "vaux_en"
                If (value = 0) Then
                    Return ("Disable")
                End If
                Return ("Enable")
            Case "vin2_en"
                If (value = 0) Then
                    Return ("Disable")
                End If
                Return ("Enable")
            Case "v12_uv_hth"
                ' Each step is 1/16 V, so a value of 176 reads 11.0000 V. The high and low
                ' thresholds share this scale.
                Return (Format(value / 16, "0.0000 V"))
            Case "v12_uv_lth"
                Return (Format(value / 16, "0.0000 V"))
            Case "salert_palarity"
                Select Case value
                    Case 0
                        Return ("Open drain active low")
                    Case 1
                        Return ("Open drain active high")
                    Case 2
                        Return ("CMOS active low")
                    Case 3
                        Return ("CMOS active high")
                End Select
            Case "loop_1_v_lift_err_th", "loop_2_v_lift_err_th"
                Return ((value * 4).ToString & " mV")
            Case "ovp_uvp_delay"
                If (value = 0) Then
                    Return ("Disable")
                End If
                Return ("Enable")
            Case "disable_vcpu_high_with_no_v12"
                If (value = 0) Then
                    Return ("Enable Vcpu High all the time")
                End If
                Return ("Disable Vcpu High when 12V is off")
            Case "v12_high_en"
                If (value = 0) Then
                    Return ("Disable")
                End If
                Return ("Enable")
            Case "v12_low_en"
                If (value = 0) Then
                    Return ("Disable")
                End If
                Return ("Enable")
            Case "dont_restart_gamer_on_0_v"
                If (value = 0) Then
                    Return ("")
                End If
                Return ("")
            Case "loop_1_config_chip_enable"
                If (value = 0) Then
                    Return ("")
                End If
                Return ("")
            Case "gpr_1", "gpr_2"
                ' Hex with at least two digits after an x prefix, so 10 reads x0A. Values above
                ' 255 simply show more digits.
                Return ("x" & Hex(value).PadLeft(2, "0"c))
            Case "loop_1_gpu_start_dvid", "loop_2_gpu_start_dvid"
                ' Reads DEVICE_PERSONALITIES and APPLICATION_MODE again from checkRegMap, which
                ' are the same registers held in loop1DevPers and loop1AppMode. Both must be 1,
                ' otherwise the fixed "Not valid for this device mode" text comes back whatever
                ' value holds. The same gate guards the GPU DVID speed, the main and second VID
                ' fields, and vboot_trans_enable.
                If (GetRegisterValue(checkRegMap, ComancheRegisterList.Comanche.DEVICE_PERSONALITIES) = 1 And GetRegisterValue(checkRegMap, ComancheRegisterList.Comanche.APPLICATION_MODE) = 1) Then
                    If (value = 0) Then
                        Return ("Go to Vboot")
                    Else
                        Return ("Enable GPU Mode")
                    End If
                Else
                    Return ("Not valid for this device mode")
                End If
            Case "gpu_loop_1_dvid_speed", "gpu_loop_2_dvid_speed"
                If (GetRegisterValue(checkRegMap, ComancheRegisterList.Comanche.DEVICE_PERSONALITIES) = 1 And GetRegisterValue(checkRegMap, ComancheRegisterList.Comanche.APPLICATION_MODE) = 1) Then
                    If (value = 0) Then
                        Return ("Fast DVID")
                    Else
                        Return ("Slow DVID")
                    End If
                Else
                    Return ("Not valid for this device mode")
                End If
            Case "gpu_main_vid_value_0", "gpu_main_vid_value_1", "gpu_main_vid_value_2", "gpu_main_vid_value_3"
                If (GetRegisterValue(checkRegMap, ComancheRegisterList.Comanche.DEVICE_PERSONALITIES) = 1 And GetRegisterValue(checkRegMap, ComancheRegisterList.Comanche.APPLICATION_MODE) = 1) Then
                    If (value = 0) Then
                        Return ("Off")
                    Else
                        ' The main VID rises in 6.25 mV steps from 0.30625 V, with 0 meaning Off.
                        ' Code 111 gives 0.30625 + 0.69375 = 1.000 V.
                        Return (Format(0.30625 + value * 0.00625, "0.000") & " V")
                    End If
                Else
                    Return ("Not valid for this device mode")
                End If
            Case "gpu_second_vid_value_0", "gpu_second_vid_value_1"
                If (GetRegisterValue(checkRegMap, ComancheRegisterList.Comanche.DEVICE_PERSONALITIES) = 1 And GetRegisterValue(checkRegMap, ComancheRegisterList.Comanche.APPLICATION_MODE) = 1) Then
                    ' The second VID counts downward: (248 − value) × 6.25 mV. Code 0 gives 1.550
                    ' V and code 88 gives 1.000 V, and codes 248 and above read Off.
                    If (value > 247) Then
                        Return ("Off")
                    Else
                        Return (Format((248 - value) * 0.00625, "0.000") & " V")
                    End If
                Else
                    Return ("Not valid for this device mode")
                End If
            Case "dis_sm_alert"
                If (value = 0) Then
                    Return ("Enable SM_ALERT")
                End If
                Return ("Disable SM_ALERT")
            Case "i2c_take_addr_from_ext"
                If (value = "0") Then
                    Return ("NVM only")
                End If
                Return ("NVM + Ext Resistor")
            Case "i2c_enable"
                If (value = 0) Then
                    Return ("Disable I2C Interface")
                End If
                Return ("Enable I2C Interface")
            Case "i2c_lock"
                If (value = 0) Then
                    Return ("Unlock I2C address")
                End If
                Return ("Lock I2C address")
            Case "i2c_address"
                ' A zero address means the address comes from the 16-entry table, indexed by
                ' LOCAL_PMBUS_ADDR.
                If (value = 0) Then
                    Return (comanchei2cAddress(GetRegisterValue(checkRegMap, ComancheRegisterList.Comanche.LOCAL_PMBUS_ADDR)))
                End If
                ' A non-zero value is shown directly as two-digit hex, so 5 reads 0x05 and 90
                ' reads 0x5A.
                Return ("0x" & Hex(value).PadLeft(2, "0"c))
            Case "i2c_high_speed_mode"
                If (value = 0) Then
                    Return ("Normal & fast mode (100 - 400 KHz)")
                End If
                Return ("HS mode enabled (1 MHz)")
            Case "local_pmbus_addr"
                Select Case value
                    Case 0 To 7
                        ' Addition binds tighter than &, so the decimal sum is appended to the
                        ' text "0x". Codes 0 to 7 read 0x40 to 0x47, and codes 8 to 15 read 0x70
                        ' to 0x77; any other code yields Nothing.
                        Return ("0x" & 40 + value)
                    Case 8 To 15
                        Return ("0x" & 70 + (value - 8))
                End Select
            Case "salert_polarity"
                Select Case value
                    Case 0
                        Return ("Open drain active low")
                    Case 1
                        Return ("Open drain active high")
                    Case 2
                        Return ("CMOS active high")
                    Case 3
                        Return ("CMOS active low")
                End Select
            Case "addr_16_mode"
                If (value = 0) Then
                    Return ("12 Bins")
                End If
                Return ("16 Bins")
            Case "pmbus_mfr_id_byte1", "pmbus_mfr_id_byte2"
                ' Each manufacturer-ID byte is shown as the character with that code, so 65 reads
                ' A.
                Return (Chr(value))
            Case "pec_mode"
                Select Case value
                    Case 0
                        Return ("ACK Transactions With or Without PEC")
                    Case 1
                        Return ("Only ACK Transactions Without PEC")
                    Case 2
                        Return ("Only ACK Transactions With PEC")
                    Case 3
                        Return ("Reserved")
                End Select
            Case "loop_1_svid_local_addr", "loop_2_svid_local_addr"
                ' Unlike gpr_1 and gpr_2, the hex is not padded, so 5 reads x5.
                Return ("x" & Hex(value))
            Case "address_lock"
                If (value = 0) Then
                    Return ("Unlock PMBus and SVID address registers")
                End If
                Return ("Lock PMBus and SVID address registers")
            Case "pmbus_timeout_value"
                If (value = 0) Then
                    Return ("Disable timeout")
                End If
                ' Each step is 1.365 ms, with 0 reserved to mean the timeout is off, so 10 reads
                ' 13.65 ms. The raw Double text may carry extra digits.
                Return ((value * 1.365).ToString & " ms")
            Case "add_delay_to_i2c"
                If (value = 0) Then
                    Return ("Use normal 30ns hold time")
                End If
                Return ("Select 300ns hold time")
            Case "ara_enabled"
                If (value = 0) Then
                    Return ("Disable ARA")
                End If
                Return ("Enable ARA")
            Case "loop_1_vr_ready_0v", "loop_2_vr_ready_0v"
                If (value = 0) Then
                    Return ("Shutdown")
                End If
                Return ("Stays ready")
            Case "auto_alert"
                If (value = 0) Then
                    Return ("Disable")
                End If
                Return ("Enable")
            Case "early_clear_enable"
                If (value = 0) Then
                    Return ("Disable")
                End If
                Return ("Enable")
            Case "loop_1_VoutMax", "loop_2_VoutMax"
                If (value = 0) Then
                    Return ("0 V")
                End If
                ' Non-zero codes start 49 steps above zero, so the voltage depends on the step
                ' chosen at the top. Code 151 gives 200 × 0.005 = 1.0 V in Intel VR12 mode and 2.0
                ' V in VR12.5 mode.
                Return ((49 + value) * vout_scale_loop_1).ToString & " V"
            Case "ps3_slow_clk_disable"
                If (value = 0) Then
                    Return ("Clock freq reduced")
                End If
                Return ("Normal clock freq")
            Case "slow_end_dvid_enable"
                If (value = 0) Then
                    Return ("Disable slower rate")
                End If
                Return ("Enable slower rate")
            Case "svid_power_state_read_mode"
                If (value = 0) Then
                    Return ("Read VR power state")
                End If
                Return ("Read CPU power state")
            Case "svid_take_addr_from_ext"
                If (value = 0) Then
                    Return ("NVM only")
                End If
                Return ("NVM + Ext offset")
            Case "v12_clear_register_enable"
                If (value = 0) Then
                    Return ("Disable")
                End If
                Return ("Enable")
            Case "en_half_drv_pad_1"
                If value = 1 Then Return ("SVT driver uses half strength")
                Return ("SVT driver uses full strength")
            Case "en_half_drv_pad_2"
                If value = 1 Then Return ("SVC driver uses half strength")
                Return ("SVC driver uses full strength")
            Case "en_half_drv_pad_3"
                If value = 1 Then Return ("SVD driver uses half strength")
                Return ("SVD driver uses full strength")
            Case "loop_1_lock_vid", "loop_2_lock_vid"
                If (value = 0) Then
                    Return ("Unlock SVID interface")
                End If
                Return ("Lock SVID interface")
            Case "svid_bw"
                If (value = 0) Then
                    Return ("102 Hz")
                End If
                Return ("879 Hz")
            Case "decay_alert_mode"
                If (value = 0) Then
                    Return ("Don't set alert")
                End If
                Return ("Set the alert")
            Case "disable_ps_in_dvid"
                If (value = 0) Then
                    Return ("SetPS Allowed During DVID in VR12.5 Only." & vbNewLine & "Disabled in other VR Modes")
                End If
                Return ("SetPS Disabled During DVID in all VR Modes.")
            Case "ps3_isense_shutdown_disable"
                If (value = 0) Then
                    Return ("Isense off during PS3")
                End If
                Return ("Isense on during PS3")
            Case "second_enable_pin_select"
                If (value = 0) Then
                    Return ("Set VR12.X from NVM")
                End If
                Return ("Set VR12.X from Pin")
            Case "vr125_alert_on_startup"
                If (value = 0) Then
                    Return ("Off")
                End If
                Return ("On")
            Case "vr125_disable_second_loop"
                If (value = 0) Then
                    Return ("Loop 2 Vout Enabled")
                End If
                Return ("Loop 2 Vout Disabled")
            Case "vr125_loop_2_addr_active"
                If (value = 0) Then
                    Return ("Loop 2 Address Inactive")
                End If
                Return ("Loop 2 Address Active")
            Case "vr125_mode_nvm"
                If (value = 0) Then
                    Return ("VR12 Mode")
                End If
                Return ("VR12.5 Mode")
            Case "vr125_translate"
                If (value = 0) Then
                    Return ("Take Vboot from Vboot Register")
                End If
                Return ("Take Vboot from Translate Vboot")
            Case "vr125_vboot_value"
                ' The value shown here depends on VR125_TRANSLATE. With translation off, this
                ' field's own value is ignored and the loop 1 Vboot register is decoded instead.
                ' With translation on, the field's own code picks one of three fixed voltages.
                Dim vr125_translate As Integer = GetRegisterValue(checkRegMap, ComancheRegisterList.Comanche.VR125_TRANSLATE)

                If (vr125_translate = 0) Then
                    Dim loop1VbootVal As Integer = GetRegisterValue(checkRegMap, ComancheRegisterList.Comanche.LOOP_1_VBOOT)
                    Dim VbootLoop1str As String = ""
                    If (loop1VbootVal = 0) Then
                        VbootLoop1str = "0.000V"
                    Else
                        ' Vboot code 1 maps to the base voltage: 0.25 V in VR12 mode and 0.5 V in
                        ' VR12.5 mode. Each further code adds one vout_scale_loop_1 step, so code
                        ' 101 in VR12 mode gives 0.25 + 100 × 0.005 = 0.750 V.
                        If (vr125Mode = 0) Then
                            VbootLoop1str = Format(0.25 + (loop1VbootVal - 1) * vout_scale_loop_1, "0.000 V")
                        Else
                            VbootLoop1str = Format(0.5 + (loop1VbootVal - 1) * vout_scale_loop_1, "0.000 V")
                        End If
                    End If
                    Return (VbootLoop1str & Environment.NewLine & "From Loop 1 Vboot Register")

                Else
                    ' Codes 1 to 3 give 1.65, 1.70 and 1.75 V. Codes 4 and above return an empty
                    ' string rather than Nothing.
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
            Case "alert_on_0v"
                If (value = 0) Then
                    Return ("Don't Set Alert# When Vout = 0V")
                End If
                Return ("Set Alert# When Vout = 0V")
            Case "ps4_dvid_or_decay"
                If (value = 0) Then
                    Return ("DVID")
                End If
                Return ("Decay")
            Case "ps4_enable"
                If (value = 0) Then
                    Return ("Disable")
                End If
                Return ("Enable")
            Case "ps4_single_multi_out"
                If (value = 0) Then
                    Return ("Single")
                End If
                Return ("Multi_out")
            Case "vr126_mode"
                If (value = 0) Then
                    Return ("V12.6 Disable")
                End If
                Return ("V12.6 Enable")
            Case "loop_1_iscale_msb"
                ' OCP_THR is in 2 A steps, so a register value of 30 gives 60 for r_iphase.
                Dim r_iphase As Single
                Dim invRsense As Single
                'the iphase is actually 2mV/step
                r_iphase = GetRegisterValue(checkRegMap, ComancheRegisterList.Comanche.LOOP_1_OCP_THR) * 2
                Dim r_sense As Single
                'the sense for Comanche is actually 25uOhm/step
                r_sense = GetRegisterValue(checkRegMap, ComancheRegisterList.Comanche.LOOP_1_LL_REG) * 0.025
                Dim phaseMult As Single
                Dim mult As Integer
                ' The number of loop 1 phases comes from ComancheLoop1Phase, applied to the
                ' LOOPS_CONFIGURATION code.
                phaseMult = ComancheLoop1Phase(GetRegisterValue(checkRegMap, ComancheRegisterList.Comanche.LOOPS_CONFIGURATION))
                Dim invDIPL As Integer
                ' The product is stored in an Integer, so its fractional part is dropped by VB's
                ' rounding conversion. Products below 120 pick a multiplier of 8, products below
                ' 240 pick 4, and larger ones pick 2. With 60, 1.0 mOhm and 6 phases the product
                ' is 360, giving a multiplier of 2.
                invDIPL = r_iphase * phaseMult * r_sense
                If (invDIPL < 120) Then
                    mult = 8
                ElseIf (invDIPL < 240) Then
                    mult = 4
                Else
                    mult = 2
                End If
                'the Comanche's invRsense for 1023 = 2560*RSense*Mult
                invRsense = 2560 / (1023 * r_sense * 0.001 * mult)
                ' Shows the field as a percentage of invRsense. With r_sense 1.0 and a multiplier
                ' of 2, invRsense is 2560 / 2.046 ≈ 1251.2, so a value of 4 reads about 0.3 %. An
                ' LL_REG of 0 makes r_sense zero and the division unbounded.
                Return (Format(value * 100 / invRsense, "##0.0") & " %")
            Case "loop_1_ll_reg"
                Return (Format(value * 0.025, "0.000 mOhm"))
            Case "loop_2_ll_reg"
                Return (Format(value * 0.05, "0.000 mOhm"))
            Case "loop_1_ll_en", "loop_2_ll_en"
                If (value = 0) Then
                    Return ("Disable")
                End If
                Return ("Enable")
            Case "loop_1_rll", "loop_2_rll"
                ' The code runs through two linear segments. Codes 0 to 4 go in 15 percent steps
                ' from −100% to −40%. Codes 5 to 28 go in 5 percent steps from −35% to 80%. Codes
                ' 29 and above also read 80%.
                If (value < 5) Then
                    Return ((-100 + value * 15).ToString & "%")
                Else
                    If (value < 29) Then
                        Return ((-60 + value * 5).ToString & "%")
                    Else
                        Return ("80%")
                    End If
                End If
            Case "loop_1_rll_override"
                If (value = 0) Then
                    Return ("Disable loop 1 rll")
                Else
                    Return ("Enable loop 1 rll")
                End If
            Case "loop_2_rll_override"
                If (value = 0) Then
                    Return ("Disable loop 2 rll")
                Else
                    Return ("Enable loop 2 rll")
                End If
            Case "loop_1_manual_ll_scale", "loop_2_manual_ll_scale"
                Select Case value
                    Case 0
                        Return ("No change")
                    Case 1, 2
                        ' Codes 1 and 2 reduce the loadline by 20% per step, reading −20% and
                        ' −40%.
                        Return ((-20 * value).ToString & "%")
                    Case 3
                        Return ("Disable loadline")
                End Select
            Case "loop_1_loadline_trim", "loop_2_loadline_trim"
                ' Codes 0 to 7 are the positive half of the trim, so 7 reads Increase 35%.
                If (value < 8) Then
                    Return ("Increase " & (value * 5).ToString & "%")
                Else
                    ' Codes 8 to 15 are negative in four-bit two's complement. Code 8 reads
                    ' Decrease 40% and code 15 reads Decrease 5%.
                    Return ("Decrease " & ((16 - value) * 5).ToString & "%")
                End If
            Case "scale_speed"
                If (value = 0) Then
                    Return ("1.25 us")
                End If
                Return ("10 us")
            Case "loop_1_manual_type", "loop_2_manual_type"
                If (value = 0) Then
                    Return ("Fixed voltage")
                End If
                Return ("Fixed offset")
            Case "loop_1_ps_gamer_enable", "loop_2_ps_gamer_enable"
                If value = 0 Then
                    Return ("Don't override the PS in gamer mode")
                Else
                    If value = 1 Then
                        Return ("Override the PS in gamer mode")
                    Else
                        ' Codes other than 0 and 1 return Nothing explicitly.
                        Return (Nothing)
                    End If
                End If

            Case "loop_1_manual_ps", "loop_2_manual_ps"
                Return ("Override to PS" & value.ToString)
            Case "loop_1_ps_override", "loop_2_ps_override"
                If (value = 0) Then
                    Return ("Disable manual PS")
                End If
                Return ("Enable manual PS")
            Case "loop_1_manual_vid", "loop_2_manual_vid"
                If ((Device(SelectedDeviceIndex).DeviceMode = "GPU") Or (Device(SelectedDeviceIndex).DeviceMode = "AMD")) Then
                    ' AMD and GPU modes use a downward table: 1.55 V minus 6.25 mV per code. Code
                    ' 88 gives 1.00000 V, and codes 0 and 247 and above turn the manual VID off.
                    If ((value = 0) Or (value > 246)) Then
                        Return ("Manual VID OFF")
                    Else
                        Return (Format(1.55 - value * 0.00625, "0.00000") & " V")
                    End If
                Else
                    If (value = 0) Then
                        Return ("0.000 V")
                    Else
                        ' Other modes reuse the VoutMax formula of 49 steps plus the code. Code
                        ' 151 at 5 mV gives 1.000 V.
                        Return (Format((49 + value) * vout_scale_loop_1, "0.000 V"))
                    End If
                End If
            Case "loop_1_manual_gamer_ps", "loop_2_manual_gamer_ps"
                Return ("Override to PS: " & value.ToString)
            Case "smb_del_skew"
                Select Case value
                    Case 0
                        Return ("0.56 ns")
                    Case 1
                        Return ("1.8 ns")
                    Case 2
                        Return ("2.7 ns")
                    Case 3
                        Return ("4.5 ns")
                End Select
            Case "smb_filter_corner"
                Select Case value
                    Case 0
                        Return ("0.56 ns")
                    Case 1
                        Return ("1.8 ns")
                    Case 2
                        Return ("2.7 ns")
                    Case 3
                        Return ("4.5 ns")
                End Select
            Case "smb_glitch_eater_del"
                Select Case value
                    Case 0
                        Return ("1.2 ns")
                    Case 1
                        Return ("2.4 ns")
                    Case 2
                        Return ("3.3 ns")
                    Case 3
                        Return ("5 ns")
                End Select
            Case "smb_tco_delay_mode"
                If (value = 0) Then
                    Return ("Dout Pre-glitch Eater")
                End If
                Return ("Dout Post-glitch Eater")
            Case "svid_del_skew"
                Select Case value
                    Case 0
                        Return ("0.56 ns")
                    Case 1
                        Return ("1.8 ns")
                    Case 2
                        Return ("2.7 ns")
                    Case 3
                        Return ("4.5 ns")
                End Select
            Case "svid_filter_corner"
                Select Case value
                    Case 0
                        Return ("0.1 ns")
                    Case 1
                        Return ("1.4 ns")
                    Case 2
                        Return ("2.44 ns")
                    Case 3
                        Return ("4.5 ns")
                End Select
            Case "svid_glitch_eater_del"
                Select Case value
                    Case 0
                        Return ("1.2 ns")
                    Case 1
                        Return ("2.4 ns")
                    Case 2
                        Return ("3.3 ns")
                    Case 3
                        Return ("5 ns")
                End Select
            Case "svid_tco_delay_mode"
                If (value = 0) Then
                    Return ("Dout Pre-glitch Eater")
                End If
                Return ("Dout Post-glitch Eater")
            Case "pwm_moving_avg_en"
                If (value = 0) Then
                    Return ("Disable")
                End If
                Return ("Enable")
            Case "pwm_vid_resolution"
                If (value = 0) Then
                    Return ("5 mV")
                End If
                Return ("10 mV")
            Case "intel_offset_1", "intel_offset_2"
                ' Treats the field as an 8-bit two's complement number, so 250 becomes −6. That is
                ' −30 mV at 5 mV per step, printed from a Single and so possibly with float noise.
                If (value > 127) Then
                    value = value - 256
                End If
                ' The sign-corrected step count is scaled by the same voltage step used for
                ' VoutMax, then converted from volts to millivolts.
                Return ((value * vout_scale_loop_1 * 1000).ToString & " mV")
            Case "loop_1_current_offset"
                ' 5-bit two's complement: codes 16 to 31 become −16 to −1. Loop 1 uses 0.5 A
                ' steps, so code 20 reads −6.0 A.
                If (value > 15) Then
                    value = value - 32
                    Return (Format(0.5 * value, "0.0 A"))
                Else
                    Return (Format(0.5 * value, "0.0 A"))
                End If
            Case "loop_2_current_offset"
                ' Loop 2 uses the same 5-bit sign rule but 0.25 A steps, so code 20 reads −3.00 A.
                If (value > 15) Then
                    value = value - 32
                    Return (Format(0.25 * value, "0.00 A"))
                Else
                    Return (Format(0.25 * value, "0.00 A"))
                End If
            Case "loop_1_iin_fixed_offset", "loop_2_iin_fixed_offset"
                ' Each step is 1/32 A, so 16 reads 0.500 A.
                Return (Format(value / 32, "0.000 A"))
            Case "loop_1_iin_per_phase_offset", "loop_2_iin_per_phase_offset"
                ' The per-phase offset is finer, at 1/128 A per step, so 64 reads 0.500 A.
                Return (Format(value / 128, "0.000 A"))
            Case "loop_1_temp_offset", "loop_2_temp_offset"
                ' 6-bit two's complement: codes 32 to 63 become −32 to −1, so 40 reads −24 degrees
                ' C.
                If (value > 31) Then
                    value = value - 64
                End If
                Return (value.ToString & ChrW(CInt("&HB0")) & "C")
            Case "loop_1_vid_offset", "loop_2_vid_offset"
                ' 4-bit two's complement: codes 8 to 15 become −8 to −1.
                If (value > 7) Then
                    value = value - 16
                End If
                ' One is added before scaling, so code 15 (−1) reads 0 mV, code 0 reads one step,
                ' and code 8 (−8) reads −7 steps, which is −35 mV at 5 mV per step.
                Return (((value + 1) * vout_scale_loop_1 * 1000).ToString & " mV")
            Case "loop_1_vout_offset", "loop_2_vout_offset"
                ' Same 8-bit sign handling and mV scaling as the Intel offset fields.
                If (value > 127) Then
                    value = value - 256
                End If
                Return ((value * vout_scale_loop_1 * 1000).ToString & " mV")
            Case "loop_1_hspb_enable", "loop_2_hspb_enable"
                If (value = 0) Then
                    Return ("Disable")
                End If
                Return ("Enable")
            Case "loop_1_hspb_delta", "loop_2_hspb_delta"
                If (value = 0) Then
                    Return ("Disable HSPB")
                End If
                ' Non-zero codes set the delta in 40 ns steps, so 3 reads 120 ns.
                Return ((value * 40).ToString & " ns")
            Case "loop_1_hspb_hth", "loop_2_hspb_hth"
                Return (value * 4.ToString & " mV")
            Case "loop_1_hspb_fth", "loop_2_hspb_fth"
                Return ((value * 46.9).ToString & " KHz")
            Case "loop_1_low_pbal_en", "loop_2_low_pbal_en"
                If (value = 0) Then
                    Return ("Disable")
                End If
                Return ("Enable")
            Case "ph1_gain", "ph2_gain", "ph3_gain", "ph4_gain", "ph5_gain", "ph6_gain", "ph7_gain", "ph8_gain"
                ' The gain is shown as a percentage above unity: 1 / (1 − value / 64) − 1. Code 16
                ' gives 1 / 0.75 − 1, shown as 33.3%. The expression is finite only for codes
                ' below 64.
                Return (Format(1 / (1 - (value / 64)) - 1, "#0.0%"))
            Case "loop_1_ni_thresh", "loop_2_ni_thresh"
                Return (Format((value * 0.25), "0.00 A"))
            Case "bypass_pole2"
                If (value = 0) Then
                    Return ("Not Bypass")
                End If
                Return ("Bypass")
            Case "loop_1_kd", "loop_2_kd"
                Dim md As Integer
                Dim kd As Integer
                ' ModifyKd adjusts the raw code for the given loop number before decoding.
                ' Everything below works on that adjusted code.
                If command = "loop_1_kd" Then
                    value = ModifyKd("Comanche", value, 1)
                Else
                    value = ModifyKd("Comanche", value, 2)
                End If
                ' The 6-digit binary text is split so that the last two characters form the
                ' mantissa offset and the first four form the exponent. The kd, ki and kp gain
                ' fields all use this layout.
                kd = Bin2Int(Int2Bin(value, 6).Substring(4, 2), False)
                md = Bin2Int(Int2Bin(value, 6).Substring(0, 4), False)
                Dim k_d As Single
                ' The gain is (4 + kd) × 2^(md − 10), shown in decibels. An adjusted code of 40
                ' (101000) gives md 10 and kd 0, so k = 4 and the text reads 12.0 dB.
                k_d = (4 + kd) * (2 ^ (md - 10))
                Return (Format(20 * Math.Log10(k_d), "##0.0") & " dB") 'dB
            Case "loop_1_ki", "loop_2_ki"
                Dim mi As Integer
                Dim ki As Integer
                ki = Bin2Int(Int2Bin(value, 6).Substring(4, 2), False)
                mi = Bin2Int(Int2Bin(value, 6).Substring(0, 4), False)
                Dim k_i As Single
                ' Same layout as kd but with an exponent bias of 23 and no adjustment step. Code
                ' 40 gives 4 × 2^−13, which is about −66.2 dB.
                k_i = (4 + ki) * (2 ^ (mi - 23))
                Return (Format(20 * Math.Log10(k_i), "##0.0") & " dB") 'dB
            Case "loop_1_kp", "loop_2_kp"
                Dim mp As Integer
                Dim kp As Integer
                If (command = "loop_1_kp") Then
                    value = ModifyKp("Comanche", value, 1)
                Else
                    value = ModifyKp("Comanche", value, 2)
                End If
                kp = Bin2Int(Int2Bin(value, 6).Substring(4, 2), False)
                mp = Bin2Int(Int2Bin(value, 6).Substring(0, 4), False)
                Dim k_p As Single
                ' Exponent bias of 13, applied after ModifyKp. An adjusted code of 52 (110100)
                ' gives mp 13 and kp 0, which reads 12.0 dB.
                k_p = (4 + kp) * (2 ^ (mp - 13))
                Return (Format(20 * Math.Log10(k_p), "##0.0") & " dB") 'dB
            Case "loop_1_kpole1", "loop_2_kpole1"
                Dim mpole1 As Integer
                Dim kpole1 As Integer
                If (command = "loop_1_kpole1") Then
                    ' Both pole fields go through ModifyKpoles before being split into a 3-digit
                    ' exponent and a 2-digit mantissa.
                    value = ModifyKpoles("Comanche", value, 1)
                Else
                    value = ModifyKpoles("Comanche", value, 2)
                End If
                kpole1 = Bin2Int(Int2Bin(value, 5).Substring(3, 2), False)
                mpole1 = Bin2Int(Int2Bin(value, 5).Substring(0, 3), False)
                Dim k_pole1 As Single
                Dim f_kpole1 As Single
                k_pole1 = (4 + kpole1) * (2 ^ (mpole1 - 9))
                ' Same bandwidth expression as ll_bw. An adjusted code of 4 (00100) gives k = 4 ×
                ' 2^−8 = 0.015625 and about 120.3 KHz. The square root stays real only while 4 −
                ' 4k − k² is positive, which holds for k below about 0.83.
                f_kpole1 = (k_pole1 * 48000) / (Math.PI * (4 - 4 * k_pole1 - k_pole1 ^ 2) ^ 0.5)
                Return (Format(f_kpole1, "###0.0") & " KHz")
            Case "loop_1_kpole2", "loop_2_kpole2"
                Dim mpole2 As Integer
                Dim kpole2 As Integer
                If (command = "loop_1_kpole2") Then
                    value = ModifyKpoles("Comanche", value, 1)
                Else
                    value = ModifyKpoles("Comanche", value, 2)
                End If
                kpole2 = Bin2Int(Int2Bin(value, 5).Substring(3, 2), False)
                mpole2 = Bin2Int(Int2Bin(value, 5).Substring(0, 3), False)
                Dim k_pole2 As Single
                Dim f_kpole2 As Single
                k_pole2 = (4 + kpole2) * (2 ^ (mpole2 - 8))
                ' The second pole uses an exponent bias of 8 and a 24000 factor instead of 9 and
                ' 48000, so the same code decodes to a different frequency than kpole1.
                f_kpole2 = (k_pole2 * 24000) / (Math.PI * (4 - 4 * k_pole2 - k_pole2 ^ 2) ^ 0.5)
                Return (Format(f_kpole2, "###0.0") & " KHz")
            Case "loop_1_auto_ps_mode", "loop_2_auto_ps_mode"
                If (value = 0) Then
                    Return ("Disable")
                End If
                Return ("Enable")
            Case "loop_1_de_x2", "loop_2_de_x2"
                If (value = 0) Then
                    Return ("Normal On/Off time")
                End If
                Return ("Double On/Off time")
            Case "loop_1_de_thresh", "loop_2_de_thresh"
                Return ((value * 3).ToString & " mV")
            Case "loop_1_de_pw", "loop_2_de_pw"
                ' The minimum pulse width is stored 6 below its encoded form, so 6 is added back
                ' before the 4-digit binary split.
                value = value + 6
                Dim msbMinPw As Integer = Bin2Int(Int2Bin(value, 4).Substring(2, 2), False)
                Dim lsbMinPw As Integer = Bin2Int(Int2Bin(value, 4).Substring(0, 2), False)
                Dim derivastive_frequency As Single
                ' Here the last two binary digits give the mantissa offset and the first two give
                ' the exponent. Code 0 becomes 6 (0110), which gives (4 + 2) × 2^1 × 160 / 12 =
                ' 160 ns.
                derivastive_frequency = ((4 + msbMinPw) * (2 ^ lsbMinPw)) * 160 / 12
                derivastive_frequency = Math.Round(derivastive_frequency, 0)
                Return (derivastive_frequency.ToString & " ns" & vbNewLine & "Assuming Vout=1V, Vin=12V")
            Case "loop_1_phase1_thresh", "loop_2_phase1_thresh"
                Dim str0 As String

                str0 = "Threshold For 2 Phase Operation:" & Environment.NewLine
                ' Each phase-add threshold is in 2 A steps. The first one is absolute: code 10
                ' means 2 phases run from 20 A.
                str0 += Format(value * 2, "0 A")

                Return (str0)
            Case "loop_1_phase2_delta"
                Dim str1 As String

                str1 = "Threshold For 3 Phase Operation:" & Environment.NewLine
                ' The later thresholds are deltas, so this sums the earlier registers and this
                ' value, all in 2 A steps. A phase 1 threshold of 10 plus a delta of 5 gives 30 A
                ' for 3 phases.
                str1 += Format(
                    (GetRegisterValue(checkRegMap, ComancheRegisterList.Comanche.LOOP_1_PHASE1_THRESH) * 2) + (value * 2),
                    "0 A")

                Return (str1)
            Case "loop_1_phase3_delta"
                Dim str1 As String

                str1 = "Threshold For 4 Phase Operation:" & Environment.NewLine
                str1 += Format(
                    (GetRegisterValue(checkRegMap, ComancheRegisterList.Comanche.LOOP_1_PHASE1_THRESH) * 2) +
                    (GetRegisterValue(checkRegMap, ComancheRegisterList.Comanche.LOOP_1_PHASE2_DELTA) * 2) + (value * 2),
                    "0 A")

                Return (str1)
            Case "loop_1_phase4_delta"
                Dim str2 As String

                str2 = "Threshold For 5 Phase Operation:" & Environment.NewLine
                str2 += Format(
                    (GetRegisterValue(checkRegMap, ComancheRegisterList.Comanche.LOOP_1_PHASE1_THRESH) * 2) +
                    (GetRegisterValue(checkRegMap, ComancheRegisterList.Comanche.LOOP_1_PHASE2_DELTA) * 2) +
                    (GetRegisterValue(checkRegMap, ComancheRegisterList.Comanche.LOOP_1_PHASE3_DELTA) * 2) + (value * 2),
                    "0 A")

                Return (str2)
            Case "loop_1_phase5_delta"
                Dim str1 As String

                str1 = "Threshold For 6 Phase Operation:" & Environment.NewLine
                str1 += Format(
                    (GetRegisterValue(checkRegMap, ComancheRegisterList.Comanche.LOOP_1_PHASE1_THRESH) * 2) +
                    (GetRegisterValue(checkRegMap, ComancheRegisterList.Comanche.LOOP_1_PHASE2_DELTA) * 2) +
                    (GetRegisterValue(checkRegMap, ComancheRegisterList.Comanche.LOOP_1_PHASE3_DELTA) * 2) +
                    (GetRegisterValue(checkRegMap, ComancheRegisterList.Comanche.LOOP_1_PHASE4_DELTA) * 2) + (value * 2),
                    "0 A")

                Return (str1)
            Case "loop_1_phase6_delta"
                Dim str1 As String

                str1 = "Threshold For 7 Phase Operation:" & Environment.NewLine
                str1 += Format(
                    (GetRegisterValue(checkRegMap, ComancheRegisterList.Comanche.LOOP_1_PHASE1_THRESH) * 2) +
                    (GetRegisterValue(checkRegMap, ComancheRegisterList.Comanche.LOOP_1_PHASE2_DELTA) * 2) +
                    (GetRegisterValue(checkRegMap, ComancheRegisterList.Comanche.LOOP_1_PHASE3_DELTA) * 2) +
                    (GetRegisterValue(checkRegMap, ComancheRegisterList.Comanche.LOOP_1_PHASE4_DELTA) * 2) +
                    (GetRegisterValue(checkRegMap, ComancheRegisterList.Comanche.LOOP_1_PHASE5_DELTA) * 2) + (value * 2),
                    "0 A")

                Return (str1)
            Case "loop_1_phase7_delta"
                Dim str1 As String

                str1 = "Threshold For 8 Phase Operation:" & Environment.NewLine
                ' The 8-phase threshold sums PHASE1_THRESH and the deltas for phases 2 through 6
                ' from checkRegMap, plus this field, all times 2 A.
                str1 += Format(
                    (GetRegisterValue(checkRegMap, ComancheRegisterList.Comanche.LOOP_1_PHASE1_THRESH) * 2) +
                    (GetRegisterValue(checkRegMap, ComancheRegisterList.Comanche.LOOP_1_PHASE2_DELTA) * 2) +
                    (GetRegisterValue(checkRegMap, ComancheRegisterList.Comanche.LOOP_1_PHASE3_DELTA) * 2) +
                    (GetRegisterValue(checkRegMap, ComancheRegisterList.Comanche.LOOP_1_PHASE4_DELTA) * 2) +
                    (GetRegisterValue(checkRegMap, ComancheRegisterList.Comanche.LOOP_1_PHASE5_DELTA) * 2) +
                    (GetRegisterValue(checkRegMap, ComancheRegisterList.Comanche.LOOP_1_PHASE6_DELTA) * 2) + (value * 2),
                    "0 A")

                Return (str1)
            Case "loop_1_p_active_register", "loop_2_p_active_register"
                ' The register stores the phase count minus one, so 0 means 1 phase.
                Return ((value + 1).ToString & " Phases")
            Case "loop_1_p_active_min", "loop_2_p_active_min"
                If (value = 0) Then
                    Return ("1 Phase")
                End If
                Return ("2 Phases")
            Case "loop_1_le_th", "loop_2_le_th"
                Return ((value * 4).ToString & " mV")
            Case "vr_hot_mode"
                Select Case value
                    Case 0
                        Return ("VR_Hot")
                    Case 1
                        Return ("VR_Hot or Icritical")
                    Case 2
                        Return ("VR_Hot or OCP")
                    Case 3
                        Return ("Icritical")
                End Select
            Case "loop_1_p_active_psi"
                If (value = 0) Then
                    Return ("1 Phase")
                End If
                Return ("2 Phases")
            Case "loop_1_off_time_adj", "loop_2_off_time_adj"
                Return ((value * 60).ToString & " ns")
            Case "low_power_on_disable"
                If (value = 0) Then
                    Return ("Disable")
                End If
                Return ("Enable")
            Case "loop_1_pulse_width_de", "loop_2_pulse_width_de"

                Return (Format((value + 1) * 40, "0 ns"))
            Case "min_pulse_width"
                Return ((20 + 10 * value).ToString & " ns")
            Case "start_min_pulse_width"
                Return ((30 + 10 * value).ToString & " ns")
            Case "populated_check_nvm"
                If (value = 0) Then
                    Return ("Disable")
                End If
                Return ("Enable")
            Case "loop_1_dutyc_adj", "loop_2_dutyc_adj"
                ' Each step removes 100/256 percent from 100%, so 128 reads 50%.
                Return (Format(100 - (value * 0.390625), "#0.##") & "%")
            Case "loop_1_force_off_time", "loop_2_force_off_time"
                If (value = 0) Then
                    Return ("Disable")
                End If
                Return ("Enable")
            Case "loop_1_k_vref", "loop_2_k_vref"
                ' Takes the character after the first underscore, which is the loop number 1 or 2,
                ' and converts it to Integer. It is used below as a 1-based index into the two
                ' register lists.
                Dim digit As Integer = command.Substring(command.IndexOf("_") + 1, 1)
                Dim r_return As String
                Dim vout_scale As Single
                'return the value as per the recommended value in Chip register document - Revision 3005 - Aug04. Page-7.
                If ((Device(SelectedDeviceIndex).DeviceMode = "AMD")) Then
                    ' Only AMD mode uses the 2040 divisor. GPU mode falls to the 2550 divisor
                    ' here, even though it shares the 6.25 mV step above.
                    vout_scale = 1280 / 2040 '= 0.627451
                Else
                    vout_scale = 1280 / 2550
                End If

                Dim VOUT_ACTUAL As Integer
                VOUT_ACTUAL = 90
                Dim vph_mult(1) As stRegisterList
                vph_mult(0) = ComancheRegisterList.Comanche.LOOP_1_PHASE_MULT
                vph_mult(1) = ComancheRegisterList.Comanche.LOOP_2_PHASE_MULT
                ' Phase-multiplication codes 0 and 2 count as 1. Code 1 doubles and code 3
                ' quadruples, matching the loop_n_phase_mult text below.
                Dim phase_mult As Integer = GetRegisterValue(checkRegMap, vph_mult(digit - 1))
                Dim phase_mult_value As Integer = 1
                Select Case phase_mult
                    Case 0, 2
                        phase_mult_value = 1
                    Case 1
                        phase_mult_value = 2
                    Case 3
                        phase_mult_value = 4
                End Select

                Dim sw_period(1) As stRegisterList
                sw_period(0) = ComancheRegisterList.Comanche.LOOP_1_SW_PERIOD
                sw_period(1) = ComancheRegisterList.Comanche.LOOP_2_SW_PERIOD

                Dim KVref As Single
                ' KVref is the switching-period register times the phase multiplier times
                ' vout_scale. For a non-AMD device, a period of 200 with doubling gives 400 ×
                ' 0.50196 ≈ 200.8.
                KVref = (GetRegisterValue(checkRegMap, sw_period(digit - 1)) * phase_mult_value) * (vout_scale)
                ' With VOUT_ACTUAL fixed at 90, this ratio leaves KVref unchanged.
                KVref = (KVref * 90) / VOUT_ACTUAL

                ' Clamped to 255 so the recommendation stays within an 8-bit register value.
                If KVref > 255 Then
                    KVref = 255
                End If

                ' Rounded down, so 200.8 is recommended as 200.
                r_return = "Recommended KVref: " & Math.Floor(KVref)
                Return (r_return)
            Case "loop_1_phase_mult", "loop_2_phase_mult"
                Select Case value
                    Case 0, 2
                        Return ("No multiplication")
                    Case 1
                        Return ("Phase doubling")
                    Case 3
                        Return ("Phase quadrupling")
                End Select
            Case "loop_1_sw_period", "loop_2_sw_period"
                ' SwitchingFrequencyComanche maps the code to a frequency, which is divided by
                ' 1000 before being labelled KHz.
                Return (Format(SwitchingFrequencyComanche(value) / 1000, "###0.0") & " KHz")
            Case "loop_1_pw_limit", "loop_2_pw_limit"
                ' The meaning of the limit depends on the part number. For IR3570A each code adds
                ' 25% to 100% and 0 means no limit. For other parts each code subtracts 25%.
                If (Device(SelectedDeviceIndex).PartNumber = "IR3570A") Then
                    If (value = 0) Then
                        Return ("No lomit")
                    Else
                        ' The % in the format multiplies by 100, so code 2 gives 1.5, shown as
                        ' 150% Feed Forward.
                        Return (Format((100 + (value * 25)) / 100, "0% Feed Forward"))
                    End If
                Else
                    ' Code 2 gives 0.5, shown as 50%, and code 4 reads 0%.
                    Return (Format((100 - (value * 25)) / 100, "0% Feed Forward"))
                End If
            Case "loop_1_sw_period_skew"
                Select Case value
                    Case 0, 4
                        Return ("No change")
                    Case 1
                        ' Codes 0 and 4 mean no change. Codes 1 to 3 and 5 to 7 return the skew
                        ' formula as text, and codes 5 to 7 use twice the divisor of 1 to 3.
                        Return ("(1 + (I-20)/64")
                    Case 2
                        Return ("(1 + (I-36)/43")
                    Case 3
                        Return ("(1 + (I-52)/32")
                    Case 5
                        Return ("(1 + (I-20)/128")
                    Case 6
                        Return ("(1 + (I-36)/86")
                    Case 7
                        Return ("(1 + (I-52)/64")
                End Select
            Case "usr_sync_enable"
                If (value = 0) Then
                    Return ("Disable Sync")
                End If
                Return ("Enable Sync")
            Case "read_protect_mode"
                Select Case value
                    Case 0
                        Return ("Password")
                    Case 1
                        Return ("Pin")
                    Case 2
                        Return ("Pin and password")
                    Case 3
                        Return ("Lock forever")
                End Select
            Case "read_protect_section"
                Select Case value
                    Case 0
                        Return ("No Protection")
                    Case 1
                        Return ("Protect configuration")
                    Case 2
                        Return ("Protect all but telemetry")
                    Case 3
                        Return ("Protect all")
                End Select
            Case "usr_password_lsb"
                Return ("0x" & Hex(value).PadLeft(2, "0"c))
            Case "usr_password_msb"
                Return ("0x" & Hex(value).PadLeft(2, "0"c))
            Case "usr_try_password_lsb"
                Return ("0x" & Hex(value).PadLeft(2, "0"c))
            Case "usr_try_password_msb"
                Return ("0x" & Hex(value).PadLeft(2, "0"c))
            Case "write_protect_mode"
                Select Case value
                    Case 0
                        Return ("Password")
                    Case 1
                        Return ("Pin")
                    Case 2
                        Return ("Pin and password")
                    Case 3
                        Return ("Lock forever")
                End Select
            Case "write_protect_section"
                Select Case value
                    Case 0
                        Return ("No Protection")
                    Case 1
                        Return ("Protect configuration")
                    Case 2
                        Return ("Reserved")
                    Case 3
                        Return ("Protect all")
                End Select
            Case "write_protect_forever_override"
                If (value = 0) Then
                    Return ("Disable")
                End If
                Return ("Enable")
            Case "delay_mode"
                If (value = 0) Then
                    Return ("Delay from loop ready")
                End If
                Return ("Delay from Pad")
            Case "enable_delay_time"
                Select Case value
                    Case 0
                        Return ("0.00 ms")
                    Case 1
                        Return ("0.25 ms")
                    Case 2
                        Return ("0.50 ms")
                    Case 3
                        Return ("1.00 ms")
                    Case 4
                        Return ("2.50 ms")
                    Case 5
                        Return ("5.00 ms")
                    Case 6
                        Return ("10.0 ms")
                    Case 7
                        Return ("Reserved")
                End Select
            Case "sequence_mode"
                Select Case value
                    Case 0
                        Return ("Both loops start together")
                    Case 1
                        Return ("Loop 2 follows loop 1")
                    Case 2
                        Return ("Loop 1 follows loop 2")
                    Case 3
                        Return ("Reserved")
                End Select
            Case "current_sense_method"
                Select Case value
                    Case 0
                        Return ("Inductor DCR")
                    Case 1
                        Return ("IR3550 DCR")
                    Case 2
                        Return ("Kineo RDSon")
                    Case 3
                        Return ("Reserved")
                End Select
            Case "loop_1_iscale_lsb"
                Dim i_scale As Integer
                'combine LSB of value and MSB of i_scale
                i_scale = (GetRegisterValue(checkRegMap, ComancheRegisterList.Comanche.LOOP_1_ISCALE_MSB) * 256)
                ' Builds the full current-scale word from the MSB register times 256 plus this
                ' LSB. An MSB of 3 and an LSB of 0x20 give x320.
                Return ("x" & Hex(i_scale + value))
            Case "loop_2_iscale_lsb"
                Dim i_scale As Integer
                'combine LSB of value and MSB of i_scale
                i_scale = (GetRegisterValue(checkRegMap, ComancheRegisterList.Comanche.LOOP_2_ISCALE_MSB) * 256)
                ' Same composition for loop 2, using LOOP_2_ISCALE_MSB.
                Return ("x" & Hex(i_scale + value))
            Case "loop_1_i_gain", "loop_2_i_gain"
                If value = 0 Then
                    Return "2"
                ElseIf value = 1 Then
                    Return "4"
                ElseIf value = 2 Then
                    Return "8"
                Else
                    ' Only codes 0 to 2 are gains of 2, 4 and 8. Every other code reads Not Valid.
                    Return "Not Valid"
                End If
            Case "pwm_en_ats"
                If (value = 0) Then
                    Return ("Tri-state Driver")
                End If
                Return ("Active Driver")
            Case "decay_delay"
                ' 41.66 ns per step, printed as a raw Double, so 3 reads about 124.98 ns.
                Return ((value * 41.66).ToString & " ns")
            Case "decay_error_check_mode"
                If (value = 0) Then
                    Return ("From filter")
                End If
                Return ("No filter")
            Case "application_mode"
                If (value = 0) Then
                    Return ("CPU")
                End If
                Return ("MPOL/GPU")
            Case "briveria_mode"
                If (value = 0) Then
                    Return ("Disable")
                End If
                Return ("Enable")
            Case "device_personalities"
                Select Case value
                    Case 0
                        Return ("Intel")
                    Case 1
                        Return ("AMD/GPU")
                    Case 2
                        Return ("nVidia")
                    Case 3
                        Return ("IBM")
                End Select
            Case "svi2_mode"
                ' The same bit means different things per personality, as read at the top. Intel
                ' (0) chooses between Intel and SVI/nVidia PWM, and AMD/GPU (1) chooses between
                ' SVI 1.0 and 2.0. Other personalities yield Nothing.
                Select Case loop1DevPers
                    Case 0
                        If (value = 0) Then
                            Return ("Intel")
                        Else
                            Return ("SVI or nVidia PWM")
                        End If
                    Case 1
                        If (value = 0) Then
                            Return ("SVI 1.0")
                        Else
                            Return ("SVI 2.0")
                        End If
                End Select
            Case "dig_reg_clamp_disable"
                If (value = 0) Then
                    Return ("Enable")
                End If
                Return ("Disable")
            Case "loop_1_pwm_en_ats", "loop_2_pwm_en_ats"
                If (value = 0) Then
                    Return ("Tri-state Driver")
                End If
                Return ("Active Driver")
            Case "loops_configuration"
                ' Code 8 is reserved. Every other code is split into loop 1 and loop 2 phase
                ' counts by the two helper functions and shown as "n+m".
                If (value = 8) Then
                    Return ("Reserved")
                Else
                    Return (ComancheLoop1Phase(value).ToString & "+" & ComancheLoop2Phase(value).ToString)
                End If
            Case "chip_enable_polarity"
                If (value = 0) Then
                    Return ("Active high")
                End If
                Return ("Active low")
            Case "disable_vr_shutdown_pin"
                If (value = 0) Then
                    Return ("Activate VR Shutdown Pin")
                End If
                Return ("Trisate VR Shutdown Pin")
            Case "denable_thresh"
                If (value = 0) Then
                    Return ("VIL = 0.8V; VIH = 2.1V")
                End If
                Return ("VIL = 0.35V; VIH = 0.7V")
            Case "gamer_pin_en"
                If (value = 0) Then
                    Return ("Disable")
                End If
                Return ("Enable")
            Case "en_inmode"
                If (value = 0) Then
                    Return ("Disable")
                End If
                Return ("Enable")
            Case "driver_off_psi"
                If (value = 0) Then
                    Return ("Disable")
                End If
                Return ("Enable")
            Case "psi_pin_mode"
                Select Case value
                    Case 0
                        Return ("psi is only in listen mode only")
                    Case 1
                        Return ("pad 28 is in wp mode pad psi is in listen mode only")
                    Case 2
                        Return ("pad 28 is in wp mode pad psi is in L1 mode")
                    Case 3
                        Return ("both pads are in L1 mode")
                    Case 4
                        Return ("pad 28 is in L2 mode pad psi is in L1 mode")
                    Case 5
                        Return ("pad 28 is in L1 and L2 mode pad psi is in L1 mode")
                    Case 6
                        Return ("pad 28 is in wp mode pad psi is in L2 mode")
                    Case 7
                        Return ("pad 28 is in L1 mode pad psi is in L2 mode")
                    Case 8
                        Return ("pad 28 is in wp mode pad psi is in L1 and L2 mode")
                End Select
            Case "en_off_mode"
                If (value = 0) Then
                    Return ("Disable")
                End If
                Return ("Enable")
            Case "sm_alert_share_pad"
                If (value = 0) Then
                    Return ("SM_ALERT has its own pad")
                End If
                Return ("SM_ALERT shares pad with PSI and VINSEN2")
            Case "vin1_div_mode", "vin2_div_mode"
                If (value = 0) Then
                    Return ("1/14; OVP threshold = 14.5V")
                End If
                Return ("1/22; OVP threshold = 23.5V")
            Case "enable_thresh"
                If (value = 0) Then
                    Return ("Choose TTL level")
                End If
                Return ("Choose VTT level")
            Case "second_enable_from_pin"
                If (value = 0) Then
                    Return ("Disable second EN pin")
                End If
                Return ("Enable second EN pin")
            Case "telemetry_bw"
                ' Index into the two-entry table, so the value must be 0 or 1.
                Return (vr125cswDigit1bit0(value))
            Case "loop_1_tsense_method", "loop_2_tsense_method"
                Select Case value
                    Case 0
                        Return ("NTC")
                    Case 1
                        Return ("Reserved")
                    Case 2
                        Return ("IR3555")
                    Case 3
                        Return ("Reserved")
                End Select
            Case "second_tsen_en_reg"
                If (value = 0) Then
                    Return ("Disable")
                End If
                Return ("Enable")
            Case "tsense_gain_adjust"
                ' Shown as a gain below unity: 1 − value / 256, so 64 reads 0.75.
                Return ((1 - (value / 256)).ToString)
            Case "loop_1_vmax", "loop_2_vmax"
                ' Depends on the personality read at the top. AMD/GPU uses 0.80625 V plus 112.5 mV
                ' per code, and Intel uses 0.645 V plus 120 mV per code. Other personalities yield
                ' Nothing.
                If loop1DevPers = 1 Then
                    Return ((0.80625 + value * 0.1125).ToString & " V")
                ElseIf loop1DevPers = 0 Then
                    Return ((0.645 + value * 0.12).ToString & " V")
                End If
            Case "vmax_lock"
                If (value = 0) Then
                    Return ("Unlock Vmax register")
                End If
                Return ("Lock Vmax register")
            Case "enable_pin_vboot"
                If (value = 0) Then
                    Return ("Disable")
                End If
                Return ("Enable")
            Case "vboot_trans_enable"
                If ((GetRegisterValue(checkRegMap, ComancheRegisterList.Comanche.DEVICE_PERSONALITIES) = 1 And GetRegisterValue(checkRegMap, ComancheRegisterList.Comanche.APPLICATION_MODE) = 1)) Then
                    If (value = 0) Then
                        Return ("Disable")
                    Else
                        Return ("Enable")
                    End If
                Else
                    Return ("Not valid for this device mode")
                End If
            Case "enable_vboot_100u"
                If (value = 0) Then
                    Return ("Disable")
                End If
                Return ("Enable")
            Case "loop_1_vboot", "loop_2_vboot"
                ' Vboot decoding is chosen first by the personality read at the top, then by the
                ' VR mode or application mode. Personalities other than 0 and 1 yield Nothing.
                Select Case loop1DevPers
                    Case 0
                        ' For Intel in VR12.5 mode, VR125_TRANSLATE decides whether this field is
                        ' a voltage code or a pick from the three fixed translate voltages.
                        If (vr125Mode = 1) Then
                            'VR 12.5 mode
                            Dim vr125_translate As Integer = GetRegisterValue(checkRegMap, ComancheRegisterList.Comanche.VR125_TRANSLATE)

                            If (vr125_translate = 0) Then
                                If (value = 0) Then
                                    Return ("Off")
                                Else
                                    ' Code 1 is 0.5 V and each further code adds the VR12.5 step.
                                    ' At 10 mV, code 51 reads 1.000 V.
                                    Return (Format(0.5 + (value - 1) * vout_scale_loop_1, "0.000 V"))
                                End If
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
                            'VR 12.0 mode
                            If (value = 0) Then
                                Return ("Off")
                            Else
                                ' VR12 uses a fixed 5 mV step from 0.25 V, without
                                ' vout_scale_loop_1, so code 101 reads 0.750 V.
                                Return (Format(0.25 + (value - 1) * 0.005, "0.000") & " V")
                            End If
                        End If
                    Case 1
                        ' For AMD/GPU, codes below 128 mean the boot voltage comes from the
                        ' SVC/SVD pins, so the pin table is returned as text.
                        If (loop1AppMode = 0) Then
                            If (value < 128) Then
                                Return ("SVC=0 SVD=0 1.1V; SVC=0 SVD=1 1.0V; SVC=1 SVD=0 0.9V; SVC=1 SVD=1 0.8V")
                            Else
                                ' Codes 128 and above carry a VID in their lower bits, so 128 is
                                ' removed first.
                                value = value - 128
                                If (svi2Mode = 1) Then
                                    ' In SVI2 mode the 7-bit code is doubled onto the 6.25 mV
                                    ' scale. Raw 168 becomes 40 and then 80, which gives (248 −
                                    ' 80) × 6.25 mV = 1.050 V.
                                    value = value * 2
                                    If (value > 247) Then
                                        Return ("Off")
                                    Else
                                        Return (Format((248 - value) * 0.00625, "0.000") & " V")
                                    End If
                                Else
                                    ' The SVI1 scale is 12.5 mV counting down from 124. Raw 168
                                    ' gives (124 − 40) × 12.5 mV = 1.0500 V, so the same code
                                    ' reads the same voltage in both modes.
                                    If (value > 123) Then
                                        Return ("Off")
                                    Else
                                        Return (Format((124 - value) * 0.0125, "0.0000") & " V")
                                    End If
                                End If

                            End If
                        Else
                            ' When the application mode is not 0, the SVI1 formula is always used
                            ' and svi2Mode is ignored.
                            If (value < 128) Then
                                Return ("SVC=0 SVD=0 1.1V; SVC=0 SVD=1 1.0V; SVC=1 SVD=0 0.9V; SVC=1 SVD=1 0.8V")
                            Else
                                value = value - 128
                                If (value > 123) Then
                                    Return ("Off")
                                Else
                                    Return (Format((124 - value) * 0.0125, "0.0000") & " V")
                                End If
                            End If
                        End If
                End Select
            Case "vgd_en_ats"
                If (value = 0) Then
                    Return ("Disable Active Trilevel Drivers")
                End If
                Return ("Enable Active Trilevel Drivers")
            Case "vgd_invert"
                If (value = 0) Then
                    Return ("Normal Pulses")
                End If
                Return ("Inverted Pulses")
            Case "r_vgd"
                ' Each step is 1/32 ohm, so 16 reads 0.5 Ω.
                Return ((value / 32).ToString & " Ω")
            Case "vgd_min"
                If (value = 0) Then
                    Return ("VGD Off")
                End If
                ' Non-zero codes start at 4 V and add 0.5 V per code, so 3 reads 5.5 V.
                Return (Format(4 + (value / 2), "0.0 V"))
            Case "clear_gamer_with_0_v_enable"
                If (value = 0) Then
                    Return ("Disable")
                End If
                Return ("Enable")
            Case "dont_stop_dac"
                If (value = 0) Then
                    Return ("Enable DAC Stop")
                End If
                Return ("Prevent DAC Stop")
            Case "dvid_alert_mode"
                If (value = 0) Then
                    Return ("Disable")
                End If
                Return ("Enable")
            Case "timeout_value"
                ' Each step is 0.08334 us, printed as a raw Double.
                Return ((value * 0.08334).ToString & " us")
            Case "tsense_sel"
                If (value = 0) Then
                    Return ("Thermistor")
                End If
                Return ("Diode/PNP")
            Case "vin_div_mode"
                If (value = 0) Then
                    Return ("1/14")
                End If
                Return ("1/22")
            Case "comp_pwr_dn_disable"
                If (value = 0) Then
                    Return ("Enable")
                End If
                Return ("Disable")
            Case "dither_clock_rate"
                ' The value must be 0 to 7 to index the table.
                Return (comancheTelemetryFiFrequency(value))
            Case "dither_enable"
                If (value = 0) Then
                    Return ("Disable")
                End If
                Return ("Enable")
            Case "high_size"
                ' Both sizes store the cycle count minus one.
                Return ((value + 1).ToString & "cycles")
            Case "low_size"
                Return ((value + 1).ToString & "cycles")
            Case "product_id"
                ' Only IDs 70 to 75 are named. Any other ID reads as the generic IRxxxx.
                Select Case value
                    Case 70
                        Return ("ASP1257")
                    Case 71
                        Return ("IR3580")
                    Case 72
                        Return ("IR3581")
                    Case 73
                        Return ("IR3592")
                    Case 74
                        Return ("IR3584")
                    Case 75
                        Return ("IR3594")
                    Case Else
                        Return ("IRxxxx")
                End Select
            Case "silicon_ver"
                Return (value.ToString)
            ' Unmatched command names reach the end of the function without a Return, so the
            ' caller receives Nothing.
            Case Else
        End Select

    End Function

End Module
