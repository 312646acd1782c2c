Option Strict Off

Imports System.Runtime.InteropServices
Imports System.Threading

Imports Microsoft.Win32.SafeHandles

Imports System.Math


Partial Module UsbCommandModule


    ''' <summary>
    ''' Seven-bit address used by the Rocky I2C paging functions. It is doubled before sending, so
    ''' values above 127 do not fit the byte slot.
    ''' </summary>
    Public I2CSlaveAddress As Byte

    ' PMBus write functions:
    Public Function pmbWriteRegister(ByVal registerAddress As Integer) As Integer


        ' Sends the value held in the selected device's Buffer for registerAddress. Offline
        ' nothing is sent and 0 is returned. Comanche and family names not listed here send
        ' nothing.
        If OnlineMode = True Then ' ***** Online mode *****

            Dim Result As Integer

            Dim deviceFamily As String

            ' Buffer entries are two-digit hex strings parsed with CByte("&H" & ...). Text that is
            ' not hex throws instead of producing an error code.
            deviceFamily = Device(SelectedDeviceIndex).Family
            Select Case deviceFamily

                Case "Manhattan"
                    UsbIOBuffer(0) = &H6                                   ' #UsbTxSize (MSB)
                    UsbIOBuffer(1) = 0                                     ' #UsbTxSize (LSB)
                    UsbIOBuffer(2) = &H3                                   ' code size        - no. of bytes in PICC programs between this point and label "end"
                    ' The seven-bit PMBus address is shifted left one bit, so 0x40 becomes 0x80.
                    ' Addresses above 127 overflow the byte.
                    UsbIOBuffer(3) = Device(SelectedDeviceIndex).LoopNumber(0).PMBusAddress * 2                      ' PMBusAddress
                    UsbIOBuffer(4) = 3                               ' pmb_write          (3 bytes to be sent)
                    UsbIOBuffer(5) = &HD1                            ' pmb_command (register address)
                    ' Single-byte families put the whole address in one byte, so registerAddress
                    ' must be 0-255.
                    UsbIOBuffer(6) = registerAddress                 ' pmb_data
                    UsbIOBuffer(7) = CByte("&H" & Device(SelectedDeviceIndex).Buffer(registerAddress))
                    Result = UsbTxRequest(8, 1, 5)
                Case "Comanche"


                Case "Baxter"
                    UsbIOBuffer(0) = &H6                                   ' #UsbTxSize (MSB)
                    UsbIOBuffer(1) = 0                                     ' #UsbTxSize (LSB)
                    UsbIOBuffer(2) = &H3                                   ' code size        - no. of bytes in PICC programs between this point and label "end"
                    UsbIOBuffer(3) = Device(SelectedDeviceIndex).LoopNumber(0).PMBusAddress * 2                      ' PMBusAddress
                    UsbIOBuffer(4) = 3                               ' pmb_write          (3 bytes to be sent)
                    UsbIOBuffer(5) = &HD1                            ' pmb_command (register address)
                    UsbIOBuffer(6) = registerAddress                 ' pmb_data

                    UsbIOBuffer(7) = CByte("&H" & Device(SelectedDeviceIndex).Buffer(registerAddress))
                    Result = UsbTxRequest(8, 1, 5)

                Case "Rocky" ' Multi-byte: First send Reg Addr then Data (Data is 2 bytes)
                    ' Two-byte registers start at even addresses. 0x0135 becomes 0x0134, and
                    ' Buffer entries 0x0134 and 0x0135 are both sent.
                    If registerAddress Mod 2 = 1 Then registerAddress -= 1    ' Because of 2 bytes

                    UsbIOBuffer(0) = &H9                                     ' #UsbTxSize (MSB)
                    UsbIOBuffer(1) = 0                                       ' #UsbTxSize (LSB)
                    UsbIOBuffer(2) = &H3                                     ' code size        - no. of bytes in PICC programs between this point and label "end"
                    UsbIOBuffer(3) = Device(SelectedDeviceIndex).LoopNumber(0).PMBusAddress * 2                 '  device address
                    UsbIOBuffer(4) = &H6                                     ' pmb_write          (6 bytes to be sent)
                    ' Rocky uses command 0xD1 while the Acadia group below uses 0xD0. Keep each
                    ' family's command byte with its own case.
                    UsbIOBuffer(5) = &HD1                                    ' pmb_command (register address)
                    UsbIOBuffer(6) = &H4                                     ' pmb_data (4 bytes to follow)
                    ' Low byte first, then high byte. Address 0x0134 goes out as 0x34, 0x01.
                    UsbIOBuffer(7) = registerAddress Mod 256
                    UsbIOBuffer(8) = registerAddress \ 256
                    UsbIOBuffer(9) = CByte("&H" & Device(SelectedDeviceIndex).Buffer(registerAddress))
                    UsbIOBuffer(10) = CByte("&H" & Device(SelectedDeviceIndex).Buffer(registerAddress + 1))

                    Result = UsbTxRequest(11, 1, 5)                                      ' Need 5ms for writing-to-flash
                Case "Acadia", "AcadiaR1", "AcadiaR2", "AcadieR0", "RockyR2", "TerminatorR0" ' Multi-byte: First send Reg Addr then Data (Data is 2 bytes)
                    If registerAddress Mod 2 = 1 Then registerAddress -= 1    ' Because of 2 bytes

                    UsbIOBuffer(0) = &H9                                     ' #UsbTxSize (MSB)
                    UsbIOBuffer(1) = 0                                       ' #UsbTxSize (LSB)
                    UsbIOBuffer(2) = &H3                                     ' code size        - no. of bytes in PICC programs between this point and label "end"
                    UsbIOBuffer(3) = Device(SelectedDeviceIndex).LoopNumber(0).PMBusAddress * 2                 '  device address
                    UsbIOBuffer(4) = &H6                                     ' pmb_write          (6 bytes to be sent)
                    UsbIOBuffer(5) = &HD0                                    ' pmb_command (register address)
                    UsbIOBuffer(6) = &H4                                     ' pmb_data (4 bytes to follow)
                    UsbIOBuffer(7) = registerAddress Mod 256
                    UsbIOBuffer(8) = registerAddress \ 256
                    UsbIOBuffer(9) = CByte("&H" & Device(SelectedDeviceIndex).Buffer(registerAddress))
                    UsbIOBuffer(10) = CByte("&H" & Device(SelectedDeviceIndex).Buffer(registerAddress + 1))

                    Result = UsbTxRequest(11, 1, 5)                                      ' Need 5ms for writing-to-flash
            End Select


            ' A nonzero first byte after the request is treated as failure.
            If UsbIOBuffer(0) >= 1 Then
                UsbError = -2
            End If

        Else ' ***** Offline mode *****
            ' Offline mode only reports success and leaves Buffer as it is.
            UsbError = 0
        End If


        Return UsbError


    End Function


    ' PMBus read functions:

    Public Function RockyReadRegister(ByVal registerAddress As Integer) As Integer

        ' Reads one two-byte register over I2C after selecting its page. The high byte of the
        ' address is the page and the low byte the register, so 0x0312 means page 3, register
        ' 0x12.
        If registerAddress Mod 2 = 1 Then registerAddress -= 1    ' Because of 2 bytes
        Dim Result As Integer
        Dim pageByte As Byte = registerAddress Mod 256
        Dim pageIndex As Integer = registerAddress \ 256

        If OnlineMode = True Then ' ***** Online mode *****

            ' Page selection writes register 0xFF. Because the address was made even above, the
            ' low byte is never 0xFF, so the page is always selected.
            If pageByte <> 255 Then
                ' Select the register page
                UsbIOBuffer(0) = &HE                            ' #UsbRxSize

                UsbIOBuffer(1) = &H2                            ' #UsbTxSize
                UsbIOBuffer(2) = I2CSlaveAddress * 2            ' slave address
                UsbIOBuffer(3) = &HFF                           ' paged register
                UsbIOBuffer(4) = pageIndex                      ' page number
                Result = UsbTxRequest(5, 1, 5)

                If UsbIOBuffer(0) >= 1 Then
                    UsbError = -2
                    ' A failed page select returns before the read, leaving Buffer unchanged.
                    Return UsbError
                End If

                ' Keep the page select, this 5 ms pause and the register access in this order.
                Thread.Sleep(5)
            End If

            ' Read the two register bytes
            UsbIOBuffer(0) = &H10                           ' #UsbRxSize
            UsbIOBuffer(1) = &H2                            ' #UsbTxSize
            UsbIOBuffer(2) = &H1
            UsbIOBuffer(3) = I2CSlaveAddress * 2            ' slave address
            UsbIOBuffer(4) = pageByte                       ' register within the page
            ' The second argument is 3 here and 1 in the write requests.
            Result = UsbTxRequest(5, 3, 5)

            If UsbIOBuffer(0) >= 1 Then
                UsbError = -2
            End If

            ' Buffer is updated only on success. Bytes are stored as two-digit hex so the write
            ' path can parse them back, e.g. 0x0A becomes "0A".
            If UsbError = 0 Then
                Device(SelectedDeviceIndex).Buffer(registerAddress) = Hex(UsbIOBuffer(1)).PadLeft(2, "0")
                Device(SelectedDeviceIndex).Buffer(registerAddress + 1) = Hex(UsbIOBuffer(2)).PadLeft(2, "0")
            End If


        Else ' ***** Offline mode *****

            ' An offline read leaves Buffer unchanged.
            UsbError = 0

        End If

        Return UsbError

    End Function

    Public Function RockyWriteRegister(ByVal registerAddress As Integer) As Integer

        ' Writes Buffer(registerAddress) and Buffer(registerAddress + 1) to one two-byte register
        ' after selecting its page. The address split is the same as in RockyReadRegister.
        If registerAddress Mod 2 = 1 Then registerAddress -= 1    ' Because of 2 bytes
        Dim Result As Integer
        Dim pageByte As Byte = registerAddress Mod 256
        Dim pageIndex As Integer = registerAddress \ 256

        If OnlineMode = True Then ' ***** Online mode *****

            If pageByte <> 255 Then
                UsbIOBuffer(0) = &HE                            ' #UsbRxSize

                UsbIOBuffer(1) = &H2                            ' #UsbTxSize
                UsbIOBuffer(2) = I2CSlaveAddress * 2            ' slave address
                UsbIOBuffer(3) = &HFF                           ' paged register
                UsbIOBuffer(4) = pageIndex                      ' page number
                Result = UsbTxRequest(5, 1, 5)


                If UsbIOBuffer(0) >= 1 Then
                    UsbError = -2
                    ' A failed page select returns before any data is written.
                    Return UsbError
                End If

                Thread.Sleep(5)


            End If

            UsbIOBuffer(0) = &HE                        ' #UsbRxSize

            UsbIOBuffer(1) = &H2                        ' #UsbTxSize
            UsbIOBuffer(2) = I2CSlaveAddress * 2        ' slave address
            UsbIOBuffer(3) = pageByte                   ' register within the page
            ' Bytes go out in Buffer order, the even address first.
            UsbIOBuffer(4) = CByte("&H" & Device(SelectedDeviceIndex).Buffer(registerAddress))
            UsbIOBuffer(5) = CByte("&H" & Device(SelectedDeviceIndex).Buffer(registerAddress + 1))
            Result = UsbTxRequest(6, 1, 5)

            If UsbIOBuffer(0) >= 1 Then
                UsbError = -2
            End If

        Else ' ***** Offline mode *****

            UsbError = 0

        End If

        Return UsbError

    End Function


    ''' <summary>
    ''' Issues a multi-page read with no OnlineMode check. pageNo must hold at least six entries;
    ''' fewer throws IndexOutOfRangeException. The timeout is 600 against 5 for single registers.
    ''' </summary>
    Public Function RockyMultiPageRead(ByVal [page] As Byte, ByVal pageNo As Byte()) As Integer

        ' page = What you want. Odd are LSB, even are MSB. NO UPPER BYTES FOR MULTIPAGE REGISTERS
        ' Pageno = What you have (Hard-coded, unlike RockyReadRegister)

        Dim Result As Integer

        UsbIOBuffer(0) = &H15                         ' #UsbRxSize

        UsbIOBuffer(1) = I2CSlaveAddress * 2          ' slave address
        UsbIOBuffer(2) = [page]
        UsbIOBuffer(3) = &HFF                         ' paged register
        UsbIOBuffer(4) = pageNo(0)

        UsbIOBuffer(5) = pageNo(1)
        UsbIOBuffer(6) = pageNo(2)
        UsbIOBuffer(7) = pageNo(3)
        UsbIOBuffer(8) = pageNo(4)
        UsbIOBuffer(9) = pageNo(5)
        Result = UsbTxRequest(10, &H5FB, 600)              ' In.Change, Timeout

        If UsbIOBuffer(0) >= 1 Then
            UsbError = -2
        End If

        If UsbError = 0 Then
            For index As Integer = 1 To [page]
                Dim index2 As Integer = 0
                Do
                    index2 = index2 + 1
                Loop While (index2 <= 255)
            Next
        End If

        Return UsbError

    End Function

    ''' <summary>
    ''' Selects page [page], then sends registers 0-255 in messages of at most 60 data bytes. That
    ''' makes five messages of 60, 60, 60, 60 and 16 bytes, starting at registers 0, 60, 120, 180
    ''' and 240. There is no OnlineMode check.
    ''' </summary>
    Public Function RockyMultiPageWrite(ByVal [page] As Byte) As Integer

        Dim Result As Integer

        UsbIOBuffer(0) = &HE                       ' #UsbRxSize

        UsbIOBuffer(1) = &H2                            ' #UsbTxSize
        UsbIOBuffer(2) = I2CSlaveAddress * 2            ' slave address

        UsbIOBuffer(3) = &HFF                           ' paged register
        UsbIOBuffer(4) = [page]

        Result = UsbTxRequest(5, 1, 5)                     ' In.Change, Timeout

        If UsbIOBuffer(0) >= 1 Then
            UsbError = -2
            ' A failed page select returns before any register message.
            Return UsbError
        End If

        Thread.Sleep(5)

        Dim reqCount As Integer = 256         ' Write 0x100 registers.
        Dim samples As Integer = 256
        Dim regIndex As Integer = 0
        Dim index As Integer
        While samples > 0

            UsbIOBuffer(0) = &H3
            UsbIOBuffer(1) = I2CSlaveAddress * 2        ' slave address
            ' regIndex is at most 240 here, so it fits the byte slot.
            UsbIOBuffer(2) = regIndex                   ' first register

            If samples > 60 Then ' 60 data bytes per message at most
                reqCount = 60
                samples -= 60
            Else
                reqCount = samples
                samples = 0
            End If

            Dim Count As Integer = reqCount - 1
            For index = 0 To Count
                UsbIOBuffer(3 + index) = CByte("&H" & Device(SelectedDeviceIndex).Buffer([page] * &H100 + regIndex + index))
            Next

            ' Each message is 3 header bytes plus reqCount data bytes, so a full chunk is 63.
            Result = UsbTxRequest(reqCount + 3, 1, 20) ' In.Change, Timeout : 1 for a write but 3 for a read


            If UsbError = -1 Then ' Bail on error and return the value.
                Return UsbError
            End If

            ' A failed message ends the loop; messages already sent stay written.
            If UsbIOBuffer(0) >= 1 Then
                Return -2
            End If

            Thread.Sleep(5)

            regIndex += reqCount    ' Advance the register numbers if sending more I2C Bulk Out messages
        End While


        Return UsbError

    End Function

    Public Function i2cWriteRockyDevice() As Integer
        ' Writes the four pages of the lookup table to the device.
        ' Each page is sent as one message of 4 chunks; each chunk holds a register page number and 255 data bytes.

        Dim Result As Integer
        Dim lookupRegisterIndex As Integer
        ' Each row lists the four register pages sent in one message, 16 pages in all. Each page
        ' sends Buffer entries page * 0x100 + 0 to 254, so entry 255 of every page is never sent.
        ' Row 1, column 2 is page 11, covering Buffer 0x0B00-0x0BFE.
        Dim lookupRegisterPages(,) As Integer = {{0, 4, 6, 7}, {8, 10, 11, 12}, {14, 15, 16, 18}, {19, 20, 22, 23}}
        Dim pageIndex As Integer, lookupRegisterData As Integer

        If OnlineMode = True Then ' ***** Online mode *****


            For pageIndex = 0 To 3

                ' Write the I2C bytes with i2c Command mode.

                UsbIOBuffer(0) = &H3                                       ' #UsbRxSize
                UsbIOBuffer(1) = &H4                                       ' #UsbTxSize (MSB)
                UsbIOBuffer(2) = &HD                                       ' #UsbTxSize (LSB)
                UsbIOBuffer(3) = Device(SelectedDeviceIndex).i2cAddress * 2   ' device slave address
                UsbIOBuffer(4) = &H4
                ' Write the I2C bytes.

                For lookupRegisterIndex = 0 To 3
                    ' Chunk k starts at 5 + k * 256, with the page number there and its 255 data
                    ' bytes right after. The last byte lands at index 1028, so UsbIOBuffer must
                    ' hold at least the 1029 bytes sent below.
                    UsbIOBuffer(5 + lookupRegisterIndex * &H100) = lookupRegisterPages(pageIndex, lookupRegisterIndex)    ' register page of the lookup table
                    For lookupRegisterData = 0 To 254
                        UsbIOBuffer(6 + lookupRegisterIndex * &H100 + lookupRegisterData) = CByte("&H" & Device(SelectedDeviceIndex).Buffer(lookupRegisterPages(pageIndex, lookupRegisterIndex) * &H100 + lookupRegisterData))
                    Next lookupRegisterData
                Next lookupRegisterIndex

                ' 5 ms base plus 250 ms scaled by DelayFactor; CInt rounds to whole milliseconds.
                Result = UsbTxRequest(1029, 1, CInt(5 + 250 * DelayFactor))

                ' Any error skips the remaining pages; pages already sent stay written.
                If UsbError <> 0 Then
                    Return UsbError
                End If

                If UsbIOBuffer(0) >= 1 Then
                    UsbError = -2
                    Return UsbError
                End If
            Next pageIndex

        Else ' ***** Offline mode *****

            UsbError = 0

        End If

        Return UsbError ' No error
    End Function

    ''' <summary>
    ''' Reads from Device(index) rather than the selected device, with no OnlineMode check.
    ''' Single-byte families store one byte and the Rocky/Acadia families store two.
    ''' </summary>
    Public Function DevicePmbReadWord(ByVal index As Integer, ByVal registerAddress As Integer) As Integer

        Dim Result As Integer

        Select Case Device(index).Family
            Case "Manhattan", "ManhattanSVID", "ManhattanSVIDR1"
                UsbIOBuffer(0) = &H6                                  ' #UsbRxSize
                UsbIOBuffer(1) = 0                                     ' # UsbTxSize (MSB Byte)
                UsbIOBuffer(2) = &H5                                  ' #UsbTxSize (LSB Bytes)
                UsbIOBuffer(3) = Device(index).LoopNumber(0).PMBusAddress * 2                 '  device address
                UsbIOBuffer(4) = &H2                                  ' pmb_read
                UsbIOBuffer(5) = &H2                                  '  #pmb_write  (2 bytes to be sent)
                UsbIOBuffer(6) = &HD0                                 '   Pmb_command : register address
                UsbIOBuffer(7) = registerAddress                      '   pmb_data
                Result = UsbTxRequest(8, 2, 5)

            Case "Comanche"

            Case "Baxter"


            Case "Rocky", "Acadia", "AcadiaR1", "AcadiaR2", "RockyR2", "AcadieR0"


                ' Rounded to the even address so both bytes of the register land in Buffer below.
                If registerAddress Mod 2 = 1 Then registerAddress -= 1    ' Because of 2 bytes
                UsbIOBuffer(0) = &H7                                   ' UsbRxSize (always keep it at 7 or higher)
                UsbIOBuffer(1) = 0                                     ' #UsbTxSize(MSB Byte)
                UsbIOBuffer(2) = &H5                                   ' #UsbTxSize (LSB Bytes)
                UsbIOBuffer(3) = Device(index).LoopNumber(0).PMBusAddress * 2                   ' PMBusAddress
                UsbIOBuffer(4) = &H2                                   ' pmb_read
                UsbIOBuffer(5) = &H3                                   ' pmb_write (3 bytes to be sent)
                UsbIOBuffer(6) = &HD0                                  ' pmb_command (register address)
                UsbIOBuffer(7) = registerAddress Mod 256               ' pmb_data (LSB of register address)
                UsbIOBuffer(8) = registerAddress \ 256                 ' pmb_data (MSB of register address)
                Result = UsbTxRequest(9, 3, 5)
        End Select

        ' A nonzero first byte after the request is treated as failure.
        If UsbIOBuffer(0) >= 1 Then
            UsbError = -2
        End If

        ' Buffer is updated only on success, from reply data starting at index 1.
        If UsbError = 0 Then
            Select Case Device(index).Family
                Case "Manhattan", "ManhattanSVID", "ManhattanSVIDR1" ' Single-byte registers
                    Device(index).Buffer(registerAddress) = Hex(UsbIOBuffer(1)).PadLeft(2, "0")

                Case "Comanche", "Baxter" ' No request is sent, so nothing is stored

                Case "Rocky", "Acadia", "AcadiaR1", "AcadiaR2", "RockyR2", "AcadieR0"
                    Device(index).Buffer(registerAddress) = Hex(UsbIOBuffer(1)).PadLeft(2, "0") ' MSB
                    Device(index).Buffer(registerAddress + 1) = Hex(UsbIOBuffer(2)).PadLeft(2, "0") ' LSB
            End Select
        End If

        Return UsbError


    End Function


    ''' <summary>
    ''' Uses the same framing as pmbWriteRegister, but for Device(index) and with no OnlineMode
    ''' check. Families not listed here send nothing.
    ''' </summary>
    Public Function DevicePmbWriteWord(ByVal index As Integer, ByVal registerAddress As Integer) As Integer


        ' First write the register address then the write it's content
        Dim Result As Integer

        Select Case Device(index).Family
            Case "Manhattan", "ManhattanSVID" ' No longer uses multi-byte
                UsbIOBuffer(0) = &H6                                   ' #UsbTxSize (MSB)
                UsbIOBuffer(1) = 0                                     ' #UsbTxSize (LSB)
                UsbIOBuffer(2) = &H3                                   ' code size        - no. of bytes in PICC programs between this point and label "end"
                UsbIOBuffer(3) = Device(index).LoopNumber(0).PMBusAddress * 2                      ' PMBusAddress
                UsbIOBuffer(4) = &H3                                   ' pmb_write          (3 bytes to be sent)
                UsbIOBuffer(5) = &HD1                                  ' pmb_command (register address)
                UsbIOBuffer(6) = registerAddress                       ' pmb_data
                UsbIOBuffer(7) = CByte("&H" & Device(index).Buffer(registerAddress))
                Result = UsbTxRequest(8, 1, 5)
            Case "Comanche"
                'Comanche has no driver IC and hence nothing to write to.

            Case "Baxter"
                'Baxter has no driver IC and hence nothing to write to.

            Case "Rocky" ' Multi-byte: First send Reg Addr then Data (Data is 2 bytes)
                ' Rounded to the even address because both bytes of the register are sent.
                If registerAddress Mod 2 = 1 Then registerAddress -= 1    ' Because of 2 bytes

                UsbIOBuffer(0) = &H9                                     ' #UsbTxSize (MSB)
                UsbIOBuffer(1) = 0                                       ' #UsbTxSize (LSB)
                UsbIOBuffer(2) = &H3                                     ' code size        - no. of bytes in PICC programs between this point and label "end"
                UsbIOBuffer(3) = Device(index).LoopNumber(0).PMBusAddress * 2                 '  device address
                UsbIOBuffer(4) = &H6                                     ' pmb_write          (6 bytes to be sent)
                UsbIOBuffer(5) = &HD1                                    ' pmb_command (register address)
                UsbIOBuffer(6) = &H4                                     ' pmb_data (4 bytes to follow)
                UsbIOBuffer(7) = registerAddress Mod 256
                UsbIOBuffer(8) = registerAddress \ 256
                UsbIOBuffer(9) = CByte("&H" & Device(index).Buffer(registerAddress))
                UsbIOBuffer(10) = CByte("&H" & Device(index).Buffer(registerAddress + 1))

                Result = UsbTxRequest(11, 1, 5)                                      ' Need 5ms for writing-to-flash
            Case "Acadia", "AcadiaR1", "AcadiaR2", "AcadieR0", "RockyR2" ' Multi-byte: First send Reg Addr then Data (Data is 2 bytes)
                If registerAddress Mod 2 = 1 Then registerAddress -= 1    ' Because of 2 bytes

                UsbIOBuffer(0) = &H9                                     ' #UsbTxSize (MSB)
                UsbIOBuffer(1) = 0                                       ' #UsbTxSize (LSB)
                UsbIOBuffer(2) = &H3                                     ' code size        - no. of bytes in PICC programs between this point and label "end"
                UsbIOBuffer(3) = Device(index).LoopNumber(0).PMBusAddress * 2                 '  device address
                UsbIOBuffer(4) = &H6                                     ' pmb_write          (6 bytes to be sent)
                ' This group uses 0xD0; Rocky above uses 0xD1.
                UsbIOBuffer(5) = &HD0                                    ' pmb_command (register address)
                UsbIOBuffer(6) = &H4                                     ' pmb_data (4 bytes to follow)
                UsbIOBuffer(7) = registerAddress Mod 256
                UsbIOBuffer(8) = registerAddress \ 256
                UsbIOBuffer(9) = CByte("&H" & Device(index).Buffer(registerAddress))
                UsbIOBuffer(10) = CByte("&H" & Device(index).Buffer(registerAddress + 1))

                Result = UsbTxRequest(11, 1, 5)                                      ' Need 5ms for writing-to-flash
        End Select


        If UsbIOBuffer(0) >= 1 Then
            UsbError = -2
        End If
        Return UsbError


    End Function

    ''' <summary>
    ''' Builds the same read requests as DevicePmbReadWord from an explicit family and address, but
    ''' sends them with UsbTxRxFast. It returns that call's result instead of UsbError, skips the
    ''' status check and leaves Buffer untouched; the caller reads UsbIOBuffer. Families not listed,
    ''' including Comanche and Baxter, send nothing and return 0.
    ''' </summary>
    Public Function pmbReadRegisterFast(ByVal deviceFamily As String, ByVal pmbusAddress As Byte, ByVal registerAddress As Integer) As Integer

        Dim Result As Integer

        Select Case deviceFamily
            Case "Manhattan", "ManhattanSVID"

                UsbIOBuffer(0) = &H6                                  ' #UsbRxSize
                UsbIOBuffer(1) = 0                                     ' # UsbTxSize (MSB Byte)
                UsbIOBuffer(2) = &H5                                  ' #UsbTxSize (LSB Bytes)
                ' The doubled pmbusAddress must fit a byte, so the address must be at most 127.
                UsbIOBuffer(3) = pmbusAddress * 2                                ' PMBusAddress
                UsbIOBuffer(4) = &H2                                  ' pmb_read
                UsbIOBuffer(5) = &H2                                  ' pmb_write (2 bytes to be sent)
                UsbIOBuffer(6) = &HD0                                 ' pmb_command (register address)
                UsbIOBuffer(7) = registerAddress                      ' pmb_data
                Result = UsbTxRxFast(8, 2, 5)

            Case "Comanche"


            Case "Baxter"


            Case "Rocky", "Acadia", "AcadiaR2", "RockyR2", "AcadieR0"

                ' Rounded to the even address; the reply holds both bytes of the register.
                If registerAddress Mod 2 = 1 Then registerAddress -= 1    ' Because of 2 bytes
                UsbIOBuffer(0) = &H7                                  ' #UsbRxSize
                UsbIOBuffer(1) = 0                                    ' #UsbTxSize(MSB Byte)
                UsbIOBuffer(2) = &H5                                  ' #UsbTxSize (LSB Bytes)
                UsbIOBuffer(3) = pmbusAddress * 2                         ' PMBusAddress
                UsbIOBuffer(4) = &H2                                  ' pmb_read
                UsbIOBuffer(5) = &H3                                  ' pmb_write     (3 bytes to be sent)
                UsbIOBuffer(6) = &HD0                                 ' pmb_command   (register address)
                UsbIOBuffer(7) = registerAddress Mod 256              ' pmb_data      (LSB of register address)
                UsbIOBuffer(8) = registerAddress \ 256                ' pmb_data      (MSB of register address)
                Result = UsbTxRxFast(9, 3, 5)
        End Select

        Return Result

    End Function


End Module
