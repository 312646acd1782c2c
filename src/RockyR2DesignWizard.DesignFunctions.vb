' Checks, encodes and decodes the PMBus register image kept in DeviceInDesign.Buffer, and handles
' the wizard's navigation and window dragging. Buffer is an array of two-character hex byte
' strings, and each loop's command block starts at 1024*(loop+1)+512. A command's two bytes sit at
' twice its index, and the byte at the higher address holds the five exponent bits at its top.
' GetBufferValue, UpdateBufferValue and the Linear11/Linear16 encoders and decoders all read and
' write that one buffer. CheckExponent tests the exponents the encoders write, so a change to the
' fixed exponent bits in EncodeLinear11Value needs the matching table entry changed too. The event
' handlers start or load a design, confirm quitting, keep the step picture in line with the
' selected tab and move the form while the left button drags it.
Partial Public Class RockyR2DesignWizard
    Inherits System.Windows.Forms.Form

#Region "Declaration"

#End Region


#Region "Design Functions"
    ''' <summary>
    ''' Returns True only when every listed command's exponent bits in loop blocks 1 to 5 match an
    ''' accepted pattern. Every mismatch adds one entry to a report that is shown in a popup before
    ''' the function returns False.
    ''' </summary>
    Private Function CheckExponent() As Boolean
        ' Columns are the command's byte offset in hex, its name for the report, and two accepted
        ' 5-bit exponent patterns. The offsets are already doubled, so 0x52 = 82 = 41 * 2, the
        ' index EncodeLinear11Value handles as VOUT_SCALE_LOOP. The empty patterns for 72, 8C and
        ' 94 are never compared, because those rows take their own branches below.
        Dim expCommand(,) As String = {{"4E", "VOUT_TRANSITION_RATE", "11101", "11101"},
        {"52", "VOUT_SCALE_LOOP", "11101", "11101"},
        {"66", "FREQUENCY_SWITCH", "00000", "00001"},
        {"6A", "VIN_ON", "11110", "11110"},
        {"6C", "VIN_OFF", "11110", "11110"},
        {"72", "IOUT_CAL_OFFSET", "", ""},
        {"8C", "IOUT_OC_FAULT_LIMIT", "", ""},
        {"94", "IOUT_OC_WARN_LIMIT", "", ""},
        {"9E", "OT_FAULT_LIMIT", "00000", "00000"},
        {"A2", "OT_WARN_LIMIT", "00000", "00000"},
        {"AA", "VIN_OV_FAULT_LIMIT", "11100", "11100"},
        {"B0", "VIN_UV_WARN_LIMIT", "11100", "11100"},
        {"C0", "TON_DELAY", "11111", "11111"},
        {"C2", "TON_RISE", "11110", "11110"},
        {"C4", "TON_MAX_FAULT", "11110", "11110"},
        {"C8", "TOFF_DELAY", "11111", "11111"},
        {"CA", "TOFF_FALL", "11110", "11110"}}

        ' Expected exponents for block 5 only, the block that EncodeLinear11Value addresses as
        ' loopIndex 4. Several commands there take different exponents from the first four blocks,
        ' for example VIN_ON with 11011 instead of 11110.
        Dim expCommand1(,) As String = {{"6A", "VIN_ON", "11011", "11011"},
        {"6C", "VIN_OFF", "11011", "11011"},
        {"72", "IOUT_CAL_OFFSET", "10110", "10110"},
        {"94", "IOUT_OC_WARN_LIMIT", "11000", "11000"},
        {"9E", "OT_FAULT_LIMIT", "00000", "00000"},
        {"A2", "OT_WARN_LIMIT", "00000", "00000"},
        {"AA", "VIN_OV_FAULT_LIMIT", "11001", "11001"},
        {"B0", "VIN_UV_WARN_LIMIT", "11001", "11001"},
        {"C0", "TON_DELAY", "11111", "11111"},
        {"C4", "TON_MAX_FAULT", "11110", "11110"}}

        Dim CheckOK As Boolean = True
        Dim i As Integer
        Dim binLower5bits As String
        Dim OutputTextMsg As String = ""
        ' The expected exponent for IOUT_CAL_OFFSET and the two overcurrent limits in block 1
        ' depends on this driver bit, matching how EncodeLinear11Value picks exponents from
        ' DeviceInDesign.InternalDriver for loop 0.
        Dim ActiveLoop As Boolean = Int2Bln(GetBufferValue(RockyR2RegisterList.RockyR2.SW_A_USE_INTERNAL_DRIVER))
        For a = 0 To expCommand.GetUpperBound(0)
            ' Converts the hex offset to an integer. Adding 1 to the block base plus this offset
            ' selects the higher-address byte of the word, where the encoders put the exponent and
            ' the mantissa's top bits.
            i = CInt("&H" & expCommand(a, 0))
            If expCommand(a, 0) = "72" Then
                If ActiveLoop Then
                    ' Hex2Bin gives the byte as a binary string with the most significant bit
                    ' first, so its first five characters are the exponent field.
                    binLower5bits = Hex2Bin(DeviceInDesign.Buffer(1024 * 1 + 512 + i + 1), -1).Substring(0, 5)
                    If binLower5bits <> "11010" Then
                        CheckOK = False
                        ' The found exponent is padded with three zero bits so it is reported as a
                        ' whole byte. For example, a found 11101 is shown as 0xE8, next to the
                        ' register's absolute buffer address in hex.
                        OutputTextMsg &= "* Incorrect " & expCommand(a, 1) & " exponent value 0x" & Bin2Hex(binLower5bits & "000") & " in register 0x" & Hex(1024 * 1 + 512 + i + 1) & ". The correct value is 0x" & Bin2Hex("11010000") & ControlChars.NewLine & ControlChars.NewLine
                    End If
                Else
                    binLower5bits = Hex2Bin(DeviceInDesign.Buffer(1024 * 1 + 512 + i + 1), -1).Substring(0, 5)
                    If binLower5bits <> "11101" Then
                        CheckOK = False
                        OutputTextMsg &= "* Incorrect " & expCommand(a, 1) & " exponent value 0x" & Bin2Hex(binLower5bits & "000") & " in register 0x" & Hex(1024 * 1 + 512 + i + 1) & ". The correct value is 0x" & Bin2Hex("11101000") & ControlChars.NewLine & ControlChars.NewLine
                    End If
                End If
                ' Blocks 2 to 4 expect 11010 for this command whatever the driver bit says; only
                ' block 1 changes with ActiveLoop.
                binLower5bits = Hex2Bin(DeviceInDesign.Buffer(1024 * 2 + 512 + i + 1), -1).Substring(0, 5)
                If binLower5bits <> "11010" Then
                    CheckOK = False
                    OutputTextMsg &= "* Incorrect " & expCommand(a, 1) & " exponent value 0x" & Bin2Hex(binLower5bits & "000") & " in register 0x" & Hex(1024 * 2 + 512 + i + 1) & ". The correct value is 0x" & Bin2Hex("11010000") & ControlChars.NewLine & ControlChars.NewLine
                End If

                binLower5bits = Hex2Bin(DeviceInDesign.Buffer(1024 * 3 + 512 + i + 1), -1).Substring(0, 5)
                If binLower5bits <> "11010" Then
                    CheckOK = False
                    OutputTextMsg &= "* Incorrect " & expCommand(a, 1) & " exponent value 0x" & Bin2Hex(binLower5bits & "000") & " in register 0x" & Hex(1024 * 3 + 512 + i + 1) & ". The correct value is 0x" & Bin2Hex("11010000") & ControlChars.NewLine & ControlChars.NewLine
                End If

                binLower5bits = Hex2Bin(DeviceInDesign.Buffer(1024 * 4 + 512 + i + 1), -1).Substring(0, 5)
                If binLower5bits <> "11010" Then
                    CheckOK = False
                    OutputTextMsg &= "* Incorrect " & expCommand(a, 1) & " exponent value 0x" & Bin2Hex(binLower5bits & "000") & " in register 0x" & Hex(1024 * 4 + 512 + i + 1) & ". The correct value is 0x" & Bin2Hex("11010000") & ControlChars.NewLine & ControlChars.NewLine
                End If

            ElseIf expCommand(a, 0) = "8C" Or expCommand(a, 0) = "94" Then
                ' IOUT_OC_FAULT_LIMIT and IOUT_OC_WARN_LIMIT share their rules: 11011 in blocks 2
                ' to 4, and in block 1 either 11011 or 11110 depending on ActiveLoop.
                If ActiveLoop Then
                    binLower5bits = Hex2Bin(DeviceInDesign.Buffer(1024 * 1 + 512 + i + 1), -1).Substring(0, 5)
                    If binLower5bits <> "11011" Then
                        CheckOK = False
                        OutputTextMsg &= "* Incorrect " & expCommand(a, 1) & " exponent value 0x" & Bin2Hex(binLower5bits & "000") & " in register 0x" & Hex(1024 * 1 + 512 + i + 1) & ". The correct value is 0x" & Bin2Hex("11011000") & ControlChars.NewLine & ControlChars.NewLine
                    End If
                Else
                    binLower5bits = Hex2Bin(DeviceInDesign.Buffer(1024 * 1 + 512 + i + 1), -1).Substring(0, 5)
                    If binLower5bits <> "11110" Then
                        CheckOK = False
                        OutputTextMsg &= "* Incorrect " & expCommand(a, 1) & " exponent value 0x" & Bin2Hex(binLower5bits & "000") & " in register 0x" & Hex(1024 * 1 + 512 + i + 1) & ". The correct value is 0x" & Bin2Hex("11110000") & ControlChars.NewLine & ControlChars.NewLine
                    End If
                End If
                binLower5bits = Hex2Bin(DeviceInDesign.Buffer(1024 * 2 + 512 + i + 1), -1).Substring(0, 5)
                If binLower5bits <> "11011" Then
                    CheckOK = False
                    OutputTextMsg &= "* Incorrect " & expCommand(a, 1) & " exponent value 0x" & Bin2Hex(binLower5bits & "000") & " in register 0x" & Hex(1024 * 2 + 512 + i + 1) & ". The correct value is 0x" & Bin2Hex("11011000") & ControlChars.NewLine & ControlChars.NewLine
                End If
                binLower5bits = Hex2Bin(DeviceInDesign.Buffer(1024 * 3 + 512 + i + 1), -1).Substring(0, 5)
                If binLower5bits <> "11011" Then
                    CheckOK = False
                    OutputTextMsg &= "* Incorrect " & expCommand(a, 1) & " exponent value 0x" & Bin2Hex(binLower5bits & "000") & " in register 0x" & Hex(1024 * 3 + 512 + i + 1) & ". The correct value is 0x" & Bin2Hex("11011000") & ControlChars.NewLine & ControlChars.NewLine
                End If
                binLower5bits = Hex2Bin(DeviceInDesign.Buffer(1024 * 4 + 512 + i + 1), -1).Substring(0, 5)
                If binLower5bits <> "11011" Then
                    CheckOK = False
                    OutputTextMsg &= "* Incorrect " & expCommand(a, 1) & " exponent value 0x" & Bin2Hex(binLower5bits & "000") & " in register 0x" & Hex(1024 * 4 + 512 + i + 1) & ". The correct value is 0x" & Bin2Hex("11011000") & ControlChars.NewLine & ControlChars.NewLine
                End If
            Else
                ' Every other row is checked the same way in blocks 1 to 4.
                binLower5bits = Hex2Bin(DeviceInDesign.Buffer(1024 * 1 + 512 + i + 1), -1).Substring(0, 5)
                ' A value passes if it equals either column. Only FREQUENCY_SWITCH has two
                ' different patterns, because EncodeLinear11Value writes 00001 for values above
                ' 1023 and 00000 otherwise. The report quotes only the first column as the correct
                ' value.
                If binLower5bits <> expCommand(a, 2) And binLower5bits <> expCommand(a, 3) Then
                    CheckOK = False
                    OutputTextMsg &= "* Incorrect " & expCommand(a, 1) & " exponent value 0x" & Bin2Hex(binLower5bits & "000") & " in register 0x" & Hex(1024 * 1 + 512 + i + 1) & ". The correct value is 0x" & Bin2Hex(expCommand(a, 2) & "000") & ControlChars.NewLine & ControlChars.NewLine
                End If
                binLower5bits = Hex2Bin(DeviceInDesign.Buffer(1024 * 2 + 512 + i + 1), -1).Substring(0, 5)
                If binLower5bits <> expCommand(a, 2) And binLower5bits <> expCommand(a, 3) Then
                    CheckOK = False
                    OutputTextMsg &= "* Incorrect " & expCommand(a, 1) & " exponent value 0x" & Bin2Hex(binLower5bits & "000") & " in register 0x" & Hex(1024 * 2 + 512 + i + 1) & ". The correct value is 0x" & Bin2Hex(expCommand(a, 2) & "000") & ControlChars.NewLine & ControlChars.NewLine
                End If
                binLower5bits = Hex2Bin(DeviceInDesign.Buffer(1024 * 3 + 512 + i + 1), -1).Substring(0, 5)
                If binLower5bits <> expCommand(a, 2) And binLower5bits <> expCommand(a, 3) Then
                    CheckOK = False
                    OutputTextMsg &= "* Incorrect " & expCommand(a, 1) & " exponent value 0x" & Bin2Hex(binLower5bits & "000") & " in register 0x" & Hex(1024 * 3 + 512 + i + 1) & ". The correct value is 0x" & Bin2Hex(expCommand(a, 2) & "000") & ControlChars.NewLine & ControlChars.NewLine
                End If
                binLower5bits = Hex2Bin(DeviceInDesign.Buffer(1024 * 4 + 512 + i + 1), -1).Substring(0, 5)
                If binLower5bits <> expCommand(a, 2) And binLower5bits <> expCommand(a, 3) Then
                    CheckOK = False
                    OutputTextMsg &= "* Incorrect " & expCommand(a, 1) & " exponent value 0x" & Bin2Hex(binLower5bits & "000") & " in register 0x" & Hex(1024 * 4 + 512 + i + 1) & ". The correct value is 0x" & Bin2Hex(expCommand(a, 2) & "000") & ControlChars.NewLine & ControlChars.NewLine
                End If
            End If

        Next

        ' Block 5 is checked only against its own table, so a command missing from expCommand1,
        ' such as TON_RISE, is not checked there.
        For a = 0 To expCommand1.GetUpperBound(0)
            i = CInt("&H" & expCommand1(a, 0))
            binLower5bits = Hex2Bin(DeviceInDesign.Buffer(1024 * 5 + 512 + i + 1), -1).Substring(0, 5)
            If binLower5bits <> expCommand1(a, 2) And binLower5bits <> expCommand1(a, 3) Then
                CheckOK = False
                OutputTextMsg &= "* Incorrect " & expCommand1(a, 1) & " exponent value 0x" & Bin2Hex(binLower5bits & "000") & " in register 0x" & Hex(1024 * 5 + 512 + i + 1) & ". The correct value is 0x" & Bin2Hex(expCommand1(a, 2) & "000") & ControlChars.NewLine & ControlChars.NewLine
            End If
        Next

        ' The popup is built in code each time, so each failing call opens a new window holding
        ' that call's full report.
        If CheckOK = False Then
            Dim frmExpStatus As New Form
            frmExpStatus.Size = New System.Drawing.Size(590, 430)
            frmExpStatus.Text = "Warning!"
            frmExpStatus.Icon = Drawing.SystemIcons.Information
            frmExpStatus.BackColor = Color.LightCyan

            Dim lblMessage As New Label
            lblMessage.Size = New System.Drawing.Size(500, 20)
            lblMessage.Location = New System.Drawing.Point(10, 10)
            lblMessage.Text = "Please fix the following PMBus command exponent values first."
            lblMessage.Font = New Font("Microsoft Sans Serif", 10, FontStyle.Regular)
            frmExpStatus.Controls.Add(lblMessage)

            Dim txtMessage As New RichTextBox
            txtMessage.BackColor = Color.White
            txtMessage.ReadOnly = True
            txtMessage.Size = New System.Drawing.Size(550, 330)
            txtMessage.Text = OutputTextMsg
            txtMessage.Location = New Point(10, 40)

            frmExpStatus.Controls.Add(txtMessage)
            ' Show is not modal, so the function returns False at once while the window stays
            ' open. Callers must act on the return value, not on the window.
            frmExpStatus.Show()
        End If

        Return CheckOK

    End Function

    ''' <summary>
    ''' Pulls the caller's inductor and capacitor values, passed by reference, into a window around
    ''' the recommended table entry for the loop's input voltage and the first output-voltage bucket
    ''' its Vout falls under.
    ''' </summary>
    Private Sub LCLoopUpTable(ByVal loopIndex As Integer, ByRef inductor As Single, ByRef capacitor As Single)
        ' Loop 0 is left untouched when the device uses an external driver.
        If loopIndex = 0 And DeviceInDesign.InternalDriver = False Then
            Exit Sub
        End If

        ' Only the exact input voltages 12, 9 and 5 have tables. Any other value falls to Case
        ' Else and changes nothing.
        Select Case DeviceInDesign.LoopNumber(loopIndex).nudVin
            Case 12
                For i = 0 To lstVoutUpperLimit.Count - 1
                    ' Buckets are scanned in order and the first upper limit above Vout is used.
                    ' Exit For stops at that bucket, so the list must be sorted ascending. If Vout
                    ' is not below any limit, nothing changes.
                    If DeviceInDesign.LoopNumber(loopIndex).nudVout < lstVoutUpperLimit(i) Then
                        ' A value below the table entry L is raised to L/0.8, and a value above
                        ' L/0.8*1.2 is lowered to that limit. Values in between are kept. With L =
                        ' 1.0: 0.9 becomes 1.25, 1.6 becomes 1.5, and 1.1 stays 1.1.
                        If inductor < lst12VRecommendedL(i) Then
                            inductor = lst12VRecommendedL(i) / 0.8
                        ElseIf inductor > lst12VRecommendedL(i) / 0.8 * 1.2 Then
                            inductor = lst12VRecommendedL(i) / 0.8 * 1.2
                        Else

                        End If

                        ' The capacitor works the same way with 0.9 and 1.1. With C = 100: 90
                        ' becomes about 111.1, 130 becomes about 122.2, and 105 stays 105.
                        If capacitor < lst12VRecommendedC(i) Then
                            capacitor = lst12VRecommendedC(i) / 0.9
                        ElseIf capacitor > lst12VRecommendedC(i) / 0.9 * 1.1 Then
                            capacitor = lst12VRecommendedC(i) / 0.9 * 1.1
                        Else

                        End If
                        Exit For
                    End If
                Next
            Case 9
                For i = 0 To lstVoutUpperLimit.Count - 1
                    If DeviceInDesign.LoopNumber(loopIndex).nudVout < lstVoutUpperLimit(i) Then
                        If inductor < lst9VRecommendedL(i) Then
                            inductor = lst9VRecommendedL(i) / 0.8
                        ElseIf inductor > lst9VRecommendedL(i) / 0.8 * 1.2 Then
                            inductor = lst9VRecommendedL(i) / 0.8 * 1.2
                        Else

                        End If

                        If capacitor < lst9VRecommendedC(i) Then
                            capacitor = lst9VRecommendedC(i) / 0.9
                        ElseIf capacitor > lst9VRecommendedC(i) / 0.9 * 1.1 Then
                            capacitor = lst9VRecommendedC(i) / 0.9 * 1.1
                        Else

                        End If
                        Exit For
                    End If
                Next
            Case 5
                ' For 5 V the scan stops one bucket early, so the last upper limit and its table
                ' entries are never used.
                For i = 0 To lstVoutUpperLimit.Count - 2
                    If DeviceInDesign.LoopNumber(loopIndex).nudVout < lstVoutUpperLimit(i) Then
                        If inductor < lst5VRecommendedL(i) Then
                            inductor = lst5VRecommendedL(i) / 0.8
                        ElseIf inductor > lst5VRecommendedL(i) / 0.8 * 1.2 Then
                            inductor = lst5VRecommendedL(i) / 0.8 * 1.2
                        Else

                        End If

                        If capacitor < lst5VRecommendedC(i) Then
                            capacitor = lst5VRecommendedC(i) / 0.9
                        ElseIf capacitor > lst5VRecommendedC(i) / 0.9 * 1.1 Then
                            capacitor = lst5VRecommendedC(i) / 0.9 * 1.1
                        Else

                        End If
                        Exit For
                    End If
                Next
            Case Else

        End Select
    End Sub

    ''' <summary>
    ''' Reads a bit field from the 16-bit word that contains register.Address, so registers at odd
    ''' and even addresses in the same word share one word image.
    ''' </summary>
    Private Function GetBufferValue(ByVal register As stRegisterList) As Integer
        Dim pmbusBin As String
        Dim pmbusEvenAddress As Integer
        ' Rounds the address down to even, so 0x601 and 0x600 both read the word starting at
        ' 0x600.
        pmbusEvenAddress = register.Address - register.Address Mod 2
        ' The higher-address byte comes first, so character 0 of the string is bit 15 of the word.
        pmbusBin = Hex2Bin(DeviceInDesign.Buffer(pmbusEvenAddress + 1), -1) & Hex2Bin(DeviceInDesign.Buffer(pmbusEvenAddress), -1)
        ' Offset counts from the left. For example, Offset 3 with Length 2 takes word bits 12 and
        ' 11 and returns them as an integer from 0 to 3.
        Return Bin2Int(pmbusBin.Substring(register.Offset, register.Length), False)
    End Function
    ''' <summary>
    ''' Read-modify-write of one bit field. The other bits of the same 16-bit word are rebuilt from
    ''' the buffer and written back unchanged.
    ''' </summary>
    Private Sub UpdateBufferValue(ByVal register As stRegisterList, ByVal registerValue As Integer)
        Dim pmbusBin As String
        Dim pmbusEvenAddress As Integer
        pmbusEvenAddress = register.Address - register.Address Mod 2
        pmbusBin = Hex2Bin(DeviceInDesign.Buffer(pmbusEvenAddress + 1), -1) & Hex2Bin(DeviceInDesign.Buffer(pmbusEvenAddress), -1)
        ' Values too wide for the field are saturated rather than truncated, so Length 3 with 9
        ' stores 7 (111).
        If registerValue >= 2 ^ register.Length Then
            registerValue = 2 ^ register.Length - 1
        End If
        ' Uses the same left-based Offset as GetBufferValue, so a field written here reads back
        ' unchanged there.
        pmbusBin = pmbusBin.Substring(0, register.Offset) & Int2Bin(registerValue, register.Length) & pmbusBin.Substring(register.Offset + register.Length)
        ' The right half of the string goes back to the even address and the left half to the odd
        ' address, the reverse of how the string was built.
        DeviceInDesign.Buffer(pmbusEvenAddress) = Bin2Hex(pmbusBin.Substring(8, 8))
        DeviceInDesign.Buffer(pmbusEvenAddress + 1) = Bin2Hex(pmbusBin.Substring(0, 8))
    End Sub
    ''' <summary>
    ''' Decodes a Linear11 word for a loop and a command index (not a byte offset). The value is the
    ''' mantissa times 2 raised to the exponent.
    ''' </summary>
    Private Function DecodeLinear11Value(ByVal loopIndex As Integer, ByVal pmbusCommand As Integer) As Single
        Dim msb As Byte
        Dim lsb As Byte
        Dim binSting, expBin, mantissaBin As String
        Dim exp, mantissa, actualValue As Single

        ' The variable named msb reads the lower address and lsb the higher one. The string below
        ' puts the higher-address byte first, so the exponent comes from that byte's top five
        ' bits.
        msb = "&H" & DeviceInDesign.Buffer(1024 * (loopIndex + 1) + 512 + pmbusCommand * 2)
        lsb = "&H" & DeviceInDesign.Buffer(1024 * (loopIndex + 1) + 512 + pmbusCommand * 2 + 1)

        binSting = Byte2Bin(lsb) & Byte2Bin(msb)
        mantissaBin = binSting.Substring(5)
        expBin = binSting.Substring(0, 5)
        mantissa = Bin2Int(mantissaBin, False)
        exp = Sbin2Sng(expBin)
        ' For example, bytes F8 (higher) and 19 (lower) give exponent bits 11111 and mantissa 25.
        ' If Sbin2Sng reads 11111 as -1, the exponent EncodeLinear11Value pairs with F8, the
        ' result is 12.5.
        actualValue = mantissa * 2 ^ exp
        Return actualValue

    End Function
    ''' <summary>
    ''' Encodes value into the Linear11 word for a loop and a command index. Each Select branch
    ''' fixes the exponent bits placed at the top of the high byte for that command. The mantissa
    ''' bits above the low byte are added to them.
    ''' </summary>
    Private Sub EncodeLinear11Value(ByVal loopIndex As Integer, ByVal pmbusCommand As Integer, Optional ByVal value As Single = 0)
        Dim pmbusAddress As Integer
        ' Same layout as DecodeLinear11Value: block base plus twice the command index, so index 41
        ' lands on byte offset 0x52.
        pmbusAddress = 1024 * (loopIndex + 1) + 512 + pmbusCommand * 2
        Dim lsb, msb As Byte
        Dim value8bits As Single
        Dim exp As Single

        Select Case pmbusCommand
            ' Up to 1023 the value is stored as is with exponent bits 00000. Above that it is
            ' halved and the high byte gets exponent bits 00001 (the 8). For example, 1200 gives
            ' high byte 0x0A and low byte 0x58, a mantissa of 600. CheckExponent accepts both
            ' patterns for this offset, 0x66.
            Case 51
                If value > 1023 Then
                    msb = 8 + CInt(value) \ 512
                    lsb = (CInt(value) \ 2) Mod 256
                Else
                    msb = CInt(value) \ 256
                    lsb = value Mod 256
                End If
            ' Exponent bits 11111 (0xF8) with the value doubled, so 12.5 gives 25 and is stored as
            ' F8 19.
            Case 96, 100
                exp = -1
                value8bits = value / 0.5
                msb = Bin2Byte("11111000") + CInt(value8bits) \ 256
                lsb = value8bits Mod 256
            ' Exponent bits 11110 (0xF0) with the value multiplied by 4, so 3.75 gives mantissa
            ' 15, stored as F0 0F.
            Case 97, 98, 101
                exp = -2
                value8bits = value / 0.25
                msb = Bin2Byte("11110000") + CInt(value8bits) \ 256
                lsb = value8bits Mod 256
            ' Fixed high byte E8 (exponent bits 11101). The low byte comes from the radio buttons,
            ' and if neither is checked it stays 0.
            Case 41 'VOUT_SCALE_LOOP
                If radVoutScaleLoop1(loopIndex).Checked Then
                    lsb = "&H" & "8"
                ElseIf radVoutScaleLoop0p5(loopIndex).Checked Then
                    lsb = "&H" & "4"
                End If
                msb = "&HE8"
            ' Loops 0 to 3 use exponent bits 11110 and a step of 0.25. Loop 4 uses 11011 and a
            ' step of 1/32. For example, 4.5 on loop 4 gives mantissa 144, stored as D8 90. Both
            ' pairs are the ones CheckExponent expects.
            Case 53, 54
                If loopIndex <> 4 Then
                    exp = -2
                    value8bits = Math.Round(value / 2 ^ exp)
                    lsb = value8bits Mod 256
                    msb = Bin2Byte("11110000") + CInt(value8bits) \ 256
                Else
                    exp = -5
                    value8bits = Math.Round(value / 2 ^ exp)
                    lsb = value8bits Mod 256
                    msb = Bin2Byte("11011000") + CInt(value8bits) \ 256
                End If
            ' Loops 0 to 3 use exponent bits 11100 and a step of 1/16. Loop 4 uses 11001 and a
            ' step of 1/128. Command 88 below uses the same pairs.
            Case 85
                If loopIndex <> 4 Then
                    exp = -4
                    value8bits = Math.Round(value / 2 ^ exp)
                    lsb = value8bits Mod 256
                    msb = Bin2Byte("11100000") + CInt(value8bits) \ 256
                Else
                    exp = -7
                    value8bits = Math.Round(value / 2 ^ exp)
                    lsb = value8bits Mod 256
                    msb = Bin2Byte("11001000") + CInt(value8bits) \ 256
                End If
            Case 88
                If loopIndex <> 4 Then
                    exp = -4
                    value8bits = Math.Round(value / 2 ^ exp)
                    lsb = value8bits Mod 256
                    msb = Bin2Byte("11100000") + CInt(value8bits) \ 256
                Else
                    exp = -7
                    value8bits = Math.Round(value / 2 ^ exp)
                    lsb = value8bits Mod 256
                    msb = Bin2Byte("11001000") + CInt(value8bits) \ 256
                End If
            ' On loops 0 to 3, loop 0 with an external driver uses exponent bits 11110 and a step
            ' of 0.25. The others use 11011 and a step of 1/32, so 10 gives mantissa 320, stored
            ' as D9 40. For loop 4 this branch sets no bytes.
            Case 70

                If loopIndex < 4 Then
                    If DeviceInDesign.InternalDriver = False And loopIndex = 0 Then
                        exp = -2
                        value8bits = Math.Round(value / 0.25)
                        lsb = value8bits Mod 256
                        msb = Bin2Byte("11110000") + CInt(value8bits) \ 256
                    Else
                        exp = -5
                        value8bits = Math.Round(value / 0.03125)
                        lsb = value8bits Mod 256
                        msb = Bin2Byte("11011000") + CInt(value8bits) \ 256
                    End If
                Else

                End If
            ' Same rule as command 70 for loops 0 to 3. Loop 4 uses exponent bits 11000 and a step
            ' of 1/256, the pattern expCommand1 lists for offset 94.
            Case 74
                If loopIndex < 4 Then
                    If DeviceInDesign.InternalDriver = False And loopIndex = 0 Then 'Ext pass
                        exp = -2
                        value8bits = Math.Round(value / 0.25)
                        lsb = value8bits Mod 256
                        msb = Bin2Byte("11110000") + CInt(value8bits) \ 256
                    Else
                        exp = -5
                        value8bits = Math.Round(value / 0.03125)
                        lsb = value8bits Mod 256
                        msb = Bin2Byte("11011000") + CInt(value8bits) \ 256
                    End If
                Else
                    exp = -8
                    value8bits = Math.Round(value / 0.00390625)
                    lsb = value8bits Mod 256
                    msb = Bin2Byte("11000000") + CInt(value8bits) \ 256
                End If
            ' Exponent bits 00000, so the integer value is the mantissa itself. This matches the
            ' 00000 CheckExponent expects at offsets 9E and A2.
            Case 79, 81
                msb = CInt(value) \ 256
                lsb = value Mod 256
            ' Maps the settings 0, 1 and 2 to low byte 00, 80 and C0 with high byte 00. Any other
            ' value leaves the low byte 0.
            Case 80, 86
                msb = 0
                Select Case value
                    Case 0
                        lsb = 0
                    Case 1
                        lsb = 128
                    Case 2
                        lsb = 192
                End Select

        End Select
        ' Both bytes are written as two-digit upper-case hex. A command index with no branch
        ' writes 00 to both bytes.
        DeviceInDesign.Buffer(pmbusAddress + 1) = Hex(msb).PadLeft(2, "0")
        DeviceInDesign.Buffer(pmbusAddress) = Hex(lsb).PadLeft(2, "0")
    End Sub

    ''' <summary>
    ''' Decodes an unsigned 16-bit word with the same byte order as DecodeLinear11Value and scales
    ''' it by 2 raised to voutMode for that loop.
    ''' </summary>
    Private Function DecodeLinear16Value(ByVal loopIndex As Integer, ByVal pmbusCommand As Integer) As Single
        Dim msb As Byte
        Dim lsb As Byte
        Dim binSting As String
        Dim mantissa As Single
        Dim actualValue As Single
        Dim pmbusAddress As Integer = 1024 * (loopIndex + 1) + 512 + pmbusCommand * 2

        msb = "&H" & DeviceInDesign.Buffer(pmbusAddress)
        lsb = "&H" & DeviceInDesign.Buffer(pmbusAddress + 1)
        binSting = Byte2Bin(lsb) & Byte2Bin(msb)
        mantissa = Bin2Int(binSting, False)
        ' The exponent comes from voutMode, not from the word. A value decodes to what
        ' EncodeLinear16Value stored only while voutMode for that loop is -8 (loops 0 to 3) or -9
        ' (loop 4).
        actualValue = mantissa * 2 ^ voutMode(loopIndex)
        Return actualValue
    End Function
    ''' <summary>
    ''' Stores value as a 16-bit unsigned mantissa with a fixed exponent per loop. The higher
    ''' address receives the high byte, as DecodeLinear16Value expects.
    ''' </summary>
    Private Sub EncodeLinear16Value(ByVal loopIndex As Integer, ByVal pmbusCommand As Integer, ByVal value As Single)
        Dim msb As Byte
        Dim lsb As Byte
        Dim exp As Single
        Dim value16bits As Single
        Dim pmbusAddress As Integer = 1024 * (loopIndex + 1) + 512 + pmbusCommand * 2

        If loopIndex <> 4 Then
            exp = -8
        Else
            exp = -9
        End If
        ' For example, 1.2 on loop 0 is 1.2*256 = 307.2, which CInt rounds to 307, stored as 01
        ' 33. It decodes back to about 1.199.
        value16bits = value / 2 ^ exp
        msb = CInt(value16bits) \ 256
        lsb = CInt(value16bits) Mod 256

        DeviceInDesign.Buffer(pmbusAddress + 1) = Hex(msb).PadLeft(2, "0")
        DeviceInDesign.Buffer(pmbusAddress) = Hex(lsb).PadLeft(2, "0")
    End Sub

#End Region


    ''' <summary>
    ''' An empty message makes the ErrorProvider remove its error icon from the control.
    ''' </summary>
    Private Sub CleanError(ByVal control As Control)
        errorWizard.SetError(control, "")
    End Sub

    ''' <summary>
    ''' The step image list is indexed by tab position, so it must stay in the same order as the
    ''' tabs.
    ''' </summary>
    Private Sub tabDesignWizard_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabDesignWizard.SelectedIndexChanged
        picDesginSteps.BackgroundImage = WizardStepImage(tabDesignWizard.SelectedIndex)
    End Sub

    ''' <summary>
    ''' DesignLoaded is checked after loading, so a load that fails leaves the wizard on its current
    ''' tab with Next unchanged.
    ''' </summary>
    Private Sub btnStartANewDesign_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStartANewDesign.Click
        LoadDefaultDesign()
        If DesignLoaded Then
            StartDesign()
            tabDesignWizard.SelectedIndex = TABINDEX_SYSTEMSETTINGS
            btnNext.Visible = True
        End If
    End Sub

    Private Sub btnLoadExistingDesignFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoadExistingDesignFile.Click
        LoadSelectedDesign()
        If DesignLoaded Then
            StartDesign()
            tabDesignWizard.SelectedIndex = TABINDEX_SYSTEMSETTINGS
            btnNext.Visible = True
        End If
    End Sub

    Private Sub btnQuit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnQuit.Click
        Dim myMsg As String = "All your settings will be lost. Do you want to quit now?"
        Dim myStyle As MsgBoxStyle = MsgBoxStyle.YesNo + MsgBoxStyle.Critical + MsgBoxStyle.DefaultButton2
        Dim myResponse As MsgBoxResult

        ' No prompt once the design has been saved or while the startup tab is still shown.
        If savedFile Or tabDesignWizard.SelectedIndex = TABINDEX_STARTUP Then
            Me.Close()
        Else
            myResponse = MsgBox(myMsg, myStyle)
            If myResponse = MsgBoxResult.Yes Then
                Me.Close()
                ' Each lookup-table window is closed and disposed only when it exists and this
                ' form's IsDisposed is False.
                If RecomLCTableInt Is Nothing Or Me.IsDisposed Then
                Else
                    RecomLCTableInt.Close()
                    RecomLCTableInt.Dispose()
                End If

                If RecomLCTableExtSWA Is Nothing Or Me.IsDisposed Then
                Else
                    RecomLCTableExtSWA.Close()
                    RecomLCTableExtSWA.Dispose()
                End If

            Else
                Exit Sub

            End If
        End If
    End Sub

    'Allow moving FormSimply by clicking and dragging
    Public Sub MoveForm_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles Me.MouseDown
        ' Only the left button starts a drag, and the grab point is kept in client coordinates.
        If e.Button <> Windows.Forms.MouseButtons.Left Then Exit Sub
        MoveForm = True
        Me.Cursor = Cursors.NoMove2D
        MoveForm_MousePosition = e.Location
    End Sub

    Public Sub MoveForm_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs) Handles Me.MouseMove
        If MoveForm Then
            ' The form moves with the cursor, so the grab point stays under it, and each move
            ' shifts the form by the offset from that point. Grabbing at (50,20) and moving to
            ' (55,18) moves the form 5 right and 2 up.
            Me.Location = Me.Location + (e.Location - MoveForm_MousePosition)
        End If
    End Sub

    Public Sub MoveForm_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles Me.MouseUp
        ' Releasing any other button does not end a left-button drag.
        If e.Button <> Windows.Forms.MouseButtons.Left Then Exit Sub
        MoveForm = False
        Me.Cursor = Cursors.Default
    End Sub
End Class
