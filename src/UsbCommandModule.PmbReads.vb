' Reads PMBus registers for the selected device, either live over USB or, when OnlineMode is off,
' from each device's cached Buffer image. The Rocky, Acadia and Evsanor families set the page
' first and address the cache by loop and command offset. The Manhattan families send an unpaged
' frame and find cache entries through the address dictionaries. Each live read fills the shared
' UsbIOBuffer with a request, calls UsbTxRequest, then reads the reply back from the same buffer.
' Results go through UsbError and NackPosition, so callers must check UsbError, because failed
' reads still return an array.
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.ProgressBar
Imports ElviNex.UsbCommandModule

Partial Module UsbCommandModule
#Region ". . . Variables"
#End Region

#Region ". . .  Variables"
    ''' <summary>
    ''' Map a command code to an index in Device(...).Buffer for the Manhattan families. They are
    ''' not filled here, so they must be loaded before any Manhattan read. pmbReadWord and pmbRead
    ''' skip unmapped commands and leave zeros, but the offline process call indexes the status-mask
    ''' maps directly, so an unmapped code raises KeyNotFoundException there.
    ''' </summary>
    Public ManhattanAddressDict, ManhattanSVIDR1AddressDict, ManhattanStatusMaskAddressDict,
        ManhattanSVIDR1StatusMaskAddressDict As Dictionary(Of Byte, Integer)

#End Region

#Region ". . . PMBUS BYTE READ FUNCTIONS"
    ''' <summary>
    ''' The result is filled from the cached image before any transfer, so offline mode, and a
    ''' failed online transfer, return the cached bytes rather than zeros.
    ''' </summary>
    Public Function pmbReadWord(ByVal slaveAddress As Byte,
                                        ByVal command As Byte) As Byte()
        'Variables
        Dim returnValue(1) As Byte
        Dim control_request, startAddr As Integer
        'Rocky, RockyR2, Acadia, AcadiaR1, AcadiaR2
        Select Case Device(SelectedDeviceIndex).Family
            Case "Rocky", "RockyR2", "Acadia", "AcadiaR1", "AcadiaR2", "AcadieR0", "Evsanor"
                ' Each loop owns a 1024-entry block after the first one, with command words
                ' starting at &H200 and two entries per command. For example, loop 0 and command
                ' &H8B give 1024 + 512 + 278 = 1814, so entries 1814 and 1815 are read.
                startAddr = (SelectedLoopIndex + 1) * 1024 + &H200 + command * 2
                ' Buffer entries are hex text, and the "&H" prefix lets the implicit
                ' String-to-Byte conversion parse them, as in "3F" becoming 63. An entry worth
                ' more than 255 overflows.
                returnValue(0) = "&H" & Device(SelectedDeviceIndex).Buffer(startAddr)
                returnValue(1) = "&H" & Device(SelectedDeviceIndex).Buffer(startAddr + 1)
            Case "Manhattan", "ManhattanSVID"
                If ManhattanAddressDict.ContainsKey(command) Then
                    startAddr = ManhattanAddressDict(command)
                    ' The Manhattan image holds the word in the opposite order to the paged
                    ' families, so element 0 comes from the entry after the mapped index.
                    returnValue(0) = "&H" & Device(SelectedDeviceIndex).Buffer(startAddr + 1)
                    returnValue(1) = "&H" & Device(SelectedDeviceIndex).Buffer(startAddr)
                End If
            Case "ManhattanSVIDR1"
                If ManhattanSVIDR1AddressDict.ContainsKey(command) Then
                    startAddr = ManhattanSVIDR1AddressDict(command)
                    returnValue(0) = "&H" & Device(SelectedDeviceIndex).Buffer(startAddr + 1)
                    returnValue(1) = "&H" & Device(SelectedDeviceIndex).Buffer(startAddr)
                End If
        End Select
        If OnlineMode Then
            Select Case Device(SelectedDeviceIndex).Family
                Case "Rocky", "RockyR2", "Acadia", "AcadiaR1", "AcadiaR2", "AcadieR0", "Evsanor"
                    ' The two leading bytes hold, LSB first, the number of frame bytes that follow
                    ' them: 11 here, with 13 sent. Bytes 6 to 8 write two bytes ending with the
                    ' loop index as the page before command byte 11 is sent and two bytes are read
                    ' back.
                    UsbIOBuffer(0) = 11 'LSB
                    UsbIOBuffer(1) = 0  'MSB
                    UsbIOBuffer(2) = 9  'Control Byte is always START + ADDRESS + W + COMMAND + START + ADDRESS + r + DATAFIELD 
                    UsbIOBuffer(3) = 0  'End Address for reading data, always zero
                    UsbIOBuffer(4) = 2  'Payload is always two bytes + i2c address + command code
                    UsbIOBuffer(5) = slaveAddress
                    UsbIOBuffer(6) = 2  'one byte page cover + one byte command
                    UsbIOBuffer(7) = 0  'always 0
                    UsbIOBuffer(8) = CByte(SelectedLoopIndex)
                    ' slaveAddress is the write address and +1 sets the read bit. A slaveAddress
                    ' of 255 makes CByte overflow.
                    UsbIOBuffer(9) = CByte(slaveAddress + 1)
                    UsbIOBuffer(10) = 1
                    UsbIOBuffer(11) = command
                    UsbIOBuffer(12) = 2
                    ' Three reply bytes are expected: one status byte followed by the two data
                    ' bytes copied below.
                    control_request = UsbTxRequest(13, 3, 5)
                Case Else
                    ' This unpaged frame sends 5 bytes after the header: the read count 2, a write
                    ' count of 1 and the command. SelectedLoopIndex therefore has no effect on
                    ' these families' live reads.
                    UsbIOBuffer(0) = 5
                    UsbIOBuffer(1) = 0
                    UsbIOBuffer(2) = 5
                    UsbIOBuffer(3) = slaveAddress
                    UsbIOBuffer(4) = 2
                    UsbIOBuffer(5) = 1
                    UsbIOBuffer(6) = command
                    control_request = UsbTxRequest(7, 3, 5)
            End Select
            ' The reply overwrites UsbIOBuffer. A nonzero byte 0 is kept in NackPosition and
            ' forces UsbError to -2. Otherwise UsbError keeps whatever UsbTxRequest left in it.
            NackPosition = UsbIOBuffer(0)
            If UsbIOBuffer(0) >= 1 Then UsbError = -2 'NACK 
            If UsbError = 0 Then
                ' Live bytes replace the cached ones that were preloaded into returnValue.
                Array.Copy(UsbIOBuffer, 1, returnValue, 0, 2)
                Return returnValue
            Else    'Error Occured
                ' On failure the caller still gets the cached word, or zeros for an unmapped
                ' Manhattan command.
                Return returnValue
            End If
        Else
            'OfflineMode
            UsbError = 0
            Return returnValue
        End If
    End Function

    ''' <summary>
    ''' Always goes over USB with the paged frame, whatever the family or OnlineMode, and takes the
    ''' page from the caller instead of SelectedLoopIndex. Nothing is preloaded, so a failure
    ''' returns two zero bytes.
    ''' </summary>
    Public Function pmbPageReadWord(ByVal slaveAddress As Byte, ByVal page As Byte, ByVal command As Byte) As Byte()
        'Variables
        Dim returnValue(1) As Byte
        Dim control_request As Integer
        UsbIOBuffer(0) = 11 'LSB
        UsbIOBuffer(1) = 0  'MSB
        UsbIOBuffer(2) = 9  'Control Byte is always START + ADDRESS + W + COMMAND + START + ADDRESS + r + DATAFIELD 
        UsbIOBuffer(3) = 0  'End Address for reading data, always zero
        UsbIOBuffer(4) = 2  'Payload is always two bytes + i2c address + command code
        UsbIOBuffer(5) = slaveAddress
        UsbIOBuffer(6) = 2  'one byte page cover + one byte command
        UsbIOBuffer(7) = 0  'always 0
        UsbIOBuffer(8) = page
        UsbIOBuffer(9) = CByte(slaveAddress + 1)
        UsbIOBuffer(10) = 1
        UsbIOBuffer(11) = command
        UsbIOBuffer(12) = 2
        control_request = UsbTxRequest(13, 3, 5)
        NackPosition = UsbIOBuffer(0)
        If UsbIOBuffer(0) >= 1 Then UsbError = -2 'NACK 
        If UsbError = 0 Then
            Array.Copy(UsbIOBuffer, 1, returnValue, 0, 2)
            Return returnValue
        Else    'Error Occured
            Return returnValue
        End If
    End Function

    ''' <summary>
    ''' General form of pmbReadWord with an explicit device, loop and byte count. Its cache lookups
    ''' and frames follow the same family split.
    ''' </summary>
    Public Function pmbRead(ByVal deviceIndex As Integer, ByVal loopIndex As Integer, ByVal command As Byte, ByVal numberOfReadBytes As Integer) As Byte()
        'Variables
        Dim returnValue(numberOfReadBytes - 1) As Byte
        Dim control_request, startAddr, i As Integer
        'Rocky, RockyR2, Acadia, AcadiaR1, AcadiaR2
        Select Case Device(deviceIndex).Family
            Case "Rocky", "RockyR2", "Acadia", "AcadiaR1", "AcadiaR2", "AcadieR0", "Evsanor"
                startAddr = (loopIndex + 1) * 1024 + &H200 + command * 2
                For i = 0 To numberOfReadBytes - 1
                    ' Consecutive entries are copied from the command's offset, so a count above 2
                    ' runs into the slots of the following commands.
                    returnValue(i) = "&H" & Device(deviceIndex).Buffer(startAddr + i)
                Next
            Case "Manhattan", "ManhattanSVID"
                If ManhattanAddressDict.ContainsKey(command) Then
                    startAddr = ManhattanAddressDict(command)
                    ' A one-byte read takes the mapped entry itself. Any other count fills only
                    ' the first two elements, swapped, and the rest stay zero unless a live read
                    ' overwrites them.
                    If numberOfReadBytes = 1 Then
                        returnValue(0) = "&H" & Device(deviceIndex).Buffer(startAddr)
                    Else
                        returnValue(0) = "&H" & Device(deviceIndex).Buffer(startAddr + 1)
                        returnValue(1) = "&H" & Device(deviceIndex).Buffer(startAddr)
                    End If
                End If
            Case "ManhattanSVIDR1"
                If ManhattanSVIDR1AddressDict.ContainsKey(command) Then
                    startAddr = ManhattanSVIDR1AddressDict(command)
                    If numberOfReadBytes = 1 Then
                        returnValue(0) = "&H" & Device(deviceIndex).Buffer(startAddr)
                    Else
                        returnValue(0) = "&H" & Device(deviceIndex).Buffer(startAddr + 1)
                        returnValue(1) = "&H" & Device(deviceIndex).Buffer(startAddr)
                    End If
                End If
        End Select
        If OnlineMode Then
            Select Case Device(deviceIndex).Family
                Case "Rocky", "RockyR2", "Acadia", "AcadiaR1", "AcadiaR2", "AcadieR0", "Evsanor"
                    ' Command 0 is read with the plain frame and no page write ahead of it. Every
                    ' other command sets the page to loopIndex first.
                    If command = 0 Then
                        UsbIOBuffer(0) = 5 'LSB
                        UsbIOBuffer(1) = 0  'MSB
                        UsbIOBuffer(2) = 5
                        ' PMBusAddress times 2 gives the write address, as in &H40 becoming &H80,
                        ' and the paged frame reads at &H81. Addresses above 127 overflow CByte.
                        UsbIOBuffer(3) = CByte(Device(deviceIndex).LoopNumber(loopIndex).PMBusAddress * 2)
                        UsbIOBuffer(4) = numberOfReadBytes
                        UsbIOBuffer(5) = 1
                        UsbIOBuffer(6) = command
                        ' The reply length is the requested count plus the leading status byte.
                        control_request = UsbTxRequest(7, numberOfReadBytes + 1, 5)
                    Else
                        UsbIOBuffer(0) = 11 'LSB
                        UsbIOBuffer(1) = 0  'MSB
                        UsbIOBuffer(2) = 9  'Control Byte is always START + ADDRESS + W + COMMAND + START + ADDRESS + r + DATAFIELD 
                        UsbIOBuffer(3) = 0  'End Address for reading data, always zero
                        UsbIOBuffer(4) = 2  'Payload is always two bytes + i2c address + command code
                        UsbIOBuffer(5) = CByte(Device(deviceIndex).LoopNumber(loopIndex).PMBusAddress * 2)
                        UsbIOBuffer(6) = 2  'one byte page cover + one byte command
                        UsbIOBuffer(7) = 0  'always 0
                        UsbIOBuffer(8) = CByte(loopIndex)
                        UsbIOBuffer(9) = CByte(Device(deviceIndex).LoopNumber(loopIndex).PMBusAddress * 2 + 1)
                        UsbIOBuffer(10) = 1
                        UsbIOBuffer(11) = command
                        UsbIOBuffer(12) = numberOfReadBytes
                        control_request = UsbTxRequest(13, numberOfReadBytes + 1, 5)
                    End If

                Case Else
                    UsbIOBuffer(0) = 5 'LSB
                    UsbIOBuffer(1) = 0  'MSB
                    UsbIOBuffer(2) = 5
                    UsbIOBuffer(3) = CByte(Device(deviceIndex).LoopNumber(loopIndex).PMBusAddress * 2)
                    UsbIOBuffer(4) = numberOfReadBytes
                    UsbIOBuffer(5) = 1
                    UsbIOBuffer(6) = command
                    control_request = UsbTxRequest(7, numberOfReadBytes + 1, 5)
            End Select


            NackPosition = UsbIOBuffer(0)
            If UsbIOBuffer(0) >= 1 Then UsbError = -2 'NACK 
            If UsbError = 0 Then
                Array.Copy(UsbIOBuffer, 1, returnValue, 0, numberOfReadBytes)
                Return returnValue
            Else    'Error Occured
                Return returnValue
            End If
        Else
            'OfflineMode
            UsbError = 0
            Return returnValue
        End If
    End Function

    ''' <summary>
    ''' Takes the device address as hex text: "40" becomes 64, so the write address is 128. It
    ''' always sends the unpaged frame, whatever the family, and uses no cache, so offline mode and
    ''' failures both return zero bytes.
    ''' </summary>
    Public Function pmbRead(ByVal deviceAddress As String, ByVal command As Byte,
                            ByVal numberOfReadBytes As Integer) As Byte()
        'Variables
        Dim returnValue(numberOfReadBytes - 1) As Byte
        Dim control_request As Integer
        If OnlineMode Then
            UsbIOBuffer(0) = 5 'LSB
            UsbIOBuffer(1) = 0  'MSB
            UsbIOBuffer(2) = 5
            UsbIOBuffer(3) = CByte("&H" & deviceAddress) * 2
            UsbIOBuffer(4) = numberOfReadBytes
            UsbIOBuffer(5) = 1
            UsbIOBuffer(6) = command
            control_request = UsbTxRequest(7, numberOfReadBytes + 1, 50)
            NackPosition = UsbIOBuffer(0)
            If UsbIOBuffer(0) >= 1 Then UsbError = -2 'NACK 
            If UsbError = 0 Then
                Array.Copy(UsbIOBuffer, 1, returnValue, 0, numberOfReadBytes)
                Return returnValue
            Else    'Error Occured
                Return returnValue
            End If
        Else
            'OfflineMode
            UsbError = 0
            Return returnValue
        End If
    End Function

    ''' <summary>
    ''' Writes a command code plus data, then reads numberOfBytesToRead bytes back in one
    ''' transaction. After an online NACK or error it returns Nothing, because returnValue is never
    ''' assigned. Offline, it answers only a few commands from the cache.
    ''' </summary>
    Public Function pmbBlockWriteBlockReadProcessCall(ByVal slaveAddress As Byte,
    ByVal commandCode As Byte, ByVal dataToWrite() As Byte, ByVal numberOfBytesToRead As Integer) As Byte()
        Dim returnValue() As Byte
        Dim control_request, i, returnValue1, m As Integer
        If OnlineMode Then
            Select Case Device(SelectedDeviceIndex).Family
                Case "Rocky", "RockyR2", "Acadia", "AcadiaR1", "AcadiaR2", "AcadieR0", "Evsanor"
                    ' The header count grows with the data: three data bytes give 14, and 16 bytes
                    ' are sent. Byte 10's write count covers the command plus the data, and the
                    ' read count follows the last data byte.
                    UsbIOBuffer(0) = 11 + dataToWrite.Count 'LSB MPY SPEED
                    UsbIOBuffer(1) = 0  'MSB SPEED
                    UsbIOBuffer(2) = 9  'Control Byte is always START + ADDRESS + W + COMMAND + START + ADDRESS + r + DATAFIELD 
                    UsbIOBuffer(3) = 0  'End Address for reading data, always zero
                    UsbIOBuffer(4) = 2  'Payload is always two bytes + i2c address + command code
                    UsbIOBuffer(5) = slaveAddress
                    UsbIOBuffer(6) = 2  'one byte page cover + one byte command
                    UsbIOBuffer(7) = 0  'always 0
                    UsbIOBuffer(8) = CByte(SelectedLoopIndex)
                    UsbIOBuffer(9) = CByte(slaveAddress + 1)
                    UsbIOBuffer(10) = dataToWrite.Count + 1
                    UsbIOBuffer(11) = commandCode
                    For i = 0 To dataToWrite.Count - 1
                        UsbIOBuffer(12 + i) = dataToWrite(i)
                    Next
                    UsbIOBuffer(12 + dataToWrite.Count) = numberOfBytesToRead
                    control_request = UsbTxRequest(13 + dataToWrite.Count, numberOfBytesToRead + 1, 5)
                Case Else
                    ' The unpaged frame also keeps the header count at the sent length minus two
                    ' (6 + n against 8 + n). It carries the read count both at byte 4 and after
                    ' the data.
                    UsbIOBuffer(0) = 6 + dataToWrite.Count
                    UsbIOBuffer(1) = 0
                    UsbIOBuffer(2) = 5
                    UsbIOBuffer(3) = slaveAddress
                    UsbIOBuffer(4) = numberOfBytesToRead
                    UsbIOBuffer(5) = dataToWrite.Count + 1
                    UsbIOBuffer(6) = commandCode
                    For i = 0 To dataToWrite.Count - 1
                        UsbIOBuffer(7 + i) = dataToWrite(i)
                    Next
                    UsbIOBuffer(7 + dataToWrite.Count) = numberOfBytesToRead
                    control_request = UsbTxRequest(8 + dataToWrite.Count, numberOfBytesToRead + 1, 5)
            End Select
            NackPosition = UsbIOBuffer(0)
            If UsbIOBuffer(0) >= 1 Then UsbError = -2 'NACK 
            If UsbError = 0 Then
                ' This array has numberOfBytesToRead elements, one for each byte read.
                Dim buf(numberOfBytesToRead - 1) As Byte
                ' The copy starts at index 1 so that the status byte is skipped.
                For i = 0 To numberOfBytesToRead - 1
                    buf(i) = UsbIOBuffer(i + 1)
                Next
                Return buf
            Else    'Error Occured
                Return returnValue
            End If
        Else
            ' The offline answer is always three bytes, whatever numberOfBytesToRead is. Unhandled
            ' commands in the listed families return Nothing, and unlisted families get zeros. The
            ' handled commands need dataToWrite to hold at least two elements.
            Dim minByte(2) As Byte
            UsbError = 0
            Select Case Device(SelectedDeviceIndex).Family
                Case "Acadia", "AcadiaR1", "AcadiaR2", "RockyR2", "AcadieR0", "Evsanor"
                    Select Case commandCode
                        Case 27
                            ' Command 27 reads the register named by dataToWrite(1) within the
                            ' selected loop. For example, loop 1 and register &H7A give 2048 + 512
                            ' + 244 = 2804.
                            m = (SelectedLoopIndex + 1) * 1024 + &H200 + dataToWrite(1) * 2
                            minByte(0) = Bin2Byte(Hex2Bin(Device(SelectedDeviceIndex).Buffer(m), -1))
                            minByte(1) = Bin2Byte(Hex2Bin(Device(SelectedDeviceIndex).Buffer(m + 1), -1))
                        Case 6
                            ' Command 6 takes the page from dataToWrite(0) instead of
                            ' SelectedLoopIndex, so the lookup can reach another loop's block.
                            m = (dataToWrite(0) + 1) * 1024 + &H200 + dataToWrite(1) * 2
                            minByte(0) = Bin2Byte(Hex2Bin(Device(SelectedDeviceIndex).Buffer(m), -1))
                            minByte(1) = Bin2Byte(Hex2Bin(Device(SelectedDeviceIndex).Buffer(m + 1), -1))
                        Case Else
                            Return returnValue
                    End Select
                ' Rocky answers only command 27 offline, and command 6 returns Nothing.
                Case "Rocky"
                    Select Case commandCode
                        Case 27
                            m = (SelectedLoopIndex + 1) * 1024 + &H200 + dataToWrite(1) * 2
                            minByte(0) = Bin2Byte(Hex2Bin(Device(SelectedDeviceIndex).Buffer(m), -1))
                            minByte(1) = Bin2Byte(Hex2Bin(Device(SelectedDeviceIndex).Buffer(m + 1), -1))
                        Case Else
                            Return returnValue
                    End Select
                Case "Manhattan", "ManhattanSVID"
                    Select Case commandCode
                        Case 27
                            ' The status-mask map is indexed directly, so an unmapped register
                            ' throws. Only the second byte is filled, and the first stays zero.
                            returnValue1 = ManhattanStatusMaskAddressDict(dataToWrite(1))
                            minByte(1) = Bin2Byte(Hex2Bin(Device(SelectedDeviceIndex).Buffer(returnValue1), -1))
                        Case Else
                            Return returnValue
                    End Select
                Case "ManhattanSVIDR1"
                    Select Case commandCode
                        Case 27
                            returnValue1 = ManhattanSVIDR1StatusMaskAddressDict(dataToWrite(1))
                            minByte(1) = Bin2Byte(Hex2Bin(Device(SelectedDeviceIndex).Buffer(returnValue1), -1))
                        Case Else
                            Return returnValue
                    End Select
            End Select

            ' For families that match none of the cases, this array is still all zeros.
            Return minByte
        End If
    End Function
#End Region

End Module
