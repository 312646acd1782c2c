' Sends PMBus block reads, block writes and a combined block write then block read by framing each
' request in the shared UsbIOBuffer and sending it through UsbTxRequest, which leaves the reply in
' that same buffer. Every method branches on OnlineMode: online it builds a frame whose layout
' depends on the selected device family, offline it answers from
' Device(SelectedDeviceIndex).Buffer, a shadow copy of the registers held as hex strings. After
' each transfer, reply byte 0 is read as NackPosition, and any nonzero value sets UsbError to -2.
' UsbIOBuffer, UsbError and NackPosition are module-wide, so a caller must read UsbError before
' the next call overwrites it.
Imports System.Runtime.InteropServices.Marshal
Imports System.Threading
Imports System.Math
Imports System.Diagnostics.Eventing.Reader


Partial Module UsbCommandModule



    ''' <summary>
    ''' Writes commandCode plus dataToWrite and reads back numberOfBytesToRead bytes in one
    ''' transaction. The framing is chosen by the family of SelectedDeviceIndex, while the bus
    ''' address comes from deviceIndex. Offline, only status-mask reads (0x1B) and 0x6 on some
    ''' families are answered from the shadow copy.
    ''' </summary>
    Public Function pmbBlockWriteBlockReadProcessCall(ByVal deviceIndex As Integer, ByVal loopIndex As Integer, ByVal commandCode As Byte,
                                                      ByVal dataToWrite() As Byte, ByVal numberOfBytesToRead As Integer) As Byte()

        Dim ioCount As Integer
        Dim aPtr As Integer
        Dim regAddr() As Byte
        Dim startAddress As Integer

        If OnlineMode Then

            Select Case Device(SelectedDeviceIndex).Family
                Case "Rocky", "RockyR2", "Acadia", "AcadiaR1", "AcadiaR2", "AcadieR0", "Evsanor"
                    ' Byte 0 is the frame length minus the two header bytes. With two data bytes
                    ' it is 13, and 15 bytes are sent (12 + 1 + 2). Bytes 5 and 9 are the 7-bit
                    ' address shifted left with the write and read bit, so address 0x40 gives 0x80
                    ' and 0x81. Byte 10 counts the command code plus the data.
                    UsbIOBuffer(0) = CByte(11 + dataToWrite.Count)
                    UsbIOBuffer(1) = &H0
                    UsbIOBuffer(2) = &H9
                    UsbIOBuffer(3) = &H0
                    UsbIOBuffer(4) = &H2
                    UsbIOBuffer(5) = CByte(Device(deviceIndex).LoopNumber(loopIndex).PMBusAddress * 2)
                    UsbIOBuffer(6) = &H2
                    UsbIOBuffer(7) = &H0
                    UsbIOBuffer(8) = CByte(loopIndex)
                    UsbIOBuffer(9) = CByte(Device(deviceIndex).LoopNumber(loopIndex).PMBusAddress * 2 + 1)
                    UsbIOBuffer(10) = CByte(dataToWrite.Count + 1)
                    UsbIOBuffer(11) = commandCode
                    For aPtr = 0 To dataToWrite.Count - 1
                        UsbIOBuffer(12 + aPtr) = dataToWrite(aPtr)
                    Next
                    ' The final byte of the frame is the read count, and one extra reply byte is
                    ' expected on top of it.
                    UsbIOBuffer(12 + dataToWrite.Count) = CByte(numberOfBytesToRead)
                    ioCount = UsbTxRequest(12 + 1 + dataToWrite.Count, numberOfBytesToRead + 1, 5)
                Case Else
                    ' The shorter frame used by the remaining families still sets byte 0 to the
                    ' length minus two: 6 + n, against 8 + n bytes sent. The read count appears
                    ' both in byte 4 and at the end of the frame.
                    UsbIOBuffer(0) = CByte(6 + dataToWrite.Count)
                    UsbIOBuffer(1) = &H0
                    UsbIOBuffer(2) = &H5
                    UsbIOBuffer(3) = CByte(Device(deviceIndex).LoopNumber(loopIndex).PMBusAddress * 2)
                    UsbIOBuffer(4) = CByte(numberOfBytesToRead)
                    UsbIOBuffer(5) = CByte(dataToWrite.Count + 1)
                    UsbIOBuffer(6) = commandCode
                    For aPtr = 0 To dataToWrite.Count - 1
                        UsbIOBuffer(7 + aPtr) = dataToWrite(aPtr)
                    Next
                    UsbIOBuffer(7 + dataToWrite.Count) = CByte(numberOfBytesToRead)
                    ioCount = UsbTxRequest(7 + 1 + dataToWrite.Count, numberOfBytesToRead + 1, 5)
            End Select

            ' A zero in reply byte 0 means success. Here the data starts at reply byte 1, whereas
            ' pmbReadBlock copies from byte 2.
            NackPosition = UsbIOBuffer(0)
            If NackPosition >= 1 Then UsbError = -2

            If UsbError = 0 Then
                Dim i As Integer
                ' An upper bound of numberOfBytesToRead gives one more element than requested, so
                ' a 4-byte read returns 5 bytes with a trailing zero.
                ReDim regAddr(numberOfBytesToRead)
                For i = 0 To numberOfBytesToRead - 1
                    regAddr(i) = UsbIOBuffer(i + 1)
                Next
                Return (regAddr)
            Else
                ' regAddr is allocated only in the success path, so on a NACK or error the caller
                ' receives Nothing.
                Return (regAddr)
            End If
        Else        ' offline, return shadow register
            UsbError = 0

            ' The array has three elements, but only indexes 0 and 1 are ever filled from the
            ' shadow copy.
            Dim regAddrArray(2) As Byte

            Select Case Device(SelectedDeviceIndex).Family
                Case "RockyR2", "Acadia", "AcadiaR1", "AcadiaR2", "AcadieR0", "Evsanor"
                    Select Case commandCode
                        Case &H1B
                            ' Each loop owns a 1024-entry block starting at 1024. Registers sit
                            ' 0x200 into that block, two entries per register. With loopIndex 1
                            ' and dataToWrite(1) = 5, the start is 2048 + 512 + 10 = 2570.
                            startAddress = (loopIndex + 1) * 1024 + (&H200) + (dataToWrite(1)) * 2
                            ' Each shadow entry is a hex string, converted to binary text and then
                            ' to a byte.
                            regAddrArray(0) = Bin2Byte(Hex2Bin(Device(SelectedDeviceIndex).Buffer(startAddress), -1))
                            regAddrArray(1) = Bin2Byte(Hex2Bin(Device(SelectedDeviceIndex).Buffer(startAddress + 1), -1))
                        Case &H6
                            ' For 0x6, the loop comes from dataToWrite(0) instead of loopIndex.
                            startAddress = (dataToWrite(0) + 1) * 1024 + (&H200) + (dataToWrite(1)) * 2
                            regAddrArray(0) = Bin2Byte(Hex2Bin(Device(SelectedDeviceIndex).Buffer(startAddress), -1))
                            regAddrArray(1) = Bin2Byte(Hex2Bin(Device(SelectedDeviceIndex).Buffer(startAddress + 1), -1))
                        ' Offline, regAddr is never assigned, so unsupported command codes return
                        ' Nothing.
                        Case Else
                            Return (regAddr)
                    End Select

                Case "Rocky"
                    Select Case commandCode
                        Case &H1B
                            startAddress = (loopIndex + 1) * 1024 + (&H200) + (dataToWrite(1)) * 2
                            regAddrArray(0) = Bin2Byte(Hex2Bin(Device(SelectedDeviceIndex).Buffer(startAddress), -1))
                            regAddrArray(1) = Bin2Byte(Hex2Bin(Device(SelectedDeviceIndex).Buffer(startAddress + 1), -1))
                        Case Else
                            Return (regAddr)
                    End Select

                Case "Manhattan", "ManhattanSVID"
                    If commandCode = &H1B Then
                        ' The Manhattan families map the status selector in dataToWrite(1) through
                        ' a dictionary to a single shadow entry, which lands in byte 1 while byte
                        ' 0 stays zero.
                        startAddress = ManhattanStatusMaskAddressDict(dataToWrite(1))
                        regAddrArray(1) = Bin2Byte(Hex2Bin(Device(SelectedDeviceIndex).Buffer(startAddress), -1))
                    Else
                        Return (regAddr)
                    End If

                Case "ManhattanSVIDR1"
                    If commandCode = &H1B Then
                        startAddress = ManhattanSVIDR1StatusMaskAddressDict(dataToWrite(1))
                        regAddrArray(1) = Bin2Byte(Hex2Bin(Device(SelectedDeviceIndex).Buffer(startAddress), -1))
                    Else
                        Return (regAddr)
                    End If

            End Select
            ' A family matched by none of the cases returns three zero bytes.
            Return (regAddrArray)
        End If
    End Function

    ''' <summary>
    ''' deviceAddress is hex text without a prefix: "40" parses as 0x40 and is sent as 0x80. The
    ''' frame is fixed for every family and carries only the command code. Offline, this overload
    ''' returns a zero-filled array and does not read the shadow copy.
    ''' </summary>
    Public Function pmbReadBlock(ByVal deviceAddress As String, ByVal loopIndex As Integer,
                              ByVal commandCode As Byte, ByVal byteNumber As Integer) As Byte()

        Dim ioCount As Integer
        ' The array holds exactly byteNumber zero bytes and is returned as it stands on error or
        ' offline. A byteNumber of 0 gives an empty array.
        Dim regAddr(byteNumber - 1) As Byte

        If OnlineMode Then
            UsbIOBuffer(0) = &H5
            UsbIOBuffer(1) = &H0
            UsbIOBuffer(2) = &H5
            UsbIOBuffer(3) = CByte("&H" & deviceAddress) * 2
            UsbIOBuffer(4) = CByte(byteNumber + 1)
            UsbIOBuffer(5) = &H1
            UsbIOBuffer(6) = commandCode
            ' The frame is 7 bytes, and byteNumber + 2 reply bytes are expected: two leading bytes
            ' and then the data.
            ioCount = UsbTxRequest(7, byteNumber + 2, 5)

            NackPosition = UsbIOBuffer(0)
            If NackPosition >= 1 Then UsbError = -2

            If UsbError = 0 Then
                ' The copy skips the first two reply bytes, byte 0 being the NACK position.
                Array.Copy(UsbIOBuffer, 2, regAddr, 0, byteNumber)
                Return (regAddr)
            Else	' timeout
                Return (regAddr)
            End If
        Else
            UsbError = 0
            Return (regAddr)
        End If
    End Function


    ''' <summary>
    ''' slaveAddress is used already shifted, and adding 1 gives the read address. regAddr is first
    ''' filled from the shadow copy in both modes, so when the transfer fails online, the caller
    ''' gets shadow values rather than zeros.
    ''' </summary>
    Public Function pmbReadBlock(ByVal slaveAddress As Byte, ByVal loopIndex As Integer,
                              ByVal commandCode As Byte, ByVal byteNumber As Integer) As Byte()

        Dim ioCount As Integer
        Dim regAddr(byteNumber - 1) As Byte
        Dim address As Integer

        Select Case Device(SelectedDeviceIndex).Family
            Case "Rocky", "RockyR2", "Acadia", "AcadiaR1", "AcadiaR2", "AcadieR0", "Evsanor"
                ' For loop 0 and command 0x8B, the start is 1024 + 512 + 278 = 1814, and
                ' byteNumber consecutive entries are read.
                address = (loopIndex + 1) * 1024 + (&H200) + (commandCode) * 2
                For i As Integer = 0 To byteNumber - 1
                    ' The hex string with its "&H" prefix is converted to Byte implicitly on
                    ' assignment.
                    regAddr(i) = "&H" & Device(SelectedDeviceIndex).Buffer(address + i)
                Next
            Case "Manhattan", "ManhattanSVID"
                ' Manhattan entries are read in reverse: for byteNumber 2, regAddr(0) takes
                ' Buffer(address + 1) and regAddr(1) takes Buffer(address). A command missing from
                ' the dictionary leaves zeros.
                If ManhattanAddressDict.ContainsKey(commandCode) Then
                    address = ManhattanAddressDict(commandCode)
                    For i As Integer = 0 To byteNumber - 1
                        regAddr(i) = "&H" & Device(SelectedDeviceIndex).Buffer(address + byteNumber - 1 - i)
                    Next
                End If

            Case "ManhattanSVIDR1"
                If ManhattanSVIDR1AddressDict.ContainsKey(commandCode) Then
                    address = ManhattanSVIDR1AddressDict(commandCode)
                    ' In ManhattanSVIDR1, every mapped command is read in ascending order except
                    ' 0x99, which is reversed like Manhattan.
                    If commandCode <> &H99 Then
                        For i As Integer = 0 To byteNumber - 1
                            regAddr(i) = "&H" & Device(SelectedDeviceIndex).Buffer(address + i)
                        Next
                    Else
                        For i As Integer = 0 To byteNumber - 1
                            regAddr(i) = "&H" & Device(SelectedDeviceIndex).Buffer(address + byteNumber - 1 - i)
                        Next

                    End If

                End If

        End Select

        If OnlineMode Then
            Select Case Device(SelectedDeviceIndex).Family
                Case "Rocky", "RockyR2", "Acadia", "AcadiaR1", "AcadiaR2", "AcadieR0", "Evsanor"
                    UsbIOBuffer(0) = &HB
                    UsbIOBuffer(1) = &H0
                    UsbIOBuffer(2) = &H9
                    UsbIOBuffer(3) = &H0
                    UsbIOBuffer(4) = &H2
                    UsbIOBuffer(5) = slaveAddress
                    UsbIOBuffer(6) = &H2
                    UsbIOBuffer(7) = &H0
                    UsbIOBuffer(8) = CByte(loopIndex)
                    UsbIOBuffer(9) = CByte(slaveAddress + 1)
                    UsbIOBuffer(10) = &H1
                    UsbIOBuffer(11) = commandCode
                    ' The read count includes one extra byte, matching the byteNumber + 2 reply
                    ' length below.
                    UsbIOBuffer(12) = byteNumber + 1

                    ioCount = UsbTxRequest(13, byteNumber + 2, 5)
                Case Else
                    UsbIOBuffer(0) = &H5
                    UsbIOBuffer(1) = &H0
                    UsbIOBuffer(2) = &H5
                    UsbIOBuffer(3) = slaveAddress
                    UsbIOBuffer(4) = byteNumber + 1
                    UsbIOBuffer(5) = &H1
                    UsbIOBuffer(6) = commandCode
                    ioCount = UsbTxRequest(7, byteNumber + 2, 5)
            End Select

            NackPosition = UsbIOBuffer(0)
            If NackPosition >= 1 Then UsbError = -2

            If UsbError = 0 Then
                ' On success, the live reply overwrites the shadow values loaded above.
                Array.Copy(UsbIOBuffer, 2, regAddr, 0, byteNumber)
                Return (regAddr)
            Else	' timeout
                Return (regAddr)
            End If
        Else
            UsbError = 0
            Return (regAddr)
        End If
    End Function


    ''' <summary>
    ''' Works like the Byte overload, but the bus address is taken from
    ''' Device(deviceIndex).LoopNumber(loopIndex).PMBusAddress and shifted left. The shadow address
    ''' and framing still follow SelectedDeviceIndex.
    ''' </summary>
    Public Function pmbReadBlock(ByVal deviceIndex As Integer, ByVal loopIndex As Integer,
                              ByVal commandCode As Byte, ByVal byteNumber As Integer) As Byte()

        Dim ioCount As Integer
        Dim regAddr(byteNumber - 1) As Byte
        Dim address As Integer

        Select Case Device(SelectedDeviceIndex).Family
            Case "Rocky", "RockyR2", "Acadia", "AcadiaR1", "AcadiaR2", "AcadieR0", "Evsanor"
                address = (loopIndex + 1) * 1024 + (&H200) + (commandCode) * 2
                For i As Integer = 0 To byteNumber - 1
                    regAddr(i) = "&H" & Device(SelectedDeviceIndex).Buffer(address + i)
                Next
            Case "Manhattan", "ManhattanSVID"
                If ManhattanAddressDict.ContainsKey(commandCode) Then
                    address = ManhattanAddressDict(commandCode)
                    For i As Integer = 0 To byteNumber - 1
                        regAddr(i) = "&H" & Device(SelectedDeviceIndex).Buffer(address + byteNumber - 1 - i)
                    Next
                End If

            Case "ManhattanSVIDR1"
                If ManhattanSVIDR1AddressDict.ContainsKey(commandCode) Then
                    address = ManhattanSVIDR1AddressDict(commandCode)
                    If commandCode <> &H99 Then
                        For i As Integer = 0 To byteNumber - 1
                            regAddr(i) = "&H" & Device(SelectedDeviceIndex).Buffer(address + i)
                        Next
                    Else
                        For i As Integer = 0 To byteNumber - 1
                            regAddr(i) = "&H" & Device(SelectedDeviceIndex).Buffer(address + byteNumber - 1 - i)
                        Next
                    End If

                End If

        End Select

        If OnlineMode Then
            Select Case Device(SelectedDeviceIndex).Family
                Case "Rocky", "RockyR2", "Acadia", "AcadiaR1", "AcadiaR2", "AcadieR0", "Evsanor"
                    UsbIOBuffer(0) = &HB
                    UsbIOBuffer(1) = &H0
                    UsbIOBuffer(2) = &H9
                    UsbIOBuffer(3) = &H0
                    UsbIOBuffer(4) = &H2
                    ' The address is shifted left for writing and shifted plus 1 for reading in
                    ' byte 9, as in pmbBlockWriteBlockReadProcessCall.
                    UsbIOBuffer(5) = CByte(Device(deviceIndex).LoopNumber(loopIndex).PMBusAddress * 2)
                    UsbIOBuffer(6) = &H2
                    UsbIOBuffer(7) = &H0
                    UsbIOBuffer(8) = CByte(loopIndex)
                    UsbIOBuffer(9) = CByte(Device(deviceIndex).LoopNumber(loopIndex).PMBusAddress * 2 + 1)
                    UsbIOBuffer(10) = &H1
                    UsbIOBuffer(11) = commandCode
                    UsbIOBuffer(12) = byteNumber + 1

                    ioCount = UsbTxRequest(13, byteNumber + 2, 5)
                Case Else
                    UsbIOBuffer(0) = &H5
                    UsbIOBuffer(1) = &H0
                    UsbIOBuffer(2) = &H5
                    UsbIOBuffer(3) = CByte(Device(deviceIndex).LoopNumber(loopIndex).PMBusAddress * 2)
                    UsbIOBuffer(4) = byteNumber + 1
                    UsbIOBuffer(5) = &H1
                    UsbIOBuffer(6) = commandCode
                    ioCount = UsbTxRequest(7, byteNumber + 2, 5)
            End Select

            NackPosition = UsbIOBuffer(0)
            If NackPosition >= 1 Then UsbError = -2

            If UsbError = 0 Then
                Array.Copy(UsbIOBuffer, 2, regAddr, 0, byteNumber)
                Return (regAddr)
            Else	' timeout
                Return (regAddr)
            End If
        Else
            UsbError = 0
            ' Offline this overload returns the shadow copy.
            Return (regAddr)
        End If
    End Function

    ''' <summary>
    ''' Block write: bytes 0–1 hold the frame length minus two as a little-endian 16-bit count. 300
    ''' data bytes give 305, stored as 0x31 and 0x01. Byte 4 counts the command, the count byte and
    ''' the data, and byte 6 is the block count. Offline, the call returns 0 without touching
    ''' UsbError or the shadow copy.
    ''' </summary>
    Public Function pmbWriteBlock(ByVal deviceAddress As String, ByVal loopIndex As Integer,
                                      ByVal commandCode As Byte, ByVal data() As Byte) As Integer
        Dim ioCount As Integer

        If OnlineMode Then
            UsbIOBuffer(0) = CByte((5 + data.Length) Mod 256)
            UsbIOBuffer(1) = CByte((5 + data.Length) \ 256)
            UsbIOBuffer(2) = &H3
            UsbIOBuffer(3) = CByte("&H" & deviceAddress) * 2
            UsbIOBuffer(4) = CByte(data.Length + 2)
            UsbIOBuffer(5) = commandCode
            UsbIOBuffer(6) = CByte(data.Length)
            For i As Integer = 0 To data.Length - 1
                UsbIOBuffer(7 + i) = data(i)
            Next
            ' Only one reply byte is expected, holding the NACK position.
            ioCount = UsbTxRequest(7 + data.Length, 1, 5)

            NackPosition = UsbIOBuffer(0)
            If NackPosition >= 1 Then UsbError = -2
            ' Online, the result is UsbError, -2 after a NACK, so the caller can test the return
            ' value directly.
            Return (UsbError)
        Else
            Return (0)
        End If
    End Function


End Module
