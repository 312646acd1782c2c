' Builds command frames in the shared UsbIOBuffer and sends them through UsbTxRequest or
' UsbTxRxFast, moving register pages between a device and its Device entry's Buffer, an array of
' two-character hex strings indexed as page*256 + offset. The i2cRead routines and ReadAcadiaFast
' request a list of page numbers, check the reply's status byte 0 (nonzero becomes -2), and copy
' each 256-byte page back as hex text. The i2cRead routines then refresh the device's address
' offsets from a register in those pages. The write routines parse that same hex text back into
' bytes. Outcomes pass through the module-wide UsbError, so each call overwrites the previous one.
' UpdateRegisterValue edits a bit field inside Buffer only, which is what the page writers later
' send.
Imports ElviNex.GlobalVariables

Partial Module UsbCommandModule

    ''' <summary>
    ''' These four bytes are copied, in this order, into frame bytes 2 to 5 by ReadSelRegisters, so
    ''' they must be set before that call.
    ''' </summary>
    Public SelectRegisterAddress As Byte
    Public SelectRegisterData As Byte
    Public SelectRegisterValue As Byte
    Public SelectRegisterNumber As Byte

    ''' <summary>
    ''' Only its Count is used here, by I2cWriteRegisterArray, where it sets the entry count and the
    ''' frame length; it must be assigned before that call or Count fails on Nothing.
    ''' </summary>
    Public RegisterArrayList As ArrayList

    ''' <summary>
    ''' Picks a frame layout by the family string and sends one register write, returning the
    ''' UsbTxRxFast result. In every frame byte 3 is the 7-bit address shifted left one place, so
    ''' &amp;H40 becomes &amp;H80, and addresses above 127 make CByte throw OverflowException.
    ''' </summary>
    Public Function pmbWriteRegisterFast(deviceFamily As String, pmbusAddress As Byte, registerAddress As Integer, registerData As String) As Integer

        Select Case deviceFamily
            Case "Manhattan", "ManhattanSVID"

                ' In these short frames byte 0 equals the frame length minus two (6 for 8 bytes)
                ' and byte 4 counts the bytes after it (3: bytes 5 to 7).
                UsbIOBuffer(0) = 6
                UsbIOBuffer(1) = 0
                UsbIOBuffer(2) = 3 'write
                UsbIOBuffer(3) = CByte(pmbusAddress * 2)
                UsbIOBuffer(4) = 3
                UsbIOBuffer(5) = &HD1
                UsbIOBuffer(6) = CByte(registerAddress)
                ' registerData is parsed as hex, so "7F" gives &H7F; text that is not hex, or is
                ' above FF, makes CByte throw.
                UsbIOBuffer(7) = CByte("&H" & registerData)

                Return UsbTxRxFast(8, 1, 5)

            Case "Comanche"

            Case "Baxter"

            Case "Rocky"

                ' Word registers use even addresses, so an odd address is rounded down before
                ' splitting: &H113 becomes &H112.
                If registerAddress Mod 2 = 1 Then registerAddress -= 1

                UsbIOBuffer(0) = 9
                UsbIOBuffer(1) = 0
                UsbIOBuffer(2) = 3 'write
                UsbIOBuffer(3) = CByte(pmbusAddress * 2)
                UsbIOBuffer(4) = 6
                UsbIOBuffer(5) = &HD1
                UsbIOBuffer(6) = 4
                ' The address goes low byte first: &H112 is sent as &H12 then &H01.
                UsbIOBuffer(7) = CByte(registerAddress Mod 256)
                UsbIOBuffer(8) = CByte(registerAddress \ 256)
                ' registerData needs at least four hex characters or Substring throws; "ABCD" is
                ' sent low byte first as &HCD then &HAB.
                UsbIOBuffer(9) = CByte("&H" & registerData.Substring(2, 2))
                UsbIOBuffer(10) = CByte("&H" & registerData.Substring(0, 2))

                Return UsbTxRxFast(11, 1, 5)

            Case "Acadia", "AcadiaR2", "RockyR2", "AcadieR0"

                If registerAddress Mod 2 = 1 Then registerAddress -= 1

                UsbIOBuffer(0) = 9
                UsbIOBuffer(1) = 0
                UsbIOBuffer(2) = 3 'write
                UsbIOBuffer(3) = CByte(pmbusAddress * 2)
                UsbIOBuffer(4) = 6
                ' Same 11-byte word write as the "Rocky" branch except for byte 5, which is &HD0
                ' here instead of &HD1.
                UsbIOBuffer(5) = &HD0
                UsbIOBuffer(6) = 4
                UsbIOBuffer(7) = CByte(registerAddress Mod 256)
                UsbIOBuffer(8) = CByte(registerAddress \ 256)
                UsbIOBuffer(9) = CByte("&H" & registerData.Substring(2, 2))
                UsbIOBuffer(10) = CByte("&H" & registerData.Substring(0, 2))

                Return UsbTxRxFast(11, 1, 5)

        End Select

        ' A family without a transfer branch ends here with 0 and sends nothing.
        Return 0

    End Function

    ''' <summary>
    ''' Writes pages 0, 4 and 6 in one transfer and pages 7, 8, 10 and 11 in a second, taken from
    ''' the selected device's Buffer. The second transfer is sent only if the first returned no
    ''' error and a zero status byte.
    ''' </summary>
    Public Function i2cWriteAcadiaDevice() As Integer

        Dim A() As Integer = {0, 4, 6}
        Dim b() As Integer = {7, 8, 10, 11}
        Dim i, j As Integer

        ' Offline mode reports success without touching UsbIOBuffer or the device.
        If OnlineMode = False Then
            UsbError = 0
            Return UsbError
        End If

        'Write block 0,4 and 6
        UsbIOBuffer(0) = 3
        ' Bytes 1 and 4 both carry the page count of this transfer: 3 here and 4 in the second
        ' one.
        UsbIOBuffer(1) = 3
        UsbIOBuffer(2) = &HD
        UsbIOBuffer(3) = CByte(Device(SelectedDeviceIndex).i2cAddress * 2)
        UsbIOBuffer(4) = 3

        For i = 0 To 2
            ' Each page takes a 256-byte slot: the page number first, then Buffer offsets 0 to 254
            ' of that page, so page A(1)=4 starts at UsbIOBuffer(261).
            UsbIOBuffer(5 + i * 256) = CByte(A(i))
            For j = 0 To 256 - 2
                UsbIOBuffer(6 + i * 256 + j) = CByte("&H" & Device(SelectedDeviceIndex).Buffer(A(i) * 256 + j))
            Next
        Next
        ' Length 773 is the 5 header bytes plus 3 slots of 256; the third argument grows with
        ' DelayFactor, so 0.5 gives 5+150=155.
        UsbError = UsbTxRequest(773, 1, 5 + CInt(DelayFactor * 300))
        If UsbError Then
            Return UsbError
        End If

        ' A nonzero status byte in the reply is reported as -2 even when the transfer itself
        ' succeeded.
        If UsbIOBuffer(0) > &H0 Then
            UsbError = -2
            Return UsbError
        End If

        'Write block 7,8,10,11
        UsbIOBuffer(0) = 3
        UsbIOBuffer(1) = 4
        UsbIOBuffer(2) = &HD
        UsbIOBuffer(3) = CByte(Device(SelectedDeviceIndex).i2cAddress * 2)
        UsbIOBuffer(4) = 4

        For i = 0 To 3
            UsbIOBuffer(5 + i * 256) = CByte(b(i))
            For j = 0 To 256 - 2
                UsbIOBuffer(6 + i * 256 + j) = CByte("&H" & Device(SelectedDeviceIndex).Buffer(b(i) * 256 + j))
            Next
        Next
        ' 1029 is 5 header bytes plus 4 slots of 256.
        UsbError = UsbTxRequest(1029, 1, 5 + CInt(DelayFactor * 300))
        If UsbError Then
            Return UsbError
        End If

        If UsbIOBuffer(0) > &H0 Then
            UsbError = -2
            Return UsbError
        End If

        Return UsbError

    End Function

    ''' <summary>
    ''' Reads 16 pages in four requests of four pages each, as listed row by row in A. Each request
    ''' sends a 9-byte frame and asks for 1025 bytes back: a status byte plus four 256-byte pages.
    ''' </summary>
    Public Function i2cReadRockyDevice() As Integer

        Dim A(,) As Integer = {{0, 4, 6, 7}, {8, 10, 11, 12},
                               {14, 15, 16, 18}, {19, 20, 22, 23}}
        Dim i, j As Integer

        If OnlineMode = False Then
            UsbError = 0
            Return UsbError
        End If

        For i = 0 To 3

            UsbIOBuffer(0) = 7
            UsbIOBuffer(1) = 0
            UsbIOBuffer(2) = &HC
            UsbIOBuffer(3) = CByte(Device(SelectedDeviceIndex).i2cAddress * 2)
            UsbIOBuffer(4) = 4

            UsbIOBuffer(5) = CByte(A(i, 0))
            UsbIOBuffer(6) = CByte(A(i, 1))
            UsbIOBuffer(7) = CByte(A(i, 2))
            UsbIOBuffer(8) = CByte(A(i, 3))

            ' The status byte is tested before UsbError, so a nonzero status is returned as -2
            ' even if the transfer reported its own error.
            UsbError = UsbTxRequest(9, 1025, 400)

            If UsbIOBuffer(0) > &H0 Then
                UsbError = -2
                Return UsbError
            End If

            If UsbError Then
                Return UsbError
            End If

            For j = 0 To 3
                For k As Integer = 0 To 255
                    ' Page j of the reply starts at byte j*256+1, after the status byte; Hex gives
                    ' "A" for 10, which PadLeft turns into "0A" to keep two characters per Buffer
                    ' entry.
                    Device(SelectedDeviceIndex).Buffer(A(i, j) * 256 + k) = Hex(UsbIOBuffer(j * 256 + k + 1)).PadLeft(2, "0"c)
                Next
            Next

            'get PMBus address
            Dim addressHex As Byte = CByte(GetWordRegisterValue(SelectedDeviceIndex, RockyRegisterList.Rocky.ADC_SADDR))
            ' The same value goes into both offsets, and it is recomputed after every group of
            ' pages, so the value left at the end is the one read after the last group.
            Device(SelectedDeviceIndex).I2CAddressOffset = addressHex
            Device(SelectedDeviceIndex).PMBusAddressOffset = addressHex


            If UsbIOBuffer(0) > &H0 Then
                UsbError = -2
                Return UsbError
            End If

        Next

        Return UsbError

    End Function

    ''' <summary>
    ''' Same four-request, 16-page read as i2cReadRockyDevice; only the register used for the
    ''' address offsets differs.
    ''' </summary>
    Public Function i2cReadRockyR2Device() As Integer

        Dim A(,) As Integer = {{0, 4, 6, 7}, {8, 10, 11, 12},
                               {14, 15, 16, 18}, {19, 20, 22, 23}}
        Dim i, j As Integer

        If OnlineMode = False Then
            UsbError = 0
            Return UsbError
        End If

        For i = 0 To 3

            UsbIOBuffer(0) = 7
            UsbIOBuffer(1) = 0
            UsbIOBuffer(2) = &HC
            UsbIOBuffer(3) = CByte(Device(SelectedDeviceIndex).i2cAddress * 2)
            UsbIOBuffer(4) = 4

            UsbIOBuffer(5) = CByte(A(i, 0))
            UsbIOBuffer(6) = CByte(A(i, 1))
            UsbIOBuffer(7) = CByte(A(i, 2))
            UsbIOBuffer(8) = CByte(A(i, 3))

            ' Asks for 1025 bytes: one status byte plus four 256-byte pages.
            UsbError = UsbTxRequest(9, 1025, 400)

            If UsbIOBuffer(0) > &H0 Then
                UsbError = -2
                Return UsbError
            End If

            If UsbError Then
                Return UsbError
            End If

            For j = 0 To 3
                For k As Integer = 0 To 255
                    Device(SelectedDeviceIndex).Buffer(A(i, j) * 256 + k) = Hex(UsbIOBuffer(j * 256 + k + 1)).PadLeft(2, "0"c)
                Next
            Next

            'get PMBus address
            Dim addressHex As Byte = CByte(GetWordRegisterValue(SelectedDeviceIndex, RockyR2RegisterList.RockyR2.MADC_ADDR_FILT))
            ' Both offsets take the MADC_ADDR_FILT value, recomputed after each group of four
            ' pages.
            Device(SelectedDeviceIndex).I2CAddressOffset = addressHex
            Device(SelectedDeviceIndex).PMBusAddressOffset = addressHex

            If UsbIOBuffer(0) > &H0 Then
                UsbError = -2
                Return UsbError
            End If

        Next

        Return UsbError

    End Function

    ''' <summary>
    ''' Reads pages 0, 1, 4 and 6, then pages 7, 8, 10 and 11, in two 9-byte requests, each answered
    ''' by a status byte and four pages. The address offsets then come from LATCHED_PROG through
    ''' GetRegisterValue rather than the word getter.
    ''' </summary>
    Public Function i2cReadAcadiaDevice() As Integer

        Dim A(,) As Integer = {{0, 1, 4, 6}, {7, 8, 10, 11}}
        Dim i, j As Integer
        Dim addressHex As Byte

        If OnlineMode = False Then
            UsbError = 0
            Return UsbError
        End If

        For i = 0 To 1

            UsbIOBuffer(0) = 7
            UsbIOBuffer(1) = 0
            UsbIOBuffer(2) = &HC
            UsbIOBuffer(3) = CByte(Device(SelectedDeviceIndex).i2cAddress * 2)
            UsbIOBuffer(4) = 4

            UsbIOBuffer(5) = CByte(A(i, 0))
            UsbIOBuffer(6) = CByte(A(i, 1))
            UsbIOBuffer(7) = CByte(A(i, 2))
            UsbIOBuffer(8) = CByte(A(i, 3))

            UsbError = UsbTxRequest(9, 1025, 400)

            If UsbIOBuffer(0) > &H0 Then
                UsbError = -2
                Return UsbError
            End If

            If UsbError Then Return UsbError

            For j = 0 To 3
                For k As Integer = 0 To 255
                    ' The Buffer index is page*256+k, so byte k=3 of page 10 lands at 2563.
                    Device(SelectedDeviceIndex).Buffer(A(i, j) * 256 + k) = Hex(UsbIOBuffer(j * 256 + k + 1)).PadLeft(2, "0"c)
                Next
            Next

            'get PMBus address
            addressHex = CByte(GetRegisterValue(SelectedDeviceIndex, AcadiaRegisterList.Acadia.LATCHED_PROG))
            ' addressHex is declared once for the whole method and overwritten on each pass; the
            ' second pass sets the final offsets.
            Device(SelectedDeviceIndex).I2CAddressOffset = addressHex
            Device(SelectedDeviceIndex).PMBusAddressOffset = addressHex

            If UsbIOBuffer(0) > &H0 Then
                UsbError = -2
                Return UsbError
            End If

        Next

        Return UsbError

    End Function

    ''' <summary>
    ''' Same two-request, eight-page read as i2cReadAcadiaDevice, with the address offsets taken
    ''' from the AcadiaR1 register list.
    ''' </summary>
    Public Function i2cReadAcadiaR1Device() As Integer

        Dim A(,) As Integer = {{0, 1, 4, 6}, {7, 8, 10, 11}}
        Dim i, j As Integer

        If OnlineMode = False Then
            UsbError = 0
            Return UsbError
        End If

        For i = 0 To 1

            UsbIOBuffer(0) = 7
            UsbIOBuffer(1) = 0
            UsbIOBuffer(2) = &HC
            UsbIOBuffer(3) = CByte(Device(SelectedDeviceIndex).i2cAddress * 2)
            UsbIOBuffer(4) = 4

            UsbIOBuffer(5) = CByte(A(i, 0))
            UsbIOBuffer(6) = CByte(A(i, 1))
            UsbIOBuffer(7) = CByte(A(i, 2))
            UsbIOBuffer(8) = CByte(A(i, 3))

            ' 1025 = 1 status byte + 4 pages of 256.
            UsbError = UsbTxRequest(9, 1025, 400)

            If UsbIOBuffer(0) > &H0 Then
                UsbError = -2
                Return UsbError
            End If

            If UsbError Then Return UsbError

            For j = 0 To 3
                For k As Integer = 0 To 255
                    Device(SelectedDeviceIndex).Buffer(A(i, j) * 256 + k) = Hex(UsbIOBuffer(j * 256 + k + 1)).PadLeft(2, "0"c)
                Next
            Next

            'get PMBus address
            Dim addressHex As Byte = CByte(GetRegisterValue(SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.LATCHED_PROG))
            ' The value lands in both the I2C and the PMBus offset.
            Device(SelectedDeviceIndex).I2CAddressOffset = addressHex
            Device(SelectedDeviceIndex).PMBusAddressOffset = addressHex

            If UsbIOBuffer(0) > &H0 Then
                UsbError = -2
                Return UsbError
            End If

        Next

        Return UsbError

    End Function

    ''' <summary>
    ''' Same two-request, eight-page read as i2cReadAcadiaDevice, with the address offsets taken
    ''' from the AcadiaR2 register list.
    ''' </summary>
    Public Function i2cReadAcadiaR2Device() As Integer

        Dim A(,) As Integer = {{0, 1, 4, 6}, {7, 8, 10, 11}}
        Dim i, j As Integer


        If OnlineMode = False Then
            UsbError = 0
            Return UsbError
        End If

        For i = 0 To 1

            UsbIOBuffer(0) = 7
            UsbIOBuffer(1) = 0
            UsbIOBuffer(2) = &HC
            UsbIOBuffer(3) = CByte(Device(SelectedDeviceIndex).i2cAddress * 2)
            UsbIOBuffer(4) = 4

            UsbIOBuffer(5) = CByte(A(i, 0))
            UsbIOBuffer(6) = CByte(A(i, 1))
            UsbIOBuffer(7) = CByte(A(i, 2))
            UsbIOBuffer(8) = CByte(A(i, 3))

            ' 1025 = 1 status byte + 4 pages of 256.
            UsbError = UsbTxRequest(9, 1025, 400)

            If UsbIOBuffer(0) > &H0 Then
                UsbError = -2
                Return UsbError
            End If

            If UsbError Then Return UsbError

            For j = 0 To 3
                For k As Integer = 0 To 255
                    Device(SelectedDeviceIndex).Buffer(A(i, j) * 256 + k) = Hex(UsbIOBuffer(j * 256 + k + 1)).PadLeft(2, "0"c)
                Next
            Next

            'get PMBus address
            Dim addressHex As Byte = CByte(GetRegisterValue(SelectedDeviceIndex, AcadiaR2RegisterList.AcadiaR2.LATCHED_PROG))
            ' Both offsets get the same byte, refreshed after each of the two requests.
            Device(SelectedDeviceIndex).I2CAddressOffset = addressHex
            Device(SelectedDeviceIndex).PMBusAddressOffset = addressHex

            If UsbIOBuffer(0) > &H0 Then
                UsbError = -2
                Return UsbError
            End If

        Next

        Return UsbError

    End Function

    ''' <summary>
    ''' Same two-request, eight-page read as i2cReadAcadiaDevice, with the address offsets taken
    ''' from the AcadieR0 register list.
    ''' </summary>
    Public Function i2cReadAcadieR0Device() As Integer

        Dim A(,) As Integer = {{0, 1, 4, 6}, {7, 8, 10, 11}}
        Dim i, j As Integer

        If OnlineMode = False Then
            UsbError = 0
            Return UsbError
        End If

        For i = 0 To 1

            UsbIOBuffer(0) = 7
            UsbIOBuffer(1) = 0
            UsbIOBuffer(2) = &HC
            UsbIOBuffer(3) = CByte(Device(SelectedDeviceIndex).i2cAddress * 2)
            UsbIOBuffer(4) = 4

            UsbIOBuffer(5) = CByte(A(i, 0))
            UsbIOBuffer(6) = CByte(A(i, 1))
            UsbIOBuffer(7) = CByte(A(i, 2))
            UsbIOBuffer(8) = CByte(A(i, 3))

            ' 1025 = 1 status byte + 4 pages of 256.
            UsbError = UsbTxRequest(9, 1025, 400)

            If UsbIOBuffer(0) > &H0 Then
                UsbError = -2
                Return UsbError
            End If

            If UsbError Then Return UsbError

            For j = 0 To 3
                For k As Integer = 0 To 255
                    Device(SelectedDeviceIndex).Buffer(A(i, j) * 256 + k) = Hex(UsbIOBuffer(j * 256 + k + 1)).PadLeft(2, "0"c)
                Next
            Next

            'get PMBus address
            Dim addressHex As Byte = CByte(GetRegisterValue(SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.LATCHED_PROG))
            ' Both offsets get the same byte, refreshed after each of the two requests.
            Device(SelectedDeviceIndex).I2CAddressOffset = addressHex
            Device(SelectedDeviceIndex).PMBusAddressOffset = addressHex

            If UsbIOBuffer(0) > &H0 Then
                UsbError = -2
                Return UsbError
            End If

        Next

        Return UsbError

    End Function

    ''' <summary>
    ''' Same two-transfer page write as i2cWriteAcadiaDevice, but for the given deviceIndex, through
    ''' UsbTxRxFast, with fixed third arguments and no OnlineMode check. It returns 0 only after
    ''' both transfers pass.
    ''' </summary>
    Public Function WriteAcadiaFast(deviceIndex As Integer) As Integer

        Dim A() As Integer = {0, 4, 6}
        Dim b() As Integer = {7, 8, 10, 11}
        Dim i, j As Integer

        'Write block 0,4 and 6
        UsbIOBuffer(0) = 3
        UsbIOBuffer(1) = 3
        UsbIOBuffer(2) = &HD
        UsbIOBuffer(3) = CByte(Device(deviceIndex).i2cAddress * 2)
        UsbIOBuffer(4) = 3

        For i = 0 To 2
            UsbIOBuffer(5 + i * 256) = CByte(A(i))
            For j = 0 To 256 - 2
                ' Offsets 0 to 254 of each page are sent, because the page number fills the first
                ' byte of the 256-byte slot.
                UsbIOBuffer(6 + i * 256 + j) = CByte("&H" & Device(deviceIndex).Buffer(A(i) * 256 + j))
            Next
        Next
        ' 773 = 5 + 3*256, as in the slower writer.
        UsbError = UsbTxRxFast(773, 1, 300)
        If UsbError Then Return UsbError
        If UsbIOBuffer(0) > &H0 Then
            UsbError = -2
            Return UsbError
        End If

        'Write block 7,8,10,11
        UsbIOBuffer(0) = 3
        UsbIOBuffer(1) = 4
        UsbIOBuffer(2) = &HD
        UsbIOBuffer(3) = CByte(Device(deviceIndex).i2cAddress * 2)
        UsbIOBuffer(4) = 4

        For i = 0 To 3
            UsbIOBuffer(5 + i * 256) = CByte(b(i))
            For j = 0 To 256 - 2
                UsbIOBuffer(6 + i * 256 + j) = CByte("&H" & Device(deviceIndex).Buffer(b(i) * 256 + j))
            Next
        Next
        ' 1029 = 5 + 4*256 for the four pages of the second transfer.
        UsbError = UsbTxRxFast(1029, 1, 400)
        If UsbError Then Return UsbError
        If UsbIOBuffer(0) > &H0 Then
            UsbError = -2
            Return UsbError
        End If

        Return 0

    End Function

    ''' <summary>
    ''' Reads pages 0, 4 and 6 and then pages 7, 8, 10 and 11 from the given device into its Buffer,
    ''' with no OnlineMode check. The second request is sent only if the first passed both checks.
    ''' </summary>
    Public Function ReadAcadiaFast(deviceIndex As Integer) As Integer

        Dim A() As Integer = {0, 4, 6}
        Dim b() As Integer = {7, 8, 10, 11}
        Dim i, j As Integer

        'Read block 0,4 and 6
        UsbIOBuffer(0) = 6
        UsbIOBuffer(1) = 0
        UsbIOBuffer(2) = &HC
        UsbIOBuffer(3) = CByte(Device(deviceIndex).i2cAddress * 2)
        UsbIOBuffer(4) = 3

        UsbIOBuffer(5) = CByte(A(0))
        UsbIOBuffer(6) = CByte(A(1))
        UsbIOBuffer(7) = CByte(A(2))

        ' 1 + 3*256 = 769 bytes back: a status byte and three pages.
        UsbError = UsbTxRequest(8, 1 + 3 * 256, 300)
        If UsbIOBuffer(0) > &H0 Then
            UsbError = -2
            Return UsbError
        End If

        If UsbError Then Return UsbError

        For i = 0 To 2
            For j = 0 To 255
                ' Reply page i starts at byte i*256+1 and is stored under page number A(i).
                Device(deviceIndex).Buffer(A(i) * 256 + j) = Hex(UsbIOBuffer(i * 256 + j + 1)).PadLeft(2, "0"c)
            Next
        Next

        'Read block 7,8,10,11
        UsbIOBuffer(0) = 7
        UsbIOBuffer(1) = 0
        UsbIOBuffer(2) = &HC
        UsbIOBuffer(3) = CByte(Device(deviceIndex).i2cAddress * 2)
        UsbIOBuffer(4) = 4

        UsbIOBuffer(5) = CByte(b(0))
        UsbIOBuffer(6) = CByte(b(1))
        UsbIOBuffer(7) = CByte(b(2))
        UsbIOBuffer(8) = CByte(b(3))

        ' 1 + 4*256 = 1025 bytes back for the four pages in b.
        UsbError = UsbTxRequest(9, 1 + 4 * 256, 400)
        If UsbIOBuffer(0) > &H0 Then
            UsbError = -2
            Return UsbError
        End If
        If UsbError Then Return UsbError

        For j = 0 To 3
            For k As Integer = 0 To 255
                Device(deviceIndex).Buffer(b(j) * 256 + k) = Hex(UsbIOBuffer(j * 256 + k + 1)).PadLeft(2, "0"c)
            Next
        Next

        Return UsbError

    End Function

    ''' <summary>
    ''' For each of the 16 pages in A it sends two frames addressed by the global I2CSlaveAddress
    ''' rather than a Device entry. The first frame names the page and the second asks for 257 bytes
    ''' back.
    ''' </summary>
    Public Function PmbReadDevice() As Integer

        Dim A() As Byte = {0, 4, 6, 7, 8, 10, 11, 12,
                           14, 15, 16, 18, 19, 20, 22, 23}
        Dim Block As Integer
        Dim i As Integer
        Dim result As Integer

        'Read block 0,4,6,7,8,10,11,12,14,15,16,18,19,20,22,and 23
        For Block = 0 To 15
            UsbIOBuffer(0) = 14
            UsbIOBuffer(1) = 2
            UsbIOBuffer(2) = CByte(I2CSlaveAddress * 2)
            UsbIOBuffer(3) = &HFF
            ' The page number goes in the last byte of the 5-byte selection frame.
            UsbIOBuffer(4) = A(Block)

            result = UsbTxRequest(5, 1, 5)
            If UsbIOBuffer(0) > &H0 Then
                UsbError = -2
                Return UsbError
            End If

            UsbIOBuffer(0) = 2
            UsbIOBuffer(1) = CByte(I2CSlaveAddress * 2)

            ' 257 = one status byte plus one 256-byte page.
            result = UsbTxRequest(2, 257, 30)
            If UsbError = 0 Then
                For i = 0 To 255
                Next
            End If
            ' Any nonzero status byte stops the loop at once with -2.
            If UsbIOBuffer(0) > &H0 Then
                UsbError = -2
                Return UsbError
            End If

        Next

        Return UsbError

    End Function

    ''' <summary>
    ''' Sends a frame to I2CSlaveAddress whose byte 2 is the entry count, and whose length assumes
    ''' two bytes per entry after a 3-byte header: 5 entries give 13 bytes.
    ''' </summary>
    Public Function I2cWriteRegisterArray() As Integer

        Dim Length, Index As Integer
        Dim result As Integer

        Length = RegisterArrayList.Count

        UsbIOBuffer(0) = &H9
        UsbIOBuffer(1) = CByte(I2CSlaveAddress * 2)
        ' CByte throws when the list holds more than 255 entries.
        UsbIOBuffer(2) = CByte(Length)

        For Index = 0 To Length - 1
        Next

        result = UsbTxRequest(Length * 2 + 3, 1, 20)

        If UsbIOBuffer(0) > &H0 Then
            UsbError = -2
        End If

        Return UsbError

    End Function

    ''' <summary>
    ''' Sends 256 register bytes to I2CSlaveAddress as four 50-byte chunks at start offsets 0, 50,
    ''' 100 and 150, then a 56-byte chunk at &amp;HC8 (200), so 200+56=256.
    ''' </summary>
    Public Function I2cWriteAllRegister() As Integer

        Dim Block, Index As Integer
        Dim result As Integer

        For Block = 0 To 3

            UsbIOBuffer(0) = &H3
            UsbIOBuffer(1) = CByte(I2CSlaveAddress * 2)
            ' Byte 2 is the start offset of the chunk; frame length is 3 header bytes plus 50 data
            ' bytes, 53 in all.
            UsbIOBuffer(2) = CByte(Block * 50)
            For Index = 0 To 49
            Next

            result = UsbTxRequest(53, 1, 20)

            ' A UsbError of -1 is returned as is; a nonzero status byte instead leads to the -2
            ' exit at CommandError.
            If UsbError = -1 Then
                Return UsbError
            End If

            If UsbIOBuffer(0) > &H0 Then
                GoTo CommandError
            End If

            ' A 5 ms pause separates consecutive chunks.
            System.Threading.Thread.Sleep(5)

        Next Block

        UsbIOBuffer(0) = &H3
        UsbIOBuffer(1) = CByte(I2CSlaveAddress * 2)
        UsbIOBuffer(2) = &HC8
        For Index = 0 To 55
        Next

        ' 59 = 3 header bytes + 56 data bytes for the last chunk.
        result = UsbTxRequest(59, 1, 20)

        If UsbError = -1 Then
            Return UsbError
        End If

        If UsbIOBuffer(0) > &H0 Then
            GoTo CommandError
        End If

        Return 0

    CommandError:
        Return -2

    End Function

    ''' <summary>
    ''' Sends a 3-byte frame with the flag number and value, asking for no reply bytes. It returns
    ''' -2 on a nonzero byte 0, otherwise the current UsbError.
    ''' </summary>
    Public Function I2cWriteFlag(flagNo As Byte, flagValue As Byte) As Integer

        UsbIOBuffer(0) = &H11
        UsbIOBuffer(1) = flagNo
        UsbIOBuffer(2) = flagValue

        Dim result As Integer = UsbTxRequest(3, 0, 5)

        If UsbIOBuffer(0) > &H0 Then
            UsbError = -2
        End If

        Return UsbError

    End Function

    ''' <summary>
    ''' Sends the four Select* fields to I2CSlaveAddress and asks for 2 bytes back. It returns -2 on
    ''' a nonzero status byte and 0 otherwise, leaving UsbError unchanged in the 0 case.
    ''' </summary>
    Public Function ReadSelRegisters() As Integer

        UsbIOBuffer(0) = &H13
        UsbIOBuffer(1) = CByte(I2CSlaveAddress * 2)
        UsbIOBuffer(2) = SelectRegisterAddress
        UsbIOBuffer(3) = SelectRegisterData
        UsbIOBuffer(4) = SelectRegisterValue
        UsbIOBuffer(5) = SelectRegisterNumber

        Dim result As Integer = UsbTxRequest(6, 2, 5)

        If UsbIOBuffer(0) > &H0 Then
            UsbError = -2
            Return UsbError
        End If

        Return 0

    End Function

    ''' <summary>
    ''' Rewrites one bit field of the selected device's Buffer entry at register.Address: the hex
    ''' text is turned into a bit string and the field is spliced in. Characters 0 to Offset-1 are
    ''' kept, the next Length characters are replaced, and the rest are kept; with Offset 2 and
    ''' Length 3, characters 2 to 4 change. Only the top is clamped; negative values pass through to
    ''' Int2Bin.
    ''' </summary>
    Public Sub UpdateRegisterValue(register As stRegisterList, registerValue As Integer)

        Dim registerBuffer As String

        ' Values of 2^Length or more are replaced by all ones; Length 3 with 9 gives 7.
        If registerValue >= 2 ^ register.Length Then
            registerValue = CInt(2 ^ register.Length - 1)
        End If

        registerBuffer = Hex2Bin(Device(SelectedDeviceIndex).Buffer(register.Address), -1)
        registerBuffer = registerBuffer.Substring(0, register.Offset) & Int2Bin(registerValue, register.Length) & _
                            registerBuffer.Substring(register.Offset + register.Length)
        ' Bin2Hex turns the spliced bit string back into the hex text that the page writers parse.
        Device(SelectedDeviceIndex).Buffer(register.Address) = Bin2Hex(registerBuffer)

    End Sub

    ''' <summary>
    ''' Same bit-field splice and clamp as the overload above, but on the device at deviceIndex
    ''' instead of the selected one.
    ''' </summary>
    Public Sub UpdateRegisterValue(deviceIndex As Integer, register As stRegisterList, registerValue As Integer)

        Dim registerBuffer As String

        ' Length 4 allows 0 to 15, so 20 becomes 15.
        If registerValue >= 2 ^ register.Length Then
            registerValue = CInt(2 ^ register.Length - 1)
        End If

        registerBuffer = Hex2Bin(Device(deviceIndex).Buffer(register.Address), -1)
        registerBuffer = registerBuffer.Substring(0, register.Offset) & Int2Bin(registerValue, register.Length) & _
                            registerBuffer.Substring(register.Offset + register.Length)
        ' Only Buffer changes; the device sees the value once a page write sends this page.
        Device(deviceIndex).Buffer(register.Address) = Bin2Hex(registerBuffer)

    End Sub

End Module
