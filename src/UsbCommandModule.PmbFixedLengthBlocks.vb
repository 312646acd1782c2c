Partial Module UsbCommandModule


    ''' <summary>
    ''' Reads a two-byte register word for the selected device and loop. It returns the local copy,
    ''' replaced by the hardware reply when online and no error is set.
    ''' </summary>
    Public Function pmbReadBlock2(slaveAddress As Byte, _
                                  command As Byte) As Byte()

        Dim ResultBuffer(1) As Byte
        Dim iJ As Integer
        Dim RegisterHexText As String
        Dim RegisterAddress As Integer

        Select Case Device(SelectedDeviceIndex).Family
            Case "Rocky", "RockyR2", "Acadia", "AcadiaR1", "AcadiaR2", "AcadieR0", "Evsanor"
                ' Each loop owns a 1024-entry block starting at 1024, its registers start 512
                ' entries in, and each command takes two hex-text entries, low byte first. For
                ' example, loop 0 and command &H21 give 1024 + 512 + 66 = 1602, so the word comes
                ' from entries 1602 and 1603.
                RegisterAddress = (SelectedLoopIndex + 1) * 1024 + 512 + (command * 2)
                RegisterHexText = Device(SelectedDeviceIndex).Buffer(RegisterAddress)
                ResultBuffer(0) = CByte("&H" & RegisterHexText)
                RegisterHexText = Device(SelectedDeviceIndex).Buffer(RegisterAddress + 1)
                ResultBuffer(1) = CByte("&H" & RegisterHexText)

            Case "Manhattan", "ManhattanSVID"
                ' A command missing from the table leaves ResultBuffer as two zero bytes, and the
                ' same applies to any family not listed.
                If ManhattanAddressDict.ContainsKey(command) Then
                    RegisterAddress = ManhattanAddressDict(command)
                    ' Manhattan tables store the word the other way round, so the entry after the
                    ' mapped address becomes ResultBuffer(0).
                    RegisterHexText = Device(SelectedDeviceIndex).Buffer(RegisterAddress + 1)
                    ResultBuffer(0) = CByte("&H" & RegisterHexText)
                    RegisterHexText = Device(SelectedDeviceIndex).Buffer(RegisterAddress)
                    ResultBuffer(1) = CByte("&H" & RegisterHexText)
                End If
            Case "ManhattanSVIDR1"
                If ManhattanSVIDR1AddressDict.ContainsKey(command) Then
                    RegisterAddress = ManhattanSVIDR1AddressDict(command)
                    RegisterHexText = Device(SelectedDeviceIndex).Buffer(RegisterAddress + 1)
                    ResultBuffer(0) = CByte("&H" & RegisterHexText)
                    RegisterHexText = Device(SelectedDeviceIndex).Buffer(RegisterAddress)
                    ResultBuffer(1) = CByte("&H" & RegisterHexText)
                End If

        End Select

        ' data indicator: & H00000000100000000@$write_bytes=2$FA@r0300# -> FA is the address of word we want to read

        If OnlineMode Then
            ' command code = 11
            Select Case Device(SelectedDeviceIndex).Family
                Case "Rocky", "RockyR2", "Acadia", "AcadiaR1", "AcadiaR2", "AcadieR0", "Evsanor"

                    UsbIOBuffer(0) = 11 'low byte of USB page and word address
                    UsbIOBuffer(1) = 0 'high byte of USB page and word address
                    ' packet length is 9 since rev2 device
                    UsbIOBuffer(2) = &H9 'packet control byte
                    UsbIOBuffer(3) = 0
                    UsbIOBuffer(4) = 2 'number of bytes in first data tfr
                    UsbIOBuffer(5) = slaveAddress 'slave address = most likely ternary address
                    UsbIOBuffer(6) = 2 'number of bytes in 2nd data tfr
                    UsbIOBuffer(7) = 0
                    ' The loop index is stored in one byte, so it must be 0 to 255.
                    UsbIOBuffer(8) = SelectedLoopIndex
                    ' The read packets send slaveAddress + 1 here and the write packets send the
                    ' address unchanged. A slaveAddress of 255 makes the sum 256, which overflows
                    ' the Byte element.
                    UsbIOBuffer(9) = slaveAddress + 1 'slave address + 1 = most likely ternary address + 1
                    UsbIOBuffer(10) = 1 'number of bytes in 3rd data tfr
                    UsbIOBuffer(11) = command
                    UsbIOBuffer(12) = 3 'number of bytes in 4th data tfr
                    iJ = UsbTxRequest(13, 4, 5)
                Case Else
                    UsbIOBuffer(0) = 5 'low byte of USB page and word address
                    UsbIOBuffer(1) = 0 'high byte of USB page and word address
                    UsbIOBuffer(2) = &H5 'packet control byte
                    UsbIOBuffer(3) = slaveAddress
                    UsbIOBuffer(4) = 3 'number of bytes in first data tfr
                    UsbIOBuffer(5) = 1 'number of bytes in 2nd data tfr
                    UsbIOBuffer(6) = command
                    iJ = UsbTxRequest(7, 4, 5)
            End Select

            ' After UsbTxRequest the reply sits in UsbIOBuffer. Byte 0 is the NACK position, where
            ' 0 means every byte was acknowledged, and the data starts at byte 2.
            NackPosition = UsbIOBuffer(0)
            ' UsbError is only set here, never cleared, so any nonzero value left from an earlier
            ' call also makes this call return the local copy.
            If UsbIOBuffer(0) >= 1 Then UsbError = -2 ' NACK error
            If UsbError = 0 Then
                ' A successful reply replaces the local-copy bytes. It does not write them back
                ' into Device.Buffer.
                Array.Copy(UsbIOBuffer, 2, ResultBuffer, 0, 2)
                Return ResultBuffer
            Else
                Return ResultBuffer
            End If
        Else
            ' Offline reads count as success, so the error flag is cleared for callers that test
            ' it.
            UsbError = 0
            Return ResultBuffer
        End If

    End Function

    ''' <summary>
    ''' Same as the other pmbReadBlock2, but the loop comes from LoopIndex. The device is still
    ''' SelectedDeviceIndex, and offline it leaves UsbError unchanged.
    ''' </summary>
    Public Function pmbReadBlock2(slaveAddress As Byte, _
                                  LoopIndex As Integer, _
                                  command As Byte) As Byte()

        Dim ResultBuffer(1) As Byte
        Dim iJ As Integer
        Dim RegisterHexText As String
        Dim RegisterAddress As Integer

        Select Case Device(SelectedDeviceIndex).Family
            Case "Rocky", "RockyR2", "Acadia", "AcadiaR1", "AcadiaR2", "AcadieR0", "Evsanor"
                RegisterAddress = (LoopIndex + 1) * 1024 + 512 + (command * 2)
                RegisterHexText = Device(SelectedDeviceIndex).Buffer(RegisterAddress)
                ResultBuffer(0) = CByte("&H" & RegisterHexText)
                RegisterHexText = Device(SelectedDeviceIndex).Buffer(RegisterAddress + 1)
                ResultBuffer(1) = CByte("&H" & RegisterHexText)

            Case "Manhattan", "ManhattanSVID"
                If ManhattanAddressDict.ContainsKey(command) Then
                    RegisterAddress = ManhattanAddressDict(command)
                    RegisterHexText = Device(SelectedDeviceIndex).Buffer(RegisterAddress + 1)
                    ResultBuffer(0) = CByte("&H" & RegisterHexText)
                    RegisterHexText = Device(SelectedDeviceIndex).Buffer(RegisterAddress)
                    ResultBuffer(1) = CByte("&H" & RegisterHexText)
                End If
            Case "ManhattanSVIDR1"
                If ManhattanSVIDR1AddressDict.ContainsKey(command) Then
                    RegisterAddress = ManhattanSVIDR1AddressDict(command)
                    RegisterHexText = Device(SelectedDeviceIndex).Buffer(RegisterAddress + 1)
                    ResultBuffer(0) = CByte("&H" & RegisterHexText)
                    RegisterHexText = Device(SelectedDeviceIndex).Buffer(RegisterAddress)
                    ResultBuffer(1) = CByte("&H" & RegisterHexText)
                End If

        End Select
        ' data indicator: & H00000000100000000@$write_bytes=2$FA@r0300# -> FA is the address of word we want to read

        If OnlineMode Then
            ' command code = 11
            Select Case Device(SelectedDeviceIndex).Family
                Case "Rocky", "RockyR2", "Acadia", "AcadiaR1", "AcadiaR2", "AcadieR0", "Evsanor"

                    UsbIOBuffer(0) = 11 'low byte of USB page and word address
                    UsbIOBuffer(1) = 0 'high byte of USB page and word address
                    ' packet length is 9 since rev2 device
                    UsbIOBuffer(2) = &H9 'packet control byte
                    UsbIOBuffer(3) = 0
                    UsbIOBuffer(4) = 2 'number of bytes in first data tfr
                    UsbIOBuffer(5) = slaveAddress 'slave address = most likely ternary address
                    UsbIOBuffer(6) = 2 'number of bytes in 2nd data tfr
                    UsbIOBuffer(7) = 0
                    UsbIOBuffer(8) = LoopIndex
                    UsbIOBuffer(9) = slaveAddress + 1 'slave address + 1 = most likely ternary address + 1
                    UsbIOBuffer(10) = 1 'number of bytes in 3rd data tfr
                    UsbIOBuffer(11) = command
                    UsbIOBuffer(12) = 3 'number of bytes in 4th data tfr
                    iJ = UsbTxRequest(13, 4, 5)
                Case Else
                    UsbIOBuffer(0) = 5 'low byte of USB page and word address
                    UsbIOBuffer(1) = 0 'high byte of USB page and word address
                    UsbIOBuffer(2) = &H5 'packet control byte
                    UsbIOBuffer(3) = slaveAddress
                    UsbIOBuffer(4) = 3 'number of bytes in first data tfr
                    UsbIOBuffer(5) = 1 'number of bytes in 2nd data tfr
                    UsbIOBuffer(6) = command
                    iJ = UsbTxRequest(7, 4, 5)
            End Select

            NackPosition = UsbIOBuffer(0)
            If UsbIOBuffer(0) >= 1 Then UsbError = -2 ' NACK error
            If UsbError = 0 Then
                Array.Copy(UsbIOBuffer, 2, ResultBuffer, 0, 2)
                Return ResultBuffer
            Else
                Return ResultBuffer
            End If
        Else
            Return ResultBuffer
        End If

    End Function

    ''' <summary>
    ''' Reads six bytes starting at the command's slot. It returns the local copy, replaced by the
    ''' hardware reply when the loop is ready and no error is set.
    ''' </summary>
    Public Function pmbReadBlock6(slaveAddress As Byte, _
                                 command As Byte) As Byte()

        Dim ResultBuffer(5) As Byte
        Dim iJ As Integer
        Dim DataByteCount As Integer
        Dim RegisterHexText As String
        Dim RegisterAddress As Integer

        ' Only the Rocky and Acadia families have a local copy here. Every other family starts
        ' with six zero bytes.
        Select Case Device(SelectedDeviceIndex).Family
            Case "Rocky", "RockyR2", "Acadia", "AcadiaR1", "AcadiaR2", "AcadieR0", "Evsanor"
                RegisterAddress = (SelectedLoopIndex + 1) * 1024 + 512 + (command * 2)
                ' Six consecutive entries span three two-entry command slots. For example, loop 0
                ' and command &H20 read entries 1600 to 1605, which are the slots of &H20, &H21
                ' and &H22.
                For DataByteCount = 0 To 5
                    RegisterHexText = Device(SelectedDeviceIndex).Buffer(RegisterAddress + DataByteCount)
                    ResultBuffer(DataByteCount) = CByte("&H" & RegisterHexText)
                Next
        End Select

        ' synchronize the corresponding register value on hardware
        If Device(SelectedDeviceIndex).LoopNumber(SelectedLoopIndex).PMBusOK = 2 Then
            ' This goes to the hardware when the loop's PMBusOK is 2, whatever OnlineMode is.
            Select Case Device(SelectedDeviceIndex).Family
                Case "Rocky", "RockyR2", "Acadia", "AcadiaR1", "AcadiaR2", "AcadieR0", "Evsanor"
                    UsbIOBuffer(0) = 11 'low byte of USB page and word address
                    UsbIOBuffer(1) = 0 'high byte of USB page and word address
                    UsbIOBuffer(2) = &H9 'packet control byte
                    UsbIOBuffer(3) = 0
                    UsbIOBuffer(4) = 2 'number of bytes in first data tfr
                    UsbIOBuffer(5) = slaveAddress 'slave address = most likely ternary address
                    UsbIOBuffer(6) = 2 'number of bytes in 2nd data tfr
                    UsbIOBuffer(7) = 0
                    UsbIOBuffer(8) = SelectedLoopIndex
                    UsbIOBuffer(9) = slaveAddress + 1 'slave address + 1 = most likely ternary address + 1
                    UsbIOBuffer(10) = 1 'number of bytes in 3rd data tfr
                    UsbIOBuffer(11) = command
                    ' The count here and the second UsbTxRequest argument track the data length.
                    ' Two data bytes use 3 and 4, and six data bytes use 7 and 8.
                    UsbIOBuffer(12) = 7 'number of bytes in 4th data tfr
                    iJ = UsbTxRequest(13, 8, 5)
                Case Else
                    UsbIOBuffer(0) = 5 'low byte of USB page and word address
                    UsbIOBuffer(1) = 0 'high byte of USB page and word address
                    UsbIOBuffer(2) = &H5 'packet control byte
                    UsbIOBuffer(3) = slaveAddress
                    ' Same layout as the two-byte read, but with the transfer count sized for six
                    ' data bytes.
                    UsbIOBuffer(4) = 7 'number of bytes in first data tfr
                    UsbIOBuffer(5) = 1 'number of bytes in 2nd data tfr
                    UsbIOBuffer(6) = command
                    iJ = UsbTxRequest(7, 8, 5)
            End Select

            NackPosition = UsbIOBuffer(0)
            If UsbIOBuffer(0) >= 1 Then UsbError = -2 ' NACK error
            If UsbError = 0 Then
                Array.Copy(UsbIOBuffer, 2, ResultBuffer, 0, 6)
                Return ResultBuffer
            Else
                Return ResultBuffer
            End If
        Else
            Return ResultBuffer
        End If

    End Function

    ''' <summary>
    ''' Same as the other pmbReadBlock6, with the loop taken from LoopIndex both for the local copy
    ''' and for the readiness check.
    ''' </summary>
    Public Function pmbReadBlock6(slaveAddress As Byte, _
                                  LoopIndex As Integer, _
                                 command As Byte) As Byte()

        Dim ResultBuffer(5) As Byte
        Dim iJ As Integer
        Dim DataByteCount As Integer
        Dim RegisterHexText As String
        Dim RegisterAddress As Integer

        Select Case Device(SelectedDeviceIndex).Family
            Case "Rocky", "RockyR2", "Acadia", "AcadiaR1", "AcadiaR2", "AcadieR0", "Evsanor"
                RegisterAddress = (LoopIndex + 1) * 1024 + 512 + (command * 2)
                For DataByteCount = 0 To 5
                    RegisterHexText = Device(SelectedDeviceIndex).Buffer(RegisterAddress + DataByteCount)
                    ResultBuffer(DataByteCount) = CByte("&H" & RegisterHexText)
                Next
        End Select

        ' synchronize the corresponding register value on hardware
        If Device(SelectedDeviceIndex).LoopNumber(LoopIndex).PMBusOK = 2 Then
            Select Case Device(SelectedDeviceIndex).Family
                Case "Rocky", "RockyR2", "Acadia", "AcadiaR1", "AcadiaR2", "AcadieR0", "Evsanor"
                    UsbIOBuffer(0) = 11 'low byte of USB page and word address
                    UsbIOBuffer(1) = 0 'high byte of USB page and word address
                    UsbIOBuffer(2) = &H9 'packet control byte
                    UsbIOBuffer(3) = 0
                    UsbIOBuffer(4) = 2 'number of bytes in first data tfr
                    UsbIOBuffer(5) = slaveAddress 'slave address = most likely ternary address
                    UsbIOBuffer(6) = 2 'number of bytes in 2nd data tfr
                    UsbIOBuffer(7) = 0
                    UsbIOBuffer(8) = LoopIndex
                    UsbIOBuffer(9) = slaveAddress + 1 'slave address + 1 = most likely ternary address + 1
                    UsbIOBuffer(10) = 1 'number of bytes in 3rd data tfr
                    UsbIOBuffer(11) = command
                    UsbIOBuffer(12) = 7 'number of bytes in 4th data tfr
                    iJ = UsbTxRequest(13, 8, 5)
                Case Else
                    UsbIOBuffer(0) = 5 'low byte of USB page and word address
                    UsbIOBuffer(1) = 0 'high byte of USB page and word address
                    UsbIOBuffer(2) = &H5 'packet control byte
                    UsbIOBuffer(3) = slaveAddress
                    UsbIOBuffer(4) = 7 'number of bytes in first data tfr
                    UsbIOBuffer(5) = 1 'number of bytes in 2nd data tfr
                    UsbIOBuffer(6) = command
                    iJ = UsbTxRequest(7, 8, 5)
            End Select

            NackPosition = UsbIOBuffer(0)
            If UsbIOBuffer(0) >= 1 Then UsbError = -2 ' NACK error
            If UsbError = 0 Then
                Array.Copy(UsbIOBuffer, 2, ResultBuffer, 0, 6)
                Return ResultBuffer
            Else
                Return ResultBuffer
            End If
        Else
            Return ResultBuffer
        End If

    End Function

#Region "PMB Write Function"


    ''' <summary>
    ''' Writes one byte to a register of the selected device on loop LoopIndex, in the local copy
    ''' and, when online, on the hardware. It returns 0 or the current UsbError.
    ''' </summary>
    Public Function pmbWriteBlock1(slaveAddress As Byte, _
                               LoopIndex As Integer, _
                              command As Byte, _
                              data As Byte) As Integer

        Dim iJ As Integer

        ' The local copy is changed before anything is sent, so it keeps the new value even when
        ' the hardware write ends in a NACK or the device is offline.
        Select Case Device(SelectedDeviceIndex).Family
            Case "Rocky", "RockyR2", "Acadia", "AcadiaR1", "AcadiaR2", "AcadieR0", "Evsanor"
                Dim RegisterAddress As Integer
                RegisterAddress = (LoopIndex + 1) * 1024 + 512 + (command * 2)
                ' Only the first entry of the two-entry slot is rewritten. A later pmbReadBlock2
                ' on the same command returns this byte in ResultBuffer(0), and the second entry
                ' keeps its old value.
                Device(SelectedDeviceIndex).Buffer(RegisterAddress) = Hex(data).PadLeft(2, "0"c)
            Case "Manhattan", "ManhattanSVID"
                If ManhattanAddressDict.ContainsKey(command) Then
                    Dim RegisterAddress As Integer
                    RegisterAddress = ManhattanAddressDict(command)
                    ' The mapped entry is the one pmbReadBlock2 returns in ResultBuffer(1) for
                    ' these families.
                    Device(SelectedDeviceIndex).Buffer(RegisterAddress) = Hex(data).PadLeft(2, "0"c)
                End If
            Case "ManhattanSVIDR1"
                If ManhattanSVIDR1AddressDict.ContainsKey(command) Then
                    Dim RegisterAddress As Integer
                    RegisterAddress = ManhattanSVIDR1AddressDict(command)
                    Device(SelectedDeviceIndex).Buffer(RegisterAddress) = Hex(data).PadLeft(2, "0"c)
                End If
        End Select

        'data indicator:&H00000000100000000@$write_bytes=2$FA@F a1# -> FA is the address of word we want to respond to the PMB write command.

        If OnlineMode Then
            ' command code = 12
            Select Case Device(SelectedDeviceIndex).Family
                Case "Rocky", "RockyR2", "Acadia", "AcadiaR1", "AcadiaR2", "AcadieR0", "Evsanor"

                    UsbIOBuffer(0) = 12 'low byte of USB page and word address
                    UsbIOBuffer(1) = 0 'high byte of USB page and word address
                    ' dataLen is 9 for rev2 device
                    UsbIOBuffer(2) = &H9 'packet control byte
                    UsbIOBuffer(3) = 0 ' Byte count (starting from this byte)
                    UsbIOBuffer(4) = 2 'number of bytes in first data tfr
                    UsbIOBuffer(5) = slaveAddress 'slave address = most likely ternary address
                    UsbIOBuffer(6) = 2 'number of bytes in 2nd data tfr
                    UsbIOBuffer(7) = 0
                    UsbIOBuffer(8) = LoopIndex
                    UsbIOBuffer(9) = slaveAddress
                    UsbIOBuffer(10) = 3 'number of bytes in 3rd data tfr
                    UsbIOBuffer(11) = command
                    UsbIOBuffer(12) = 1 'number of bytes in 4th data tfr
                    UsbIOBuffer(13) = data
                    iJ = UsbTxRequest(14, 1, 5)
                Case Else
                    ' The write packet is one byte longer than the read packet because the data
                    ' byte follows the command.
                    UsbIOBuffer(0) = 6 'low byte of USB page and word address
                    UsbIOBuffer(1) = 0 'high byte of USB page and word address
                    UsbIOBuffer(2) = &H3 'packet control byte
                    UsbIOBuffer(3) = slaveAddress
                    UsbIOBuffer(4) = 3 'number of bytes in first data tfr
                    UsbIOBuffer(5) = command
                    UsbIOBuffer(6) = 1 'number of bytes in 2nd data tfr
                    UsbIOBuffer(7) = data
                    iJ = UsbTxRequest(8, 1, 5)
            End Select

            NackPosition = UsbIOBuffer(0)
            If UsbIOBuffer(0) >= 1 Then UsbError = -2 ' NACK error
            ' This returns -2 on a NACK, otherwise whatever UsbError already held.
            Return UsbError
        Else
            ' An offline write reports success without touching UsbError.
            Return 0
        End If

    End Function

    ''' <summary>
    ''' Same as the other pmbWriteBlock1, using SelectedLoopIndex as the loop.
    ''' </summary>
    Public Function pmbWriteBlock1(slaveAddress As Byte, _
                             command As Byte, _
                             data As Byte) As Integer

        Dim iJ As Integer

        Select Case Device(SelectedDeviceIndex).Family
            Case "Rocky", "RockyR2", "Acadia", "AcadiaR1", "AcadiaR2", "AcadieR0", "Evsanor"
                Dim RegisterAddress As Integer
                RegisterAddress = (SelectedLoopIndex + 1) * 1024 + 512 + (command * 2)
                Device(SelectedDeviceIndex).Buffer(RegisterAddress) = Hex(data).PadLeft(2, "0"c)
            Case "Manhattan", "ManhattanSVID"
                If ManhattanAddressDict.ContainsKey(command) Then
                    Dim RegisterAddress As Integer
                    RegisterAddress = ManhattanAddressDict(command)
                    Device(SelectedDeviceIndex).Buffer(RegisterAddress) = Hex(data).PadLeft(2, "0"c)
                End If
            Case "ManhattanSVIDR1"
                If ManhattanSVIDR1AddressDict.ContainsKey(command) Then
                    Dim RegisterAddress As Integer
                    RegisterAddress = ManhattanSVIDR1AddressDict(command)
                    Device(SelectedDeviceIndex).Buffer(RegisterAddress) = Hex(data).PadLeft(2, "0"c)
                End If
        End Select

        'data indicator:&H00000000100000000@$write_bytes=2$FA@F a1# -> FA is the address of word we want to respond to the PMB write command.

        If OnlineMode Then
            ' command code = 12
            Select Case Device(SelectedDeviceIndex).Family
                Case "Rocky", "RockyR2", "Acadia", "AcadiaR1", "AcadiaR2", "AcadieR0", "Evsanor"

                    UsbIOBuffer(0) = 12 'low byte of USB page and word address
                    UsbIOBuffer(1) = 0 'high byte of USB page and word address
                    ' dataLen is 9 for rev2 device
                    UsbIOBuffer(2) = &H9 'packet control byte
                    UsbIOBuffer(3) = 0 ' Byte count (starting from this byte)
                    UsbIOBuffer(4) = 2 'number of bytes in first data tfr
                    UsbIOBuffer(5) = slaveAddress 'slave address = most likely ternary address
                    UsbIOBuffer(6) = 2 'number of bytes in 2nd data tfr
                    UsbIOBuffer(7) = 0
                    UsbIOBuffer(8) = SelectedLoopIndex
                    UsbIOBuffer(9) = slaveAddress
                    UsbIOBuffer(10) = 3 'number of bytes in 3rd data tfr
                    UsbIOBuffer(11) = command
                    UsbIOBuffer(12) = 1 'number of bytes in 4th data tfr
                    UsbIOBuffer(13) = data
                    iJ = UsbTxRequest(14, 1, 5)
                Case Else
                    UsbIOBuffer(0) = 6 'low byte of USB page and word address
                    UsbIOBuffer(1) = 0 'high byte of USB page and word address
                    UsbIOBuffer(2) = &H3 'packet control byte
                    UsbIOBuffer(3) = slaveAddress
                    UsbIOBuffer(4) = 3 'number of bytes in first data tfr
                    UsbIOBuffer(5) = command
                    UsbIOBuffer(6) = 1 'number of bytes in 2nd data tfr
                    UsbIOBuffer(7) = data
                    iJ = UsbTxRequest(8, 1, 5)
            End Select

            NackPosition = UsbIOBuffer(0)
            If UsbIOBuffer(0) >= 1 Then UsbError = -2 ' NACK error
            Return UsbError
        Else
            Return 0
        End If

    End Function
#End Region



End Module
