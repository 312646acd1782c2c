' Turns the raw hex readings stored for each device into display strings with units. DecodeMuxedRO
' picks a register, reads its hex text from the MuxedReadOnly table of the device at
' SelectedDeviceIndex, and either scales the whole value or uses GetMuxedROValue to cut out a bit
' field first. DecodeMinMax scales the stored MinMax readings of the same selected device, using
' one scale set for the "MeldaraB" family and another for every other family. All three methods
' depend on Device and SelectedDeviceIndex already being filled, so readings must be loaded before
' any decode is called.
Partial Module UtilityModule

#Region "Decode data from memory"

    ''' <summary>
    ''' Registers whose Case has no body leave the Select without a Return, so the function gives
    ''' back Nothing for them, as it does for any register not listed. VauxDividerRatio only affects
    ''' VAUX_SUPPLY.
    ''' </summary>
    Public Function DecodeMuxedRO(ByVal register As MuxedROModule.stMuxedRO, Optional ByVal VauxDividerRatio As Single = 0.071) As String
        Select Case register
            Case MuxedROModule.MuxedRO.VIN1_SUPPLY
                ' The stored hex text is prefixed with "&H" so that CSng parses it as hexadecimal.
                ' For example, "64" is 100, and 100 / 8 gives "12.50V".
                Return Format((CSng("&H" & Device.item(SelectedDeviceIndex).MuxedReadOnly(MuxedROModule.MuxedRO.VIN1_SUPPLY.Address)) / 8), "0.00") & "V"  '1LSB=0.125; 16V max
            Case MuxedROModule.MuxedRO.VIN2_SUPPLY
                Return Format((CSng("&H" & Device.item(SelectedDeviceIndex).MuxedReadOnly(MuxedROModule.MuxedRO.VIN2_SUPPLY.Address)) / 8), "0.00") & "V"  '1LSB=0.125; 16V max
            Case MuxedROModule.MuxedRO.V33_SUPPLY
                ' Full scale is 5V over 256 codes. For example, "A9" is 169, and 169 * 5 / 256 =
                ' 3.3008, shown as "3.30V".
                Return Format((CSng("&H" & Device.item(SelectedDeviceIndex).MuxedReadOnly(MuxedROModule.MuxedRO.V33_SUPPLY.Address)) * 5 / 256), "0.00") & "V"  '1LSB=0.0195V; 5V max
            Case MuxedROModule.MuxedRO.VAUX_SUPPLY
                ' The ADC step of 1.25/256 is divided by the divider ratio to give the voltage
                ' before the divider. With the default 0.071, "80" is 128, and 128 * 1.25 / 18.176
                ' = 8.80V.
                Return Format((CSng("&H" & Device.item(SelectedDeviceIndex).MuxedReadOnly(MuxedROModule.MuxedRO.VAUX_SUPPLY.Address)) * 1.25 / (256 * VauxDividerRatio)), "0.00") & "V"  '1LSB=0.00488V; 1.25V max; Vaux dividers: 12.5/87.5K, 3.4/46.6K
            Case MuxedROModule.MuxedRO.LOOP_1_VCPU
                ' One LSB is 1/64 V. For example, "48" is 72, shown as "1.125V".
                Return Format((CSng("&H" & Device.item(SelectedDeviceIndex).MuxedReadOnly(MuxedROModule.MuxedRO.LOOP_1_VCPU.Address)) / 64), "0.000") & "V"
            Case MuxedROModule.MuxedRO.LOOP_2_VCPU
                Return Format((CSng("&H" & Device.item(SelectedDeviceIndex).MuxedReadOnly(MuxedROModule.MuxedRO.LOOP_2_VCPU.Address)) / 64), "0.000") & "V"
            Case MuxedROModule.MuxedRO.LOOP_1_OUTPUT_CURRENT
                ' Loop 1 current is shown unscaled, while loop 2 below is halved. The same "1E"
                ' (30) reads "30.0A" here and "15.0A" for loop 2.
                Return Format((CSng("&H" & Device.item(SelectedDeviceIndex).MuxedReadOnly(MuxedROModule.MuxedRO.LOOP_1_OUTPUT_CURRENT.Address))), "##0.0") & "A"
            Case MuxedROModule.MuxedRO.LOOP_2_OUTPUT_CURRENT
                Return Format((CSng("&H" & Device.item(SelectedDeviceIndex).MuxedReadOnly(MuxedROModule.MuxedRO.LOOP_2_OUTPUT_CURRENT.Address)) * 0.5), "##0.0") & "A" '1LSB=0.5A
            Case MuxedROModule.MuxedRO.TEMP1
                ' No Format is applied, so the value is whole degrees as CSng prints it. For
                ' example, "2D" gives "45° C".
                Return CSng("&H" & Device.item(SelectedDeviceIndex).MuxedReadOnly(MuxedROModule.MuxedRO.TEMP1.Address).ToString) & "° C"
            Case MuxedROModule.MuxedRO.TEMP2
                Return CSng("&H" & Device.item(SelectedDeviceIndex).MuxedReadOnly(MuxedROModule.MuxedRO.TEMP2.Address).ToString) & "° C"

            Case MuxedROModule.MuxedRO.LOOP_1_CURR_RATIO
                ' The value is divided by 2^8 with four decimals. If Hex2Int yields 384, the
                ' result is "1.5000".
                Return Format(Hex2Int("&H" & Device.item(SelectedDeviceIndex).MuxedReadOnly(MuxedROModule.MuxedRO.LOOP_1_CURR_RATIO.Address)) / (2 ^ 8), "0.0000")
            Case MuxedROModule.MuxedRO.LOOP_2_CURR_RATIO
                Return Format(Hex2Int("&H" & Device.item(SelectedDeviceIndex).MuxedReadOnly(MuxedROModule.MuxedRO.LOOP_2_CURR_RATIO.Address)) / (2 ^ 8), "0.0000")
            Case MuxedROModule.MuxedRO.LOOP_1_INPUT_I
                Return Format((CSng("&H" & Device.item(SelectedDeviceIndex).MuxedReadOnly(MuxedROModule.MuxedRO.LOOP_1_INPUT_I.Address)) / 8), "#0.000") & "A" '1LSB=125mA
            Case MuxedROModule.MuxedRO.LOOP_2_INPUT_I
                ' Loop 2 uses half the step of loop 1, 1/16 A against 1/8 A. So "20" (32) reads
                ' "2.000A" here but "4.000A" for loop 1.
                Return Format((CSng("&H" & Device.item(SelectedDeviceIndex).MuxedReadOnly(MuxedROModule.MuxedRO.LOOP_2_INPUT_I.Address)) / 16), "#0.000") & "A" '1LSB=62.5mA
            Case MuxedROModule.MuxedRO.LOOP_1_I_STARTUP_REF_CODE
            Case MuxedROModule.MuxedRO.LOOP_2_I_STARTUP_REF_CODE
            Case MuxedROModule.MuxedRO.LOOP_1_PS_MODE, MuxedROModule.MuxedRO.LOOP_2_PS_MODE
                ' Unlike the cases above, this uses only the register's bit field, not the whole
                ' stored value. A field value of 2 gives "PS2".
                Return "PS" & GetMuxedROValue(SelectedDeviceIndex, register)
            Case MuxedROModule.MuxedRO.LOOP_1_FAIL_CODE_NONSTICK, MuxedROModule.MuxedRO.LOOP_2_FAIL_CODE_NONSTICK,
                 MuxedROModule.MuxedRO.LOOP_1_FAIL_CODE_STICKY, MuxedROModule.MuxedRO.LOOP_2_FAIL_CODE_STICKY
                ' The extracted field integer is handed to Hex2Bin, so the result is a bit string
                ' rather than a number.
                Return Hex2Bin(GetMuxedROValue(SelectedDeviceIndex, register), -1)
            Case MuxedROModule.MuxedRO.PIN_VALUE
                Return Hex2Int(GetMuxedROValue(SelectedDeviceIndex, register))
            Case MuxedROModule.MuxedRO.ADC_SADDR_2, MuxedROModule.MuxedRO.ADC_SADDR_1
                Return Hex2Int(GetMuxedROValue(SelectedDeviceIndex, register))
            Case MuxedROModule.MuxedRO.PI_FAULT
                Return Hex2Bin(GetMuxedROValue(SelectedDeviceIndex, register), -1)
            Case MuxedROModule.MuxedRO.LOOP_2_PULSE_DELAY, MuxedROModule.MuxedRO.LOOP_1_PULSE_DELAY
                ' Each count is one period of a 48 MHz clock, which is about 20.833 ns. For
                ' example, 3 counts gives "62.500ns".
                Return Format(1 / 48000000 * Hex2Int(GetMuxedROValue(SelectedDeviceIndex, register)) * 10 ^ 9, "0.000") & "ns"
            Case MuxedROModule.MuxedRO.SYNC_CLK_PERIOD_GREATER
                ' The Boolean is converted to the String return type, so the caller sees "True"
                ' for any nonzero field and "False" for zero.
                Return (GetMuxedROValue(SelectedDeviceIndex, register) <> 0)
            Case MuxedROModule.MuxedRO.FREQUENCY_ERROR_RATIO
            Case MuxedROModule.MuxedRO.IN_RANGE
            Case MuxedROModule.MuxedRO.VIN_STATUS
                Return Hex2Bin(GetMuxedROValue(SelectedDeviceIndex, register), -1)
            Case MuxedROModule.MuxedRO.LOOP_1_EXT_TSEN, MuxedROModule.MuxedRO.LOOP_2_EXT_TSEN,
                 MuxedROModule.MuxedRO.VAUX_LOW,
                 MuxedROModule.MuxedRO.VIN1_HIGH, MuxedROModule.MuxedRO.VIN1_LOW,
                 MuxedROModule.MuxedRO.VIN2_HIGH, MuxedROModule.MuxedRO.VIN2_LOW
                ' These flags return the raw field integer converted to text, with no unit.
                Return GetMuxedROValue(SelectedDeviceIndex, register)
            Case MuxedROModule.MuxedRO.LOOP_1_C_COMP_OUT, MuxedROModule.MuxedRO.LOOP_2_C_COMP_OUT
            Case MuxedROModule.MuxedRO.LOOP_1_PHASE_MULT_ANALOG
                ' Field values 0 to 2 are named, and any larger value shows as "Reserved".
                Select Case GetMuxedROValue(SelectedDeviceIndex, register)
                    Case 0 : Return "Normal"
                    Case 1 : Return "Doubling"
                    Case 2 : Return "Quadrupling"
                    Case Else : Return "Reserved"
                End Select
            Case MuxedROModule.MuxedRO.SUBTRACTION_REF
            Case MuxedROModule.MuxedRO.LOOP_1_LL_SCALE, MuxedROModule.MuxedRO.LOOP_2_LL_SCALE
        End Select
    End Function

    ''' <summary>
    ''' Reads the stored hex text for the register's Address and expands it to a binary string with
    ''' Hex2Bin. It then takes Length characters starting at Offset, counted from the left of that
    ''' string, and converts them with Bin2Int. For example, with bits "10110010", Offset 2 and
    ''' Length 3, the slice is "110". If Offset plus Length runs past the end of the bit string,
    ''' Substring throws ArgumentOutOfRangeException.
    ''' </summary>
    Public Function GetMuxedROValue(ByVal deviceIndex As Integer, ByVal register As MuxedROModule.stMuxedRO) As Integer
        Dim inputValue As String = Device.item(deviceIndex).MuxedReadOnly(register.Address).ToString
        Dim bitsValue As String = Hex2Bin(inputValue, -1)
        Return Bin2Int(bitsValue.Substring(register.Offset, register.Length), False)
    End Function

    ''' <summary>
    ''' Index 0 to 17 selects a stored reading, and any other index returns Nothing. "MeldaraB" stores
    ''' fixed-point values with one binary exponent per pair; every other family uses the coarser
    ''' scales in the Case Else branch.
    ''' </summary>
    Public Function DecodeMinMax(ByVal register As Integer) As String
        ' The family text selects the whole scaling table. A register outside 0 to 17 falls
        ' through both inner Selects and returns Nothing.
        Select Case Device.item(SelectedDeviceIndex).Family
            Case "MeldaraB"
                Select Case register
                    ' The stored value is multiplied by 2^-7. For example, 1280 * 2^-7 = 10.00A.
                    Case 0 : Return Format(Device.item(SelectedDeviceIndex).MinMax(0) * (2 ^ -7), "##0.00") & "A"
                    Case 1 : Return Format(Device.item(SelectedDeviceIndex).MinMax(1) * (2 ^ -7), "##0.00") & "A"
                    Case 2 : Return Format(Device.item(SelectedDeviceIndex).MinMax(2) * (2 ^ -9), "#0.00") & "A"
                    Case 3 : Return Format(Device.item(SelectedDeviceIndex).MinMax(3) * (2 ^ -9), "#0.00") & "A"
                    Case 4 : Return Format(Device.item(SelectedDeviceIndex).MinMax(4) * (2 ^ -11), "#0.00") & "A"
                    Case 5 : Return Format(Device.item(SelectedDeviceIndex).MinMax(5) * (2 ^ -11), "#0.00") & "A"
                    Case 6 : Return Format(Device.item(SelectedDeviceIndex).MinMax(6) * (2 ^ -12), "#0.00") & "A"
                    Case 7 : Return Format(Device.item(SelectedDeviceIndex).MinMax(7) * (2 ^ -12), "#0.00") & "A"
                    ' Voltage pairs 8 to 11 use 2^-14 per count. For example, 13107 gives 0.79999,
                    ' formatted as "0.800V".
                    Case 8 : Return Format(Device.item(SelectedDeviceIndex).MinMax(8) * (2 ^ -14), "0.000") & "V"
                    Case 9 : Return Format(Device.item(SelectedDeviceIndex).MinMax(9) * (2 ^ -14), "0.000") & "V"
                    Case 10 : Return Format(Device.item(SelectedDeviceIndex).MinMax(10) * (2 ^ -14), "0.000") & "V"
                    Case 11 : Return Format(Device.item(SelectedDeviceIndex).MinMax(11) * (2 ^ -14), "0.000") & "V"
                    Case 12 : Return Format(Device.item(SelectedDeviceIndex).MinMax(12) * (2 ^ -11), "#0.00") & "V"
                    Case 13 : Return Format(Device.item(SelectedDeviceIndex).MinMax(13) * (2 ^ -11), "#0.00") & "V"
                    ' Temperatures use 2^-8 per count. For example, 11520 gives "45.00°C".
                    Case 14 : Return Format(Device.item(SelectedDeviceIndex).MinMax(14) * (2 ^ -8), "0.00") & "°C"
                    Case 15 : Return Format(Device.item(SelectedDeviceIndex).MinMax(15) * (2 ^ -8), "0.00") & "°C"
                    Case 16 : Return Format(Device.item(SelectedDeviceIndex).MinMax(16) * (2 ^ -8), "0.00") & "°C"
                    Case 17 : Return Format(Device.item(SelectedDeviceIndex).MinMax(17) * (2 ^ -8), "0.00") & "°C"
                End Select
            Case Else
                Select Case register
                    ' This is a coarser integer scale of 2A per count, so 50 reads "100A" with no
                    ' decimals.
                    Case 0 : Return Format(Device.item(SelectedDeviceIndex).MinMax(0) * 2, "##0") & "A"
                    Case 1 : Return Format(Device.item(SelectedDeviceIndex).MinMax(1) * 2, "##0") & "A"
                    Case 2 : Return Format(Device.item(SelectedDeviceIndex).MinMax(2) * 0.5, "#0.0") & "A"
                    Case 3 : Return Format(Device.item(SelectedDeviceIndex).MinMax(3) * 0.5, "#0.0") & "A"
                    Case 4 : Return Format(Device.item(SelectedDeviceIndex).MinMax(4) * 0.125, "#0.00") & "A"
                    Case 5 : Return Format(Device.item(SelectedDeviceIndex).MinMax(5) * 0.125, "#0.00") & "A"
                    Case 6 : Return Format(Device.item(SelectedDeviceIndex).MinMax(6) * 0.0625, "#0.00") & "A"
                    Case 7 : Return Format(Device.item(SelectedDeviceIndex).MinMax(7) * 0.0625, "#0.00") & "A"
                    ' Voltages 8 to 11 use the same 1/64 V step as the VCPU readings in
                    ' DecodeMuxedRO. For example, 72 gives "1.125V".
                    Case 8 : Return Format(Device.item(SelectedDeviceIndex).MinMax(8) / 64, "0.000") & "V"
                    Case 9 : Return Format(Device.item(SelectedDeviceIndex).MinMax(9) / 64, "0.000") & "V"
                    Case 10 : Return Format(Device.item(SelectedDeviceIndex).MinMax(10) / 64, "0.000") & "V"
                    Case 11 : Return Format(Device.item(SelectedDeviceIndex).MinMax(11) / 64, "0.000") & "V"
                    ' Pairs 12 and 13 use the 1/8 V step of the VIN supply readings. For example,
                    ' 100 gives "12.50V".
                    Case 12 : Return Format(Device.item(SelectedDeviceIndex).MinMax(12) / 8, "#0.00") & "V"
                    Case 13 : Return Format(Device.item(SelectedDeviceIndex).MinMax(13) / 8, "#0.00") & "V"
                    ' Whole degrees are shown unscaled. The unit text here has a space, unlike the
                    ' "°C" in the MeldaraB branch.
                    Case 14 : Return Device.item(SelectedDeviceIndex).MinMax(14).ToString & "° C"
                    Case 15 : Return Device.item(SelectedDeviceIndex).MinMax(15).ToString & "° C"
                    Case 16 : Return Device.item(SelectedDeviceIndex).MinMax(16).ToString & "° C"
                    Case 17 : Return Device.item(SelectedDeviceIndex).MinMax(17).ToString & "° C"
                End Select
        End Select
    End Function

#End Region

End Module
