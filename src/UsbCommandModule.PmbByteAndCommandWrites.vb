' Writes command-only, single-byte and two-byte values to a slave address on the selected device,
' keeping the device's in-memory image in step with the hardware. Each byte or word write first
' patches Device(SelectedDeviceIndex).Buffer, where each byte is held as a two-character hex
' string. When OnlineMode is set, it then fills UsbIOBuffer with a frame and hands it to
' UsbTxRequest. pmbWriteCommand skips the buffer and always transmits. The device Family picks
' both the buffer addressing and the frame layout: the Rocky/Acadia/Evsanor group uses a computed
' per-loop offset and a longer frame carrying the loop index, while the other families use address
' dictionaries and a short frame. Overloads without a LoopIndex read the shared SelectedLoopIndex
' instead.
Partial Module UsbCommandModule

    ''' <summary>
    ''' Writes a two-byte value for command on an explicit loop. The result is 0 when offline;
    ''' otherwise it is UsbError after the send.
    ''' </summary>
    Public Function pmbWriteBlock2(ByVal slaveAddress As Byte, ByVal LoopIndex As Integer, ByVal command As Byte, ByVal byteLow As Byte, ByVal byteHigh As Byte) As Integer
        Dim Length As Integer
        Dim Bytes(1) As Byte
        Dim i As Integer

        Select Case Device(SelectedDeviceIndex).Family
            Case "Rocky", "RockyR2", "Acadia", "AcadiaR1", "AcadiaR2", "AcadieR0", "Evsanor"
                '-----Change file in buffer-----
                i = (LoopIndex + 1) * &H400 + &H200 + command * 2
                ' Hex adds no leading zero, so PadLeft keeps every entry two characters wide: 5
                ' becomes "05" and &HAB stays "AB". In this group the low byte goes first.
                Device(SelectedDeviceIndex).Buffer(i) = Hex(byteLow).PadLeft(2, "0")
                Device(SelectedDeviceIndex).Buffer(i + 1) = Hex(byteHigh).PadLeft(2, "0")

            Case "Manhattan", "ManhattanSVID"
                ' A command missing from the dictionary leaves the buffer untouched, but the frame
                ' below is still sent when online.
                If ManhattanAddressDict.ContainsKey(command) Then
                    '-----Change file in buffer-----
                    i = ManhattanAddressDict.Item(command)
                    ' These families store the high byte at the looked-up index and the low byte
                    ' after it, which is the reverse of the Rocky-group order.
                    Device(SelectedDeviceIndex).Buffer(i + 1) = Hex(byteLow).PadLeft(2, "0")
                    Device(SelectedDeviceIndex).Buffer(i) = Hex(byteHigh).PadLeft(2, "0")

                End If
            Case "ManhattanSVIDR1"
                If ManhattanSVIDR1AddressDict.ContainsKey(command) Then
                    '-----Change file in buffer-----
                    i = ManhattanSVIDR1AddressDict.Item(command)
                    Device(SelectedDeviceIndex).Buffer(i + 1) = Hex(byteLow).PadLeft(2, "0")
                    Device(SelectedDeviceIndex).Buffer(i) = Hex(byteHigh).PadLeft(2, "0")

                End If
        End Select

        ' Offline, only the buffer changes, and the call returns 0 without touching UsbError.
        If OnlineMode Then
            Select Case Device(SelectedDeviceIndex).Family
                Case "Rocky", "RockyR2", "Acadia", "AcadiaR1", "AcadiaR2", "AcadieR0", "Evsanor"
                    ' In every frame in this module, byte 0 holds the frame length minus 2: 13
                    ' here for 15 bytes, and 7 for the 9-byte frame below.
                    UsbIOBuffer(0) = 13
                    UsbIOBuffer(1) = 0
                    ' Bytes 2 to 8 form a header that carries the loop index in byte 8. From byte
                    ' 9 on, the frame repeats the short frame's layout from its byte 3: slave
                    ' address, count, command, then data.
                    UsbIOBuffer(2) = &H9
                    UsbIOBuffer(3) = 0
                    UsbIOBuffer(4) = 2
                    UsbIOBuffer(5) = slaveAddress
                    UsbIOBuffer(6) = 2
                    UsbIOBuffer(7) = 0
                    UsbIOBuffer(8) = LoopIndex
                    UsbIOBuffer(9) = slaveAddress
                    ' 4 counts the bytes after it: command, the data length 2, the low byte and
                    ' the high byte.
                    UsbIOBuffer(10) = 4
                    UsbIOBuffer(11) = command
                    UsbIOBuffer(12) = 2
                    UsbIOBuffer(13) = byteLow
                    UsbIOBuffer(14) = byteHigh
                    ' The first argument equals the number of frame bytes filled.
                    Length = UsbTxRequest(15, 1, 5)
                ' Every family outside the Rocky group, Manhattan included, gets this short frame
                ' with no loop index, so LoopIndex affects only the Rocky group.
                Case Else
                    UsbIOBuffer(0) = 7
                    UsbIOBuffer(1) = 0
                    UsbIOBuffer(2) = 3
                    UsbIOBuffer(3) = slaveAddress
                    UsbIOBuffer(4) = 4
                    UsbIOBuffer(5) = command
                    UsbIOBuffer(6) = 2
                    UsbIOBuffer(7) = byteLow
                    UsbIOBuffer(8) = byteHigh
                    Length = UsbTxRequest(9, 1, 5)
            End Select
            ' UsbIOBuffer(0) is read after UsbTxRequest returns and copied to NackPosition. Any
            ' nonzero value sets UsbError to &HFFFFFFFE, which as an Integer literal is -2.
            NackPosition = UsbIOBuffer(0)
            If UsbIOBuffer(0) > 0 Then
                UsbError = &HFFFFFFFE
            End If
            ' When byte 0 is zero, UsbError keeps whatever value it already held.
            Return UsbError
        Else
            Return 0
        End If

    End Function

    ''' <summary>
    ''' Behaves like the overload above, but takes the loop from SelectedLoopIndex for both the
    ''' buffer offset and frame byte 8, so that index must be set first.
    ''' </summary>
    Public Function pmbWriteBlock2(ByVal slaveAddress As Byte, ByVal command As Byte, ByVal byteLow As Byte, ByVal byteHigh As Byte) As Integer
        Dim Length As Integer
        Dim Bytes(1) As Byte
        Dim i As Integer

        Select Case Device(SelectedDeviceIndex).Family
            Case "Rocky", "RockyR2", "Acadia", "AcadiaR1", "AcadiaR2", "AcadieR0", "Evsanor"
                '-----Change file in buffer-----
                i = (SelectedLoopIndex + 1) * &H400 + &H200 + command * 2
                Device(SelectedDeviceIndex).Buffer(i) = Hex(byteLow).PadLeft(2, "0")
                Device(SelectedDeviceIndex).Buffer(i + 1) = Hex(byteHigh).PadLeft(2, "0")

            Case "Manhattan", "ManhattanSVID"
                If ManhattanAddressDict.ContainsKey(command) Then
                    '-----Change file in buffer-----
                    i = ManhattanAddressDict.Item(command)
                    Device(SelectedDeviceIndex).Buffer(i + 1) = Hex(byteLow).PadLeft(2, "0")
                    Device(SelectedDeviceIndex).Buffer(i) = Hex(byteHigh).PadLeft(2, "0")

                End If
            Case "ManhattanSVIDR1"
                If ManhattanSVIDR1AddressDict.ContainsKey(command) Then
                    '-----Change file in buffer-----
                    i = ManhattanSVIDR1AddressDict.Item(command)
                    Device(SelectedDeviceIndex).Buffer(i + 1) = Hex(byteLow).PadLeft(2, "0")
                    Device(SelectedDeviceIndex).Buffer(i) = Hex(byteHigh).PadLeft(2, "0")

                End If
        End Select

        If OnlineMode Then
            Select Case Device(SelectedDeviceIndex).Family
                Case "Rocky", "RockyR2", "Acadia", "AcadiaR1", "AcadiaR2", "AcadieR0", "Evsanor"
                    UsbIOBuffer(0) = 13
                    UsbIOBuffer(1) = 0
                    UsbIOBuffer(2) = &H9
                    UsbIOBuffer(3) = 0
                    UsbIOBuffer(4) = 2
                    UsbIOBuffer(5) = slaveAddress
                    UsbIOBuffer(6) = 2
                    UsbIOBuffer(7) = 0
                    ' The loop number sent to hardware matches the one used for the buffer offset
                    ' above, so the image and the device refer to the same loop.
                    UsbIOBuffer(8) = SelectedLoopIndex
                    UsbIOBuffer(9) = slaveAddress
                    UsbIOBuffer(10) = 4
                    UsbIOBuffer(11) = command
                    UsbIOBuffer(12) = 2
                    UsbIOBuffer(13) = byteLow
                    UsbIOBuffer(14) = byteHigh
                    Length = UsbTxRequest(15, 1, 5)
                Case Else
                    UsbIOBuffer(0) = 7
                    UsbIOBuffer(1) = 0
                    UsbIOBuffer(2) = 3
                    UsbIOBuffer(3) = slaveAddress
                    UsbIOBuffer(4) = 4
                    UsbIOBuffer(5) = command
                    UsbIOBuffer(6) = 2
                    UsbIOBuffer(7) = byteLow
                    UsbIOBuffer(8) = byteHigh
                    Length = UsbTxRequest(9, 1, 5)
            End Select
            NackPosition = UsbIOBuffer(0)
            If UsbIOBuffer(0) > 0 Then
                UsbError = &HFFFFFFFE
            End If
            Return UsbError
        Else
            Return 0
        End If
    End Function

    ''' <summary>
    ''' Sends a bare command with no data. It neither patches the buffer nor checks OnlineMode, so
    ''' it transmits even offline, using SelectedLoopIndex for the Rocky group.
    ''' </summary>
    Public Function pmbWriteCommand(ByVal slaveAddress As Byte, ByVal command As Byte) As Integer
        Dim Length As Integer

        '-----Send to USB-----
        Select Case Device(SelectedDeviceIndex).Family
            Case "Rocky", "RockyR2", "Acadia", "AcadiaR1", "AcadiaR2", "AcadieR0", "Evsanor"
                UsbIOBuffer(0) = &HA
                UsbIOBuffer(1) = 0
                UsbIOBuffer(2) = &H9
                UsbIOBuffer(3) = 0
                UsbIOBuffer(4) = 2
                UsbIOBuffer(5) = slaveAddress
                UsbIOBuffer(6) = 2
                UsbIOBuffer(7) = 0
                UsbIOBuffer(8) = SelectedLoopIndex
                UsbIOBuffer(9) = slaveAddress
                ' 1 counts only the command byte that follows.
                UsbIOBuffer(10) = 1
                UsbIOBuffer(11) = command
                Length = UsbTxRequest(12, 1, 5)
            ' The short frame is 6 bytes, so byte 0 is 4.
            Case Else
                UsbIOBuffer(0) = 4
                UsbIOBuffer(1) = 0
                UsbIOBuffer(2) = 3
                UsbIOBuffer(3) = slaveAddress
                UsbIOBuffer(4) = 1
                UsbIOBuffer(5) = command
                Length = UsbTxRequest(6, 1, 5)
        End Select
        ' The reply check matches the data writes: a nonzero byte 0 after the send yields -2.
        NackPosition = UsbIOBuffer(0)
        If UsbIOBuffer(0) > 0 Then
            UsbError = &HFFFFFFFE
        End If
        Return UsbError
    End Function

    ''' <summary>
    ''' Command-only send with an explicit loop index in place of SelectedLoopIndex; families
    ''' outside the Rocky group ignore it.
    ''' </summary>
    Public Function pmbWriteCommand(ByVal slaveAddress As Byte, ByVal LoopIndex As Integer, ByVal command As Byte) As Integer
        Dim Length As Integer

        '-----Send to USB-----
        Select Case Device(SelectedDeviceIndex).Family
            Case "Rocky", "RockyR2", "Acadia", "AcadiaR1", "AcadiaR2", "AcadieR0", "Evsanor"
                UsbIOBuffer(0) = &HA
                UsbIOBuffer(1) = 0
                UsbIOBuffer(2) = &H9
                UsbIOBuffer(3) = 0
                UsbIOBuffer(4) = 2
                UsbIOBuffer(5) = slaveAddress
                UsbIOBuffer(6) = 2
                UsbIOBuffer(7) = 0
                UsbIOBuffer(8) = LoopIndex
                UsbIOBuffer(9) = slaveAddress
                UsbIOBuffer(10) = 1
                UsbIOBuffer(11) = command
                Length = UsbTxRequest(12, 1, 5)
            Case Else
                UsbIOBuffer(0) = 4
                UsbIOBuffer(1) = 0
                UsbIOBuffer(2) = 3
                UsbIOBuffer(3) = slaveAddress
                UsbIOBuffer(4) = 1
                UsbIOBuffer(5) = command
                Length = UsbTxRequest(6, 1, 5)
        End Select

        NackPosition = UsbIOBuffer(0)
        If UsbIOBuffer(0) > 0 Then
            UsbError = &HFFFFFFFE
        End If
        Return UsbError
    End Function

    ''' <summary>
    ''' Writes one byte for command using SelectedLoopIndex. Only one entry of the two-entry pair is
    ''' touched, so the neighbouring entry keeps its previous value.
    ''' </summary>
    Public Function pmbWriteByte(ByVal slaveAddress As Byte, ByVal command As Byte, ByVal byteLow As Byte) As Integer
        Dim Length As Integer
        Dim Bytes() As Byte = {&HFF, &HFF}
        Dim i As Integer

        Select Case Device(SelectedDeviceIndex).Family
            Case "Rocky", "RockyR2", "Acadia", "AcadiaR1", "AcadiaR2", "AcadieR0", "Evsanor"
                '-----Change file in buffer-----
                i = (SelectedLoopIndex + 1) * &H400 + &H200 + command * 2
                Device(SelectedDeviceIndex).Buffer(i) = Hex(byteLow).PadLeft(2, "0")

            Case "Manhattan", "ManhattanSVID"
                If ManhattanAddressDict.ContainsKey(command) Then
                    '-----Change file in buffer-----
                    i = ManhattanAddressDict.Item(command)
                    ' This writes at the looked-up index itself, the slot pmbWriteBlock2 uses for
                    ' the high byte in these families.
                    Device(SelectedDeviceIndex).Buffer(i) = Hex(byteLow).PadLeft(2, "0")
                End If
            Case "ManhattanSVIDR1"
                If ManhattanSVIDR1AddressDict.ContainsKey(command) Then
                    '-----Change file in buffer-----
                    i = ManhattanSVIDR1AddressDict.Item(command)
                    Device(SelectedDeviceIndex).Buffer(i) = Hex(byteLow).PadLeft(2, "0")
                End If
        End Select

        If OnlineMode Then
            Select Case Device(SelectedDeviceIndex).Family
                Case "Rocky", "RockyR2", "Acadia", "AcadiaR1", "AcadiaR2", "AcadieR0", "Evsanor"
                    ' The frame is 13 bytes, so byte 0 is 11, two less than the block write
                    ' because there is no length byte and no high byte.
                    UsbIOBuffer(0) = &HB
                    UsbIOBuffer(1) = 0
                    UsbIOBuffer(2) = &H9
                    UsbIOBuffer(3) = 0
                    UsbIOBuffer(4) = 2
                    UsbIOBuffer(5) = slaveAddress
                    UsbIOBuffer(6) = 2
                    UsbIOBuffer(7) = 0
                    UsbIOBuffer(8) = SelectedLoopIndex
                    UsbIOBuffer(9) = slaveAddress
                    ' 2 counts the command byte and the single data byte; unlike pmbWriteBlock2,
                    ' there is no separate data-length byte.
                    UsbIOBuffer(10) = 2
                    UsbIOBuffer(11) = command
                    UsbIOBuffer(12) = byteLow
                    Length = UsbTxRequest(13, 1, 5)
                Case Else
                    UsbIOBuffer(0) = 5
                    UsbIOBuffer(1) = 0
                    UsbIOBuffer(2) = 3
                    UsbIOBuffer(3) = slaveAddress
                    UsbIOBuffer(4) = 2
                    UsbIOBuffer(5) = command
                    UsbIOBuffer(6) = byteLow
                    Length = UsbTxRequest(7, 1, 5)
            End Select
            NackPosition = UsbIOBuffer(0)
            If UsbIOBuffer(0) > 0 Then
                UsbError = &HFFFFFFFE
            End If
            Return UsbError
        Else
            ' Only this overload clears UsbError when offline; the others return 0 and leave it
            ' unchanged.
            UsbError = 0
            Return 0
        End If

    End Function

    ''' <summary>
    ''' Byte write with an explicit loop index, used both in the Rocky-group buffer offset and in
    ''' frame byte 8.
    ''' </summary>
    Public Function pmbWriteByte(ByVal slaveAddress As Byte, ByVal LoopIndex As Integer, ByVal command As Byte, ByVal byteLow As Byte) As Integer
        Dim Length As Integer
        Dim Bytes() As Byte = {&HFF, &HFF}
        Dim i As Integer

        Select Case Device(SelectedDeviceIndex).Family
            Case "Rocky", "RockyR2", "Acadia", "AcadiaR1", "AcadiaR2", "AcadieR0", "Evsanor"
                '-----Change file in buffer-----
                i = (LoopIndex + 1) * &H400 + &H200 + command * 2
                Device(SelectedDeviceIndex).Buffer(i) = Hex(byteLow).PadLeft(2, "0")

            Case "Manhattan", "ManhattanSVID"
                If ManhattanAddressDict.ContainsKey(command) Then
                    '-----Change file in buffer-----
                    i = ManhattanAddressDict.Item(command)
                    Device(SelectedDeviceIndex).Buffer(i) = Hex(byteLow).PadLeft(2, "0")
                End If
            Case "ManhattanSVIDR1"
                If ManhattanSVIDR1AddressDict.ContainsKey(command) Then
                    '-----Change file in buffer-----
                    i = ManhattanSVIDR1AddressDict.Item(command)
                    Device(SelectedDeviceIndex).Buffer(i) = Hex(byteLow).PadLeft(2, "0")
                End If
        End Select

        If OnlineMode Then
            Select Case Device(SelectedDeviceIndex).Family
                Case "Rocky", "RockyR2", "Acadia", "AcadiaR1", "AcadiaR2", "AcadieR0", "Evsanor"
                    ' The frame is identical to the other pmbWriteByte overload except that byte 8
                    ' carries the LoopIndex argument.
                    UsbIOBuffer(0) = &HB
                    UsbIOBuffer(1) = 0
                    UsbIOBuffer(2) = &H9
                    UsbIOBuffer(3) = 0
                    UsbIOBuffer(4) = 2
                    UsbIOBuffer(5) = slaveAddress
                    UsbIOBuffer(6) = 2
                    UsbIOBuffer(7) = 0
                    UsbIOBuffer(8) = LoopIndex
                    UsbIOBuffer(9) = slaveAddress
                    UsbIOBuffer(10) = 2
                    UsbIOBuffer(11) = command
                    UsbIOBuffer(12) = byteLow
                    Length = UsbTxRequest(13, 1, 5)
                Case Else
                    UsbIOBuffer(0) = 5
                    UsbIOBuffer(1) = 0
                    UsbIOBuffer(2) = 3
                    UsbIOBuffer(3) = slaveAddress
                    UsbIOBuffer(4) = 2
                    UsbIOBuffer(5) = command
                    UsbIOBuffer(6) = byteLow
                    Length = UsbTxRequest(7, 1, 5)
            End Select
            ' A nonzero byte 0 after the send is reported as -2 through UsbError, as in the other
            ' writes.
            NackPosition = UsbIOBuffer(0)
            If UsbIOBuffer(0) > 0 Then
                UsbError = &HFFFFFFFE
            End If
            Return UsbError
        Else
            ' Offline, this overload returns 0 but leaves UsbError unchanged, unlike the
            ' SelectedLoopIndex overload.
            Return 0
        End If
    End Function

End Module
