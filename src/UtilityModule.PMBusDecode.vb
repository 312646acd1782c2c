' Turns the raw bytes of one PMBus command into display text. It picks a decoding by the command
' code and, for many codes, by the selected device's Family string, PartNumber, InternalDriver
' flag or SelectedLoopIndex. Numeric registers use two linear layouts. In one, an 11-bit mantissa
' and a 5-bit exponent are packed in the word. In the other, a 16-bit mantissa is scaled by the
' module-level GlobalExponent. Decoding VOUT_MODE (&H20) stores that exponent for the later 16-bit
' voltage decodes, except for the Manhattan families, which are reset to -8 at the start of every
' call. The two energy-based power codes, &H86 and &H87, keep running energy and sample counts in
' module state between calls, so each result depends on the previous decode of the same code.
Partial Module UtilityModule

    ''' <summary>
    ''' Translate PMBus data to readable text.
    ''' </summary>
    ''' <param name="code">Device memory address</param>
    ''' <param name="data">Data buffer</param>
    ''' <returns>Readable message</returns>
    ''' <remarks></remarks>
    Public Function PMBusDecode(ByVal [code] As Byte, ByVal data() As Byte) As String

        ' Starts as Nothing, and no default is ever assigned, so any path that matches no branch
        ' returns Nothing rather than an empty string.
        Dim Message As String
        ' Built as the high byte's bits followed by the low byte's, so character 0 is the word's
        ' most significant bit; the 11-bit cases keep only the high byte's last three characters.
        Dim BinOutput As String     ' Binary output from input Byte
        ' Only the Baxter and Salem threshold branches use this, and there it holds a 3-bit
        ' register code rather than a mantissa.
        Dim TempMant As Single      ' Real value for mantissa
        ' Exponent of the 11-bit layout, taken from the top five bits of the high byte; for
        ' example, high byte &HF8 (11111000) gives 11111, read as -1.
        Dim TempExpo As Single      ' Real value for exponent
        Dim TempValue As Single     ' Calculate result of Linear Data Format conversion
        ' Average power for &H86 and &H87: the energy gained divided by the samples elapsed since
        ' the previous decode of the same code.
        Dim ValueDirect As Single
        ' Combined energy count: data(3) times MaxDirectFormatValue plus the 16-bit word in
        ' data(2) and data(1).
        Dim EnergyCountIn As Single = 0      ' total energy count, used to get power 
        ' Sample counter built from data(4) to data(6), low byte first; after a rollover it holds
        ' the rebuilt span, not the raw counter value.
        Dim SampleCountIn As Integer = 0       ' sample counter
        ' Holds the 16-bit word from data(2) (high) and data(1) (low), which becomes the low part
        ' of EnergyCountIn.
        Dim SampleCountInL As Single
        ' Holds data(3), the upper part of EnergyCountIn.
        Dim SampleCountInH As Integer

        'power calculations:
        'power = EnergyCount-CLastEnergyCount / SampleCount-LastSampleCount

        If Device(SelectedDeviceIndex).Family = "Manhattan" Or Device(SelectedDeviceIndex).Family = "ManhattanSVID" Or Device(SelectedDeviceIndex).Family = "ManhattanSVIDR1" Then
            ' Setting the exponent before the command Select means every 16-bit voltage decode for
            ' these families scales by 2^-8, so a mantissa of 256 reads as 1.000 V. An &H20 decode
            ' still overwrites it for that one call, but the next call sets -8 again.
            GlobalExponent = -8 ' fix exponent term for Manhattan 
            ' Finds where VOUT_SCALE_LOOP sits in this loop's command table, so its last buffered
            ' reply can be read here without decoding that command.
            Dim Count = CommandName2Index(SelectedDeviceIndex, SelectedLoopIndex, "VOUT_SCALE_LOOP")
            ' Byte 1 of that buffered reply is divided by 8 to give GlobalResolution. A stored 8
            ' gives 1, which makes VOUT_COMMAND show three decimals for these families; any other
            ' value gives two.
            GlobalResolution = Device(SelectedDeviceIndex).LoopNumber(SelectedLoopIndex).PMBusReadBuffer(Count, 1) / 8          ' read resolution register and convert to fraction
        End If

        ' Each Case handles one command code. There is no Case Else, so an unlisted code returns
        ' Nothing. Most numeric cases index data(0) and data(1), and some read as far as data(6),
        ' so the buffer must be at least that long for those codes.
        Select Case [code]
            Case &H0
                '=====================
                ' PAGE
                '=====================
                Message = CStr(data(0))

            ' Decodes data(0) by bit groups. The two top bits choose immediate off, soft off or
            ' on, and for on, the next four bits pick a margin mode. For example, &H94 (10010100)
            ' has top bits 10 and next pair 01, and bits 2 to 5 are 0101, giving "Margin low
            ' ignore fault". Top bits 11, or a pattern not listed, leave Message unset.
            Case &H1
                '=====================
                ' OPERATION
                '=====================
                Select Case Byte2Bin(data(0)).Substring(0, 2)
                    Case "00"
                        Message = "Immediate Off"
                    Case "01"
                        Message = "Soft Off"
                    Case "10"
                        If Byte2Bin(data(0)).Substring(2, 2) = "00" Then
                            Message = "On"
                        Else
                            Select Case Byte2Bin(data(0)).Substring(2, 4)
                                Case "0101"
                                    Message = "Margin low ignore fault"
                                Case "0110"
                                    Message = "Margin low act on fault"
                                Case "1001"
                                    Message = "Margin high ignore fault"
                                Case "1010"
                                    Message = "Margin high act on fault"
                            End Select
                        End If
                End Select

            ' Shown as raw hex. Hex gives no leading zero, so PadLeft turns &H5 into "0x05".
            Case &H2
                '=====================
                ' ON_OFF_CONFIG
                '=====================
                Message = "0x" + Hex(data(0)).PadLeft(2, "0")

            ' data is not read at all here, so even an empty array is accepted for this code.
            Case &H3
                '=====================
                ' CLEAR_FAULT
                '=====================
                Message = ""

            Case &H4
                '=====================
                ' PHASE
                '=====================
                Message = "0x" + Hex(data(0)).PadLeft(2, "0")

            Case &H10
                '=====================
                ' WRITE_PROTECT
                '=====================
                Message = "0x" + Hex(data(0)).PadLeft(2, "0")

            Case &H11
                '=====================
                ' STORE_DEFAULT_ALL
                '=====================
                Message = ""

            Case &H12
                '=====================
                ' RESTORE_FACTORY
                '=====================
                Message = ""

            Case &H19
                '=====================
                ' CAPABILITY
                '=====================
                Message = "0x" + Hex(data(0)).PadLeft(2, "0")

            ' Only data(2) is shown, and data(0) and data(1) are ignored, so the buffer must hold
            ' at least three bytes.
            Case &H1B
                '=====================
                ' SMBALERT_MASK
                '=====================
                Message = "0x" + Hex(data(2)).PadLeft(2, "0")

            ' Characters 3 to 7, which are the byte's low five bits, form the signed exponent;
            ' &H17 (00010111) gives 10111, which is -9. Storing it in GlobalExponent changes the
            ' scale of every later 16-bit voltage decode in this module.
            Case &H20
                '=====================
                ' VOUT_MODE
                '=====================
                GlobalExponent = Sbin2Sng(Byte2Bin(data(0)).Substring(3, 5))
                Message = GlobalExponent.ToString

            ' In the 16-bit layout the whole word is the mantissa, scaled by GlobalExponent. With
            ' the exponent at -9, data(1)=&H02 and data(0)=&H00 give 512 × 2^-9 = 1.000 V.
            Case &H21
                '=====================
                ' VOUT_COMMAND
                '=====================
                BinOutput = Byte2Bin(data(1)) & Byte2Bin(data(0))
                TempValue = CSng(Bin2Int(BinOutput, False) * 2 ^ GlobalExponent)
                Select Case Device(SelectedDeviceIndex).Family
                    Case "Manhattan", "ManhattanSVID", "ManhattanSVIDR1"
                        ' For the Manhattan families, three decimals are shown only when
                        ' GlobalResolution, set before the command Select, is exactly 1.
                        Select Case GlobalResolution
                            Case 1
                                Message = Format(TempValue, "0.000") & " V"
                            Case Else
                                Message = Format(TempValue, "0.00") & " V"
                        End Select
                    Case Else
                        Message = Format(TempValue, "0.000") & " V"
                End Select


            ' Same 16-bit decode as VOUT_COMMAND, always shown with three decimals; the VOUT_MAX
            ' and margin cases below repeat it unchanged.
            Case &H22
                '=====================
                ' VOUT_TRIM
                '=====================
                BinOutput = Byte2Bin(data(1)) & Byte2Bin(data(0))
                TempValue = CSng(Bin2Int(BinOutput, False) * 2 ^ GlobalExponent)
                Message = Format(TempValue, "0.000") & " V"

            Case &H24
                '=====================
                ' VOUT_MAX
                '=====================
                BinOutput = Byte2Bin(data(1)) & Byte2Bin(data(0))
                TempValue = CSng(Bin2Int(BinOutput, False) * 2 ^ GlobalExponent)
                Message = Format(TempValue, "0.000") & " V"

            Case &H25
                '=====================
                ' VOUT_MARGIN_HIGH
                '=====================
                BinOutput = Byte2Bin(data(1)) & Byte2Bin(data(0))
                TempValue = CSng(Bin2Int(BinOutput, False) * 2 ^ GlobalExponent)
                Message = Format(TempValue, "0.000") & " V"

            Case &H26
                '=====================
                ' VOUT_MARGIN_LOW
                '=====================
                BinOutput = Byte2Bin(data(1)) & Byte2Bin(data(0))
                TempValue = CSng(Bin2Int(BinOutput, False) * 2 ^ GlobalExponent)
                Message = Format(TempValue, "0.000") & " V"

            ' In the 11-bit layout, the low three bits of data(1) followed by all of data(0) form
            ' the mantissa, and the top five bits of data(1) form the exponent.
            Case &H27
                '=====================
                ' VOUT_TRANSITION_RATE
                '=====================
                BinOutput = Byte2Bin(data(1)).Substring(5, 3) & Byte2Bin(data(0))
                TempExpo = Sbin2Sng(Byte2Bin(data(1)).Substring(0, 5))
                ' For example, data(1)=&HF8 and data(0)=&H14 give exponent 11111 = -1 and mantissa
                ' 20, so 20 × 2^-1 = 10.0 mV/us.
                TempValue = CSng(Sbin2Sng(BinOutput) * 2 ^ TempExpo)
                ' The number of decimals follows the raw exponent bits: 00000 gives a whole number
                ' and 11111 down to 11100 give one to four decimals. Any other exponent leaves
                ' Message unset.
                Select Case Byte2Bin(data(1)).Substring(0, 5)
                    Case "00000"
                        Message = Format(TempValue, "0") & " mV/us"
                    Case "11111"
                        Message = Format(TempValue, "0.0") & " mV/us"
                    Case "11110"
                        Message = Format(TempValue, "0.00") & " mV/us"
                    Case "11101"
                        Message = Format(TempValue, "0.000") & " mV/us"
                    Case "11100"
                        Message = Format(TempValue, "0.0000") & " mV/us"
                End Select

            Case &H28
                '=====================
                ' VOUT_DROOP
                '=====================
                BinOutput = Byte2Bin(data(1)).Substring(5, 3) & Byte2Bin(data(0))
                TempExpo = Sbin2Sng(Byte2Bin(data(1)).Substring(0, 5))
                Select Case Device(SelectedDeviceIndex).Family
                    Case "Acadia", "AcadiaR1", "AcadiaR2", "TerminatorR0", "AcadieR0", "Evsanor"
                        ' For these families the mantissa goes through Bin2Int with False and is
                        ' scaled by 20/1024. A mantissa of 512 with exponent 0 therefore gives 512
                        ' × 20/1024 = 10.000 mV/A.
                        TempValue = CSng(Bin2Int(BinOutput, False) * 2 ^ TempExpo * (20 / 1024))
                    Case Else
                        TempValue = CSng(Sbin2Sng(BinOutput) * 2 ^ TempExpo)
                End Select
                Message = Format(TempValue, "0.000") & " mV/A"

            ' Decoded in the 11-bit layout and shown without a unit; the Manhattan prelude reads
            ' this register's buffered byte directly and does not use this result.
            Case &H29
                '=====================
                ' VOUT_SCALE_LOOP
                '=====================
                BinOutput = Byte2Bin(data(1)).Substring(5, 3) & Byte2Bin(data(0))
                TempExpo = Sbin2Sng(Byte2Bin(data(1)).Substring(0, 5))
                TempValue = CSng(Sbin2Sng(BinOutput) * 2 ^ TempExpo)
                Message = Format(TempValue, "0.000")

            Case &H32
                '=====================
                ' FREQUENCY_SWITCH
                '=====================
                Message = ""

            ' An 11-bit value, rounded to a whole number and given the KHz suffix.
            Case &H33
                '=====================
                ' VIN_ON
                '=====================
                BinOutput = Byte2Bin(data(1)).Substring(5, 3) & Byte2Bin(data(0))
                TempExpo = Sbin2Sng(Byte2Bin(data(1)).Substring(0, 5))
                TempValue = CSng(Sbin2Sng(BinOutput) * 2 ^ TempExpo)
                Message = Format(TempValue, "###0") & " KHz"

            Case &H35
                '=====================
                ' VIN_OV_FAULT_LIMIT
                '=====================
                BinOutput = Byte2Bin(data(1)).Substring(5, 3) & Byte2Bin(data(0))
                TempExpo = Sbin2Sng(Byte2Bin(data(1)).Substring(0, 5))
                TempValue = CSng(Sbin2Sng(BinOutput) * 2 ^ TempExpo)
                Select Case Device(SelectedDeviceIndex).Family
                    Case "Acadia", "AcadiaR1", "AcadiaR2", "TerminatorR0", "AcadieR0", "Evsanor"
                        Message = Format(TempValue, "#0.00") & " V"
                    Case "Rocky", "RockyR2"
                        ' Rocky parts show two decimals for loop indexes 0 to 3 and five decimals
                        ' for index 4 and above.
                        If SelectedLoopIndex < 4 Then
                            Message = Format(TempValue, "#0.00") & " V"
                        Else
                            Message = Format(TempValue, "#0.00000") & " V"
                        End If
                    Case Else
                        Message = Format(TempValue, "#0.0") & " V"
                End Select

            Case &H36
                '=====================
                ' VIN_OV_WARN_LIMIT
                '=====================
                BinOutput = Byte2Bin(data(1)).Substring(5, 3) & Byte2Bin(data(0))
                TempExpo = Sbin2Sng(Byte2Bin(data(1)).Substring(0, 5))
                TempValue = CSng(Sbin2Sng(BinOutput) * 2 ^ TempExpo)
                Select Case Device(SelectedDeviceIndex).Family
                    Case "Acadia", "AcadiaR1", "AcadiaR2", "TerminatorR0", "AcadieR0", "Evsanor"
                        Message = Format(TempValue, "#0.00") & " V"
                    Case "Rocky", "RockyR2"
                        If SelectedLoopIndex < 4 Then
                            ' Same loop-index split as VIN_OV_FAULT_LIMIT above.
                            Message = Format(TempValue, "#0.00") & " V"
                        Else
                            Message = Format(TempValue, "#0.00000") & " V"
                        End If
                    Case Else
                        Message = Format(TempValue, "#0.0") & " V"
                End Select

            Case &H38
                '=====================
                ' IIN_CAL_GAIN
                '=====================
                BinOutput = Byte2Bin(data(1)).Substring(5, 3) & Byte2Bin(data(0))
                TempExpo = Sbin2Sng(Byte2Bin(data(1)).Substring(0, 5))
                ' Dividing by 0.001 multiplies the 11-bit value by 1000 before the uΩ suffix, so a
                ' decoded 0.25 is shown as 250.000.
                TempValue = CSng(Sbin2Sng(BinOutput) * 2 ^ TempExpo / 0.001)
                Message = Format(TempValue, "#0.000") & " uΩ"

            Case &H39
                '=====================
                ' IIN_CAL_OFFSET
                '=====================
                BinOutput = Byte2Bin(data(1)).Substring(5, 3) & Byte2Bin(data(0))
                TempExpo = Sbin2Sng(Byte2Bin(data(1)).Substring(0, 5))
                TempValue = CSng(Sbin2Sng(BinOutput) * 2 ^ TempExpo)
                Message = Format(TempValue, "#0.000") & " A"

            Case &H40
                '=====================
                ' VOUT_OV_FAULT_LIMIT
                '=====================
                BinOutput = Byte2Bin(data(1)) & Byte2Bin(data(0))
                ' TempValue is computed for every family, but only the Acadia, Manhattan and Rocky
                ' groups format it; Baxter and Salem read a register instead of using data.
                TempValue = CSng(Bin2Int(BinOutput, False) * 2 ^ GlobalExponent)
                Select Case Device(SelectedDeviceIndex).Family
                    Case "Acadia", "AcadiaR1", "AcadiaR2", "TerminatorR0", "AcadieR0", "Evsanor"
                        Message = Format(TempValue, "0.000") & " V"
                    Case "Manhattan", "ManhattanSVID", "ManhattanSVIDR1"
                        Message = Format(TempValue, "0.000") & " V"
                    Case "Rocky", "RockyR2"
                        Message = Format(TempValue, "0.000") & " V"
                    Case "Baxter", "Salem"
                        'convert 3bit field to voltage
                        If Device(SelectedDeviceIndex).Family = "Baxter" Then
                            ' The threshold comes from GetRegisterValue for the device's
                            ' OVP_THRESH entry, not from the bytes passed in.
                            TempMant = CSng(GetRegisterValue(SelectedDeviceIndex, BaxterRegisterList.Baxter.OVP_THRESH))
                        Else
                            TempMant = CSng(GetRegisterValue(SelectedDeviceIndex, SalemRegisterList.Salem.OVP_THRESH))
                        End If

                        'read fault threshold and convert
                        Select Case TempMant
                            ' The 3-bit code n maps to 50 mV × (n + 1): 0 gives 0.050 V, 5 gives
                            ' 0.300 V and 7 gives 0.400 V. Any other value leaves Message unset.
                            Case 0
                                Message = "0.050" & " V"
                            Case 1
                                Message = "0.100" & " V"
                            Case 2
                                Message = "0.150" & " V"
                            Case 3
                                Message = "0.200" & " V"
                            Case 4
                                Message = "0.250" & " V"
                            Case 5
                                Message = "0.300" & " V"
                            Case 6
                                Message = "0.350" & " V"
                            Case 7
                                Message = "0.400" & " V"
                        End Select
                    ' Families not listed fall here and leave Message unset, so the function
                    ' returns Nothing.
                    Case Else

                End Select

            Case &H41
                '=====================
                ' VOUT_OV_FAULT_RESPONSE
                '=====================
                Select Case data(0)
                    ' Only &H00 and &H80 are named. The text for &H00 depends on PartNumber:
                    ' "Non-Latching" for the two listed parts and "Ignore" for all others.
                    Case &H0
                        Select Case Device(SelectedDeviceIndex).PartNumber
                            Case "IR38263", "IR38263R1"
                                Message = "Non-Latching"
                            Case Else
                                Message = "Ignore"
                        End Select

                    Case &H80
                        Message = "Shutdown"

                    Case Else
                        Message = "Invalid setting"
                End Select

            Case &H42
                '=====================
                ' VOUT_OV_WARN_LIMIT
                '=====================
                BinOutput = Byte2Bin(data(1)) & Byte2Bin(data(0))
                TempValue = CSng(Bin2Int(BinOutput, False) * 2 ^ GlobalExponent)
                Message = Format(TempValue, "0.000") & " V"

            Case &H43
                '=====================
                ' VOUT_UV_WARN_LIMIT
                '=====================
                BinOutput = Byte2Bin(data(1)) & Byte2Bin(data(0))
                TempValue = CSng(Bin2Int(BinOutput, False) * 2 ^ GlobalExponent)
                Message = Format(TempValue, "0.000") & " V"

            Case &H44
                '=====================
                ' VOUT_UV_FAULT_LIMIT
                '=====================
                BinOutput = Byte2Bin(data(1)) & Byte2Bin(data(0))
                TempValue = CSng(Bin2Int(BinOutput, False) * 2 ^ GlobalExponent)
                Select Case Device(SelectedDeviceIndex).Family
                    Case "Acadia", "AcadiaR1", "AcadiaR2", "TerminatorR0", "AcadieR0", "Evsanor"
                        Message = Format(TempValue, "0.000") & " V"
                    Case "Manhattan", "ManhattanSVID", "ManhattanSVIDR1"
                        Message = Format(TempValue, "0.000") & " V"
                    Case "Rocky", "RockyR2"
                        Message = Format(TempValue, "0.000") & " V"
                    Case "Baxter", "Salem"
                        'convert 3bit field to voltage
                        If Device(SelectedDeviceIndex).Family = "Baxter" Then
                            ' Same 3-bit mapping as the overvoltage case, but read from the
                            ' UVP_THRESH entry.
                            TempMant = CSng(GetRegisterValue(SelectedDeviceIndex, BaxterRegisterList.Baxter.UVP_THRESH))
                        Else
                            TempMant = CSng(GetRegisterValue(SelectedDeviceIndex, SalemRegisterList.Salem.UVP_THRESH))
                        End If
                        'read fault threshold and convert
                        Select Case TempMant
                            Case 0
                                Message = "0.050" & " V"
                            Case 1
                                Message = "0.100" & " V"
                            Case 2
                                Message = "0.150" & " V"
                            Case 3
                                Message = "0.200" & " V"
                            Case 4
                                Message = "0.250" & " V"
                            Case 5
                                Message = "0.300" & " V"
                            Case 6
                                Message = "0.350" & " V"
                            Case 7
                                Message = "0.400" & " V"
                        End Select

                    ' As in the overvoltage case, unlisted families return Nothing.
                    Case Else

                End Select

            Case &H45
                '=====================
                ' VOUT_UV_FAULT_RESPONSE
                '=====================
                Select Case data(0)
                    Case &H0
                        Message = "Ignore"

                    Case &H80
                        Message = "Shutdown"

                    Case Else
                        Message = "Invalid setting"
                End Select

            Case &H46
                '=====================
                ' IOUT_OC_FAULT_LIMIT
                '=====================
                BinOutput = Byte2Bin(data(1)).Substring(5, 3) & Byte2Bin(data(0))
                TempExpo = Sbin2Sng(Byte2Bin(data(1)).Substring(0, 5))
                ' The mantissa goes through Bin2Int with False, not Sbin2Sng. For example,
                ' data(1)=&HF0 and data(0)=&H50 give exponent 11110 = -2 and mantissa 80, so 80 ×
                ' 2^-2 = 20 A.
                TempValue = CSng(Bin2Int(BinOutput, False) * 2 ^ TempExpo)
                Select Case Device(SelectedDeviceIndex).Family
                    Case "Acadia", "AcadiaR1", "AcadiaR2", "TerminatorR0", "AcadieR0", "Evsanor"
                        Message = Format(TempValue, "##0.") & " A"
                    Case "Rocky", "RockyR2"
                        ' Rocky loops below index 4 show three decimals with an internal driver
                        ' and two without; higher loop indexes always show two.
                        If SelectedLoopIndex < 4 Then
                            If Device(SelectedDeviceIndex).InternalDriver Then
                                Message = Format(TempValue, "##0.000") & " A"
                            Else
                                Message = Format(TempValue, "##0.00") & " A"
                            End If
                        Else
                            Message = Format(TempValue, "##0.00") & " A"
                        End If
                    Case Else
                        Message = Format(TempValue, "##0.0") & " A"
                End Select

            Case &H47
                '=====================
                ' IOUT_OC_FAULT_RESPONSE
                '=====================
                Select Case Device(SelectedDeviceIndex).Family
                    ' Each family names a different set of response codes, so the byte is matched
                    ' per family. Comanche always yields an empty string, and families not listed
                    ' leave Message unset.
                    Case "Manhattan", "ManhattanSVID", "ManhattanSVIDR1"
                        Select Case data(0)
                            Case &H80
                                Message = "8 pulses, latched off"
                            Case &HB8
                                Message = "8 pulses, retry after 20ms"
                            Case Else
                                Message = "Invalid Settings"
                        End Select
                    Case "Comanche"
                        Message = ""
                    Case "Baxter", "Salem"
                        Select Case data(0)
                            Case &HC0
                                Message = "Shutdown"
                            Case &HF8
                                Message = "Hiccup forever"
                            Case &HD8
                                Message = "Hiccup 3 times, then shutdown"
                            Case Else
                                Message = "Invalid setting"
                        End Select
                    ' &HF0 and &HF8 differ only in bit 3: 11110000 reads as six hiccups then
                    ' shutdown, and 11111000 as hiccup forever.
                    Case "Rocky", "RockyR2", "Acadia", "AcadiaR1", "AcadiaR2", "TerminatorR0", "AcadieR0", "Evsanor"
                        Select Case data(0)
                            Case &H0
                                Message = "Ignore"
                            Case &HC0
                                Message = "Shutdown"
                            Case &HF0
                                Message = "Hiccup 6 times, then shutdown"
                            Case &HF8
                                Message = "Hiccup forever"
                            Case Else
                                Message = "Invalid setting"
                        End Select
                    Case Else

                End Select

            Case &H4A
                '=====================
                ' IOUT_OC_WARN_LIMIT
                '=====================
                BinOutput = Byte2Bin(data(1)).Substring(5, 3) & Byte2Bin(data(0))
                TempExpo = Sbin2Sng(Byte2Bin(data(1)).Substring(0, 5))
                TempValue = CSng(Bin2Int(BinOutput, False) * 2 ^ TempExpo)
                Select Case Device(SelectedDeviceIndex).Family
                    Case "Acadia", "AcadiaR1", "AcadiaR2", "TerminatorR0", "AcadieR0", "Evsanor"
                        Message = Format(TempValue, "##0.") & " A"
                    Case "Rocky", "RockyR2"
                        If SelectedLoopIndex < 4 Then
                            If Device(SelectedDeviceIndex).InternalDriver Then
                                Message = Format(TempValue, "##0.000") & " A"
                            Else
                                Message = Format(TempValue, "##0.00") & " A"
                            End If

                        Else
                            ' Unlike the fault limit, Rocky loop indexes 4 and above show four
                            ' decimals here.
                            Message = Format(TempValue, "##0.0000") & " A"
                        End If
                    Case Else
                        Message = Format(TempValue, "##0.0") & " A"
                End Select

            Case &H4F
                '=====================
                ' OT_FAULT_LIMIT 
                '=====================
                BinOutput = Byte2Bin(data(1)).Substring(5, 3) & Byte2Bin(data(0))
                TempExpo = Sbin2Sng(Byte2Bin(data(1)).Substring(0, 5))
                TempValue = CSng(Sbin2Sng(BinOutput) * 2 ^ TempExpo)
                Select Case Device(SelectedDeviceIndex).Family
                    ' Plain "Manhattan" is not in this list, so it takes the clamped branch below,
                    ' while the two SVID variants do not.
                    Case "Acadia", "AcadiaR1", "AcadiaR2", "TerminatorR0", "AcadieR0", "ManhattanSVID", "ManhattanSVIDR1", "Evsanor"
                        Message = Format(TempValue, "##0") & " °C"
                    Case Else
                        ' Families outside the list never show less than 64 °C. A decoded 50 is
                        ' displayed as 64, while 85 is displayed as 85.
                        If TempValue < 64 Then
                            Message = Format(64, "##0") & " °C"
                        Else
                            Message = Format(TempValue, "##0") & " °C"
                        End If
                End Select

            Case &H50
                '=====================
                ' OT_FAULT_RESPONSE
                '=====================
                Select Case data(0)
                    Case &H0
                        Message = "Ignore"

                    Case &H80
                        Message = "Shutdown"

                    ' &HC0 is the one code this response register adds over the others and is
                    ' shown as "Auto-start".
                    Case &HC0
                        Message = "Auto-start"

                    Case Else
                        Message = "Invalid setting"
                End Select

            Case &H51
                '=====================
                ' OT_WARN_LIMIT
                '=====================
                BinOutput = Byte2Bin(data(1)).Substring(5, 3) & Byte2Bin(data(0))
                TempExpo = Sbin2Sng(Byte2Bin(data(1)).Substring(0, 5))
                TempValue = CSng(Sbin2Sng(BinOutput) * 2 ^ TempExpo)
                ' Same family list and 64 °C floor as OT_FAULT_LIMIT.
                Select Case Device(SelectedDeviceIndex).Family
                    Case "Acadia", "AcadiaR1", "AcadiaR2", "TerminatorR0", "AcadieR0", "ManhattanSVID", "ManhattanSVIDR1", "Evsanor"
                        Message = Format(TempValue, "##0") & " °C"
                    Case Else
                        If TempValue < 64 Then
                            Message = Format(64, "##0") & " °C"
                        Else
                            Message = Format(TempValue, "##0") & " °C"
                        End If
                End Select

            Case &H55
                '=====================
                ' VIN_OV_FAULT_LIMIT
                '=====================
                BinOutput = Byte2Bin(data(1)).Substring(5, 3) & Byte2Bin(data(0))
                TempExpo = Sbin2Sng(Byte2Bin(data(1)).Substring(0, 5))
                ' The mantissa goes through Bin2Int with False. Manhattan families show two
                ' decimals and all others four.
                TempValue = CSng(Bin2Int(BinOutput, False) * 2 ^ TempExpo)
                Select Case Device(SelectedDeviceIndex).Family
                    Case "Manhattan", "ManhattanSVID", "ManhattanSVIDR1"
                        Message = Format(TempValue, "#0.00") & " V"
                    Case Else
                        Message = Format(TempValue, "#0.0000") & " V"
                End Select

            Case &H56
                '=====================
                ' VIN_OV_FAULT_RESPONSE
                '=====================
                Select Case data(0)
                    Case &H0
                        Message = "Ignore"

                    Case &H80
                        Message = "Shutdown"

                    Case Else
                        Message = "Invalid setting"
                End Select

            Case &H58
                '=====================
                ' VIN_UV_WARN_LIMIT
                '=====================
                BinOutput = Byte2Bin(data(1)).Substring(5, 3) & Byte2Bin(data(0))
                TempExpo = Sbin2Sng(Byte2Bin(data(1)).Substring(0, 5))
                TempValue = CSng(Bin2Int(BinOutput, False) * 2 ^ TempExpo)
                ' Same decode as the &H55 case; Manhattan families show one decimal here.
                Select Case Device(SelectedDeviceIndex).Family
                    Case "Manhattan", "ManhattanSVID", "ManhattanSVIDR1"
                        Message = Format(TempValue, "#0.0") & " V"
                    Case Else
                        Message = Format(TempValue, "#0.0000") & " V"
                End Select

            Case &H5B
                '=====================
                ' IOUT_PEAK
                '=====================
                BinOutput = Byte2Bin(data(1)).Substring(5, 3) & Byte2Bin(data(0))
                TempExpo = Sbin2Sng(Byte2Bin(data(1)).Substring(0, 5))
                ' A signed 11-bit decode shown with two decimals; IIN_PEAK below repeats it
                ' exactly.
                TempValue = CSng(Sbin2Sng(BinOutput) * 2 ^ TempExpo)
                Message = Format(TempValue, "##0.00") & " A"

            Case &H5D
                '=====================
                '   IIN_PEAK
                '=====================
                BinOutput = Byte2Bin(data(1)).Substring(5, 3) & Byte2Bin(data(0))
                TempExpo = Sbin2Sng(Byte2Bin(data(1)).Substring(0, 5))
                TempValue = CSng(Sbin2Sng(BinOutput) * 2 ^ TempExpo)
                Message = Format(TempValue, "##0.00") & " A"

            Case &H5E
                '=====================
                ' VIN_PEAK
                '=====================
                BinOutput = Byte2Bin(data(1)) & Byte2Bin(data(0))
                ' Scaled by GlobalExponent like the output-voltage registers, so the result
                ' depends on the last VOUT_MODE decode or on the Manhattan preset.
                TempValue = CSng(Bin2Int(BinOutput, False) * 2 ^ GlobalExponent)
                Message = Format(TempValue, "0.000") & " V"

            Case &H5F
                '=====================
                ' VOUT_PEAK
                '=====================
                BinOutput = Byte2Bin(data(1)) & Byte2Bin(data(0))
                TempValue = CSng(Bin2Int(BinOutput, False) * 2 ^ GlobalExponent)
                Message = Format(TempValue, "0.000") & " V"

            Case &H60
                '=====================
                ' TON_DELAY
                '=====================
                BinOutput = Byte2Bin(data(1)).Substring(5, 3) & Byte2Bin(data(0))
                TempExpo = Sbin2Sng(Byte2Bin(data(1)).Substring(0, 5))
                ' The mantissa goes through Bin2Int with False here, while the other timing cases
                ' use Sbin2Sng. Exponent 0 with mantissa 5 gives 5.0 ms.
                TempValue = CSng(Bin2Int(BinOutput, False) * 2 ^ TempExpo)
                Message = Format(TempValue, "##0.0") & " ms"

            Case &H61
                '=====================
                ' TON_RISE
                '=====================
                BinOutput = Byte2Bin(data(1)).Substring(5, 3) & Byte2Bin(data(0))
                TempExpo = Sbin2Sng(Byte2Bin(data(1)).Substring(0, 5))
                TempValue = CSng(Sbin2Sng(BinOutput) * 2 ^ TempExpo)
                Message = Format(TempValue, "##0.0") & " ms"

            Case &H62
                '=====================
                ' TON_MAX_FAULT_LIMIT
                '=====================
                BinOutput = Byte2Bin(data(1)).Substring(5, 3) & Byte2Bin(data(0))
                TempExpo = Sbin2Sng(Byte2Bin(data(1)).Substring(0, 5))
                TempValue = CSng(Sbin2Sng(BinOutput) * 2 ^ TempExpo)
                ' Three decimals here, where the other timing registers show one.
                Message = Format(TempValue, "##0.000") & " ms"

            Case &H63
                '=====================
                ' TON_MAX_FAULT_RESPONSE
                '=====================
                Select Case data(0)
                    Case &H0
                        Message = "Ignore"

                    Case &H80
                        Message = "Shutdown"

                    Case Else
                        Message = "Invalid setting"
                End Select

            Case &H64
                '=====================
                ' TOFF_DELAY
                '=====================
                BinOutput = Byte2Bin(data(1)).Substring(5, 3) & Byte2Bin(data(0))
                TempExpo = Sbin2Sng(Byte2Bin(data(1)).Substring(0, 5))
                TempValue = CSng(Sbin2Sng(BinOutput) * 2 ^ TempExpo)
                Message = Format(TempValue, "##0.0") & " ms"

            Case &H65
                '=====================
                ' TOFF_FALL
                '=====================
                BinOutput = Byte2Bin(data(1)).Substring(5, 3) & Byte2Bin(data(0))
                TempExpo = Sbin2Sng(Byte2Bin(data(1)).Substring(0, 5))
                TempValue = CSng(Sbin2Sng(BinOutput) * 2 ^ TempExpo)
                Message = Format(TempValue, "##0.0") & " ms"

            Case &H78
                '=====================
                ' STATUS_BYTE
                '=====================
                Message = "0x" + Hex(data(0)).PadLeft(2, "0")

            ' The high byte is printed first, so the text reads as one 16-bit number: data(0)=&H40
            ' and data(1)=&H08 give "0x0840".
            Case &H79
                '=====================
                ' STATUS_WORD
                '=====================
                Message = "0x" + Hex(data(1)).PadLeft(2, "0") + Hex(data(0)).PadLeft(2, "0")

            Case &H7A
                '=====================
                ' STATUS_VOUT
                '=====================
                Message = "0x" + Hex(data(0)).PadLeft(2, "0")

            Case &H7B
                '=====================
                ' STATUS_IOUT
                '=====================
                Message = "0x" + Hex(data(0)).PadLeft(2, "0")

            Case &H7C
                '=====================
                ' STATUS_INPUT
                '=====================
                Message = "0x" + Hex(data(0)).PadLeft(2, "0")

            Case &H7D
                '=====================
                ' STATUS_TEMPERATURE
                '=====================
                Message = "0x" + Hex(data(0)).PadLeft(2, "0")

            Case &H7E
                '=====================
                ' STATUS_CML
                '=====================
                Message = "0x" + Hex(data(0)).PadLeft(2, "0")

            ' One raw hex byte, like the other status registers.
            Case &H80
                '=====================
                ' STATUS_MSP430
                '=====================
                Message = "0x" + Hex(data(0)).PadLeft(2, "0")

            Case &H86
                '=====================
                ' READ_POUT
                '=====================

                'make sure registers get read from CommCore in the right order MSB last.  In standard PMBus this is automatic
                'and readbuffer [0] reflects the MSB however, becasue we extract the low byte first and then buffer in the High
                'byte from the IR3c memory, we run into a race condition that the high byte changes before being transferred from 
                'the CommCore' memory to the MSP430.  Therefore we use a clock register to latch data into memory and check when this
                'register rolls over.  That way, all registers are read in an orderly fashion.
                SampleCountIn = data(6) * 65536 + data(5) * 256 + data(4)
                ' data(6) is the top byte, so data(6)=1, data(5)=2 and data(4)=3 give 65536 + 512
                ' + 3 = 66051. A count lower than the previous one means the counter rolled over.
                ' The elapsed span is then rebuilt as MaxSampleCount - last + current, and the
                ' baseline is zeroed so that the divisor below equals that span. For example, last
                ' = MaxSampleCount - 10 and current 5 give a span of 15.
                If SampleCountIn < LastSampleCountIn Then
                    SampleCountIn = MaxSampleCount - LastSampleCountIn + SampleCountIn
                    LastSampleCountIn = 0
                End If
                ' data(2) and data(1) form the low 16 bits of the energy count. data(3) is its
                ' upper part, weighted by MaxDirectFormatValue.
                SampleCountInL = Bin2Int(Byte2Bin(data(2)) & Byte2Bin(data(1)), False)
                SampleCountInH = Bin2Int(Byte2Bin(data(3)), False)
                EnergyCountIn = (SampleCountInH * MaxDirectFormatValue) + SampleCountInL


                ' If no samples elapsed the divisor is zero, and VB's / operator yields Infinity
                ' or NaN instead of throwing. The first decode is measured against whatever
                ' baseline the module state already holds.
                ValueDirect = (EnergyCountIn - LastEnergyCountIn) / (SampleCountIn - LastSampleCountIn)
                ' Saving both counts makes the next &H86 decode measure only the interval after
                ' this one, so the reading depends on how often this code is decoded.
                LastEnergyCountIn = EnergyCountIn
                LastSampleCountIn = SampleCountIn
                ' The " W" sits inside the format string and is copied as literal text after the
                ' number.
                Message = Format(ValueDirect, "0.000 W")

            Case &H87
                '=====================
                ' READ_PIN
                '=====================
                ' ofset calculated value by 4 bytes form PIN_OFFSET (op code 0xF3 first 4 bytes
                'make sure registers get read from CommCore in the right order MSB last.  In standard PMBus this is automatic
                'and readbuffer [0] reflects the MSB however, becasue we extract the low byte first and then buffer in the High
                'byte from the IR3c memory, we run into a race condition that the high byte changes before being transferred from 
                'the CommCore' memory to the MSP430.  Therefore we use a clock register to latch data into memory and check when this
                'register rolls over.  That way, all registers are read in an orderly fashion.
                SampleCountIn = Bin2Int(Byte2Bin(data(6)) & Byte2Bin(data(5)) & Byte2Bin(data(4)), False)
                ' Same energy-over-samples method as &H86, but with its own baseline in
                ' LastSampleCountOut and LastEnergyCountOut, so &H86 and &H87 readings do not
                ' disturb each other. Concatenating the bit strings of data(6), data(5) and
                ' data(4) gives the same 24-bit value as the arithmetic form used for &H86.
                If SampleCountIn < LastSampleCountOut Then
                    SampleCountIn = MaxSampleCount - LastSampleCountOut + SampleCountIn
                    LastSampleCountOut = 0
                End If
                SampleCountInL = Bin2Int(Byte2Bin(data(2)) & Byte2Bin(data(1)), False)
                SampleCountInH = Bin2Int(Byte2Bin(data(3)), False)
                EnergyCountIn = (SampleCountInH * MaxDirectFormatValue) + SampleCountInL

                ValueDirect = (EnergyCountIn - LastEnergyCountOut) / (SampleCountIn - LastSampleCountOut)
                LastEnergyCountOut = EnergyCountIn
                LastSampleCountOut = SampleCountIn
                Message = Format(ValueDirect, "0.000 W")

            Case &H88
                '=====================
                ' READ_VIN
                '=====================
                BinOutput = Byte2Bin(data(1)).Substring(5, 3) & Byte2Bin(data(0))
                TempExpo = Sbin2Sng(Byte2Bin(data(1)).Substring(0, 5))
                ' For example, data(1)=&HD3 and data(0)=&H00 give exponent 11010 = -6 and mantissa
                ' 01100000000 = 768, so 768 × 2^-6 = 12.000 V.
                TempValue = CSng(Sbin2Sng(BinOutput) * 2 ^ TempExpo)
                Message = Format(TempValue, "#0.000") & " V"

            Case &H89
                '=====================
                ' READ_IIN
                '=====================
                BinOutput = Byte2Bin(data(1)).Substring(5, 3) & Byte2Bin(data(0))
                TempExpo = Sbin2Sng(Byte2Bin(data(1)).Substring(0, 5))
                TempValue = CSng(Sbin2Sng(BinOutput) * 2 ^ TempExpo)
                Message = Format(TempValue, "##0.000") & " A"

            Case &H8B
                '=====================
                ' READ_VOUT
                '=====================
                BinOutput = Byte2Bin(data(1)) & Byte2Bin(data(0))
                ' Here the 16-bit word goes through Sbin2Sng, where the setting registers use
                ' Bin2Int with False; the same GlobalExponent scaling applies.
                TempValue = CSng(Sbin2Sng(BinOutput) * 2 ^ GlobalExponent)
                Message = Format(TempValue, "0.000") & " V"

            Case &H8C
                '=====================
                ' READ_IOUT 
                '=====================
                BinOutput = Byte2Bin(data(1)).Substring(5, 3) & Byte2Bin(data(0))
                TempExpo = Sbin2Sng(Byte2Bin(data(1)).Substring(0, 5))
                TempValue = CSng(Sbin2Sng(BinOutput) * 2 ^ TempExpo)
                Message = Format(TempValue, "##0.000") & " A"

            Case &H8D
                '=====================
                ' READ_TEMPERATURE_1 
                '=====================
                BinOutput = Byte2Bin(data(1)).Substring(5, 3) & Byte2Bin(data(0))
                TempExpo = Sbin2Sng(Byte2Bin(data(1)).Substring(0, 5))
                TempValue = CSng(Sbin2Sng(BinOutput) * 2 ^ TempExpo)
                ' Rounded to whole degrees; READ_TEMPERATURE_2 below is identical.
                Message = Format(TempValue, "##0") & " °C"

            Case &H8E
                '=====================
                ' READ_TEMPERATURE_2 
                '=====================
                BinOutput = Byte2Bin(data(1)).Substring(5, 3) & Byte2Bin(data(0))
                TempExpo = Sbin2Sng(Byte2Bin(data(1)).Substring(0, 5))
                TempValue = CSng(Sbin2Sng(BinOutput) * 2 ^ TempExpo)
                Message = Format(TempValue, "##0") & " °C"

            Case &H94
                '=====================
                ' READ_DUTY_CYCLE 
                '=====================
                Message = Format(data(0) / 400.0F, "#0.0%")

            Case &H96
                '=====================
                ' READ_POUT 
                '=====================
                BinOutput = Byte2Bin(data(1)).Substring(5, 3) & Byte2Bin(data(0))
                TempExpo = Sbin2Sng(Byte2Bin(data(1)).Substring(0, 5))
                ' This power path decodes an 11-bit word directly and keeps no state, unlike &H86.
                TempValue = CSng(Sbin2Sng(BinOutput) * 2 ^ TempExpo)
                Message = Format(TempValue, "##0.000") & " W"

            Case &H97
                '=====================
                ' READ_PIN 
                '=====================
                BinOutput = Byte2Bin(data(1)).Substring(5, 3) & Byte2Bin(data(0))
                TempExpo = Sbin2Sng(Byte2Bin(data(1)).Substring(0, 5))
                TempValue = CSng(Sbin2Sng(BinOutput) * 2 ^ TempExpo)
                Message = Format(TempValue, "##0.000") & " W"

            Case &H98
                '=====================
                ' PMBUS_REVISION
                '=====================
                Message = "0x" + Hex(data(0)).PadLeft(2, "0")

            Case &H99
                '=====================
                ' MFR_ID
                '=====================
                If Device(SelectedDeviceIndex).Family = "Baxter" Or Device(SelectedDeviceIndex).Family = "Salem" Then
                    ' data(0) is not used. The two characters come from data(1) and data(2), in
                    ' that order for Baxter and Salem and swapped for all other families, so bytes
                    ' &H41 and &H42 show as "AB" or "BA".
                    Message = CStr(Convert.ToChar(data(1))) & CStr(Convert.ToChar(data(2)))
                Else
                    Message = CStr(Convert.ToChar(data(2))) + CStr(Convert.ToChar(data(1)))
                End If

            Case &H9A
                '=====================
                ' MFR_MODEL
                '=====================
                Select Case Device(SelectedDeviceIndex).Family
                    Case "Acadia", "AcadiaR1", "AcadiaR2", "TerminatorR0", "AcadieR0"
                        Message = "0x" + Hex(data(2)).PadLeft(2, "0") + Hex(data(1)).PadLeft(2, "0")
                    Case "Manhattan", "ManhattanSVID"
                        Message = "0x" + Hex(data(1)).PadLeft(2, "0")
                    Case "ManhattanSVIDR1"
                        Message = "0x" + Hex(data(3)).PadLeft(2, "0") + Hex(data(2)).PadLeft(2, "0") + Hex(data(1)).PadLeft(2, "0")
                    Case "RockyR2"
                        Message = "0x" + Hex(data(4)).PadLeft(2, "0") + Hex(data(3)).PadLeft(2, "0") + Hex(data(2)).PadLeft(2, "0") + Hex(data(1)).PadLeft(2, "0")
                    Case Else
                        Message = "0x" + Hex(data(1)).PadLeft(2, "0")
                End Select

            Case &H9B
                '=====================
                ' MFR_REVISION
                '=====================
                Select Case Device(SelectedDeviceIndex).Family
                    Case "Acadia", "AcadiaR1", "AcadiaR2", "TerminatorR0", "AcadieR0"
                        Message = "0x" + Hex(data(2)).PadLeft(2, "0") + Hex(data(1)).PadLeft(2, "0")
                    Case "Manhattan", "ManhattanSVID"
                        Message = "0x" + Hex(data(1)).PadLeft(2, "0")
                    Case "ManhattanSVIDR1"
                        Message = "0x" + Hex(data(3)).PadLeft(2, "0") + Hex(data(2)).PadLeft(2, "0") + Hex(data(1)).PadLeft(2, "0")
                    Case "RockyR2"
                        Message = "0x" + Hex(data(4)).PadLeft(2, "0") + Hex(data(3)).PadLeft(2, "0") + Hex(data(2)).PadLeft(2, "0") + Hex(data(1)).PadLeft(2, "0")
                    Case Else
                        Message = "0x" + Hex(data(1)).PadLeft(2, "0")
                End Select

            Case &H9D
                '=====================
                ' INTERNAL_STATUS
                '=====================
                Select Case Device(SelectedDeviceIndex).Family
                    Case "Acadia", "AcadiaR1", "AcadiaR2", "TerminatorR0", "AcadieR0"
                        Message = "0x" + Hex(data(2)).PadLeft(2, "0") + Hex(data(1)).PadLeft(2, "0")
                    Case Else
                        Message = "0x" + Hex(data(1)).PadLeft(2, "0")
                End Select

            ' Only data(1) is shown; data(0) is ignored.
            Case &HAD
                '=====================
                ' CAL_VIN
                '=====================
                Message = "0x" + Hex(data(1)).PadLeft(2, "0")

            Case &HAE
                '=====================
                ' CAL_IIN
                '=====================
                Message = "0x" + Hex(data(1)).PadLeft(2, "0")

            ' data(2) then data(1), shown as one four-digit hex word.
            Case &HB0
                '=====================
                ' SCALE_IIN
                '=====================
                Message = "0x" + Hex(data(2)).PadLeft(2, "0") + Hex(data(1)).PadLeft(2, "0")

            Case &HB1
                '=====================
                ' SCALE_VIN
                '=====================
                Message = "0x" + Hex(data(2)).PadLeft(2, "0") + Hex(data(1)).PadLeft(2, "0")

            Case &HD1
                '=====================
                ' SYNC_OUT_PULSE_WIDTH
                '=====================
                Message = ""

            Case &HD2
                '=====================
                ' TEMPERATURE
                '=====================
                Message = ""

            Case &HD4
                '=====================
                ' RAMP_RATE
                '=====================
                BinOutput = Byte2Bin(data(1)) & Byte2Bin(data(0))
                ' A signed 16-bit mantissa times 2^GlobalExponent, shown in volts.
                TempValue = CSng(Sbin2Sng(BinOutput) * 2 ^ GlobalExponent)
                Message = Format(TempValue, "0.000") & " V"

            Case &HD5
                '=====================
                ' DEADTIME
                '=====================
                Message = ""

            Case &HD6
                '=====================
                ' DEADTIME_CONFIG
                '=====================
                Select Case Device(SelectedDeviceIndex).Family
                    Case "Baxter", "Comanche", "M2"
                        ' For these families bit 7 is cleared before display, so &HC5 (11000101)
                        ' becomes 01000101 and shows as "0x45". Int2Bin is asked for 8 digits, so
                        ' Substring(1) keeps exactly the low seven bits.
                        Message = "0x" + Bin2Hex("0" & Int2Bin(data(0), 8).Substring(1))
                    Case Else
                        Message = "0x" + Hex(data(0)).PadLeft(2, "0")
                End Select

            Case &HD7
                '=====================
                ' MULTIFREQ_DROOP_COEFF
                '=====================
                BinOutput = Byte2Bin(data(1)).Substring(5, 3) & Byte2Bin(data(0))
                TempExpo = Sbin2Sng(Byte2Bin(data(1)).Substring(0, 5))
                ' An 11-bit decode shown without a unit.
                TempValue = CSng(Sbin2Sng(BinOutput) * 2 ^ TempExpo)
                Message = Format(TempValue, "0.000")

            Case &HD8
                '=====================
                ' MULTIFREQ_DROOP_SR_MIN
                '=====================
                Select Case Device(SelectedDeviceIndex).Family
                    ' Comanche and M2 show a two-byte hex word, high byte first; others show
                    ' data(0) as a plain decimal count of ms.
                    Case "Comanche", "M2"
                        Message = "0x" + Hex(data(1)).PadLeft(2, "0") + Hex(data(0)).PadLeft(2, "0")
                    Case Else
                        Message = data(0).ToString & " ms"
                End Select


            Case &HD9
                '=====================
                ' DROOP_CONTROL
                '=====================
                Select Case Device(SelectedDeviceIndex).Family
                    Case "Comanche", "M2"
                        Message = "0x" + Hex(data(0)).PadLeft(2, "0")

                    Case Else
                        ' Outside Comanche and M2, zero means adaptive on-time operation, and any
                        ' non-zero byte means forced continuous conduction.
                        If data(0) = 0 Then
                            Message = "Adaptive On-time Operation"
                        Else
                            Message = "Forced Cont. Conduction Mode"
                        End If
                End Select

            Case &HDA
                '=====================
                ' REAL_TIME_IPEAK_HOLD
                '=====================
                Select Case Device(SelectedDeviceIndex).Family
                    ' Only Comanche and M2 show a value; all other families get an empty string.
                    Case "Comanche", "M2"
                        Message = "0x" + Hex(data(0)).PadLeft(2, "0")
                    Case Else
                        Message = ""
                End Select

            Case &HDB
                '=====================
                ' RAMP_RATE_SCALE
                '=====================
                Select Case Device(SelectedDeviceIndex).Family
                    Case "Comanche", "M2"
                        Message = "0x" + Hex(data(0)).PadLeft(2, "0")
                    Case Else
                        ' Same signed 16-bit decode as RAMP_RATE, scaled by GlobalExponent.
                        BinOutput = Byte2Bin(data(1)) & Byte2Bin(data(0))
                        TempValue = CSng(Sbin2Sng(BinOutput) * 2 ^ GlobalExponent)
                        Message = Format(TempValue, "0.000") & " V"
                End Select

            Case &HDC
                '=====================
                ' IOUT_CAL_GAIN_TC
                '=====================
                BinOutput = Byte2Bin(data(1)).Substring(5, 3) & Byte2Bin(data(0))
                TempExpo = Sbin2Sng(Byte2Bin(data(1)).Substring(0, 5))
                ' An 11-bit decode shown in amperes with one decimal.
                TempValue = CSng(Sbin2Sng(BinOutput) * 2 ^ TempExpo)
                Message = Format(TempValue, "##0.0") & " A"

            Case &HDD
                '=====================
                ' IOUT_GAIN_TC_CONFIG
                '=====================
                BinOutput = Byte2Bin(data(1)).Substring(5, 3) & Byte2Bin(data(0))
                TempExpo = Sbin2Sng(Byte2Bin(data(1)).Substring(0, 5))
                ' An 11-bit decode shown as whole degrees.
                TempValue = CSng(Sbin2Sng(BinOutput) * 2 ^ TempExpo)
                Message = Format(TempValue, "##0") & " °C"

            Case &HDE
                '=====================
                ' BLANKING_NUM
                '=====================
                Dim Bresult As Integer
                ' Reads data(0) as a signed byte: values above 127 have 256 subtracted, so &HC8
                ' (200) becomes -56.
                Select Case CInt(data(0))
                    Case Is > 127
                        Bresult = data(0) - 256
                    Case Else
                        Bresult = data(0)
                End Select

                ' The signed value falls into 3% steps from -15% to 15%, about every 17 to 18
                ' counts. -56 lies between -52 and -70 and shows as "-9%", 40 shows as "6%", and 0
                ' takes the negative branch but still gives "0%".
                Select Case Bresult
                    Case Is > 0
                        Select Case Bresult
                            Case Is < 17
                                Message = "0%"
                            Case Is < 35
                                Message = "3%"
                            Case Is < 52
                                Message = "6%"
                            Case Is < 70
                                Message = "9%"
                            Case Is < 87
                                Message = "12%"
                            Case Else
                                Message = "15%"
                        End Select

                    Case Else
                        Select Case Bresult
                            Case Is > -17
                                Message = "0%"
                            Case Is > -35
                                Message = "-3%"
                            Case Is > -52
                                Message = "-6%"
                            Case Is > -70
                                Message = "-9%"
                            Case Is > -87
                                Message = "-12%"
                            Case Else
                                Message = "-15%"
                        End Select

                End Select

            ' Every register from here to the end of the Select returns an empty string, so the
            ' caller gets blank text rather than Nothing for these codes.
            Case &HE0
                '=====================
                ' STABILITY_LIMITS
                '=====================
                Message = ""

            Case &HE1
                '=====================
                ' DROOP_SCALER_1
                '=====================
                Message = ""

            Case &HE2
                '=====================
                ' DROOP_SCALER_2
                '=====================
                Message = ""

            Case &HE3
                '=====================
                ' VIN_SCALE_TDELAY
                '=====================
                Message = ""

            Case &HE4
                '=====================
                ' VIN_SCALE_TRISE
                '=====================
                Message = ""

            Case &HE5
                '=====================
                ' BLANKING_PWM
                '=====================
                Message = ""

            Case &HE6
                '=====================
                ' TON_FIXED_DELAY
                '=====================
                Message = ""

            Case &HE7
                '=====================
                ' DRIVER_DELAY
                '=====================
                Message = ""

            Case &HE8
                '=====================
                ' IDLE_CONTROL
                '=====================
                Message = ""

            ' Has no header but behaves like its neighbours, returning an empty string.
            Case &HE9
                Message = ""

            Case &HEA
                '=====================
                ' MISC_CTRL_1
                '=====================
                Message = ""

            Case &HEB
                '=====================
                ' OPS_CONFIG
                '=====================
                Message = ""

            Case &HEC
                '=====================
                ' ZCD_CONFIG
                '=====================
                Message = ""

            Case &HED
                '=====================
                ' BG_CONFIG
                '=====================
                Message = ""

            Case &HEE
                '=====================
                ' PHASE_CONFIG
                '=====================
                Message = ""

            Case &HEF
                '=====================
                ' IOUT_BW_CONFIG
                '=====================
                Message = ""

            Case &HF0
                '=====================
                ' MISC_CTRL_2
                '=====================
                Message = ""

            Case &HF3
                '=====================
                ' OFFSET_REGISTER_ENABLE
                '=====================
                Message = ""

            Case &HF6
                '=====================
                ' SYNCHRONIZATION_LOCKOUT
                '=====================
                Message = ""

            Case &HF7
                '=====================
                ' DIGITAL_PWM_DELAY
                '=====================
                Message = ""

            Case &HF8
                '=====================
                ' BOOST_STABILITY_COMP
                '=====================
                Message = ""

            Case &HF9
                '=====================
                ' SLOPE_COMP_CONFIG
                '=====================
                Message = ""

            Case &HFA
                '=====================
                ' ADC_START_TIME_CONFIG
                '=====================
                Message = ""

            Case &HFB
                '=====================
                ' ADC_TRIGGER_TIME_CONFIG
                '=====================
                Message = ""

            ' The last listed code; any higher code falls out of the Select with Message unset.
            Case &HFC
                '=====================
                ' ADC_ENABLE
                '=====================
                Message = ""
        End Select

        ' Message is Nothing whenever no branch assigned it, as with an unlisted code, an unlisted
        ' family in the fault-limit cases, or an unmatched bit pattern. VB concatenation treats
        ' Nothing as empty text, but calling a String method on it throws.
        Return Message

    End Function


End Module
