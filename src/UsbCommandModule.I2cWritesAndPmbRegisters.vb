Partial Friend Module UsbCommandModule

    ''' <summary>
    ''' 640 bytes, filled by I2cScanAddress and zeroed when the scan fails.
    ''' </summary>
    Public ScanBuffer() As Byte                        'Contains the data returned by a i2c scan
    '------------------------------------------------------------------------------------------------------------------------------------------------
    '       Public PMBus functions
    '------------------------------------------------------------------------------------------------------------------------------------------------



    Function i2cWriteWord(ByVal regAddress As Integer) As Integer

        Dim receiveLength As Integer ' receive byte length
        Dim lowerAddress As Byte     ' first part of register address
        Dim upperAddress As Integer  ' second part of register address

        ' Words are written as aligned pairs; an odd address is moved down so its even partner is
        ' written with it.
        If regAddress Mod 2 = 1 Then
            regAddress = regAddress - 1
        End If

        lowerAddress = regAddress Mod 256
        upperAddress = regAddress \ 256

        If OnlineMode Then

            ' regAddress is even here, so lowerAddress is never &HFF and the page is written to
            ' &HFF before every online word write. Example: &H1A5 becomes &H1A4, page 1 goes to
            ' &HFF, then the word goes to &HA4.
            If lowerAddress <> &HFF Then                        'FsW can handle only one page at a time
                UsbIOBuffer(0) = 5                              'byte package length
                UsbIOBuffer(1) = 0                              'high byte package length, max 65535
                UsbIOBuffer(2) = 3                              'command (in this case i2c write word)
                UsbIOBuffer(3) = Device(SelectedDeviceIndex).i2cAddress * 2    'address of i2c device
                UsbIOBuffer(4) = 2                              'byte length of array inside
                UsbIOBuffer(5) = &HFF                           'register address
                UsbIOBuffer(6) = upperAddress                   'register value

                receiveLength = UsbTxRequest(7, 1, 5)           'send data

                ' A nonzero first reply byte means the adapter reported failure; the word write is
                ' not attempted after a failed page select.
                If UsbIOBuffer(0) >= 1 Then                     'if byte package length > 0
                    UsbError = -2                               'throw an error
                    i2cWriteWord = UsbError                     'return error code
                    Exit Function                               'exit function
                End If
            End If

            UsbIOBuffer(0) = 6                                    'byte package length
            UsbIOBuffer(1) = 0                                    'high byte package length, max 65535
            UsbIOBuffer(2) = 3                                    'command (in this case i2c write word)
            UsbIOBuffer(3) = Device(SelectedDeviceIndex).i2cAddress * 2        'address of i2c device
            UsbIOBuffer(4) = 3                                    'byte length of array inside
            UsbIOBuffer(5) = lowerAddress                         'register address
            ' Buffer holds two-digit hex strings; the even address supplies the low byte and the
            ' next address the high byte.
            UsbIOBuffer(6) = CByte("&H" & Device(SelectedDeviceIndex).Buffer(regAddress))            'low register value
            UsbIOBuffer(7) = CByte("&H" & Device(SelectedDeviceIndex).Buffer(regAddress + 1))      'high register value

            receiveLength = UsbTxRequest(8, 1, 5)                 'send data

            If UsbIOBuffer(0) >= 1 Then                          'if byte package length > 0
                UsbError = -2                                     'throw an error
            End If
        Else
            UsbError = 0
        End If

        i2cWriteWord = UsbError


    End Function

    Function i2cWriteBlockRegister(ByVal startAddress As Integer, ByVal blockLength As Integer) As Integer

        Dim receiveLength As Integer
        Dim counter As Integer
        Dim lowerLength As Byte
        Dim upperLength As Byte

        lowerLength = blockLength Mod 256
        upperLength = blockLength \ 256

        If OnlineMode Then

            ' Package length counts the 5 header bytes after bytes 0-1 plus the data; e.g.
            ' blockLength 300 gives 305, sent as 49 and 1.
            UsbIOBuffer(0) = (blockLength + 5) Mod 256      'byte package length
            UsbIOBuffer(1) = (blockLength + 5) \ 256        'high byte package length, max 65535
            UsbIOBuffer(2) = 6                              'command (in this case i2c write block register)
            UsbIOBuffer(3) = Device(SelectedDeviceIndex).i2cAddress * 2    'address of i2c device
            UsbIOBuffer(4) = lowerLength                    'low byte block length, max 65535
            UsbIOBuffer(5) = upperLength                    'high byte block length
            ' Only one byte of start address is sent, so startAddress must be below 256.
            UsbIOBuffer(6) = startAddress                   'start address


            For counter = 0 To blockLength - 1
                UsbIOBuffer(7 + counter) = CByte("&H" & Device(SelectedDeviceIndex).Buffer(startAddress + counter))
            Next

            receiveLength = UsbTxRequest(blockLength + 7, 1, 200)      'send data
            ' A transfer failure returns -1 as is; a nonzero reply returns -2 but leaves UsbError
            ' as it was after the transfer.
            If UsbError = -1 Then
                i2cWriteBlockRegister = UsbError
                Exit Function
            End If

            If UsbIOBuffer(0) > 0 Then                      'if byte package length > 0
                i2cWriteBlockRegister = -2                 'throw an error
                Exit Function            'exit function
            End If
        Else
            UsbError = 0
        End If

        i2cWriteBlockRegister = UsbError

    End Function

    Function i2cWriteBufferList(ByVal deviceIndex As Integer, ByVal bufferList As List(Of BufferClass)) As Integer

        Dim receiveLength As Integer
        Dim check As Integer
        Dim counter As Integer = 5
        ' Starting at 255 forces a page select before the first entry unless that entry's page is
        ' 255.
        Dim page As Byte = 255
        ' One packet per entry plus one per page change; as a Byte it holds at most 255.
        Dim packetCount As Byte = 0

        ' Each entry becomes a 4-byte packet: device address, length 2, register, data. A page
        ' change inserts an extra packet writing the page to &HFF, so grouping entries by page
        ' keeps the packet count down.
        For Each line In bufferList    'write only the touched words
            If line.Page <> page Then
                UsbIOBuffer(counter) = Device(deviceIndex).i2cAddress * 2
                counter += 1
                UsbIOBuffer(counter) = 2
                counter += 1
                UsbIOBuffer(counter) = &HFF
                counter += 1
                UsbIOBuffer(counter) = line.Page
                counter += 1

                page = line.Page
                packetCount += 1
            End If

            UsbIOBuffer(counter) = Device(deviceIndex).i2cAddress * 2
            counter += 1
            UsbIOBuffer(counter) = 2
            counter += 1
            UsbIOBuffer(counter) = line.Address
            counter += 1
            UsbIOBuffer(counter) = line.DataByte
            counter += 1
            packetCount += 1
        Next

        ' E.g. two entries on page 0 give three packets, counter 17 and a package length of 15.
        UsbIOBuffer(0) = (counter - 2) Mod 256     'byte package length
        UsbIOBuffer(1) = (counter - 2) \ 256       'high byte package length, max 65535
        UsbIOBuffer(2) = 9                         'command (in this case pmbus write many byte register)
        UsbIOBuffer(3) = 0
        UsbIOBuffer(4) = packetCount

        ' There is no OnlineMode check here, so this sends even offline.
        check = UsbTxRequest(counter, 1, 20 + counter)      'send data

        If UsbIOBuffer(0) >= 1 Then                          'if byte package length > 0
            check = -2                                      'throw an error
        End If

        i2cWriteBufferList = check

    End Function

    '------------------------------------------------------------------------------------------------------------------------------------------------
    '       Public I2C functions
    '------------------------------------------------------------------------------------------------------------------------------------------------



    Function I2cScanAddress(ByRef SkipReservedAddresses As Boolean) As Integer

        UsbIOBuffer(0) = 2                              'byte package length
        UsbIOBuffer(1) = 0                              'high byte package length, max 65535
        UsbIOBuffer(2) = 11                             'command (in this case i2c address scan)

        ' Flag byte 0 asks the adapter to skip reserved addresses; 1 scans all of them.
        If SkipReservedAddresses Then
            UsbIOBuffer(3) = 0
        Else
            UsbIOBuffer(3) = 1
        End If

        Dim check As Integer = UsbTxRequest(4, 640, 100)                        'send data
        If UsbError = 0 Then
            ' On failure ScanBuffer is zeroed instead, so no stale scan result remains.
            Array.Copy(UsbIOBuffer, 0, ScanBuffer, 0, 640)    'copy to global array
        Else
            For counter As Integer = 0 To 639
                ScanBuffer(counter) = 0
            Next
        End If

        I2cScanAddress = UsbError

    End Function

    '------------------------------------------------------------------------------------------------------------------------------------------------
    '       Public FSW functions
    '------------------------------------------------------------------------------------------------------------------------------------------------

    Function FswSpreadSpectrum(ByVal deviceIndex As Integer, ByVal fssOn As Byte, ByVal interval As Byte) As Integer
        Dim check As Integer

        UsbIOBuffer(0) = 14                             'byte package length
        UsbIOBuffer(1) = 0                              'high byte package length, max 65535
        UsbIOBuffer(2) = &H1D                             'command for setting the spread spectrum
        UsbIOBuffer(3) = Device(deviceIndex).FamilyCode 'Family Code of the device
        UsbIOBuffer(4) = Device(deviceIndex).i2cAddress * 2                        'i2c Address
        UsbIOBuffer(5) = fssOn                          'turn fsw on or off
        UsbIOBuffer(6) = interval                       'time between jumps
        ' This count must match the table bytes that follow; changing the table means changing
        ' this count and the package length together.
        UsbIOBuffer(7) = 8                              'Length of the FSR Array (number of table entries)
        UsbIOBuffer(8) = 52                             'FSR Array
        UsbIOBuffer(9) = 49
        UsbIOBuffer(10) = 46
        UsbIOBuffer(11) = 43
        UsbIOBuffer(12) = 40
        UsbIOBuffer(13) = 43
        UsbIOBuffer(14) = 46
        UsbIOBuffer(15) = 49

        ' The transfer result in UsbError is returned to the caller.
        check = UsbTxRequest(16, 0, 5)                  'Send Data

        FswSpreadSpectrum = UsbError

    End Function

    '------------------------------------------------------------------------------------------------------------------------------------------------
    '       Public PMBus Platform
    '------------------------------------------------------------------------------------------------------------------------------------------------

    Function pmbReadAllRegister() As Integer               'pmbus generic read all register function

        Dim receiveLength As Integer
        Dim Length As Integer
        Dim loop1 As Integer
        Dim loop2 As Integer
        Dim readLength As Integer

        If OnlineMode Then


            Select Case Device(SelectedDeviceIndex).Family
                Case "Manhattan", "ManhattanSVID", "ManhattanSVIDR1"  'all manhattan devices


                Case "Comanche"

                Case "Baxter"

                    Dim Address As Byte = Device(SelectedDeviceIndex).LoopNumber(0).PMBusAddress * 2

                    ' Each read packet uses the read address (Address + 1), sends &HD0 with the
                    ' even register number and reads 2 bytes, so 128 packets cover registers 0 to
                    ' 255.
                    For counter As Integer = 0 To 127
                        UsbIOBuffer(5 + (counter * 5)) = Address + 1
                        UsbIOBuffer(6 + (counter * 5)) = 2        'length for writing
                        UsbIOBuffer(7 + (counter * 5)) = &HD0
                        UsbIOBuffer(8 + (counter * 5)) = counter * 2
                        UsbIOBuffer(9 + (counter * 5)) = 2      'length for reading
                    Next

                    ' Blocks start right after the 128 five-byte read packets (5 + 128*5 = 645).
                    ' Each 10-byte block writes the index through &HD1 to PXI_SEL and then reads
                    ' two bytes of PXI_FILT, so the select must come before the read.
                    loop1 = 645
                    For counter As Integer = 0 To 7
                        UsbIOBuffer(loop1 + 0 + (counter * 10)) = Address
                        UsbIOBuffer(loop1 + 1 + (counter * 10)) = 3 'length for writing
                        UsbIOBuffer(loop1 + 2 + (counter * 10)) = &HD1
                        UsbIOBuffer(loop1 + 3 + (counter * 10)) = BaxterRegisterList.Baxter.PXI_SEL.Address
                        UsbIOBuffer(loop1 + 4 + (counter * 10)) = counter
                        UsbIOBuffer(loop1 + 5 + (counter * 10)) = Address + 1
                        UsbIOBuffer(loop1 + 6 + (counter * 10)) = 2 'length for writing
                        UsbIOBuffer(loop1 + 7 + (counter * 10)) = &HD0
                        UsbIOBuffer(loop1 + 8 + (counter * 10)) = BaxterRegisterList.Baxter.PXI_FILT.Address
                        UsbIOBuffer(loop1 + 9 + (counter * 10)) = 2
                    Next

                    ' 645 + 8*10 = 725, the first byte after the last PXI block.
                    loop2 = loop1 + 10 + 7 * 10
                    For counter As Integer = 0 To 31
                        UsbIOBuffer(loop2 + 0 + (counter * 10)) = Address
                        UsbIOBuffer(loop2 + 1 + (counter * 10)) = 3 'length for writing
                        UsbIOBuffer(loop2 + 2 + (counter * 10)) = &HD1
                        UsbIOBuffer(loop2 + 3 + (counter * 10)) = BaxterRegisterList.Baxter.RO_SEL1.Address
                        UsbIOBuffer(loop2 + 4 + (counter * 10)) = counter
                        UsbIOBuffer(loop2 + 5 + (counter * 10)) = Address + 1
                        UsbIOBuffer(loop2 + 6 + (counter * 10)) = 2 'length for writing
                        UsbIOBuffer(loop2 + 7 + (counter * 10)) = &HD0
                        UsbIOBuffer(loop2 + 8 + (counter * 10)) = BaxterRegisterList.Baxter.MUXED_RO_REG1.Address
                        UsbIOBuffer(loop2 + 9 + (counter * 10)) = 2
                    Next

                    ' 5 header bytes + 128*5 + 8*10 + 32*10 = 1045 bytes sent, so the package
                    ' length in bytes 0-1 is 1043.
                    Length = 645 + 8 * 10 + 32 * 10
                    ' Reply layout: 256 register bytes at UsbIOBuffer(1..256), then 8 two-byte
                    ' PXI_FILT reads from 257, then 32 two-byte MUXED_RO_REG1 reads from 273, for
                    ' 256 + 16 + 64 = 336 bytes.
                    readLength = 256 + 8 * 2 + 32 * 2
                    UsbIOBuffer(0) = 1043 Mod 256
                    UsbIOBuffer(1) = 1043 \ 256
                    UsbIOBuffer(2) = 9
                    UsbIOBuffer(3) = 0
                    ' Packet count: 128 read packets plus two per select-and-read block, 128 + 8*2
                    ' + 32*2 = 208 = &HD0.
                    UsbIOBuffer(4) = &HD0
                    receiveLength = UsbTxRequest(Length, readLength, 200)

                Case "Salem"

                Case "Katahdin"

                Case "Meldara", "MeldaraB"

                Case "M2"

                Case Else

            End Select

            If UsbError = 0 AndAlso UsbIOBuffer(0) = 0 Then
                Select Case Device(SelectedDeviceIndex).Family           'read data into the buffers
                    Case "Baxter"
                        For counter As Integer = 0 To 255
                            Device(SelectedDeviceIndex).Buffer(counter) = Hex(CInt(UsbIOBuffer(1 + counter))).PadLeft(2, "0"c)
                        Next

                        For counter As Integer = 0 To 7
                            ' Only the first byte of each two-byte PXI_FILT read is kept.
                            Device(SelectedDeviceIndex).PhaseCurrent(counter) = UsbIOBuffer(257 + (counter * 2))
                        Next

                        For counter As Integer = 0 To 31
                            Device(SelectedDeviceIndex).MuxedReadOnly(counter) = Hex(CInt(UsbIOBuffer(273 + (counter * 2)))).PadLeft(2, "0"c)
                        Next

                    Case "Manhattan", "ManhattanSVID", "ManhattanSVIDR1"

                    Case "Comanche"

                    Case "Salem"

                    Case "Katahdin"

                    Case "Meldara", "MeldaraB"

                    Case "M2"

                End Select
            End If


            ' The copy above is skipped when the status byte is nonzero, and -2 is returned here.
            If UsbIOBuffer(0) >= 1 Then                                 'if byte package length > 0
                UsbError = -2                                       'throw an error
            End If

        Else
            UsbError = 0
        End If


        pmbReadAllRegister = UsbError

    End Function

    Function pmbWriteAllRegister() As Integer               'pmbus generic write all register function

        Dim receiveLength As Integer
        Dim Address As Byte


        If OnlineMode Then

            Select Case Device(SelectedDeviceIndex).Family
                Case "Manhattan", "ManhattanSVID", "ManhattanSVIDR1"  'all manhattan devices

                Case "Comanche"

                Case "Baxter"

                    ' Each 5-byte packet writes one register byte through &HD1: the register
                    ' number, then its value parsed from the hex string in Buffer. The packet
                    ' count is one byte, so the read-only GPR_2_RO at 255 is left out.
                    Address = Device(SelectedDeviceIndex).LoopNumber(0).PMBusAddress * 2
                    For counter As Integer = 0 To 254                          'write all data from the buffers
                        UsbIOBuffer(5 + (counter * 5)) = Address
                        UsbIOBuffer(6 + (counter * 5)) = 3
                        UsbIOBuffer(7 + (counter * 5)) = &HD1
                        UsbIOBuffer(8 + (counter * 5)) = counter
                        UsbIOBuffer(9 + (counter * 5)) = CByte("&H" & Device(SelectedDeviceIndex).Buffer(counter))
                    Next
                    ' 5 header bytes + 255*5 = 1280 bytes sent, so the package length is 1278.
                    UsbIOBuffer(0) = 1278 Mod 256
                    UsbIOBuffer(1) = 1278 \ 256
                    UsbIOBuffer(2) = 9
                    UsbIOBuffer(3) = 0
                    UsbIOBuffer(4) = 255
                    receiveLength = UsbTxRequest(1280, 1, 200)

                Case "Salem"

                Case "Katahdin"

                Case "Meldara", "MeldaraB"

                Case "M2"

                Case Else

            End Select

            If UsbIOBuffer(0) >= 1 Then                                 'if byte package length > 0
                UsbError = -2                                       'throw an error
            End If
        Else
            UsbError = 0
        End If


        pmbWriteAllRegister = UsbError

    End Function

    Function pmbReadRegister(ByVal registerAddress As Integer) As Integer      'read pmbus register

        Dim receiveLength As Integer


        If OnlineMode Then

            Select Case Device(SelectedDeviceIndex).Family
                Case "Manhattan"

                    UsbIOBuffer(0) = 6                                      'byte package length
                    UsbIOBuffer(1) = 0                                      'high byte package length, max 65535
                    UsbIOBuffer(2) = 5                                      'set command to write word
                    ' PMBus address of the first loop, shifted left one bit for the 8-bit address
                    ' form.
                    UsbIOBuffer(3) = Device(SelectedDeviceIndex).LoopNumber(0).PMBusAddress * 2        'set i2c address auto
                    UsbIOBuffer(4) = 2                                      'write length for register address
                    UsbIOBuffer(5) = 2                                      'read data length byte
                    UsbIOBuffer(6) = &HD0                                   'register command for reading data
                    ' Only one command byte is sent here, so registerAddress must be below 256.
                    UsbIOBuffer(7) = registerAddress                        'only low byte command

                    receiveLength = UsbTxRequest(8, 2, 5)                   'send data

                Case "Comanche"



                Case "Baxter"


                    UsbIOBuffer(0) = 6                                      'byte package length
                    UsbIOBuffer(1) = 0                                      'high byte package length, max 65535
                    UsbIOBuffer(2) = 5                                      'set command to write word
                    UsbIOBuffer(3) = Device(SelectedDeviceIndex).LoopNumber(0).PMBusAddress * 2        'set i2c address auto
                    UsbIOBuffer(4) = 2                                      'write length for register address
                    UsbIOBuffer(5) = 2                                      'read data length byte
                    UsbIOBuffer(6) = &HD0                                   'register command for reading data
                    UsbIOBuffer(7) = registerAddress                        'only low byte command

                    receiveLength = UsbTxRequest(8, 3, 5)                   'send data

                Case "Rocky", "RockyR2", "Acadia", "AcadiaR1", "AcadiaR2", "AcadieR0", "TerminatorR0"

                    ' This family takes a 16-bit command, low byte first, and always reads the
                    ' aligned even/odd pair.
                    If registerAddress Mod 2 = 1 Then
                        registerAddress = registerAddress - 1
                    End If

                    UsbIOBuffer(0) = 7                                      'byte package length
                    UsbIOBuffer(1) = 0                                      'high byte package length, max 65535
                    UsbIOBuffer(2) = 5                                      'set command to write word
                    UsbIOBuffer(3) = Device(SelectedDeviceIndex).LoopNumber(0).PMBusAddress * 2       'set i2c address auto
                    UsbIOBuffer(4) = 2                                      'write length for register address
                    UsbIOBuffer(5) = 3                                      'read data length byte
                    UsbIOBuffer(6) = &HD0                                   'register command for reading data
                    UsbIOBuffer(7) = registerAddress Mod 256                     'low byte command
                    UsbIOBuffer(8) = registerAddress \ 256                        'high byte command

                    receiveLength = UsbTxRequest(9, 3, 5)                   'send data

                Case Else

            End Select

            If UsbIOBuffer(0) >= 1 Then                                 'if byte package length > 0
                UsbError = -2                                       'throw an error
            End If

            If UsbError = 0 Then
                Select Case Device(SelectedDeviceIndex).Family           'read data into the buffers
                    Case "Manhattan", "Comanche", "Baxter"

                        ' Only the first data byte is stored, at registerAddress.
                        Device(SelectedDeviceIndex).Buffer(registerAddress) = Hex(CInt(UsbIOBuffer(1))).PadLeft(2, "0"c)

                    Case "Rocky", "RockyR2", "Acadia", "AcadiaR1", "AcadiaR2", "AcadieR0", "TerminatorR0"

                        ' Reply bytes 1 and 2 are the low and high byte of the pair.
                        Device(SelectedDeviceIndex).Buffer(registerAddress) = Hex(CInt(UsbIOBuffer(1))).PadLeft(2, "0"c)
                        Device(SelectedDeviceIndex).Buffer(registerAddress + 1) = Hex(CInt(UsbIOBuffer(2))).PadLeft(2, "0"c)

                End Select
            End If


        Else
            UsbError = 0
        End If

        pmbReadRegister = UsbError

    End Function

End Module
