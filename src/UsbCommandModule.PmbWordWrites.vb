' Writes PMBus words and byte blocks, usually in two steps. First it mirrors the value into the
' selected device's Buffer of two-digit hex strings. Then, only when GlobalVariables.OnlineMode is
' set, it builds a request in the shared UsbIOBuffer and sends it with UsbTxRequest. The cache
' slot depends on the device family: Rocky-, Acadia- and Evsanor-family devices use a computed
' per-loop offset, while Manhattan families use fixed slots for command &H1B and a dictionary
' lookup for other commands. All methods share UsbIOBuffer and UsbError, so calls must not
' overlap. After a send, the first byte of UsbIOBuffer goes to GlobalVariables.NackPosition, and a
' value of 1 or more makes the result -2; offline calls return 0.
Partial Module UsbCommandModule

#Region "Variables"

#End Region

    ''' <summary>
    ''' Writes a two-byte word for an explicit loop. LoopIndex picks the cache block and, for
    ''' Rocky-family devices, is also sent in the frame.
    ''' </summary>
    Public Function pmbWriteWord(ByVal slaveAddress As Byte, ByVal LoopIndex As Integer, ByVal command As Byte, ByVal byteLow As Byte, ByVal byteHigh As Byte) As Integer
        Dim txResult, bufferIndex As Integer

        ' Family is matched by exact string. A family not listed here leaves the cache untouched,
        ' but the write is still sent when online, using the short frame.
        Select Case GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Family
            Case "Rocky", "RockyR2", "Acadia", "AcadiaR1", "AcadiaR2", "AcadieR0", "Evsanor"
                Select Case command
                    Case &H1B
                        ' For &H1B the slot is chosen by byteLow rather than by command, and only
                        ' byteHigh is stored, in the odd entry of that slot pair. Example:
                        ' LoopIndex 0 and byteLow &H7A (122) give 1024 + 512 + 244 + 1 = 1781.
                        bufferIndex = (LoopIndex + 1) * 1024 + 512 + byteLow * 2 + 1
                        ' Hex gives uppercase digits without padding, so PadLeft keeps every cache
                        ' entry two characters long; for example, 5 becomes "05".
                        GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Buffer(bufferIndex) = Hex(byteHigh).PadLeft(2, "0"c)
                    Case Else
                        ' Each loop owns a 1024-entry block starting at (LoopIndex + 1) * 1024.
                        ' Word commands start at offset 512, two entries per command, low byte
                        ' first. Example: LoopIndex 0 and command &H21 (33) give 1024 + 512 + 66 =
                        ' 1602 for the low byte and 1603 for the high byte. The arithmetic is done
                        ' in Integer, so byte values near 255 do not overflow.
                        bufferIndex = (LoopIndex + 1) * 1024 + 512 + command * 2
                        GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Buffer(bufferIndex) = Hex(byteLow).PadLeft(2, "0"c)
                        GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Buffer(bufferIndex + 1) = Hex(byteHigh).PadLeft(2, "0"c)
                End Select
            Case "Manhattan", "ManhattanSVID"
                If command = &H1B Then
                    ' Only byteLow values &H7A to &H7E have a fixed slot for this family. Any
                    ' other value stores nothing, though the write is still sent when online.
                    Select Case byteLow
                        Case &H7A
                            GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Buffer(108) = Hex(byteHigh).PadLeft(2, "0"c)
                        Case &H7B
                            GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Buffer(106) = Hex(byteHigh).PadLeft(2, "0"c)
                        Case &H7C
                            GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Buffer(105) = Hex(byteHigh).PadLeft(2, "0"c)
                        Case &H7D
                            GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Buffer(107) = Hex(byteHigh).PadLeft(2, "0"c)
                        Case &H7E
                            GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Buffer(104) = Hex(byteHigh).PadLeft(2, "0"c)
                    End Select
                Else
                    ' Commands missing from ManhattanAddressDict are not cached but are still
                    ' sent. The dictionary gives the slot of the high byte, and the low byte goes
                    ' one entry after it, the reverse of the Rocky-family order.
                    If ManhattanAddressDict.ContainsKey(command) Then
                        bufferIndex = ManhattanAddressDict(command)
                        GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Buffer(bufferIndex + 1) = Hex(byteLow).PadLeft(2, "0"c)
                        GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Buffer(bufferIndex) = Hex(byteHigh).PadLeft(2, "0"c)
                    End If
                End If
            Case "ManhattanSVIDR1"
                If command = &H1B Then
                    ' Same five &H1B sub-codes as the Manhattan case, but each slot sits two
                    ' entries lower; for example, &H7A goes to 106 instead of 108.
                    Select Case byteLow
                        Case &H7A
                            GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Buffer(106) = Hex(byteHigh).PadLeft(2, "0"c)
                        Case &H7B
                            GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Buffer(104) = Hex(byteHigh).PadLeft(2, "0"c)
                        Case &H7C
                            GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Buffer(103) = Hex(byteHigh).PadLeft(2, "0"c)
                        Case &H7D
                            GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Buffer(105) = Hex(byteHigh).PadLeft(2, "0"c)
                        Case &H7E
                            GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Buffer(102) = Hex(byteHigh).PadLeft(2, "0"c)
                    End Select
                Else
                    ' Uses its own table with the same high-then-low layout as
                    ' ManhattanAddressDict.
                    If ManhattanSVIDR1AddressDict.ContainsKey(command) Then
                        bufferIndex = ManhattanSVIDR1AddressDict(command)
                        GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Buffer(bufferIndex + 1) = Hex(byteLow).PadLeft(2, "0"c)
                        GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Buffer(bufferIndex) = Hex(byteHigh).PadLeft(2, "0"c)
                    End If
                End If
        End Select

        ' The cache is updated before this check, so offline edits and failed sends both leave the
        ' new value in Buffer.
        If GlobalVariables.OnlineMode Then
            Select Case GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Family
                Case "Rocky", "RockyR2", "Acadia", "AcadiaR1", "AcadiaR2", "AcadieR0", "Evsanor"
                    ' Long frame for Rocky-family devices: 14 bytes in total, with byte 0 holding
                    ' the total minus 2 (12). The slave address sits in bytes 5 and 9 and the loop
                    ' number in byte 8, followed by the command and its two data bytes.
                    UsbIOBuffer(0) = 12
                    UsbIOBuffer(1) = 0
                    UsbIOBuffer(2) = 9
                    UsbIOBuffer(3) = 0
                    UsbIOBuffer(4) = 2
                    UsbIOBuffer(5) = slaveAddress
                    UsbIOBuffer(6) = 2
                    UsbIOBuffer(7) = 0
                    ' CByte throws OverflowException if LoopIndex lies outside 0 to 255.
                    UsbIOBuffer(8) = CByte(LoopIndex)
                    UsbIOBuffer(9) = slaveAddress
                    ' 3 counts the command byte plus the two data bytes, matching the
                    ' writeData.Count() + 1 that pmbWrite puts in the same position.
                    UsbIOBuffer(10) = 3
                    UsbIOBuffer(11) = command
                    UsbIOBuffer(12) = byteLow
                    UsbIOBuffer(13) = byteHigh
                    txResult = UsbTxRequest(14, 1, 5)
                Case Else
                    ' Short frame for all other families: 8 bytes, with byte 0 again the total
                    ' minus 2. No loop number is sent.
                    UsbIOBuffer(0) = 6
                    UsbIOBuffer(1) = 0
                    UsbIOBuffer(2) = 3
                    UsbIOBuffer(3) = slaveAddress
                    UsbIOBuffer(4) = 3
                    UsbIOBuffer(5) = command
                    UsbIOBuffer(6) = byteLow
                    UsbIOBuffer(7) = byteHigh
                    txResult = UsbTxRequest(8, 1, 5)
            End Select
            ' UsbIOBuffer(0) is read after UsbTxRequest and stored in NackPosition. Any value of 1
            ' or more sets UsbError to -2, while 0 leaves UsbError as it was, so the return is
            ' whatever UsbError then holds.
            GlobalVariables.NackPosition = UsbIOBuffer(0)
            If Not UsbIOBuffer(0) < 1 Then UsbError = -2
            Return UsbError
        Else
            ' Offline, success is reported without any transfer, and the cache edit above is the
            ' only effect.
            Return 0
        End If
    End Function

    ''' <summary>
    ''' Same as the overload above, except that the loop comes from
    ''' GlobalVariables.SelectedLoopIndex, which must be set before calling. Cache layout and frames
    ''' are identical.
    ''' </summary>
    Public Function pmbWriteWord(ByVal slaveAddress As Byte, ByVal command As Byte, ByVal byteLow As Byte, ByVal byteHigh As Byte) As Integer
        Dim txResult, bufferIndex As Integer

        Select Case GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Family
            Case "Rocky", "RockyR2", "Acadia", "AcadiaR1", "AcadiaR2", "AcadieR0", "Evsanor"
                Select Case command
                    Case &H1B
                        ' Example: SelectedLoopIndex 1 and command &H21 give 2048 + 512 + 66 =
                        ' 2626.
                        bufferIndex = (GlobalVariables.SelectedLoopIndex + 1) * 1024 + 512 + byteLow * 2 + 1
                        GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Buffer(bufferIndex) = Hex(byteHigh).PadLeft(2, "0"c)
                    Case Else
                        bufferIndex = (GlobalVariables.SelectedLoopIndex + 1) * 1024 + 512 + command * 2
                        GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Buffer(bufferIndex) = Hex(byteLow).PadLeft(2, "0"c)
                        GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Buffer(bufferIndex + 1) = Hex(byteHigh).PadLeft(2, "0"c)
                End Select
            Case "Manhattan", "ManhattanSVID"
                If command = &H1B Then
                    Select Case byteLow
                        Case &H7A
                            GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Buffer(108) = Hex(byteHigh).PadLeft(2, "0"c)
                        Case &H7B
                            GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Buffer(106) = Hex(byteHigh).PadLeft(2, "0"c)
                        Case &H7C
                            GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Buffer(105) = Hex(byteHigh).PadLeft(2, "0"c)
                        Case &H7D
                            GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Buffer(107) = Hex(byteHigh).PadLeft(2, "0"c)
                        Case &H7E
                            GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Buffer(104) = Hex(byteHigh).PadLeft(2, "0"c)
                    End Select
                Else
                    If ManhattanAddressDict.ContainsKey(command) Then
                        bufferIndex = ManhattanAddressDict(command)
                        GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Buffer(bufferIndex + 1) = Hex(byteLow).PadLeft(2, "0"c)
                        GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Buffer(bufferIndex) = Hex(byteHigh).PadLeft(2, "0"c)
                    End If
                End If
            Case "ManhattanSVIDR1"
                If command = &H1B Then
                    Select Case byteLow
                        Case &H7A
                            GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Buffer(106) = Hex(byteHigh).PadLeft(2, "0"c)
                        Case &H7B
                            GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Buffer(104) = Hex(byteHigh).PadLeft(2, "0"c)
                        Case &H7C
                            GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Buffer(103) = Hex(byteHigh).PadLeft(2, "0"c)
                        Case &H7D
                            GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Buffer(105) = Hex(byteHigh).PadLeft(2, "0"c)
                        Case &H7E
                            GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Buffer(102) = Hex(byteHigh).PadLeft(2, "0"c)
                    End Select
                Else
                    If ManhattanSVIDR1AddressDict.ContainsKey(command) Then
                        bufferIndex = ManhattanSVIDR1AddressDict(command)
                        GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Buffer(bufferIndex + 1) = Hex(byteLow).PadLeft(2, "0"c)
                        GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Buffer(bufferIndex) = Hex(byteHigh).PadLeft(2, "0"c)
                    End If
                End If
        End Select

        If GlobalVariables.OnlineMode Then
            Select Case GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Family
                Case "Rocky", "RockyR2", "Acadia", "AcadiaR1", "AcadiaR2", "AcadieR0", "Evsanor"
                    UsbIOBuffer(0) = 12
                    UsbIOBuffer(1) = 0
                    UsbIOBuffer(2) = 9
                    UsbIOBuffer(3) = 0
                    UsbIOBuffer(4) = 2
                    UsbIOBuffer(5) = slaveAddress
                    UsbIOBuffer(6) = 2
                    UsbIOBuffer(7) = 0
                    ' CByte throws OverflowException if SelectedLoopIndex is outside 0 to 255.
                    UsbIOBuffer(8) = CByte(GlobalVariables.SelectedLoopIndex)
                    UsbIOBuffer(9) = slaveAddress
                    UsbIOBuffer(10) = 3
                    UsbIOBuffer(11) = command
                    UsbIOBuffer(12) = byteLow
                    UsbIOBuffer(13) = byteHigh
                    txResult = UsbTxRequest(14, 1, 5)
                Case Else
                    UsbIOBuffer(0) = 6
                    UsbIOBuffer(1) = 0
                    UsbIOBuffer(2) = 3
                    UsbIOBuffer(3) = slaveAddress
                    UsbIOBuffer(4) = 3
                    UsbIOBuffer(5) = command
                    UsbIOBuffer(6) = byteLow
                    UsbIOBuffer(7) = byteHigh
                    txResult = UsbTxRequest(8, 1, 5)
            End Select
            GlobalVariables.NackPosition = UsbIOBuffer(0)
            If Not UsbIOBuffer(0) < 1 Then UsbError = -2
            Return UsbError
        Else
            Return 0
        End If
    End Function

    ''' <summary>
    ''' Writes a block of any length. The family and cache target come from
    ''' GlobalVariables.SelectedDeviceIndex, while the address in the frame is read from
    ''' Device(deviceIndex).LoopNumber(loopIndex), so the two indexes drive different lookups.
    ''' </summary>
    Public Function pmbWrite(ByVal deviceIndex As Integer, ByVal loopIndex As Byte, ByVal command As Byte, ByVal writeData() As Byte) As Integer
        Dim txResult, bufferIndex As Integer

        Select Case GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Family
            Case "Rocky", "RockyR2", "Acadia", "AcadiaR1", "AcadiaR2", "AcadieR0", "Evsanor"
                ' All bytes are stored one after another from the command's slot pair, so a
                ' payload longer than two bytes continues into the slots of the following command
                ' codes. Example: three bytes for command &H10 on loop 1 fill 2592 to 2594. An
                ' empty writeData stores nothing.
                bufferIndex = (loopIndex + 1) * 1024 + 512 + command * 2
                For i As Integer = 0 To writeData.Count() - 1
                    GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Buffer(bufferIndex + i) = Hex(writeData(i)).PadLeft(2, "0"c)
                Next
            Case "Manhattan", "ManhattanSVID"
                If command = &H1B Then
                    ' The Manhattan branches read writeData(0) as the low byte and writeData(1) as
                    ' the high byte, so they need at least two bytes.
                    Select Case writeData(0)
                        Case &H7A
                            GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Buffer(108) = Hex(writeData(1)).PadLeft(2, "0"c)
                        Case &H7B
                            GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Buffer(106) = Hex(writeData(1)).PadLeft(2, "0"c)
                        Case &H7C
                            GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Buffer(105) = Hex(writeData(1)).PadLeft(2, "0"c)
                        Case &H7D
                            GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Buffer(107) = Hex(writeData(1)).PadLeft(2, "0"c)
                        Case &H7E
                            GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Buffer(104) = Hex(writeData(1)).PadLeft(2, "0"c)
                    End Select
                Else
                    If ManhattanAddressDict.ContainsKey(command) Then
                        bufferIndex = ManhattanAddressDict(command)
                        GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Buffer(bufferIndex + 1) = Hex(writeData(0)).PadLeft(2, "0"c)
                        GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Buffer(bufferIndex) = Hex(writeData(1)).PadLeft(2, "0"c)
                    End If
                End If
            Case "ManhattanSVIDR1"
                If command = &H1B Then
                    Select Case writeData(0)
                        Case &H7A
                            GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Buffer(106) = Hex(writeData(1)).PadLeft(2, "0"c)
                        Case &H7B
                            GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Buffer(104) = Hex(writeData(1)).PadLeft(2, "0"c)
                        Case &H7C
                            GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Buffer(103) = Hex(writeData(1)).PadLeft(2, "0"c)
                        Case &H7D
                            GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Buffer(105) = Hex(writeData(1)).PadLeft(2, "0"c)
                        Case &H7E
                            GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Buffer(102) = Hex(writeData(1)).PadLeft(2, "0"c)
                    End Select
                Else
                    If ManhattanSVIDR1AddressDict.ContainsKey(command) Then
                        bufferIndex = ManhattanSVIDR1AddressDict(command)
                        ' Only this family accepts a one-byte payload. The single byte goes into
                        ' the dictionary slot itself, where a word's high byte would go.
                        If writeData.Count() = 1 Then
                            GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Buffer(bufferIndex) = Hex(writeData(0)).PadLeft(2, "0"c)
                        Else
                            GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Buffer(bufferIndex + 1) = Hex(writeData(0)).PadLeft(2, "0"c)
                            GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Buffer(bufferIndex) = Hex(writeData(1)).PadLeft(2, "0"c)
                        End If
                    End If
                End If
        End Select

        If GlobalVariables.OnlineMode Then
            Select Case GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Family
                Case "Rocky", "RockyR2", "Acadia", "AcadiaR1", "AcadiaR2", "AcadieR0", "Evsanor"
                    ' Command 0 uses the short frame even for Rocky-family devices, so no loop
                    ' number is sent with it.
                    If command = 0 Then
                        ' Byte 0 is the total frame length minus 2, and byte 4 is the payload
                        ' length plus the command byte. Example: two data bytes give 6 and 3 in an
                        ' 8-byte frame.
                        UsbIOBuffer(0) = CByte(4 + writeData.Count())
                        UsbIOBuffer(1) = 0
                        UsbIOBuffer(2) = 3
                        ' The stored PMBusAddress is doubled to fill the address byte, and CByte
                        ' throws OverflowException when the doubled value exceeds 255.
                        UsbIOBuffer(3) = CByte(GlobalVariables.Device(deviceIndex).LoopNumber(loopIndex).PMBusAddress * 2)
                        UsbIOBuffer(4) = CByte(writeData.Count() + 1)
                        UsbIOBuffer(5) = command
                        For i As Integer = 0 To writeData.Count() - 1
                            UsbIOBuffer(6 + i) = writeData(i)
                        Next
                        txResult = UsbTxRequest(6 + writeData.Count(), 1, 5)
                    Else
                        ' Long frame with loop selection: byte 0 is 10 + n for a total of 12 + n
                        ' bytes. The address goes in bytes 5 and 9 and the loop in byte 8.
                        UsbIOBuffer(0) = CByte(10 + writeData.Count())
                        UsbIOBuffer(1) = 0
                        UsbIOBuffer(2) = 9
                        UsbIOBuffer(3) = 0
                        UsbIOBuffer(4) = 2
                        UsbIOBuffer(5) = CByte(GlobalVariables.Device(deviceIndex).LoopNumber(loopIndex).PMBusAddress * 2)
                        UsbIOBuffer(6) = 2
                        UsbIOBuffer(7) = 0
                        UsbIOBuffer(8) = loopIndex
                        UsbIOBuffer(9) = CByte(GlobalVariables.Device(deviceIndex).LoopNumber(loopIndex).PMBusAddress * 2)
                        UsbIOBuffer(10) = CByte(writeData.Count() + 1)
                        UsbIOBuffer(11) = command
                        For i As Integer = 0 To writeData.Count() - 1
                            ' Data bytes follow the command in their given order, starting right
                            ' after it at offset 12.
                            UsbIOBuffer(12 + i) = writeData(i)
                        Next
                        txResult = UsbTxRequest(12 + writeData.Count(), 1, 5)
                    End If
                Case Else
                    UsbIOBuffer(0) = CByte(4 + writeData.Count())
                    UsbIOBuffer(1) = 0
                    UsbIOBuffer(2) = 3
                    UsbIOBuffer(3) = CByte(GlobalVariables.Device(deviceIndex).LoopNumber(loopIndex).PMBusAddress * 2)
                    UsbIOBuffer(4) = CByte(writeData.Count() + 1)
                    UsbIOBuffer(5) = command
                    For i As Integer = 0 To writeData.Count() - 1
                        UsbIOBuffer(6 + i) = writeData(i)
                    Next
                    txResult = UsbTxRequest(6 + writeData.Count(), 1, 5)
            End Select
            ' Same status handling as pmbWriteWord: a first byte of 1 or more gives -2.
            GlobalVariables.NackPosition = UsbIOBuffer(0)
            If Not UsbIOBuffer(0) < 1 Then UsbError = -2
            Return UsbError
        Else
            ' Offline, only the cache edit above takes effect.
            Return 0
        End If
    End Function

    ''' <summary>
    ''' Sends a block to an address given as a hex string. There is no cache update and no family
    ''' check, and the short frame is always used.
    ''' </summary>
    Public Function pmbWrite(ByVal deviceAddress As String, ByVal command As Byte, ByVal writeData() As Byte) As Integer
        Dim txResult As Integer

        If GlobalVariables.OnlineMode Then
            ' Byte 0 is 4 + n for a frame of 6 + n bytes. CByte throws if these lengths exceed
            ' 255.
            UsbIOBuffer(0) = CByte(4 + writeData.Count())
            UsbIOBuffer(1) = 0
            UsbIOBuffer(2) = 3
            ' The string is parsed as hexadecimal and doubled; for example, "2C" is 44 and becomes
            ' 88. A non-hex string throws InvalidCastException, and a value above &H7F overflows
            ' CByte.
            UsbIOBuffer(3) = CByte(CByte("&H" & deviceAddress) * 2)
            UsbIOBuffer(4) = CByte(writeData.Count() + 1)
            UsbIOBuffer(5) = command
            For i As Integer = 0 To writeData.Count() - 1
                UsbIOBuffer(6 + i) = writeData(i)
            Next
            txResult = UsbTxRequest(6 + writeData.Count(), 1, 5)
            GlobalVariables.NackPosition = UsbIOBuffer(0)
            ' Same rule as the other writes: a first byte of 1 or more in UsbIOBuffer after the
            ' send gives -2.
            If Not UsbIOBuffer(0) < 1 Then UsbError = -2
            Return UsbError
        Else
            Return 0
        End If
    End Function

End Module
