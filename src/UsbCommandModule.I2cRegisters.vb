' Sends register reads and writes to I2C devices through a USB adapter and keeps each device's
' register map as two-digit hex strings in Device(...).Buffer. Most requests are built in the
' shared UsbIOBuffer and sent with UsbTxRequest. In those requests, bytes 0-1 give a little-endian
' count of the bytes that follow, then come a command byte and operands. The reply puts a status
' byte at index 0 and data from index 1, and a nonzero status turns UsbError into -2. Devices with
' wide register addresses are paged by first writing the high byte to register &HFF. When
' OnlineMode is off, the functions skip the hardware and return 0, and I2cReadReg reads the cache.
Partial Module UsbCommandModule
    ''' <summary>
    ''' Number of payload bytes at the start of MrwCmdBuffer that the batch senders transmit; the
    ''' caller sets it before calling ExeMultipleReadWrite or ExeMultipleRWx.
    ''' </summary>
    Public MrwBufferIndex As Integer
    ''' <summary>
    ''' Number of data bytes ExeMultipleReadWrite expects after the status byte and copies back into
    ''' MrwCmdBuffer.
    ''' </summary>
    Public MrwNoReadByte As Integer
    ''' <summary>
    ''' Mode stored by ExeMultipleReadWrite and reused by ExeMultipleRWx for its single or final
    ''' packet, so ExeMultipleRWx sends the mode from the last ExeMultipleReadWrite call, or 0 if
    ''' there was none.
    ''' </summary>
    Dim MrwMode As Byte
    ''' <summary>
    ''' Payload for batch commands; ExeMultipleReadWrite overwrites its start with read-back data,
    ''' so it must be refilled before the next batch.
    ''' </summary>
    Public MrwCmdBuffer() As Byte

    ''' <summary>
    ''' Streams MrwBufferIndex bytes of MrwCmdBuffer straight to the device with SI_Write, in
    ''' packets of at most 64 bytes: byte 0 is 9, byte 1 a flag, byte 2 the data count, then up to
    ''' 61 data bytes. Fewer than 62 bytes go as one packet flagged MrwMode; longer data goes as a
    ''' first packet flagged 4, middle packets flagged 5 and a last packet flagged 6 + MrwMode. For
    ''' example, 150 bytes are sent as 61, 61 and 28.
    ''' </summary>
    Private Sub ExeMultipleRWx()
        Dim r, len1, NumBytesRet As Integer
        Dim index As Integer = 0
        Dim r0200BytesSeg(100), MrwTXBuff(400) As Byte
        Dim BufferIndex As Integer = 0
        Dim BytesField As Integer = MrwBufferIndex

        BytesField = MrwBufferIndex

        ' At exactly 62 bytes the multi-packet path runs, sending 61 bytes and then a final packet
        ' of 1.
        If BytesField < 62 Then 'only needs one packet to finish this command
            MrwTXBuff(0) = 9
            MrwTXBuff(1) = MrwMode
            MrwTXBuff(2) = BytesField
            For r = 0 To BytesField - 1
                MrwTXBuff(3 + r) = MrwCmdBuffer(r)
            Next

            Try
                ' Three header bytes plus the data; a write that reports fewer bytes than
                ' requested counts as a failure, the same as a nonzero return.
                len1 = MrwBufferIndex + 3
                NumBytesRet = 0
                r = USBXpressModule.SI_Write(USBXpressModule.hUSBDevice, MrwTXBuff(0), len1, NumBytesRet, 0)
                If (NumBytesRet <> len1) Or (r <> 0) Then
                    UsbError = -1
                Else
                    UsbError = 0
                End If
            Catch ex As Exception
                UsbError = -1
            End Try

        Else 'Big number of bytes received
            MrwTXBuff(0) = 9
            ' The first packet of a long stream carries flag 4 and a full 61-byte load, 64 bytes
            ' in all.
            MrwTXBuff(1) = 4
            MrwTXBuff(2) = 61
            For r = 0 To 60
                MrwTXBuff(3 + r) = MrwCmdBuffer(index + r)
            Next

            Try
                len1 = 64
                NumBytesRet = 0
                r = USBXpressModule.SI_Write(USBXpressModule.hUSBDevice, MrwTXBuff(0), len1, NumBytesRet, 0)
                If (NumBytesRet <> len1) Or (r <> 0) Then
                    UsbError = -1
                    ' A failed packet returns at once, so the device never gets the closing packet
                    ' flagged 6 + MrwMode.
                    Exit Sub
                Else
                    UsbError = 0
                End If
            Catch ex As Exception
                UsbError = -1
                Exit Sub
            End Try

            index += 61
            BytesField = MrwBufferIndex - 61
            ' Five-millisecond pause between packets.
            System.Threading.Thread.Sleep(5)

            ' The loop stops once 61 or fewer bytes remain, so the last packet carries 1 to 61
            ' bytes; with 122 bytes the loop body never runs and the last packet holds 61.
            While BytesField > 61
                MrwTXBuff(0) = 9
                MrwTXBuff(1) = 5
                MrwTXBuff(2) = 61
                For r = 0 To 60
                    MrwTXBuff(3 + r) = MrwCmdBuffer(index + r)
                Next

                Try
                    len1 = 64
                    NumBytesRet = 0
                    r = USBXpressModule.SI_Write(USBXpressModule.hUSBDevice, MrwTXBuff(0), len1, NumBytesRet, 0)
                    If (NumBytesRet <> len1) Or (r <> 0) Then
                        UsbError = -1
                        Exit Sub
                    Else
                        UsbError = 0
                    End If
                Catch ex As Exception
                    UsbError = -1
                    Exit Sub
                End Try
                index += 61
                BytesField = BytesField - 61
                System.Threading.Thread.Sleep(5)
            End While
            MrwTXBuff(0) = 9
            ' Closing flag is MrwMode plus 6; mode 2, for example, gives 8.
            MrwTXBuff(1) = 6 + MrwMode
            MrwTXBuff(2) = BytesField
            For r = 0 To BytesField - 1
                MrwTXBuff(3 + r) = MrwCmdBuffer(index + r)
            Next
            Try
                len1 = BytesField + 3
                NumBytesRet = 0
                ' UsbError is set by each packet's write in turn, and a failed packet ends the send,
                ' so after return it reflects the failed write or the final write.
                r = USBXpressModule.SI_Write(USBXpressModule.hUSBDevice, MrwTXBuff(0), len1, NumBytesRet, 0)
                If (NumBytesRet <> len1) Or (r <> 0) Then
                    UsbError = -1
                Else
                    UsbError = 0
                End If
            Catch ex As Exception
                UsbError = -1
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Sends the whole batch as one UsbTxRequest frame and, when UsbTxRequest returns 0, copies the
    ''' reply over MrwCmdBuffer. Byte 2 is command 9 and byte 3 the mode. The function returns the
    ''' shared UsbError, not UsbTxRequest's result.
    ''' </summary>
    Function ExeMultipleReadWrite(ByVal mode As Byte) As Integer
        Dim r, len1 As Integer
        MrwMode = mode '1;write, 2;read-write
        ' The count covers the command, the mode and the payload: MrwBufferIndex 300 gives 302,
        ' stored as 46 then 1 (46 + 1*256).
        UsbIOBuffer(0) = (MrwBufferIndex + 2) Mod 256
        UsbIOBuffer(1) = (MrwBufferIndex + 2) \ 256
        UsbIOBuffer(2) = &H9
        UsbIOBuffer(3) = MrwMode
        For r = 0 To MrwBufferIndex - 1
            UsbIOBuffer(4 + r) = MrwCmdBuffer(r)
        Next

        ' The reply size is a leading status byte plus MrwNoReadByte data bytes.
        len1 = UsbTxRequest(MrwBufferIndex + 4, MrwNoReadByte + 1, 50)    'TX data len1 =MrwBufferIndex + 4, RX len = MrwNoReadByte + 1, timeout 50msec
        If len1 = 0 Then
            ' Copying starts at index 1, past the status byte; MrwCmdBuffer must hold at least
            ' MrwNoReadByte elements or Array.Copy throws.
            Array.Copy(UsbIOBuffer, 1, MrwCmdBuffer, 0, MrwNoReadByte)
        End If

        Return UsbError
    End Function
    ''' <summary>
    ''' Sends the two raw bytes 0 and 2 with SI_Write, with no length prefix, and sets UsbError from
    ''' the outcome of the write.
    ''' </summary>
    Private Sub SetFastI2C()
        Dim r, length, NumBytesRet As Integer

        length = 2
        UsbIOBuffer(0) = 0
        UsbIOBuffer(1) = 2              '&H0002 write command id
        Try
            NumBytesRet = 0
            r = USBXpressModule.SI_Write(USBXpressModule.hUSBDevice, UsbIOBuffer(0), length, NumBytesRet, 0)
            If (NumBytesRet <> length) Or (r <> 0) Then
                UsbError = -1
            Else
                UsbError = 0
            End If
        Catch ex As Exception
            UsbError = -1
        End Try
    End Sub
    ''' <summary>
    ''' Reads the selected device's whole 256-byte register map in one request, plus extra
    ''' phase-current and muxed read-only bytes for most families. The family decides the code in
    ''' byte 3 and which register addresses follow the I2C address. The reply length is 1 status
    ''' byte + 256 registers + extras: Comanche's 273 adds 16 (two bytes per phase), Baxter and
    ''' Salem's 297 add 8 phase bytes and 32 muxed bytes, and Katahdin's 261 adds 4.
    ''' </summary>
    Function i2cReadAllRegister() As Integer
        Dim r As Integer
        Dim hexValue As Byte

        ' A family not listed here leaves the code at 0 and matches no case below, so no request
        ' is sent and the outcome depends on UsbError and UsbIOBuffer(0) as earlier calls left
        ' them.
        Select Case Device(SelectedDeviceIndex).Family
            Case "Manhattan"
                hexValue = 0
            Case "Comanche"
                hexValue = 1
            Case "Baxter"
                hexValue = 2
            Case "Katahdin"
                hexValue = 4
            Case "Salem"
                hexValue = 6
            Case "Meldara", "MeldaraB"
                hexValue = 7
            Case "ManhattanSVID", "ManhattanSVIDR1"
                hexValue = 8
            Case "M2"
                hexValue = 10
        End Select
        If (OnlineMode) Then
            UsbIOBuffer(2) = &H2
            UsbIOBuffer(3) = hexValue
            ' The 7-bit I2C address shifted left one place, the form every frame in this module
            ' uses.
            UsbIOBuffer(4) = Device(SelectedDeviceIndex).i2cAddress * 2

            Select Case Device(SelectedDeviceIndex).Family
                Case "Manhattan", "ManhattanSVID", "ManhattanSVIDR1"
                    ' Bytes 0-1 count what follows: here 3 (command, family code, address), so 5
                    ' bytes go out in all.
                    UsbIOBuffer(0) = &H3
                    UsbIOBuffer(1) = 0
                    r = UsbTxRequest(5, 257, 50)
                Case "Comanche"
                    UsbIOBuffer(0) = &H6
                    UsbIOBuffer(1) = 0

                    ' Register addresses sent with the request; each adds one to the count in byte
                    ' 0.
                    UsbIOBuffer(5) = &HE3
                    UsbIOBuffer(6) = &H95
                    UsbIOBuffer(7) = &H96
                    r = UsbTxRequest(8, 273, 50)
                Case "Baxter"
                    UsbIOBuffer(0) = &H7
                    UsbIOBuffer(1) = 0

                    UsbIOBuffer(5) = BaxterRegisterList.Baxter.PXI_SEL.Address
                    UsbIOBuffer(6) = BaxterRegisterList.Baxter.PXI_FILT.Address
                    UsbIOBuffer(7) = BaxterRegisterList.Baxter.RO_SEL1.Address
                    UsbIOBuffer(8) = BaxterRegisterList.Baxter.MUXED_RO_REG1.Address
                    r = UsbTxRequest(9, 297, 50)
                Case "Salem"
                    UsbIOBuffer(0) = &H7
                    UsbIOBuffer(1) = 0
                    UsbIOBuffer(5) = SalemRegisterList.Salem.PXI_SEL.Address
                    UsbIOBuffer(6) = SalemRegisterList.Salem.PXI_FILT.Address
                    UsbIOBuffer(7) = SalemRegisterList.Salem.RO_SEL1.Address
                    UsbIOBuffer(8) = SalemRegisterList.Salem.MUXED_RO_REG1.Address
                    r = UsbTxRequest(9, 297, 50)
                Case "Katahdin"
                    UsbIOBuffer(0) = &H5
                    UsbIOBuffer(1) = 0

                    UsbIOBuffer(5) = &HE2
                    UsbIOBuffer(6) = &H91
                    r = UsbTxRequest(7, 261, 50)
                Case "Meldara", "MeldaraB"
                    UsbIOBuffer(0) = &H5
                    UsbIOBuffer(1) = 0

                    UsbIOBuffer(5) = &HE2
                    UsbIOBuffer(6) = &H92
                    r = UsbTxRequest(7, 265, 50)
                Case "M2"
                    UsbIOBuffer(0) = &H3
                    UsbIOBuffer(1) = 0
                    r = UsbTxRequest(5, 265, 50)
            End Select

            ' Decoding needs both a good transfer and a zero status byte; the Hex function gives
            ' uppercase digits, padded to two characters.
            If UsbError = 0 AndAlso UsbIOBuffer(0) = 0 Then
                Select Case Device(SelectedDeviceIndex).Family
                    Case "Baxter"
                        For i As Integer = 0 To 255
                            Device(SelectedDeviceIndex).Buffer(i) = Hex(UsbIOBuffer(1 + i)).PadLeft(2, "0")
                        Next
                        For i As Integer = 0 To 7
                            ' Phase currents are taken as raw single bytes here, unlike the
                            ' two-byte Comanche form.
                            Device(SelectedDeviceIndex).PhaseCurrent(i) = UsbIOBuffer(257 + i)
                        Next
                        For i As Integer = 0 To 31
                            ' The muxed read-only bytes follow the 8 phase bytes, at indexes 265
                            ' to 296.
                            Device(SelectedDeviceIndex).MuxedReadOnly(i) = Hex(UsbIOBuffer(265 + i)).PadLeft(2, "0")
                        Next
                    Case "Comanche"
                        For i As Integer = 0 To 255
                            Device(SelectedDeviceIndex).Buffer(i) = Hex(UsbIOBuffer(1 + i)).PadLeft(2, "0")
                        Next
                        For i As Integer = 0 To 7
                            ' The first byte holds the top eight bits, and the top two bits of the
                            ' second are the low bits. 0x12, 0xC0 gives 18*4 + 3 = 75.
                            Device(SelectedDeviceIndex).PhaseCurrent(i) = (CInt(UsbIOBuffer(257 + i * 2)) * 4) + (CInt(UsbIOBuffer(257 + i * 2 + 1)) \ 64)
                        Next
                    Case "Katahdin"
                        For i As Integer = 0 To 255
                            Device(SelectedDeviceIndex).Buffer(i) = Hex(UsbIOBuffer(1 + i)).PadLeft(2, "0")
                        Next
                        For i As Integer = 0 To 3
                            Device(SelectedDeviceIndex).PhaseCurrent(i) = UsbIOBuffer(257 + i)
                        Next
                    Case "Meldara", "MeldaraB"
                        For i As Integer = 0 To 255
                            Device(SelectedDeviceIndex).Buffer(i) = Hex(UsbIOBuffer(1 + i)).PadLeft(2, "0")
                        Next
                        For i As Integer = 0 To 7
                            Device(SelectedDeviceIndex).PhaseCurrent(i) = UsbIOBuffer(257 + i)
                        Next
                    Case "Manhattan", "ManhattanSVID", "ManhattanSVIDR1"
                        For i As Integer = 0 To 255
                            Device(SelectedDeviceIndex).Buffer(i) = Hex(UsbIOBuffer(1 + i)).PadLeft(2, "0")
                        Next
                    Case "Salem"
                        For i As Integer = 0 To 255
                            Device(SelectedDeviceIndex).Buffer(i) = Hex(UsbIOBuffer(1 + i)).PadLeft(2, "0")
                        Next
                        For i As Integer = 0 To 7
                            Device(SelectedDeviceIndex).PhaseCurrent(i) = UsbIOBuffer(257 + i)
                        Next
                        For i As Integer = 0 To 31
                            Device(SelectedDeviceIndex).MuxedReadOnly(i) = Hex(UsbIOBuffer(265 + i)).PadLeft(2, "0")
                        Next
                    Case "M2"
                        For i As Integer = 0 To 255
                            Device(SelectedDeviceIndex).Buffer(i) = Hex(UsbIOBuffer(1 + i)).PadLeft(2, "0")
                        Next
                        For i As Integer = 0 To 7
                            Device(SelectedDeviceIndex).PhaseCurrent(i) = UsbIOBuffer(257 + i)
                        Next
                End Select
            End If

            ' The decode above is skipped when the status byte is nonzero, and -2 is returned here.
            If UsbIOBuffer(0) >= 1 Then
                UsbError = -2
            End If

        Else
            ' Offline, no hardware is touched and 0 is returned with the cache unchanged.
            UsbError = &H0
        End If

        Return UsbError
    End Function

    'write reg16 or reg8 will need to specify FF command first to set phase that we are putting in , 
    'then this reg16 command
    Function i2cWriteRegister(ByVal regAddress As Integer) As Integer
        ' Writes the cached Buffer value at regAddress to the device, so that entry must already
        ' hold a hex string. The reply is a single status byte, and a nonzero status returns -2.
        If (OnlineMode) Then
            Dim r As Integer

            '54E has 16bit register, not regular 8bit register which the usbcommand is designed for
            If Device(SelectedDeviceIndex).Family = "Rocky" Or Device(SelectedDeviceIndex).Family = "RockyR2" Or _
            Device(SelectedDeviceIndex).Family = "Acadia" Or Device(SelectedDeviceIndex).Family = "AcadiaR1" Or _
            Device(SelectedDeviceIndex).Family = "AcadiaR2" Or Device(SelectedDeviceIndex).Family = "AcadieR0" Then
                Dim reg16(1) As Byte
                ' For example, regAddress &H1A4 splits into low byte &HA4 and page 1; page 1 is
                ' first written to register &HFF, then &HA4 receives Buffer(&H1A4) and
                ' Buffer(&H1A5).
                reg16(0) = regAddress Mod 256
                reg16(1) = regAddress \ 256
                ' When the low byte is &HFF, the page write is skipped and the data goes straight
                ' to register &HFF.
                If reg16(0) <> 255 Then
                    UsbIOBuffer(0) = 5
                    UsbIOBuffer(1) = 0
                    UsbIOBuffer(2) = &H3
                    UsbIOBuffer(3) = Device(SelectedDeviceIndex).i2cAddress * 2
                    UsbIOBuffer(4) = &H2
                    UsbIOBuffer(5) = &HFF
                    UsbIOBuffer(6) = reg16(1)

                    r = UsbTxRequest(7, 1, 5)
                    ' Checking the status here means a refused page select stops the sequence with
                    ' -2 before any data is written.
                    If UsbIOBuffer(0) >= 1 Then
                        UsbError = -2
                        Return UsbError
                    End If

                    ' Short wait between the page write and the data write.
                    System.Threading.Thread.Sleep(5)
                End If


                UsbIOBuffer(0) = &H6
                UsbIOBuffer(1) = &H0
                UsbIOBuffer(2) = &H3
                UsbIOBuffer(3) = Device(SelectedDeviceIndex).i2cAddress * 2
                ' Three bytes follow: the register's low byte and two data bytes, so
                ' Buffer(regAddress + 1) must also hold a hex string.
                UsbIOBuffer(4) = &H3
                UsbIOBuffer(5) = reg16(0)
                UsbIOBuffer(6) = CByte("&H" & Device(SelectedDeviceIndex).Buffer(regAddress))
                UsbIOBuffer(7) = CByte("&H" & Device(SelectedDeviceIndex).Buffer(regAddress + 1))
                r = UsbTxRequest(8, 1, 5)
            Else 'regular register

                UsbIOBuffer(0) = &H5
                UsbIOBuffer(1) = &H0
                UsbIOBuffer(2) = &H3
                UsbIOBuffer(3) = Device(SelectedDeviceIndex).i2cAddress * 2
                UsbIOBuffer(4) = &H2

                ' Storing an Integer above 255 in a Byte element throws OverflowException, so this
                ' path needs regAddress between 0 and 255.
                UsbIOBuffer(5) = regAddress
                UsbIOBuffer(6) = CByte("&H" & Device(SelectedDeviceIndex).Buffer(regAddress))
                r = UsbTxRequest(7, 1, 5)
            End If
            If UsbIOBuffer(0) >= 1 Then
                UsbError = -2
            End If


        Else
            UsbError = &H0
        End If
        Return UsbError
    End Function
    ''' <summary>
    ''' The same two-byte register write as the regular path of i2cWriteRegister, but with the
    ''' address and data given by the caller and no use of the cache.
    ''' </summary>
    Function i2cWriteReg(ByVal slaveAddress As Byte, ByVal regAddress As Byte, ByVal regData As Byte) As Integer
        If (OnlineMode) Then
            Dim r As Integer

            UsbIOBuffer(0) = &H5
            UsbIOBuffer(1) = &H0
            UsbIOBuffer(2) = &H3
            UsbIOBuffer(3) = slaveAddress * 2
            UsbIOBuffer(4) = &H2

            UsbIOBuffer(5) = regAddress
            UsbIOBuffer(6) = regData
            r = UsbTxRequest(7, 1, 5)

            If UsbIOBuffer(0) >= 1 Then
                UsbError = -2
            End If
        Else
            UsbError = &H0
        End If
        Return UsbError
    End Function


    ''' <summary>
    ''' Reads one register into Buffer(regAddress) as a hex string; only Rocky and RockyR2 use the
    ''' page write through register &amp;HFF here. In the read frame, byte 2 is command 5 and byte 4
    ''' is the number of bytes to read, as i2cReadWord also shows.
    ''' </summary>
    Function I2cReadRegister(ByVal regAddress As Integer) As Integer
        If (OnlineMode) Then
            Dim r As Integer

            If Device(SelectedDeviceIndex).Family = "Rocky" Or Device(SelectedDeviceIndex).Family = "RockyR2" Then
                Dim reg16(1) As Byte
                reg16(0) = regAddress Mod 256
                reg16(1) = regAddress \ 256
                If reg16(0) <> 255 Then
                    UsbIOBuffer(0) = &H5
                    UsbIOBuffer(1) = &H0
                    UsbIOBuffer(2) = &H3
                    UsbIOBuffer(3) = Device(SelectedDeviceIndex).i2cAddress * 2
                    UsbIOBuffer(4) = &H2
                    UsbIOBuffer(5) = &HFF
                    UsbIOBuffer(6) = reg16(1)

                    r = UsbTxRequest(7, 1, 5)
                    If UsbIOBuffer(0) >= 1 Then
                        UsbError = -2
                        Return UsbError
                    End If
                    System.Threading.Thread.Sleep(5)
                End If


                UsbIOBuffer(0) = &H5
                UsbIOBuffer(1) = &H0
                UsbIOBuffer(2) = &H5
                UsbIOBuffer(3) = Device(SelectedDeviceIndex).i2cAddress * 2
                UsbIOBuffer(4) = &H1
                UsbIOBuffer(5) = &H1
                UsbIOBuffer(6) = reg16(0)
                ' The reply is the status byte plus one data byte at index 1.
                r = UsbTxRequest(7, 2, 5)
            Else
                UsbIOBuffer(0) = &H5
                UsbIOBuffer(1) = &H0
                UsbIOBuffer(2) = &H5
                UsbIOBuffer(3) = Device(SelectedDeviceIndex).i2cAddress * 2
                UsbIOBuffer(4) = &H1
                UsbIOBuffer(5) = &H1
                UsbIOBuffer(6) = regAddress
                r = UsbTxRequest(7, 2, 5)
            End If

            If UsbError = 0 Then
                ' The byte is stored before the status check below, so a nonzero status with
                ' UsbError 0 still updates Buffer yet returns -2; a failed transfer stores "FF"
                ' instead.
                Device(SelectedDeviceIndex).Buffer(regAddress) = Hex(UsbIOBuffer(1)).PadLeft(2, "0")
            Else
                Device(SelectedDeviceIndex).Buffer(regAddress) = "FF"
            End If

            If UsbIOBuffer(0) >= 1 Then
                UsbError = -2
            End If

        Else
            UsbError = &H0
        End If
        Return UsbError
    End Function
    ''' <summary>
    ''' Returns the register value itself. Online, only UsbError is checked, and a failed read gives
    ''' &amp;HFF, which looks the same as a register holding &amp;HFF. Offline, it parses the
    ''' selected device's cached hex string and ignores slaveAddress.
    ''' </summary>
    Function I2cReadReg(ByVal slaveAddress As Byte, ByVal regAddress As Byte) As Byte
        If (OnlineMode) Then
            Dim r As Integer
            UsbIOBuffer(0) = &H5
            UsbIOBuffer(1) = &H0
            UsbIOBuffer(2) = &H5
            UsbIOBuffer(3) = slaveAddress * 2
            UsbIOBuffer(4) = &H1
            UsbIOBuffer(5) = &H1
            UsbIOBuffer(6) = regAddress
            r = UsbTxRequest(7, 2, 5)

            If UsbError = 0 Then
                Return (UsbIOBuffer(1))
            Else
                Return &HFF
            End If
        Else
            Return CByte("&H" & Device(SelectedDeviceIndex).Buffer(regAddress))
        End If
    End Function
    ''' <summary>
    ''' Reads two consecutive registers at an even address into Device(deviceIndex).Buffer: a page
    ''' write through register &amp;HFF, then a two-byte read. The device comes from deviceIndex,
    ''' not SelectedDeviceIndex.
    ''' </summary>
    Function i2cReadWord(ByVal deviceIndex As Integer, ByVal regAddress As Integer) As Integer
        Dim r As Integer
        Dim regAddressL As Byte
        Dim regAddressH As Integer

        ' Odd addresses round down: &H135 becomes &H134, giving low byte &H34 and page 1, and both
        ' &H134 and &H135 are filled.
        If regAddress Mod 2 = 1 Then
            regAddress = regAddress - 1
        End If

        regAddressL = regAddress Mod 256
        regAddressH = regAddress \ 256

        'OK, Start Byte 1, Stop, i2c address,          reg address, do start\
        'SetRegisterPointer        type: OK, Start Byte 2, Stop, i2c address + 1, 
        'ReadWord                  type: read 2 Bytes, Stop, Restart
        'SetRegisterPointer
        'ReadWord
        'SetRegisterPointer
        'ReadWord
        'Last Step
        'Long method for writing the register address to set pointer at
        'SetRegisterPointer        Type: OK, Start Byte, Stop, slaveAddress, regAddress, do Start
        'ReadWord                  Type: READ 2 Bytes, Stop, Restart i2c
        'SetRegisterPointer
        'ReadWord
        'SetRegisterPointer
        'ReadWord
        'Last Setp .


        If (OnlineMode) Then
            ' After rounding, the low byte is even, so it is never &HFF and the page write runs on
            ' every online call.
            If (regAddressL <> &HFF) Then
                UsbIOBuffer(0) = &H5
                UsbIOBuffer(1) = &H0
                UsbIOBuffer(2) = &H3
                UsbIOBuffer(3) = Device(deviceIndex).i2cAddress * 2
                UsbIOBuffer(4) = &H2                        'write 2 byte
                UsbIOBuffer(5) = &HFF
                UsbIOBuffer(6) = regAddressH
                r = UsbTxRequest(7, 1, 5)
                If UsbIOBuffer(0) >= 1 Then
                    UsbError = -2
                    Return UsbError
                End If
            End If
            UsbIOBuffer(0) = &H5
            UsbIOBuffer(1) = &H0
            UsbIOBuffer(2) = &H5
            UsbIOBuffer(3) = Device(deviceIndex).i2cAddress * 2
            UsbIOBuffer(4) = &H2                            'read 2 byte, they are stored on consecutive register, so wrong to ask for 2 non consecutive register
            UsbIOBuffer(5) = &H1
            UsbIOBuffer(6) = regAddressL
            ' The reply is the status byte, then the two register bytes at indexes 1 and 2.
            r = UsbTxRequest(7, 3, 5)

            If UsbIOBuffer(0) >= 1 Then
                ' Setting -2 here also makes the decode below skip when the status is nonzero.
                UsbError = -2
            End If

            If UsbError = 0 Then                        ' only gets to decode if the usb error is zero.
                Device(deviceIndex).Buffer(regAddress) = Hex(UsbIOBuffer(1)).PadLeft(2, "0")
                Device(deviceIndex).Buffer(regAddress + 1) = Hex(UsbIOBuffer(2)).PadLeft(2, "0")
            End If

        Else
            ' Offline returns 0 and leaves the cache unchanged.
            UsbError = &H0
        End If

        Return UsbError
    End Function


End Module
