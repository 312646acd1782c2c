' Converts a raw register field value into the text shown for that field, chosen by the field name
' passed as command. Each case either indexes a fixed lookup table, applies a scale formula, or
' ignores value and reports another field read from checkRegMap through
' UsbCommandModule.GetRegisterValue. Several cases also depend on the pack size and device
' personality fields, on the selected entry of Device and on Board.UserLevel. A command with no
' matching case, or a value that no inner branch covers, leaves the function result at its default
' of Nothing.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Module UtilityModule
    ''' <summary>
    ''' Private, so only code inside UtilityModule can call it. The caller's variable is never
    ''' changed when value is reassigned below, because it is passed ByVal. The function reads
    ''' checkRegMap but never writes to it.
    ''' </summary>
    Private Function DecodeRegisterValueM2(ByVal family As String, ByVal command As String, ByVal value As Integer, ByVal checkRegMap() As String) As String

        ' Every personality table has eight entries, so device_personalities only accepts values 0
        ' to 7. Each per-part table keeps a label only at the indexes that part supports and shows
        ' "Not Valid" at the rest.
        Dim m2MaxCurrentInput() As String = {"Not Valid", "Not Valid", "Not Valid", "Not Valid", "GPU Desktop", "Not Valid", "GPU Mobile", "Not Valid"}
        Dim m2MaxCurrentSVIDGPUInput() As String = {"Not Valid", "Not Valid", "Not Valid", "Not Valid", "Not Valid", "Intel SVID GPU", "Not Valid", "Not Valid"}
        Dim m2MaxCurrentMPOLInput() As String = {"Not Valid", "Not Valid", "MPOL 12V Operation", "MPOL 12V Operation 5V Standby", "Not Valid", "Not Valid", "Not Valid", "MPOL 5V Operation"}
        Dim m2MaxCurrentAMDInput() As String = {"Not Valid", "AMD", "Not Valid", "Not Valid", "Not Valid", "Not Valid", "Not Valid", "Not Valid"}
        Dim m2MaxCurrentIntelInput() As String = {"Intel VR12", "Not Valid", "Not Valid", "Not Valid", "Not Valid", "Not Valid", "Not Valid", "Not Valid"}
        ' Used only when Board.UserLevel is "MOUNTAIN", so that one level sees a label for every
        ' index.
        Dim m2MaxCurrentAllInput() As String = {"Intel VR12", "AMD", "MPOL 12V Operation", "MPOL 12V Operation 5V Standby", "GPU Desktop", "SVID GPU", "GPU Mobile", "MPOL 5V Operation"}

        ' The output configuration tables have 32 entries, which is a 5-bit index. The pack size
        ' field picks which table applies. Every entry from index 24 upward reads "Not Valid".
        Dim m2OutputConfigIntel() As String = {"8+0", "7+0", "6+0", "5+0", "4+0", "3+0", "2+0", "1+0", _
                                    "7+1", "6+1", "5+1", "4+1", "3+1", "2+1", "1+1", _
                                    "6+2", "5+2", "4+2", "3+2", "2+2", "5+3", "4+3", _
                                    "3+3", "4+4", "Not Valid", "Not Valid", "Not Valid", "Not Valid", _
                                    "Not Valid", "Not Valid", "Not Valid", "Not Valid"}
        Dim m2OutputConfigNVIDIA() As String = {"Not Valid", "Not Valid", "6+0", "5+0", "4+0", "3+0", "2+0", "1+0", _
                                                "Not Valid", "Not Valid", "5+1", "4+1", "3+1", "2+1", "1+1", _
                                                "Not Valid", "Not Valid", "4+2", "3+2", "2+2", "Not Valid", "Not Valid", _
                                                "3+3", "Not Valid", "Not Valid", "Not Valid", "Not Valid", "Not Valid", _
                                                "Not Valid", "Not Valid", "Not Valid", "Not Valid"}
        Dim m2OutputConfigMpol() As String = {"Not Valid", "Not Valid", "Not Valid", "5+0", "4+0", "3+0", "2+0", "1+0", _
                                                "Not Valid", "Not Valid", "Not Valid", "4+1", "3+1", "2+1", "1+1", _
                                                "Not Valid", "Not Valid", "Not Valid", "3+2", "2+2", "Not Valid", "Not Valid", _
                                                "Not Valid", "Not Valid", "Not Valid", "Not Valid", "Not Valid", "Not Valid", _
                                                "Not Valid", "Not Valid", "Not Valid", "Not Valid"}
        Dim m2ILimitRegisterIntel() As String = {"0.55 V", "0.625 V", "0.7 V", "0.775 V", "0.85 V", "0.925 V", "1.0 V", "1.075 V", "1.15 V", "1.225 V", "1.3 V", "Not Valid", "Not Valid", "Not Valid", "Not Valid", "Not Valid"}
        Dim m2ILimitRegisterNVIDIA() As String = {"0.55 V", "0.6 V", "0.65625 V", "0.70625 V", "0.7625 V", "0.8125 V", "0.86875 V", "0.91875 V", _
                                      "0.975 V", "1.025 V", "1.08125 V", "1.13125 V", "1.1875 V", "1.2375 V", "1.3 V", "Not Valid"}
        ' Sixteen steps used by gpu_loop_1_vmax and gpu_loop_2_vmax, so value must be 0 to 15.
        Dim m2VmaxSel() As String = {"0.800 V", "0.9125 V", "1.01875 V", "1.13125 V", "1.2375 V", "1.35 V", "1.4625 V", "1.56875 V", "1.68125 V", "1.7875 V", "1.9 V", "2.0125 V", "2.11875 V", "2.23125 V", "2.3375 V", "2.45 V"}
        ' Indexed by the nvm_phase_N_rail fields, which must be 0 to 3. For example, 2 gives "12AV
        ' - Aux1".
        Dim m2EnableVR12 As String() = {"Off", "12V - Main", "12AV - Aux1", "12BV - Aux2"}
        ' Indexed by the GPU DVID speed fields, which must be 0 to 3.
        Dim m2DVIDSpeedSel As String() = {"Fast", "Slow", "Decay", "Not Valid"}


        Dim m2start_vid() As String = {"0x28", "0x29", "0x2A", "0x2B", "0x2C", "0x2D", "0x2E", "0x2F", _
                          "0x30", "0x31", "0x32", "0x33", "0x34", "0x35", "0x36", "0x37"}
        ' Indexed by the loop load line scaling fields, 0 to 3. For example, 1 gives "50%".
        Dim m2LinearCurrentOffset() As String = {"25%", "50%", "75%", "100%"}
        ' count and count1 are scratch values that several cases reuse. In the coefficient cases
        ' they hold the remainder and the exponent parts of value.
        Dim count, count1 As Integer
        ' Single precision is enough for the displayed kHz results, which Format rounds to one
        ' decimal place.
        Dim r0, r1 As Single

        ' Indexes 0 to 3 raise the current scale from 100% in 2% steps, and indexes 4 to 7 lower
        ' it from 100% in 2% steps.
        Dim m2PHSCurrOffset() As String = {"100%", "102%", "104%", "106%", "100%", "98%", "96%", "94%"}
        ' filter_corner uses the same index into this table and into m2CurrFilterCutoff, so both
        ' are read with value 0 to 3.
        Dim m2DeadTime() As String = {"0.1 ns", "1.4 ns", "2.44 ns", "4.5 ns"}
        Dim m2CurrFilterCutoff() As String = {"1591.5 MHz", "113.7 MHz", "65.4 MHz", "35.4 MHz"}

        ' Used by glitch_eater_del, which must be 0 to 3.
        Dim m2IP_IN_DEADTIME() As String = {"1.2 ns", "2.4 ns", "3.3 ns", "5 ns"}
        ' Used by del_skew, which must be 0 to 3.
        Dim m2FETs_DEADTIME() As String = {"0 ns", "1.24 ns", "2.14 ns", "3.94 ns"}

        ' These fields are read before the Select on every call, whichever command is passed.
        ' Their current stored values therefore affect how the fields below are decoded.
        Dim check_pack_size As Integer = UsbCommandModule.GetRegisterValue(checkRegMap, M2RegisterList.M2.PACK_SIZE)
        Dim check_device_personality As Integer = UsbCommandModule.GetRegisterValue(checkRegMap, M2RegisterList.M2.DEVICE_PERSONALITIES)
        Dim check_loop As Integer = UsbCommandModule.GetRegisterValue(checkRegMap, M2RegisterList.M2.LOOPS_CONFIGURATION)

        Dim control_modifier As Single
        ' Personalities 1, 4 and 6 use a VID step of 1/160 V, and all other personalities use
        ' 1/200 V. The fine VID offset, Voutmax, manual VID and main VID cases all take this step.
        ' For example, a VID code of 100 gives (100 + 49) / 200 = 0.745 V, or 149 / 160, about
        ' 0.931 V, on the 1/160 personalities.
        If check_device_personality = 1 Or check_device_personality = 4 Or check_device_personality = 6 Then
            control_modifier = 1 / 160
        Else
            control_modifier = 1 / 200

        End If


        ' message is used only by the first case, which adds the stored state to the text for the
        ' new value.
        Dim message As String
        Select Case command
            Case "populated_check_non_nvm"
                If value = 0 Then
                    message = "Disable Auto Populate Phase Check"
                Else
                    message = "Enable Auto Populate Phase Check"
                End If

                ' The current state comes from the register map and not from value, so the text
                ' can show a pending value and the live setting side by side.
                If UsbCommandModule.GetRegisterValue(checkRegMap, M2RegisterList.M2.POPULATED_CHECK_NON_NVM) = 1 Then
                    DecodeRegisterValueM2 = message & vbNewLine & "Current State : Enable"
                Else
                    DecodeRegisterValueM2 = message & vbNewLine & "Current State : Disable"
                End If

            Case "unlock_register_8"
                If value = 0 Then
                    DecodeRegisterValueM2 = "Unlock Register 8"
                Else
                    DecodeRegisterValueM2 = "Lock Register 8"
                End If

            Case "nvm_all_supply_only"
                If value = 0 Then
                    DecodeRegisterValueM2 = "Follow V12 Seq" & vbNewLine & "12V - 12AV - 12BV"
                Else
                    DecodeRegisterValueM2 = "Wait for" & vbNewLine & "All V12 Ready"
                End If

            Case "nvm_phase_2_rail", "nvm_phase_3_rail", "nvm_phase_4_rail", _
                 "nvm_phase_5_rail", "nvm_phase_6_rail", "nvm_phase_7_rail", "nvm_phase_8_rail"
                ' Seven rail fields share the same 4-entry table. Any value above 3 is outside the
                ' table and raises IndexOutOfRangeException.
                DecodeRegisterValueM2 = m2EnableVR12(value)

            Case "s1_v12_low"

                ' Each of the six supply status cases ignores value and reports only whether its
                ' own flag in the register map equals 1.
                If UsbCommandModule.GetRegisterValue(checkRegMap, M2RegisterList.M2.S1_V12_LOW) = 1 Then
                    DecodeRegisterValueM2 = "12V Main" & vbNewLine & "Low"
                Else
                    DecodeRegisterValueM2 = "12V Main" & vbNewLine & "Not Low"
                End If

            Case "s2_v12_low"

                If UsbCommandModule.GetRegisterValue(checkRegMap, M2RegisterList.M2.S2_V12_LOW) = 1 Then
                    DecodeRegisterValueM2 = "12AV Aux1" & vbNewLine & "Low"
                Else
                    DecodeRegisterValueM2 = "12AV Aux1" & vbNewLine & "Not Low"
                End If

            Case "s3_v12_low"

                If UsbCommandModule.GetRegisterValue(checkRegMap, M2RegisterList.M2.S3_V12_LOW) = 1 Then
                    DecodeRegisterValueM2 = "12BV Aux2 Low"
                Else
                    DecodeRegisterValueM2 = "12BV Aux2 Not Low"
                End If

            Case "s1_v12_high"
                If UsbCommandModule.GetRegisterValue(checkRegMap, M2RegisterList.M2.S1_V12_HIGH) = 1 Then
                    DecodeRegisterValueM2 = "12V Main High"
                Else
                    DecodeRegisterValueM2 = "12V Main Not High"
                End If

            Case "s2_v12_high"

                If UsbCommandModule.GetRegisterValue(checkRegMap, M2RegisterList.M2.S2_V12_HIGH) = 1 Then
                    DecodeRegisterValueM2 = "12AV Aux1 High"
                Else
                    DecodeRegisterValueM2 = "12AV Aux1 Not High"
                End If


            Case "s3_v12_high"

                If UsbCommandModule.GetRegisterValue(checkRegMap, M2RegisterList.M2.S3_V12_HIGH) = 1 Then
                    DecodeRegisterValueM2 = "12BV Aux2 High"
                Else
                    DecodeRegisterValueM2 = "12BV Aux2 Not High"
                End If


            Case "pwm_en_ats"
                If value = 0 Then
                    DecodeRegisterValueM2 = "Tri-state Driver"
                Else
                    DecodeRegisterValueM2 = "IXLAVO Active Driver"
                End If

            Case "num_reduce_mode_fault_en"
                If value = 0 Then
                    DecodeRegisterValueM2 = "Enable the Fault on" & vbNewLine & "Reduce Mode or Not All 12V"
                Else
                    DecodeRegisterValueM2 = "Mask the Fault on" & vbNewLine & "Reduce Mode or Not All 12V"
                End If

            Case "alert_at_startup"
                ' Only 0, 1 and 2 are decoded. For value 2 the text also names over temperature
                ' when the personality is 1.
                Select Case value
                    Case 0
                        DecodeRegisterValueM2 = "All Masked" & vbNewLine & "Disable SMB alert for all faults"

                    Case 1
                        DecodeRegisterValueM2 = "All Not Masked" & vbNewLine & "Enable SMB alert on any fault"

                    Case 2
                        If check_device_personality = 1 Then
                            DecodeRegisterValueM2 = "Enable SMB alert" & vbNewLine & "Vcpu High and Over Temperature"
                        Else
                            DecodeRegisterValueM2 = "Enable SMB alert" & vbNewLine & "Vcpu High Only"
                        End If
                End Select

            Case "write_faults_to_nvm"

                If value = 0 Then
                    DecodeRegisterValueM2 = "Don't Write Faults" & vbNewLine & "to NVM Blackbox"
                Else
                    DecodeRegisterValueM2 = "Write Faults" & vbNewLine & "to NVM Blackbox"
                End If


            Case "loop_1_phase_fault_enable", "loop_2_phase_fault_enable"

                If value = 0 Then
                    DecodeRegisterValueM2 = "Disable"
                Else
                    DecodeRegisterValueM2 = "Enable"
                End If

            Case "vcpu_high_release_en"

                If value = 0 Then
                    DecodeRegisterValueM2 = "Don't Release"
                Else
                    DecodeRegisterValueM2 = "Release"
                End If


            Case "individual_mode"
                If value = 0 Then
                    DecodeRegisterValueM2 = "Both Loops react" & vbNewLine & "to the faults"
                Else
                    DecodeRegisterValueM2 = "Only the failed loop" & vbNewLine & "reacts to the faults"
                End If

            Case "psi_ocp_mode"
                If value = 0 Then
                    DecodeRegisterValueM2 = "Treat as OCP Event"
                Else
                    DecodeRegisterValueM2 = "Go to PS Normal"
                End If
            Case "ocp_mode"
                ' Values 0 to 3 are decoded. Any other value returns Nothing.
                Select Case value
                    Case 0
                        DecodeRegisterValueM2 = "Shutdown Immediately"
                    Case 1
                        DecodeRegisterValueM2 = "Shutdown After 7 Tries"
                    Case 2
                        DecodeRegisterValueM2 = "Continuous Hiccup"
                    Case 3
                        DecodeRegisterValueM2 = "Disable OCP"
                End Select

            Case "loop_1_ocp_thr", "loop_2_ocp_thr"

                ' The OCP threshold is in 2 A steps, so 30 gives "60 A".
                DecodeRegisterValueM2 = (value * 2).ToString & " A"


            Case "temp_max"
                ' VR_HOT starts at 64 °C and rises 1 °C per step, so 36 gives 100 °C. ChrW(&HB0)
                ' is the degree sign.
                DecodeRegisterValueM2 = "VR_HOT : " & (64 + value).ToString & " " & ChrW(&HB0) & "C"

            Case "otp_thresh"
                ' The OTP threshold is an offset above the stored TEMP_MAX field, not above a
                ' fixed base. For example, TEMP_MAX 50 and value 25 give 64 + 50 + 25 = 139 °C,
                ' which is above 134, so the warning line is added.
                count = UsbCommandModule.GetRegisterValue(checkRegMap, M2RegisterList.M2.TEMP_MAX)
                If (64 + count + value) > 134 Then
                    DecodeRegisterValueM2 = "OTP : " & (64 + count + value).ToString & " " & ChrW(&HB0) & "C" & vbNewLine & "Warning: OTP setting too high"
                Else
                    DecodeRegisterValueM2 = "OTP : " & (64 + count + value).ToString & " " & ChrW(&HB0) & "C"
                End If

            Case "input_ovp_en"
                If value = 0 Then
                    DecodeRegisterValueM2 = "Disable" & vbNewLine & "12V Over Voltage Fault"
                Else
                    DecodeRegisterValueM2 = "Enable" & vbNewLine & "12V Over Voltage Fault"
                End If

            Case "disable_vcpu_high_with_no_v12"
                If value = 0 Then
                    DecodeRegisterValueM2 = "Enable Vcpu High" & vbNewLine & "all the time"
                Else
                    DecodeRegisterValueM2 = "Disable Vcpu High" & vbNewLine & "when 12V is not present"
                End If

            Case "enable_ovp_on_chip_disable"

                If value = 0 Then
                    DecodeRegisterValueM2 = "Disable OVP when" & vbNewLine & "when chip is disabled"
                Else
                    DecodeRegisterValueM2 = "Enable OVP when" & vbNewLine & "when chip is disabled"
                End If

            Case "icc_scale"
                ' value must be 0 to 7 to index m2PHSCurrOffset.
                DecodeRegisterValueM2 = m2PHSCurrOffset(value)

            Case "loop_1_icc_max", "loop_2_icc_max"

                DecodeRegisterValueM2 = value.ToString & " A"

            Case "gpu_loop_1_icc_max"

                If value = 0 Then
                    DecodeRegisterValueM2 = "Loop1 VR_HOT pin enabled"
                Else
                    ' Icc threshold is in 4 A steps, so 25 gives 100 A. Zero selects the VR_HOT
                    ' pin instead of a threshold.
                    DecodeRegisterValueM2 = "Loop1 Icritical pin enabled" & vbNewLine & "Loop1 Icc threshold : " & (value * 4).ToString & " A"
                End If

            Case "gpu_loop_2_icc_max[5:4]"
                ' The loop 2 GPU Icc threshold is split over two fields. This case supplies the
                ' upper bits, worth 64 A each, and takes the lower part, worth 4 A per step, from
                ' the map. For example, value 1 with a stored 3 gives 64 + 12 = 76 A. A total of
                ' zero selects VR_HOT.
                count = UsbCommandModule.GetRegisterValue(checkRegMap, M2RegisterList.M2.LOOP_1_SVID_LOCAL_ADDR)
                value = value * 64 + count * 4
                If value = 0 Then
                    DecodeRegisterValueM2 = "Loop2 VR_HOT pin enabled"
                Else
                    DecodeRegisterValueM2 = "Loop2 Icritical pin enabled" & vbNewLine & "Loop2 Icc threshold : " & value.ToString & " A"
                End If

            Case "gpu_loop_2_icc_max[3:0]"
                ' This case supplies the lower bits, worth 4 A each, and takes the upper part from
                ' the stored LOOP_1_ICC_MAX Mod 4, worth 64 A each. For example, value 5 with a
                ' stored 6 gives 6 Mod 4 = 2, so 20 + 128 = 148 A.
                count = UsbCommandModule.GetRegisterValue(checkRegMap, M2RegisterList.M2.LOOP_1_ICC_MAX) Mod 4
                value = value * 4 + count * 64
                If value = 0 Then
                    DecodeRegisterValueM2 = "Loop2 VR_HOT pin enabled"
                Else
                    DecodeRegisterValueM2 = "Loop2 Icritical pin enabled" & vbNewLine & "Loop2 Icc threshold : " & value.ToString & " A"
                End If

            Case "loop_1_ci_mode", "loop_2_ci_mode"
                If value = 0 Then
                    DecodeRegisterValueM2 = "Regular Mode"
                Else
                    DecodeRegisterValueM2 = "Coupled Inductor Mode"
                End If

            Case "loop_1_ll_reg", "loop_2_ll_reg"
                ' The load line is in 0.025 mΩ steps, so 40 gives 1 mΩ.
                DecodeRegisterValueM2 = (value * 0.025).ToString & " mohm"

            Case "loop_1_ll_en", "loop_2_ll_en"
                If value = 0 Then
                    DecodeRegisterValueM2 = "Disable"
                Else
                    DecodeRegisterValueM2 = "Enable"
                End If

            Case "loop_1_reg_ll_scaling", "loop_2_reg_ll_scaling"
                DecodeRegisterValueM2 = m2LinearCurrentOffset(value)

            Case "loop_1_kpole2", "loop_2_kpole2"

                ' A code of 15 bypasses this pole. Every other code is split into a 1-bit
                ' remainder (value Mod 2) and a 3-bit exponent, which is the first three
                ' characters of Int2Bin's 4-character form.
                If value = 15 Then
                    DecodeRegisterValueM2 = "Bypass"
                Else
                    count = value Mod 2
                    count1 = Bin2Int(Int2Bin(value, 4).Substring(0, 3), False)
                    ' For example, remainder 0 and exponent 5 give r0 = 2 × 2^-4 = 0.125. Then r1
                    ' = 3000 / (π × √3.484), which is about 511.6, so the text is "511.6 KHz". The
                    ' square root stays real only while 4 − 4·r0 − r0² is positive, which means r0
                    ' below about 0.83.
                    r0 = ((2 + count) * (2 ^ (count1 - 9)))
                    '[(2+remainder) * (2^(exponent-9))]
                    r1 = (r0 * 24000) / (Math.PI * ((4 - (4 * r0) - r0 ^ 2) ^ 0.5))
                    'r0 * Fsw / Pi * (Sqrt(4 - r0 * (4 + r0)))
                    DecodeRegisterValueM2 = Format(r1, "###0.0") & " KHz"
                End If

            Case "loop_1_kpole1", "loop_2_kpole1"
                ' The 4-bit code is split into a 2-bit remainder, from the last two characters,
                ' and a 2-bit exponent, from the first two. For example, remainder 0 and exponent
                ' 3 give r0 = 4 × 2^-5 = 0.125. With the 48000 factor this gives about 1023.2 KHz.
                count = Bin2Int(Int2Bin(value, 4).Substring(2, 2), False)
                count1 = Bin2Int(Int2Bin(value, 4).Substring(0, 2), False)
                r0 = ((4 + count) * (2 ^ (count1 - 8)))
                '    ((4+remainder)*(2^(exponent-8)))
                r1 = (r0 * 48000) / (Math.PI * ((4 - (4 * r0) - r0 ^ 2) ^ 0.5))
                'r0 * Fsw / Pi * (Sqrt(4 - r0 * (4 + r0)))
                DecodeRegisterValueM2 = Format(r1, "###0.0") & " KHz"


            Case "loop_2_shutdown"
                If value = 0 Then
                    DecodeRegisterValueM2 = "Loop2 shutdown at 4.5V"
                Else
                    DecodeRegisterValueM2 = "Loop2 shutdown at 8V"
                End If

            Case "mpol_loop_2_delay"
                ' The delay is in 2.66 µs steps, so 3 gives 7.98.
                DecodeRegisterValueM2 = (value * 2.66).ToString & " μS"

            Case "loop_2_addr_active"
                If value = 0 Then
                    DecodeRegisterValueM2 = "Disable the 2nd loop address"
                Else
                    DecodeRegisterValueM2 = "Enable the 2nd loop address"
                End If

            Case "loop_1_iin_fixed_offset", "loop_2_iin_fixed_offset"
                ' The fixed input current offset is in 1/32 A steps, so 16 gives 0.5 A. The
                ' per-phase offset below uses 1/128 A steps.
                DecodeRegisterValueM2 = (value / 32).ToString & " A"

            Case "loop_1_iin_per_phase_offset", "loop_2_iin_per_phase_offset"
                DecodeRegisterValueM2 = (value / 128).ToString & " A"

            Case "loop_1_fine_vid_offset", "loop_2_fine_vid_offset"
                ' A 4-bit signed field. Codes 8 to 15 stand for −8 to −1. For example, 12 becomes
                ' −4, which shows as −4 × 0.005 × 1000 = −20 mV on a 1/200 personality.
                If value > 7 Then
                    value = value - 16
                End If
                DecodeRegisterValueM2 = (control_modifier * value * 1000).ToString & " mV"

            Case "loop_1_current_offset", "loop_2_current_offset"
                ' A 5-bit signed field in 0.25 A steps. For example, 30 becomes −2, which shows as
                ' −0.5 A.
                If value > 15 Then
                    value = value - 32
                End If
                DecodeRegisterValueM2 = (0.25 * value).ToString & " A"


            Case "loops_configuration"
                ' When the I2C link is up, the decoded pack size chooses the table. Pack size 0
                ' shows "Not Defined", and sizes above 3 return Nothing.
                If Device(SelectedDeviceIndex).i2cOK Then
                    Select Case check_pack_size
                        Case 0
                            DecodeRegisterValueM2 = "Not Defined"

                        Case 1
                            DecodeRegisterValueM2 = m2OutputConfigIntel(value)

                        Case 2
                            DecodeRegisterValueM2 = m2OutputConfigNVIDIA(value)

                        Case 3
                            DecodeRegisterValueM2 = m2OutputConfigMpol(value)

                    End Select
                Else
                    'For offline GUI version
                    If Device(SelectedDeviceIndex).PartNumber = "CHL8225G" Then
                        ' With no I2C link the part number decides the table instead. Only these
                        ' two part numbers are handled, and any other part returns Nothing.
                        DecodeRegisterValueM2 = m2OutputConfigMpol(value)
                    ElseIf Device(SelectedDeviceIndex).PartNumber = "CHL8228G" Then
                        DecodeRegisterValueM2 = m2OutputConfigIntel(value)

                    End If
                End If

            Case "device_personalities"
                If Board.UserLevel = "MOUNTAIN" Then

                    ' This user level sees a label for every index. Other levels see only the
                    ' entries valid for the selected part, and a part number not listed returns
                    ' Nothing.
                    DecodeRegisterValueM2 = m2MaxCurrentAllInput(value)
                Else
                    Select Case Device(SelectedDeviceIndex).PartNumber
                        Case "CHL8225G", "CHL8226", "CHL8228G"
                            DecodeRegisterValueM2 = m2MaxCurrentInput(value)

                        Case "CHL8255", "CHL8256", "CHL8258"
                            DecodeRegisterValueM2 = m2MaxCurrentSVIDGPUInput(value)

                        Case "CHL8325A AMD", "CHL8325B AMD", "CHL8326 AMD", "CHL8328 AMD"
                            DecodeRegisterValueM2 = m2MaxCurrentAMDInput(value)


                        Case "CHL8325A Intel", "CHL8325B Intel", "CHL8326 Intel", "CHL8328 Intel"
                            DecodeRegisterValueM2 = m2MaxCurrentIntelInput(value)

                        Case "CHL8325A MPOL", "CHL8325B MPOL", "CHL8326 MPOL", "CHL8328 MPOL"
                            DecodeRegisterValueM2 = m2MaxCurrentMPOLInput(value)

                    End Select


                End If

            Case "i_critical_enable"
                If value = 0 Then
                    DecodeRegisterValueM2 = "VR_HOT pin enabled"
                Else
                    DecodeRegisterValueM2 = "Icritical pin enabled"
                End If

            Case "enable_pmbus_address"
                If value = 0 Then
                    DecodeRegisterValueM2 = "Temperature Sensor 2" & vbNewLine & "Input Pin Enabled"
                Else
                    DecodeRegisterValueM2 = "PMBus Address Offset" & vbNewLine & "Resistor Input Pin Enabled"
                End If

            Case "large_error_thresh1", "large_error_thresh2"
                ' The large error thresholds are in 2 mV steps.
                DecodeRegisterValueM2 = (value * 2).ToString & " mV"

            Case "loop_1_pb_thresh", "loop_2_pb_thresh"
                ' Code 7 disables HS phase balance. Codes 0 to 6 give (value + 1) × 8 mV, so 2
                ' gives 24 mV.
                If value = 7 Then
                    DecodeRegisterValueM2 = "HS Phase Balance" & vbNewLine & "Disabled"
                Else
                    DecodeRegisterValueM2 = "Verr Threshold" & vbNewLine & ((value + 1) * 8).ToString & " mV"
                End If
            Case "loop_1_pbal_en", "loop_2_pbal_en"
                If value = 0 Then
                    DecodeRegisterValueM2 = "Disable"
                Else
                    DecodeRegisterValueM2 = "Enable"
                End If

            Case "loop_1_phase_current_thresh", "loop_2_phase_current_thresh"
                DecodeRegisterValueM2 = (value * 2).ToString & " A"

            Case "ph1_gain", "ph2_gain", "ph3_gain", "ph4_gain", "ph5_gain", "ph6_gain", "ph7_gain", "ph8_gain"
                ' The gain is shown as the extra current 1 / (1 − value/64) − 1. For example, 16
                ' gives 1 / 0.75 − 1, which is "33.3%".
                DecodeRegisterValueM2 = Format(1 / (1 - (value / 64)) - 1, "#0.0%") & vbNewLine & "More Current"

            Case "loop_1_hspb_th", "loop_2_hspb_th"
                If value = 0 Then
                    DecodeRegisterValueM2 = "32"
                Else
                    DecodeRegisterValueM2 = "16"
                End If

            Case "loop_1_kp", "loop_2_kp"
                ' The 6-bit code is split into a 2-bit remainder, from the last two characters,
                ' and a 4-bit exponent, from the first four. The gain is then 20·log10 of (4 +
                ' remainder) × 2^(exponent − 12). Remainder 0 and exponent 12 give r0 = 4, which
                ' is "12.0 dB".
                count = Bin2Int(Int2Bin(value, 6).Substring(4, 2), False)
                count1 = Bin2Int(Int2Bin(value, 6).Substring(0, 4), False)
                r0 = (4 + count) * (2 ^ (count1 - 12))
                '(4 + remainder) * (2 ^ (exponent - 12))

                DecodeRegisterValueM2 = Format(20 * Math.Log10(r0), "##0.0") & " dB"

            Case "loop_1_ki", "loop_2_ki"
                ' Same split as loop_kp but with an exponent bias of 22. Remainder 0 and exponent
                ' 15 give 4 × 2^-7 = 0.03125, which is about "-30.1 dB".
                count = Bin2Int(Int2Bin(value, 6).Substring(4, 2), False)
                count1 = Bin2Int(Int2Bin(value, 6).Substring(0, 4), False)
                r0 = (4 + count) * (2 ^ (count1 - 22))
                '(4 + remainder) * (2 ^ (exponent - 22)

                DecodeRegisterValueM2 = Format(20 * Math.Log10(r0), "##0.0") & " dB"

            Case "loop_1_kd", "loop_2_kd"
                ' Same split with an exponent bias of 9. Remainder 0 and exponent 9 give r0 = 4,
                ' which is "12.0 dB".
                count = Bin2Int(Int2Bin(value, 6).Substring(4, 2), False)
                count1 = Bin2Int(Int2Bin(value, 6).Substring(0, 4), False)
                r0 = (4 + count) * (2 ^ (count1 - 9))
                '    ((4 + remainder) * (2 ^ (exponent - 9))
                DecodeRegisterValueM2 = Format(20 * Math.Log10(r0), "##0.0") & " dB"

            Case "local_pmbus_addr"
                Select Case value
                    Case 0 To 7
                        ' Because + binds tighter than &, the address digits are added in decimal
                        ' and then "0x" is put in front. Codes 0 to 7 give "0x40" to "0x47", and 8
                        ' to 15 give "0x70" to "0x77". For example, 10 gives 70 + 2, which is
                        ' "0x72". Codes above 15 return Nothing.
                        DecodeRegisterValueM2 = "0x" & 40 + value
                    Case 8 To 15
                        DecodeRegisterValueM2 = "0x" & 70 + (value - 8)
                End Select

            Case "take_addr_from_nvm"
                If value = 0 Then
                    DecodeRegisterValueM2 = "NVM + Ext Resistor"
                Else
                    DecodeRegisterValueM2 = "NVM Only"
                End If

            Case "address_lock"
                If value = 0 Then
                    DecodeRegisterValueM2 = "Enable" & vbNewLine & "PMBus and SVID Address Reg"
                Else
                    DecodeRegisterValueM2 = "Disable" & vbNewLine & "PMBus and SVID Address Reg"
                End If

            Case "amd_auto_mode"
                If value = 0 Then
                    DecodeRegisterValueM2 = "Disable"
                Else
                    DecodeRegisterValueM2 = "Enable"
                End If

            Case "loop_1_p_active_psi", "loop_2_p_active_psi"
                If value = 0 Then
                    DecodeRegisterValueM2 = "1 Phase" & vbNewLine & "in Power State 1"
                Else
                    DecodeRegisterValueM2 = "2 Phases" & vbNewLine & "in Power State 1"
                End If

            Case "loop_1_auto_ps_mode", "loop_2_auto_ps_mode"
                If value = 0 Then
                    DecodeRegisterValueM2 = "Disable"
                Else
                    DecodeRegisterValueM2 = "Enable"
                End If

            Case "loop_1_de_thresh", "loop_2_de_thresh"
                ' The threshold is (value + 2) × 2 mV, so 3 gives 10 mV.
                DecodeRegisterValueM2 = ((value + 2) * 2).ToString & " mV"

            Case "loop_1_pulse_width_de", "loop_2_pulse_width_de"
                ' On time and off time grow together, and off time is always four times the PWM
                ' width. For example, 1 gives 40 ns on and 160 ns off.
                DecodeRegisterValueM2 = "PWM Width " & ((value + 1) * 20).ToString & " ns" & vbNewLine & _
                                        "Off Time " & ((value + 1) * 80).ToString & " ns"

            Case "loop_1_sr_slow", "loop_2_sr_slow"
                If value = 0 Then
                    DecodeRegisterValueM2 = "Fast : Slow 1:2"
                Else
                    DecodeRegisterValueM2 = "Fast : Slow 1:4"
                End If

            Case "loop_1_sr_fast", "loop_2_sr_fast"
                ' The fast slew rate starts at 10 mV/µs and rises 5 per step, so 4 gives 30 mV/uS.
                DecodeRegisterValueM2 = (10 + (value * 5)).ToString & " mV/uS"

            Case "loop_1_voutmax", "loop_2_voutmax"
                If value = 0 Then
                    DecodeRegisterValueM2 = "0 V"
                Else
                    ' Zero is shown as 0 V. Any other code uses the same VID step as the main VID
                    ' values, (49 + value) × control_modifier.
                    DecodeRegisterValueM2 = (((49 + value) * control_modifier)).ToString & " V"
                End If
            Case "loop_1_svid_local_addr", "loop_2_svid_local_addr"
                DecodeRegisterValueM2 = "SVID Address : " & value.ToString

            Case "filter_corner"
                ' The same value picks both the cut-off frequency and the matching time constant,
                ' so the two lines always come from the same index.
                DecodeRegisterValueM2 = "Cut-off Frequency : " & m2CurrFilterCutoff(value) & vbNewLine & "Filter Time Constant : " & m2DeadTime(value)

            Case "glitch_eater_del"
                DecodeRegisterValueM2 = (m2IP_IN_DEADTIME(value))

            Case "del_skew"
                DecodeRegisterValueM2 = (m2FETs_DEADTIME(value))

            Case "tco_delay_mode"
                If value = 0 Then
                    DecodeRegisterValueM2 = "SVID data is cloked out on" & vbNewLine & "Pre-glitch-eraser Clock"
                Else
                    DecodeRegisterValueM2 = "SVID data is cloked out on" & vbNewLine & "Post-glitch-eraser Clock"
                End If

            Case "sw_period"

                ' Fsw = 48 MHz / sw_pd
                If value < 40 Then
                    ' The switching frequency is 48000 kHz divided by the period code. Codes below
                    ' 40, which are above 1200 kHz, add a warning. For example, 30 gives "1600.0
                    ' KHz" followed by the warning line.
                    DecodeRegisterValueM2 = Format(48000 / value, "###0.0") & " KHz" & vbNewLine & "Warning : Fsw too high"
                Else
                    DecodeRegisterValueM2 = Format(48000 / value, "###0.0") & " KHz"
                End If

            Case "telemetry_bw"
                If value = 0 Then
                    DecodeRegisterValueM2 = "3.66Hz"
                Else
                    DecodeRegisterValueM2 = "29.2Hz"
                End If
            Case "loop_1_feather_value", "loop_2_feather_value"
                ' The feather time is (value + 1) × 10 ns, so 0 still gives 10 ns.
                DecodeRegisterValueM2 = (10 * (value + 1)).ToString & " ns"

            Case "loop_1_kill_slope_value", "loop_2_kill_slope_value"
                DecodeRegisterValueM2 = "Neg. Error Slope : " & (value * 4).ToString & " cycles" & vbNewLine & "Set assist_err_dead_zone != 0"

            Case "loop_1_slope_ignor_value", "loop_2_slope_ignor_value"
                DecodeRegisterValueM2 = "Slope Ignored for" & vbNewLine & (10 * value).ToString & " " & "ns"

            Case "loop_1_bang_off_err_threshold", "loop_2_bang_off_err_threshold"
                ' Code 15 deactivates bang off. Lower codes give a larger threshold, (16 − value)
                ' × 8 mV. For example, 14 gives 16 mV and 0 gives 128 mV.
                If value = 15 Then
                    DecodeRegisterValueM2 = "Bang Off Deactivated"
                Else
                    DecodeRegisterValueM2 = "Min. Neg. Error Threshold" & vbNewLine & CType(((16 - value) * 8), String) & " mV"
                End If
            Case "loop_1_bang_off_slope", "loop_2_bang_off_slope"
                If value = 7 Then
                    DecodeRegisterValueM2 = "Bang Off Disabled"
                Else
                    DecodeRegisterValueM2 = "Bang Off Slope = " & value.ToString & vbNewLine & "assist_err_dead_zone != 0"
                End If

            Case "loop_1_body_diode_enable", "loop_2_body_diode_enable"
                If value = 0 Then
                    DecodeRegisterValueM2 = "Disable"
                Else
                    DecodeRegisterValueM2 = "Enable"
                End If

            Case "loop_1_deassist_err_dead_zone", "loop_2_deassist_err_dead_zone"
                DecodeRegisterValueM2 = "Pos. Err. Threshold : " & (value * 4).ToString & " mV" & vbNewLine & "assist_err_dead_zone != 0"

            Case "loop_1_deassist_slope_max", "loop_2_deassist_slope_max"
                ' A 4-bit signed slope. Codes 8 to 15 are shown as −8 to −1.
                If value > 7 Then
                    value = value - 16
                End If
                DecodeRegisterValueM2 = "If Slope > " & value.ToString & vbNewLine & "Next Pulse Allowed"

            Case "loop_1_assist_err_dead_zone", "loop_2_assist_err_dead_zone"
                ' Zero disables main assist. Code 1 gives 8 mV, and each further step adds 4 mV,
                ' so 3 gives 16 mV.
                If value = 0 Then
                    DecodeRegisterValueM2 = "Main Assist Disabled"
                Else
                    DecodeRegisterValueM2 = ((value - 1) * 4 + 8).ToString & " mV" & vbNewLine & "Below Target Voltage"
                End If

            Case "loop_1_assist_err_gain", "loop_2_assist_err_gain"
                DecodeRegisterValueM2 = ""
                'skip the value

            Case "loop_1_assist_ref_adj", "loop_2_assist_ref_adj"
                ' The next phase period is (1 − value/16) of the normal period, so 4 gives
                ' "75.0%".
                DecodeRegisterValueM2 = "Next Phase =" & vbNewLine & Format((1 - (value / 16)), "#0.0%") & " Normal Period"

            Case "loop_1_speedup_max", "loop_2_speedup_max"
                If value = 0 Then
                    DecodeRegisterValueM2 = "Speedup Disabled"
                Else
                    DecodeRegisterValueM2 = "Max Speedup Offset = " & value.ToString
                End If


            Case "loop_1_assist_slope", "loop_2_assist_slope"

            Case "loop_1_speedup_speed", "loop_2_speedup_speed"
                ' The first two characters of Int2Bin's 4-character form set the up speed, 0.25 +
                ' 0.5 per step. The last two set the down speed, 1/32 per step. For example, parts
                ' 1 and 2 give Up 0.75 and Down 0.0625.
                count = Bin2Int(Int2Bin(value, 4).Substring(0, 2), False)
                count1 = Bin2Int(Int2Bin(value, 4).Substring(2, 2), False)
                DecodeRegisterValueM2 = "Up :" & ((count * 0.5 + 0.25).ToString & " mV/5ns" & vbNewLine & "Down :" & (count1 / 32).ToString & " mV/5ns")

            Case "vgd_invert"
                If value = 0 Then
                    DecodeRegisterValueM2 = "Normal Pulses"
                Else
                    DecodeRegisterValueM2 = "Inverted Pulses"
                End If

            Case "vgd_min"
                If value = 0 Then
                    DecodeRegisterValueM2 = "VGD Off"
                Else
                    ' Zero turns VGD off. Other codes start at 4 V and add 0.5 V per step, so 3
                    ' gives 5.5 V.
                    DecodeRegisterValueM2 = (4 + (value / 2)).ToString & " V"
                End If
            Case "r_vgd"
                ' The resistance is in 1/32 steps. ChrW(&H3A9) is the ohm sign Ω.
                DecodeRegisterValueM2 = (value / 32).ToString & " " & ChrW(&H3A9)

            Case "loop_1_dvid_delay", "loop_2_dvid_delay"
                ' The delay is (value + 1) × 1.33, shown with ChrW(&HB5), the micro sign. For
                ' example, 2 gives 3.99.
                DecodeRegisterValueM2 = ((value + 1) * 1.33).ToString & " " & ChrW(&HB5) & "S"

            Case "loop_1_vboot_enable", "loop_2_vboot_enable"
                If value = 0 Then
                    DecodeRegisterValueM2 = "Use SVC and SVD to set Vboot"
                Else
                    DecodeRegisterValueM2 = "Vboot from NVM"
                End If

            Case "loop_1_vboot"

                ' Bit 7 is dropped for the personality 1 table only. There, 172 and 44 both give
                ' vbt 44, and (124 − 44) × 0.0125 = 1.0000 V. Codes 124 to 127 after masking read
                ' "OFF".
                Dim vbt = value
                If vbt > 127 Then
                    vbt -= 128
                End If


                If check_device_personality = 1 Then

                    If vbt > 123 Then
                        DecodeRegisterValueM2 = "OFF"
                    Else
                        DecodeRegisterValueM2 = Format(((124 - vbt) * 0.0125), "0.0000") & " V"
                    End If


                ElseIf check_device_personality = 4 Or _
                       check_device_personality = 6 Then

                    ' Personalities 4 and 6 use the raw value, not vbt, with a 1/160 V step. Zero
                    ' is shown as a plain 0 V.
                    If value = 0 Then
                        DecodeRegisterValueM2 = "0.000 V"

                    Else

                        DecodeRegisterValueM2 = Format(((value + 49) * (1 / 160)), "0.000") & " V"
                    End If


                Else

                    If value = 0 Then
                        DecodeRegisterValueM2 = "0.000 V"

                    Else

                        ' All other personalities use the raw value with a 1/200 V step. For
                        ' example, 100 gives 149 / 200 = 0.745 V.
                        DecodeRegisterValueM2 = Format(((value + 49) * (1 / 200)), "0.000") & " V"
                    End If

                End If

            Case "loop_2_vboot"


                ' For personalities 2, 3 and 7 the text is built from the loop 1 Vboot entry of the
                ' register map, not from value. CInt rounds halves to even, so 101 gives 50 and 103 gives 52. For
                ' example, 100 gives 50, and (50 + 49) / 200 = 0.495 V.
                Dim half_vbt_val As Integer = CInt(UsbCommandModule.GetRegisterValue(checkRegMap, M2RegisterList.M2.LOOP_1_VBOOT) * (1 / 2))
                ' Masked the same way as loop_1_vboot. The masked vbt is used only in the
                ' personality 1 branch.
                Dim vbt = value

                If vbt > 127 Then
                    vbt -= 128
                End If

                If check_device_personality = 1 Then
                    If vbt > 123 Then
                        DecodeRegisterValueM2 = "OFF"
                    Else
                        DecodeRegisterValueM2 = Format(((124 - vbt) * 0.0125), "0.0000") & " V"
                    End If

                ElseIf check_device_personality = 4 Or _
                       check_device_personality = 6 Then
                    If value = 0 Then
                        DecodeRegisterValueM2 = "0.000 V"

                    Else

                        DecodeRegisterValueM2 = Format(((value + 49) * (1 / 160)), "0.000") & " V"
                    End If

                ElseIf check_device_personality = 2 Or _
                        check_device_personality = 3 Or _
                        check_device_personality = 7 Then

                    ' For these personalities a non-zero value only switches the output on. The
                    ' voltage shown comes from half_vbt_val.
                    If value = 0 Then
                        DecodeRegisterValueM2 = "0.000 V"

                    Else

                        DecodeRegisterValueM2 = Format(((half_vbt_val + 49) * (1 / 200)), "0.000") & " V" & vbNewLine & "1/2 of Vboot1"
                    End If

                Else
                    If value = 0 Then
                        DecodeRegisterValueM2 = "0.000 V"

                    Else

                        DecodeRegisterValueM2 = Format(((value + 49) * (1 / 200)), "0.000") & " V"
                    End If
                End If


            Case "loop_1_vmax", "loop_2_vmax"

                'Vmax = (.8 + VR_VMAX*(9/80)) if d<4
                'Vmax = (.64 + VR_VMAX*(9/100)) otherwise
                If check_device_personality = 1 Or _
                        check_device_personality = 4 Or _
                        check_device_personality = 6 Then

                    ' On the 1/160 personalities, Vmax starts at 0.8 V and rises 0.1125 V per
                    ' step, so 8 gives 1.7 V. On the others it starts at 0.64 V and rises 0.09 V
                    ' per step, so 8 gives 1.36 V.
                    DecodeRegisterValueM2 = (0.8 + (value * (9 / 80))).ToString & " V"


                Else
                    DecodeRegisterValueM2 = (0.64 + (value * (9 / 100))).ToString & " V"
                End If

            Case "loop_1_manual_vid", "loop_2_manual_vid"
                ' Unlike the Vboot cases, manual VID on personality 1 is not masked to 7 bits. So
                ' any value above 123 reads "OFF", and (124 − value) × 12.5 mV applies only below
                ' that.
                If check_device_personality = 1 Then
                    If value > 123 Then
                        DecodeRegisterValueM2 = "OFF"
                    Else
                        DecodeRegisterValueM2 = Format(((124 - value) * 0.0125), "0.0000") & " V"
                    End If

                Else
                    If value = 0 Then
                        DecodeRegisterValueM2 = "0.000 V"

                    Else

                        DecodeRegisterValueM2 = (((49 + value) * control_modifier)).ToString & " V"
                    End If
                End If

            Case "loop_1_vid_override", "loop_2_vid_override"
                If value = 0 Then
                    DecodeRegisterValueM2 = "Disable"
                Else
                    DecodeRegisterValueM2 = "Enable"
                End If

            Case "main_vid_value_0", "main_vid_value_1", "main_vid_value_2", _
                 "main_vid_value_3", "second_loop_vid_value_0", "second_loop_vid_value_1", _
                 "second_loop_vid_value_2", "second_loop_vid_value_3"

                If value = 0 Then

                    DecodeRegisterValueM2 = "0.000 V"

                Else

                    ' The same scale is used for all eight stored VID slots of both loops. Zero
                    ' means off and is shown as 0 V.
                    DecodeRegisterValueM2 = Format((((49 + value) * control_modifier)), "0.000") & " V"
                End If


            Case "gpu_loop_1_dvid_speed", "gpu_loop_2_dvid_speed"
                ' value must be 0 to 3. Index 3 reads "Not Valid".
                DecodeRegisterValueM2 = (m2DVIDSpeedSel(value))

            Case "gpu_start_dvid"
                If value = 0 Then
                    DecodeRegisterValueM2 = "Disable VID Select"
                Else
                    DecodeRegisterValueM2 = "Enable VID Select"
                End If
            Case "gpu_loop_1_vmax", "gpu_loop_2_vmax"


                ' value must be 0 to 15 to index the 16-step Vmax table.
                DecodeRegisterValueM2 = (m2VmaxSel(value))

            Case "gamer_max_lock"
                If value = 0 Then
                    DecodeRegisterValueM2 = "Unlock Vmax Register x0C"
                Else
                    DecodeRegisterValueM2 = "Lock Vmax Register x0C"
                End If

        End Select

    End Function



End Module
