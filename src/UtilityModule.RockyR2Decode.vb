' Turns a raw register field value of a power device into a readable string, chosen by the field
' name in command. One Select Case maps each name to a decoding rule: enable/disable flags, hex
' IDs and passwords, small lookup tables, signed fields read through Int2Bin and Bin2Int, and
' scaled values with physical units. The iin_offset and inductor_ni_thresh cases also read the
' InternalDriver flag of the device at GlobalVariables.SelectedDeviceIndex, so their output
' depends on which device is selected. A name with no case, or a value outside a case's inner
' Select, falls through and returns Nothing.
Imports System.Math

Partial Module UtilityModule
#Region "Power IXLAVO proprietary function"

#Region "Power IXLAVO decode the value function"
    ''' <summary>
    ''' Imports System.Math supplies Log10 for the kp, ki and kd gain cases; numeric results such as
    ''' gpr_customer and d2a_ecs_gain are returned as numbers and converted to String by the
    ''' function's return type.
    ''' </summary>
    Private Function DecodeRegisterValueRockyR2(ByVal family As String, ByVal command As String, ByVal value As Integer, ByVal checkRegMap() As String) As String
        Select Case command
            Case "disable_output"
                Dim bin As String = Int2Bin(value, 5)
                Dim result As String = ""
                Dim output() As String = {"SWA", "SWB", "SWC", "SWD", "LDO"}
                Dim i As Integer
                For i = 0 To 4
                    ' Index 4 - i counts from the right end of the five-character string, so
                    ' output(i) pairs with the i-th character from the right and the string is
                    ' compared to 1 by implicit conversion; for bin "00101" the result is "SWA-Off
                    ' SWB-On SWC-Off SWD-On LDO-On ", which keeps a trailing space.
                    If bin.Substring(4 - i, 1) = 1 Then
                        result = result & output(i) & "-Off "
                    Else
                        result = result & output(i) & "-On "
                    End If
                Next
                Return result
            Case "por_sleep_mode_en"
                If value = 0 Then
                    Return "Disable"
                Else
                    Return "Enable"
                End If

            Case "ecs_scale"
                ' The factor is 1/1024 A per count, and times 1000 gives mA; value 512 gives
                ' "500.000 mA".
                Return Format(value * 0.0009765625 * 1000, "0.000") & " mA"

            Case "global_fault_en"
                If value = 0 Then
                    Return "Disable"
                Else : Return "Enable"
                End If

            Case "vcc_uv_en"
                If value = 0 Then
                    Return "Disable"
                Else : Return "Enable"
                End If

            Case "vdrv_uv_en"
                If value = 0 Then
                    Return "Disable"
                Else : Return "Enable"
                End If

            Case "vcpu_high_release_en"
                If value = 0 Then
                    Return "Disable"
                Else : Return "Enable"
                End If

            Case "gpr_customer"
                Return value

            Case "i2c_device_addr"
                ' Hex adds no leading zeros, so value 10 gives "0xA".
                Return "0x" & Hex(value)

            Case "pmb_device_addr"
                Return "0x" & Hex(value)

            Case "i2c_add_dout_hold"
                If value = 0 Then
                    Return "Disable"
                Else : Return "Enable"
                End If

            Case "pmb_timeout_disable"
                If value = 0 Then
                    Return "Disable"
                Else : Return "Enable"
                End If

            Case "i2c_high_speed_mode"
                If value = 0 Then
                    Return "Disable"
                Else : Return "Enable"
                End If

            Case "i2c_pmb_addr_lock"
                If value = 0 Then
                    Return "Unlock"
                Else : Return "Lock"
                End If

            Case "pmb_pec_mode"
                ' Only 0 to 2 are mapped; 3 falls through and returns Nothing.
                Select Case value
                    Case 0 : Return "Automatic Mode"
                    Case 1 : Return "PEC Off"
                    Case 2 : Return "PEC On"
                End Select

            Case "pmb_mfr_id_0", "pmb_mfr_id_1"
                Return "0x" & Hex(value)

            Case "pmb_mfr_model_0", "pmb_mfr_model_1"
                Return "0x" & Hex(value)

            Case "pmb_mfr_revision_0", "pmb_mfr_revision_1"
                Return "0x" & Hex(value)

            Case "pmb_page_plus_latch_new_page"
                If value = 0 Then
                    Return "Disable"
                Else : Return "Enable"
                End If

            Case "pmb_no_cml_on_bus_scan"
                If value = 0 Then
                    Return "Disable"
                Else : Return "Enable"
                End If

            Case "i2c_take_addr_from_ext"
                If value = 0 Then
                    Return "NVM Only"
                Else : Return "NUM + Ext Resistor"
                End If

                ' ***********LDO section****************
                ' equation: Iin_bias_current=val/64
            Case "ldo_iin_bias_current"
                Dim value_temp As Integer
                value_temp = value
                ' convert A to mA 
                Return Format(value_temp / 64 * 1000, "0.000") & "mA"

            Case "ldo_aaf_en"
                ' The LDO flags test value = 1 rather than value = 0, so a value of 2 lands in the
                ' Else branch.
                If value = 1 Then
                    Return "Enable"
                Else : Return "Disable"
                End If

            Case "ldo_polezero_config"

            Case "ldo_ireport_disable"
                ' This flag and ldo_boost_disable and ldo_disable are inverted: 1 reads "Disable".
                If value = 1 Then
                    Return "Disable"
                Else : Return "Enable"
                End If

            Case "ldo_foldback_option"
                If value = 1 Then
                    Return "Enable"
                Else : Return "Disable"
                End If

            Case "ldo_boost_disable"
                If value = 1 Then
                    Return "Disable"
                Else : Return "Enable"
                End If

            Case "ldo_disable"
                If value = 1 Then
                    Return "Disable"
                Else : Return "Enable"
                End If

            Case "ldo_track_config"
                If value = 1 Then
                    Return "Tracking mode"
                Else : Return "Non-tracking mode"
                End If

            Case "ldo_target_vout"
                ' One count is 1/64 V, so value 64 gives "1.0000 V".
                Return Format(value * 0.015625, "0.0000") & " V"

            Case "i2c_scl_deglitch_en", "i2c_sda_deglitch_en"
                If value = 0 Then
                    Return "Disable"
                Else : Return "Enable"
                End If

            Case "temperature_offset"
                'convert 2's complement to decimal value
                Return Bin2Int(Int2Bin(value, -1), True) & " C"

            Case "low_speed_pbal_en"
                If value = 0 Then
                    Return "Disable"
                Else : Return "Enable"
                End If

            Case "pad_input_thresh_sel", "pad_input_thresh_sel_for_enable_pins"
                If value = 0 Then
                    Return "TTL"
                Else : Return "VTT"
                End If

            Case "auto_low_power_en"
                If value = 0 Then
                    Return "Disable"
                Else : Return "Enable"
                End If

            Case "ext_dr_min_pw", "int_dr_min_pw"
                ' The field counts 10 ns steps from 10 ns: value 0 gives "10 ns" and 3 gives "40
                ' ns".
                Return ((value + 1) * 10) & " ns"

            Case "read_protect_mode", "write_protect_mode"
                Select Case value
                    Case 0 : Return "Password"
                    Case 1 : Return "Pin"
                    Case 2 : Return "Password + Pin"
                    Case 3 : Return "Lock Forever"
                End Select

            Case "read_protect_section"
                Select Case value
                    Case 0 : Return "None"
                    Case 1 : Return "Config"
                    Case 2 : Return "Telemetry"
                    Case 3 : Return "All"
                End Select

            Case "write_protect_section"
                Select Case value
                    Case 0 : Return "None"
                    Case 1 : Return "Config"
                    Case 2 : Return "Reserved"
                    Case 3 : Return "All"
                End Select

            Case "write_protect_forever_override"
                If value = 0 Then
                    Return "Disable"
                Else : Return "Enable"
                End If

            Case "trim_try_password", "user_password", "user_try_password"
                ' PadLeft only pads to four hex digits, so 0x1A gives "001A" and longer values
                ' keep every digit.
                Return Hex(value).PadLeft(4, "0"c)

            Case "telemetry_bw"
                Dim band_with() As String = {"0.97Hz", "1.94Hz", "3.88Hz", "7.78Hz", "15.57Hz", "31.2Hz", "62.66Hz", "126.3Hz"}
                ' Valid values are 0 to 7; value 3 gives "7.78Hz", and any index outside the array
                ' throws IndexOutOfRangeException.
                Return band_with(value)

            Case "d2a_ecs_gain"
                Select Case value
                    ' Codes 0 to 4 give gains 10 to 50 in steps of 10, so value 2 returns 30.
                    Case 0, 1, 2, 3, 4 : Return (10 * (value + 1))
                    Case Else : Return "Reserved"
                End Select

            Case "fixed_ovp_thresh"
                Select Case value
                    Case 0 : Return "1.375V"
                    Case 1 : Return "2.75V"
                End Select

            Case "vin_uvp_en"
                If value = 0 Then
                    Return "Disable"
                Else : Return "Enable"
                End If

            Case "iin_offset"
                Dim LSB, value_temp As Single
                ' The LSB depends on the selected device: 1/512 A with the internal driver, 1/64 A
                ' otherwise.
                If GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).InternalDriver Then
                    LSB = 0.001953125
                Else
                    LSB = 0.015625
                End If
                ' The field is read as an 8-bit signed value; value 64 gives "0.125 A" with the
                ' internal driver and "1.000 A" without.
                value_temp = Bin2Int(Int2Bin(value, 8), True)
                Return Format(value_temp * LSB, "0.000") & " A"

            Case "dutyc_adj"
                Dim d As Double
                ' The 4-bit signed field counts steps of 1/256 expressed in percent; value 2 gives
                ' 0.78125 and "0.8 %".
                d = Bin2Int(Int2Bin(value, 4), True) / 256 * 100
                Return Format(d, "0.0") & " %"

            Case "kp"       'unit: db
                Dim mantissa As Integer
                Dim exponent As Integer
                Dim Value_temp As Single
                Dim temp As String

                ' The 6-character string holds a 4-bit mantissa in its first characters and a
                ' 2-bit exponent in its last two; for "100101" the mantissa is 9 and the exponent
                ' 1, giving Kp = 5 * 2^0 = 5 and "14.0 dB".
                temp = Int2Bin(value, 6)

                'exponent is two LSB
                exponent = Bin2Int(temp.Substring(4, 2))

                'mantissa is four MSB
                mantissa = Bin2Int(temp.Substring(0, 4))

                'equation Kp=(4+Kp_exponent)*2^(kp_mantissa-9 )
                Value_temp = (4 + exponent) * 2 ^ (mantissa - 9)

                'equation in Db: kp =20log10(kp)
                Return Format(20 * Log10(Value_temp), "##0.0") & " dB"


            Case "ki"       'unit: db
                Dim mantissa As Integer
                Dim exponent As Integer
                Dim Value_temp As Single
                Dim temp As String

                temp = Int2Bin(value, 6)

                'exponent is two LSB
                exponent = Bin2Int(temp.Substring(4, 2))

                'mantissa is four MSB
                mantissa = Bin2Int(temp.Substring(0, 4))

                'equation Ki=(4+Ki_exponent)*2^(ki_mantissa-21 )
                Value_temp = (4 + exponent) * 2 ^ (mantissa - 21)

                'equation in Db: ki =20log10(ki)
                Return Format(20 * Log10(Value_temp), "##0.0") & " dB"

            Case "kd"       'unit:  db
                Dim mantissa As Integer
                Dim exponent As Integer
                Dim Value_temp As Single
                Dim temp As String

                temp = Int2Bin(value, 6)

                'exponent is two LSB
                exponent = Bin2Int(temp.Substring(4, 2))

                'mantissa is four MSB
                mantissa = Bin2Int(temp.Substring(0, 4))

                'equation Kd=(4+Kd_exponent)*2^(kd_mantissa-6 )
                Value_temp = (4 + exponent) * 2 ^ (mantissa - 6)

                'equation in Db: kd =20log10(kd)
                Return Format(20 * Log10(Value_temp), "##0.0") & " dB"

            Case "kpole1"
                ' value is ByVal, so this increment only changes the local copy; codes start at
                ' one step, so value 0 gives "120.5 KHz" and 3 gives "482 KHz".
                value = value + 1
                Return value * 120.5 & " KHz"

            Case "L0_CMD_MFR_FCCM", "L1_CMD_MFR_FCCM", "L2_CMD_MFR_FCCM", "L3_CMD_MFR_FCCM"
                Select Case value
                    Case 0 : Return "Enable AOT Mode"
                    ' vbCrLf splits this text over two lines wherever it is shown.
                    Case 1 : Return "Disable AOT MODE" & vbCrLf & "In Forced Continuous Conducton Mode"
                    Case Else : Return "Invalid data"
                End Select

            Case "le_th"
                ' The threshold starts at 12 mV for value 0 and rises 4 mV per count.
                Return (value + 3) * 4 & " mV"

            Case "diode_emu_thresh"
                Return value * 3 & " mV"

            Case "diode_emu_pw"
                ' The Double product is turned into text without Format, so value 5 gives "104
                ' ns".
                Return 20.8 * value & " ns"

            Case "inductor_ni_thresh"
                If GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).InternalDriver Then
                    ' The scale depends on the selected device: value 16 gives "0.500 A" with the
                    ' internal driver and "4.00 A" without.
                    Return Format(value / 32, "0.000") & " A"
                Else : Return Format(value / 4, "0.00") & " A"
                End If

            Case "de_off_time_adj"
                ' One count is 62.5 ns, so value 3 gives "187.5 ns".
                Return value * 62.5 & " ns"
        End Select


    End Function
#End Region

#End Region

End Module
