' Mirrors PMBus block writes, masked writes and one-byte reads between the selected device's
' hex-string Buffer and a USB adapter, choosing buffer layout and packet format by the device
' Family string. Each method first works on the local Buffer: writes store each data byte as a
' two-digit hex string at a family-specific address, and reads fetch one such string. Only when
' GlobalVariables.OnlineMode is set (or PMBusOK = 2 for pmbWriteMask) does it fill the shared
' UsbIOBuffer and call UsbTxRequest. After that call the same UsbIOBuffer is read back as the
' reply, so its byte 0 becomes NackPosition and any nonzero value sets the shared UsbError to -2.
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Numerics

Partial Module UsbCommandModule
    '===============================================
    'Global Variable Definition
    '==============================================

    '======================================
    'Public variable define
    '======================================

    Public Function pmbWriteBlock(ByVal slaveAddress As Byte, ByVal loopIndex As Int32, ByVal commandCode As Byte, ByVal data() As Byte) As Int32
        Dim transactionLength As Int32
        Dim address As Int32
        ' The Buffer is updated before the online check, so the local copy changes even when the
        ' USB write later fails; the result is 0 offline, otherwise UsbError as it stands after
        ' the request.
        Select Case (GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Family)
            Case "Rocky", "RockyR2", "Acadia", "AcadiaR1", "AcadiaR2", "AcadieR0", "Evsanor"
                ' Each loop gets a 1024-entry window with command slots starting 512 in, two
                ' entries per command code; e.g. loopIndex 0, commandCode &H21 (33) gives 1024 +
                ' 512 + 66 = 1602.
                address = (loopIndex + 1) * 1024 + 512 + commandCode * 2
                For i As Int32 = 0 To data.Length - 1
                    ' Hex drops leading zeros, so PadLeft keeps every entry two characters; a data
                    ' byte of 5 is stored as "05".
                    GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Buffer(address + i) = Hex(data(i)).PadLeft(2, "0")
                Next
            Case "Manhattan", "ManhattanSVID"
                ' Manhattan addresses come from a lookup table and the bytes are stored reversed,
                ' last data byte at the looked-up address; a command missing from the table stores
                ' nothing, but the online send below still runs.
                If (ManhattanAddressDict.ContainsKey(commandCode)) Then
                    address = ManhattanAddressDict(commandCode)
                    For i As Int32 = 0 To data.Length - 1
                        GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Buffer(address + data.Length - 1 - i) = Hex(data(i)).PadLeft(2, "0")
                    Next
                End If
            Case "ManhattanSVIDR1"
                If (ManhattanSVIDR1AddressDict.ContainsKey(commandCode)) Then
                    address = ManhattanSVIDR1AddressDict(commandCode)
                    ' On this family only command &H99 is stored reversed like Manhattan; every
                    ' other mapped command keeps data order.
                    If commandCode <> &H99 Then
                        For i As Int32 = 0 To data.Length - 1
                            GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Buffer(address + i) = Hex(data(i)).PadLeft(2, "0")
                        Next
                    Else
                        For i As Int32 = 0 To data.Length - 1
                            GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Buffer(address + data.Length - 1 - i) = Hex(data(i)).PadLeft(2, "0")
                        Next
                    End If
                End If
        End Select

        ' Offline the write ends here with success, having touched only the local Buffer.
        If (GlobalVariables.OnlineMode = True) Then
            Select Case (GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Family)
                Case "Rocky", "RockyR2", "Acadia", "AcadiaR1", "AcadiaR2", "AcadieR0", "Evsanor"
                    ' Bytes 0 and 1 hold the frame length low byte first, counted without these
                    ' two bytes: 2 data bytes give 13 here while UsbTxRequest sends 15.
                    UsbIOBuffer(0) = (11 + data.Length) Mod 256
                    UsbIOBuffer(1) = (11 + data.Length) \ 256
                    UsbIOBuffer(2) = &H9   'Will be writting to the device
                    UsbIOBuffer(3) = 0    'Not Used
                    UsbIOBuffer(4) = &H2   'PMBUS Transaction
                    UsbIOBuffer(5) = slaveAddress
                    UsbIOBuffer(6) = &H2   'Write buffer address
                    UsbIOBuffer(7) = 0
                    UsbIOBuffer(8) = loopIndex
                    ' The address appears both in the transaction header (byte 5) and in the PMBus
                    ' frame (byte 9); byte 10 counts the command byte, the count byte and the
                    ' data.
                    UsbIOBuffer(9) = slaveAddress
                    UsbIOBuffer(10) = 2 + data.Length
                    UsbIOBuffer(11) = commandCode
                    UsbIOBuffer(12) = data.Length
                    For i As Int32 = 0 To data.Length - 1
                        UsbIOBuffer(13 + i) = data(i)
                    Next
                    ' Write requests in this module pass &H1 as the second argument, while the
                    ' read functions pass &H3.
                    transactionLength = UsbTxRequest(13 + data.Length, &H1, &H5)
                Case Else
                    ' The compact frame for other families is 7 + data.Length bytes long, again
                    ' with a length field two smaller.
                    UsbIOBuffer(0) = (5 + data.Length) Mod 256
                    UsbIOBuffer(1) = (5 + data.Length) \ 256
                    UsbIOBuffer(2) = &H3
                    ' This branch ignores slaveAddress and takes the loop's stored PMBusAddress
                    ' doubled, which shifts it left one bit so its low bit is 0.
                    UsbIOBuffer(3) = GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(loopIndex).PMBusAddress * 2
                    UsbIOBuffer(4) = data.Length + 2
                    UsbIOBuffer(5) = commandCode
                    UsbIOBuffer(6) = data.Length
                    For i As Int32 = 0 To data.Length - 1
                        UsbIOBuffer(7 + i) = data(i)
                    Next
                    transactionLength = UsbTxRequest(7 + data.Length, &H1, &H5)
            End Select

            ' UsbTxRequest's reply is read from the same UsbIOBuffer, so a nonzero byte 0 marks a
            ' NACK and forces UsbError to -2; otherwise UsbError is returned unchanged.
            GlobalVariables.NackPosition = UsbIOBuffer(0)
            If (UsbIOBuffer(0) >= 1) Then
                UsbError = -2
            End If
            Return UsbError
        Else
            Return 0
        End If
    End Function

    ''' <summary>
    ''' With an Integer first argument this overload is picked, and with a Byte the slaveAddress
    ''' one; here only the PMBus address comes from Device(deviceIndex), while Family and the
    ''' mirrored Buffer still come from the selected device.
    ''' </summary>
    Public Function pmbWriteBlock(ByVal deviceIndex As Int32, ByVal loopIndex As Int32, ByVal commandCode As Byte, ByVal data() As Byte) As Int32
        Dim transactionLength As Int32
        Dim address As Int32
        Select Case (GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Family)
            Case "Rocky", "RockyR2", "Acadia", "AcadiaR1", "AcadiaR2", "AcadieR0", "Evsanor"
                address = (loopIndex + 1) * 1024 + 512 + commandCode * 2
                For i As Int32 = 0 To data.Length - 1
                    GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Buffer(address + i) = Hex(data(i)).PadLeft(2, "0")
                Next
            Case "Manhattan", "ManhattanSVID"
                If (ManhattanAddressDict.ContainsKey(commandCode)) Then
                    address = ManhattanAddressDict(commandCode)
                    For i As Int32 = 0 To data.Length - 1
                        GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Buffer(address + data.Length - 1 - i) = Hex(data(i)).PadLeft(2, "0")
                    Next
                End If
            Case "ManhattanSVIDR1"
                If (ManhattanSVIDR1AddressDict.ContainsKey(commandCode)) Then
                    address = ManhattanSVIDR1AddressDict(commandCode)
                    If commandCode <> &H99 Then
                        For i As Int32 = 0 To data.Length - 1
                            GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Buffer(address + i) = Hex(data(i)).PadLeft(2, "0")
                        Next
                    Else
                        For i As Int32 = 0 To data.Length - 1
                            GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Buffer(address + data.Length - 1 - i) = Hex(data(i)).PadLeft(2, "0")
                        Next
                    End If

                End If
        End Select

        If (GlobalVariables.OnlineMode = True) Then
            Select Case (GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Family)
                Case "Rocky", "RockyR2", "Acadia", "AcadiaR1", "AcadiaR2", "AcadieR0", "Evsanor"
                    UsbIOBuffer(0) = (11 + data.Length) Mod 256
                    UsbIOBuffer(1) = (11 + data.Length) \ 256
                    UsbIOBuffer(2) = &H9   'Will be writting to the device
                    UsbIOBuffer(3) = 0    'Not Used
                    UsbIOBuffer(4) = &H2   'PMBUS Transaction
                    ' Both address positions use the loop's PMBusAddress doubled, where the other
                    ' overload copies slaveAddress.
                    UsbIOBuffer(5) = GlobalVariables.Device(deviceIndex).LoopNumber(loopIndex).PMBusAddress * 2
                    UsbIOBuffer(6) = &H2   'Write buffer address
                    UsbIOBuffer(7) = 0
                    UsbIOBuffer(8) = loopIndex
                    UsbIOBuffer(9) = GlobalVariables.Device(deviceIndex).LoopNumber(loopIndex).PMBusAddress * 2
                    UsbIOBuffer(10) = 2 + data.Length
                    UsbIOBuffer(11) = commandCode
                    UsbIOBuffer(12) = data.Length
                    For i As Int32 = 0 To data.Length - 1
                        UsbIOBuffer(13 + i) = data(i)
                    Next
                    transactionLength = UsbTxRequest(13 + data.Length, &H1, &H5)
                Case Else
                    UsbIOBuffer(0) = (5 + data.Length) Mod 256
                    UsbIOBuffer(1) = (5 + data.Length) \ 256
                    UsbIOBuffer(2) = &H3
                    ' Same doubled address as the Rocky branch, taken from deviceIndex rather than
                    ' the selected device.
                    UsbIOBuffer(3) = GlobalVariables.Device(deviceIndex).LoopNumber(loopIndex).PMBusAddress * 2
                    UsbIOBuffer(4) = data.Length + 2
                    UsbIOBuffer(5) = commandCode
                    UsbIOBuffer(6) = data.Length
                    For i As Int32 = 0 To data.Length - 1
                        UsbIOBuffer(7 + i) = data(i)
                    Next
                    transactionLength = UsbTxRequest(7 + data.Length, &H1, &H5)
            End Select

            ' Same NACK handling as the other overload: nonzero reply byte 0 gives -2.
            GlobalVariables.NackPosition = UsbIOBuffer(0)
            If (UsbIOBuffer(0) >= 1) Then
                UsbError = -2
            End If
            Return UsbError
        Else
            Return 0
        End If
    End Function

    Public Function pmbWriteMask(ByVal slaveAddress As Byte, ByVal command As Byte, ByVal byteLow As Byte, ByVal byteHigh As Byte) As Int32
        Dim transactionLength As Int32
        Dim address As Int32
        ' Unlike the block writes, this decides on the selected loop's PMBusOK = 2 rather than on
        ' OnlineMode, and always sends a fixed three-byte payload: command, byteLow, byteHigh.
        If (GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(GlobalVariables.SelectedLoopIndex).PMBusOK = 2) Then
            Select Case (GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Family)
                Case "Rocky", "RockyR2", "Acadia", "AcadiaR1", "AcadiaR2", "AcadieR0", "Evsanor"
                    ' Length 12 is the 14-byte frame sent below less its two length bytes; byte 10
                    ' = 3 counts command plus the two data bytes.
                    UsbIOBuffer(0) = 12
                    UsbIOBuffer(1) = 0
                    UsbIOBuffer(2) = &H9   'Will be writting to the device
                    UsbIOBuffer(3) = 0    'Not Used
                    UsbIOBuffer(4) = &H2   'PMBUS Transaction
                    UsbIOBuffer(5) = slaveAddress
                    UsbIOBuffer(6) = &H2   'Write buffer address
                    UsbIOBuffer(7) = 0
                    UsbIOBuffer(8) = GlobalVariables.SelectedLoopIndex
                    UsbIOBuffer(9) = slaveAddress
                    UsbIOBuffer(10) = 3
                    UsbIOBuffer(11) = command
                    UsbIOBuffer(12) = byteLow
                    UsbIOBuffer(13) = byteHigh
                    transactionLength = UsbTxRequest(14, &H1, &H5)
                Case Else
                    ' Length 6 matches the 8-byte frame; here slaveAddress is used directly
                    ' instead of a stored loop address.
                    UsbIOBuffer(0) = 6
                    UsbIOBuffer(1) = 0
                    UsbIOBuffer(2) = &H3   'Will be writting to the device
                    UsbIOBuffer(3) = slaveAddress
                    UsbIOBuffer(4) = 3
                    UsbIOBuffer(5) = command
                    UsbIOBuffer(6) = byteLow
                    UsbIOBuffer(7) = byteHigh
                    transactionLength = UsbTxRequest(8, &H1, &H5)
            End Select

            ' A nonzero reply byte 0 marks a NACK and sets UsbError to -2.
            GlobalVariables.NackPosition = UsbIOBuffer(0)
            If (UsbIOBuffer(0) >= 1) Then
                UsbError = -2
            End If

            Return UsbError
        Else
            Select Case (GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Family)
                Case "Rocky", "RockyR2", "Acadia", "AcadiaR1", "AcadiaR2", "AcadieR0", "Evsanor"
                    ' Without a live bus, byteLow is treated as the command index and byteHigh
                    ' goes into the odd entry of its slot; e.g. loop 0, byteLow &H10 (16) gives
                    ' 1024 + 512 + 32 + 1 = 1569.
                    address = (GlobalVariables.SelectedLoopIndex + 1) * 1024 + 512 + byteLow * 2 + 1
                    GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Buffer(address) = Hex(byteHigh).PadLeft(2, "0")
                ' The Manhattan families store nothing here, yet the function still reports 0.
                Case "Manhattan"
                Case "ManhattanSVID"
                Case "ManhattanSVIDR1"
            End Select
            Return 0
        End If

    End Function

    ''' <summary>
    ''' Reads one byte for the selected loop; the local Buffer value is fetched in every mode but
    ''' returned only when offline.
    ''' </summary>
    Public Function pmbReadBlock1(ByVal slaveAddress As Byte, ByVal command As Byte) As Byte
        Dim returnValue As Byte
        Dim bufferAddress As Int32
        Dim transactionLength As Int32
        Select Case (GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Family)
            Case "Rocky", "RockyR2", "Acadia", "AcadiaR1", "AcadiaR2", "AcadieR0", "Evsanor"
                bufferAddress = (GlobalVariables.SelectedLoopIndex + 1) * 1024 + 512 + command * 2
                ' Prefixing "&H" lets the implicit string-to-Byte conversion parse the stored
                ' two-digit hex text; only the first entry of the two-entry slot is read.
                returnValue = "&H" & GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Buffer(bufferAddress)
            Case "Manhattan", "ManhattanSVID"
                ' A command missing from the table leaves returnValue at its default of 0.
                If (ManhattanAddressDict.ContainsKey(command)) Then
                    bufferAddress = ManhattanAddressDict(command)
                    returnValue = "&H" & GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Buffer(bufferAddress)
                End If
            Case "ManhattanSVIDR1"
                If (ManhattanSVIDR1AddressDict.ContainsKey(command)) Then
                    bufferAddress = ManhattanSVIDR1AddressDict(command)
                    returnValue = "&H" & GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Buffer(bufferAddress)
                End If
        End Select

        If (GlobalVariables.OnlineMode = True) Then
            Select Case (GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Family)
                Case "Rocky", "RockyR2", "Acadia", "AcadiaR1", "AcadiaR2", "AcadieR0", "Evsanor"
                    UsbIOBuffer(0) = 11
                    UsbIOBuffer(1) = 0
                    UsbIOBuffer(2) = &H9   'Will be writting to the device
                    UsbIOBuffer(3) = 0    'Not Used
                    UsbIOBuffer(4) = &H2   'PMBUS Transaction
                    UsbIOBuffer(5) = slaveAddress
                    UsbIOBuffer(6) = &H2   'Write buffer address
                    UsbIOBuffer(7) = 0
                    UsbIOBuffer(8) = GlobalVariables.SelectedLoopIndex
                    ' Adding 1 sets the address's low bit, marking the read phase; byte 10 = 1 is
                    ' the single command byte written, and byte 12 = 2 follows it in the request.
                    UsbIOBuffer(9) = slaveAddress + 1
                    UsbIOBuffer(10) = 1
                    UsbIOBuffer(11) = command
                    UsbIOBuffer(12) = 2
                    ' Reads pass &H3 as the second argument to UsbTxRequest, where writes pass
                    ' &H1.
                    transactionLength = UsbTxRequest(13, &H3, &H5)
                Case Else
                    UsbIOBuffer(0) = 5
                    UsbIOBuffer(1) = 0
                    ' The compact read frame carries &H5 in byte 2, then the address, 2, 1 and the
                    ' command, seven bytes in all.
                    UsbIOBuffer(2) = &H5
                    UsbIOBuffer(3) = slaveAddress
                    UsbIOBuffer(4) = 2
                    UsbIOBuffer(5) = 1
                    UsbIOBuffer(6) = command
                    transactionLength = UsbTxRequest(7, &H3, &H5)
            End Select


            GlobalVariables.NackPosition = UsbIOBuffer(0)
            If (UsbIOBuffer(0) >= 1) Then
                UsbError = -2
            End If
            ' The read value is taken from reply byte 2; on any error 0 is returned, which looks
            ' like a real zero, so callers must check UsbError.
            If UsbError = 0 Then
                Return UsbIOBuffer(2)
            Else
                Return 0
            End If
        Else
            ' Offline reads clear UsbError so a previous failure does not leak into this result.
            UsbError = 0
            Return returnValue
        End If

    End Function
    ''' <summary>
    ''' Same as the other pmbReadBlock1, except the caller's LoopIndex picks the buffer window and
    ''' goes into byte 8 instead of SelectedLoopIndex; the device is still the selected one.
    ''' </summary>
    Public Function pmbReadBlock1(ByVal slaveAddress As Byte, ByVal LoopIndex As Integer, ByVal command As Byte) As Byte
        Dim bufferAddress As Int32
        Dim temp As Byte
        Dim TransactionLen As Integer
        Select Case (GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Family)
            Case "Rocky", "RockyR2", "Acadia", "AcadiaR1", "AcadiaR2", "AcadieR0", "Evsanor"
                ' E.g. LoopIndex 1, command &H21 (33) reads entry 2048 + 512 + 66 = 2626.
                bufferAddress = (LoopIndex + 1) * 1024 + 512 + command * 2
                temp = "&H" & GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Buffer(bufferAddress)
            Case "Manhattan", "ManhattanSVID"
                If (ManhattanAddressDict.ContainsKey(command)) Then
                    bufferAddress = ManhattanAddressDict(command)
                    temp = "&H" & GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Buffer(bufferAddress)
                End If
            Case "ManhattanSVIDR1"
                If (ManhattanSVIDR1AddressDict.ContainsKey(command)) Then
                    bufferAddress = ManhattanSVIDR1AddressDict(command)
                    temp = "&H" & GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Buffer(bufferAddress)
                End If
        End Select


        If (GlobalVariables.OnlineMode = True) Then
            Select Case (GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Family)
                Case "Rocky", "RockyR2", "Acadia", "AcadiaR1", "AcadiaR2", "AcadieR0", "Evsanor"
                    UsbIOBuffer(0) = 11
                    UsbIOBuffer(1) = 0
                    UsbIOBuffer(2) = &H9   'Will be writting to the device
                    UsbIOBuffer(3) = 0    'Not Used
                    UsbIOBuffer(4) = &H2   'PMBUS Transaction
                    UsbIOBuffer(5) = slaveAddress
                    UsbIOBuffer(6) = &H2   'Write buffer address
                    UsbIOBuffer(7) = 0
                    UsbIOBuffer(8) = LoopIndex
                    ' Read address is slaveAddress + 1, as in the other overload.
                    UsbIOBuffer(9) = slaveAddress + 1
                    UsbIOBuffer(10) = 1
                    UsbIOBuffer(11) = command
                    UsbIOBuffer(12) = 2
                    TransactionLen = UsbTxRequest(13, &H3, &H5)
                Case Else
                    UsbIOBuffer(0) = 5
                    UsbIOBuffer(1) = 0
                    UsbIOBuffer(2) = &H5
                    UsbIOBuffer(3) = slaveAddress
                    UsbIOBuffer(4) = 2
                    UsbIOBuffer(5) = 1
                    UsbIOBuffer(6) = command
                    TransactionLen = UsbTxRequest(7, &H3, &H5)
            End Select


            GlobalVariables.NackPosition = UsbIOBuffer(0)
            If (UsbIOBuffer(0) >= 1) Then
                UsbError = -2
            End If
            ' Returns reply byte 2 on success and 0 on failure, so a real 0 can only be told apart
            ' by UsbError.
            If UsbError = 0 Then
                Return UsbIOBuffer(2)
            Else
                Return 0
            End If
        Else
            ' UsbError is reset so offline callers see success.
            UsbError = 0
            Return temp
        End If

    End Function
End Module
