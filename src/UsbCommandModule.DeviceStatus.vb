Partial Module UsbCommandModule

#Region "Get Status Subs"

    ''' <summary>
    ''' Polls the device at SelectedDeviceIndex once: it builds a family-specific request, writes
    ''' it, sleeps while the bridge runs the bus transaction, reads a fixed-length reply and decodes
    ''' it into Device(deviceIndex). The result is reported only through UsbError: 0 after a
    ''' complete read, -1 otherwise. The calling thread is blocked for the whole wait.
    ''' </summary>
    Private Sub GetDeviceStatus()

    ' Snapshot of SelectedDeviceIndex taken once at entry. Most Device accesses go through it, but
    ' the request Select and the Meldara loop-count tests read SelectedDeviceIndex directly. Both
    ' must name the same entry for the whole call, or the request and the decoded values would
    ' belong to different devices.
    Dim deviceIndex As Integer
    ' Shared loop counter for the phase-current, per-loop and muxed-block loops. Each For resets
    ' it at its start, so no value carries from one use to the next.
    Dim insideIndex As Integer
    ' Cursor into the reply. Each decode step reads at readIndex, and at readIndex + 1 for
    ' two-byte fields, then advances by the field's width. For Manhattan it ends at 14, the
    ' requested length.
    Dim readIndex As Integer
    ' Position of the next request byte. It starts past the four header bytes, and its final value
    ' is the full request size. That size feeds both the length field in bytes 0 and 1 and the
    ' count given to SI_Write.
    Dim writeIndex As Integer
    ' Integer locals start at 0, so the additions in the first Select give the family's request
    ' size directly. After the fill it is reassigned to the exact byte count, header included.
    Dim writeLength As Integer
    ' Holds the reply size twice over. It first sizes myReadDataArray; then, after being reset, it
    ' is the count requested from SI_Read and compared with numBytesRW.
    Dim readLength As Integer
    ' Shared by SI_Write and SI_Read as the byte count each call reports. It is zeroed before each
    ' call so the write's count cannot be mistaken for the read's.
    Dim numBytesRW As Integer
    ' Sized from the first Select. The decoders index it at fixed offsets, so every offset a
    ' layout touches must be below that size.
    Dim myReadDataArray() As Byte
    ' Header plus family bytes. Bytes 0 and 1 are filled only after the family Select, once
    ' writeIndex has stopped moving.
    Dim myWriteDataArray() As Byte
    ' Return codes from the USB calls. Only 0, together with a full byte count, is treated as
    ' success.
    Dim writeError As Integer
    Dim readError As Integer
    ' Read once, for sizing only. The request and decode Selects read Device(...).Family again
    ' rather than this copy.
    Dim myFamily As String
    ' Scratch bit string reused by every LINEAR11 field and every mode byte. For LINEAR11 it holds
    ' the eleven-bit multiplier; for the three-byte fields it holds the five-bit power instead.
    ' Each use assigns it before reading it.
    Dim myExp As String
    ' Scratch bit string for the five-bit power of a LINEAR11 field. The three-byte fields leave
    ' it untouched, since they use only myExp.
    Dim myMant As String
    ' Per-reply value copied into (5) of several loops. Rocky stores a 1/32-scaled byte here, and
    ' the Acadia layouts store their Vcc reading, which also goes to i2cVcc.
    Dim Exponent As Single
    ' Used only by M2, so the one two-byte Vcc value is computed once and written to both loops.
    Dim vccReading As Single
    ' Multiplier whose meaning depends on the family: 1/256 for a Manhattan word, 0.5 or 1 for
    ' Katahdin's current, 0.25 or 2 for Meldara's. Each of those Cases sets it before use, so no
    ' value leaks between polls.
    Dim moduloTempFactor As Single
    ' Sum of wait weights. Only one request Case runs per call, so it ends up holding a single
    ' family's weight.
    Dim delayCount As Integer

        deviceIndex = SelectedDeviceIndex

        ' Assign the buffer lengths:
        ' --------------------------
        myFamily = Device(deviceIndex).Family
        ' This Select only sizes the buffers. Each family must appear here, in the request Select
        ' and in the decode Select, with the same reply length in the first two. writeLength
        ' counts the family's request bytes after the four fixed header bytes.
        Select Case myFamily

            ' AcadieR0 shares Acadia's sizes: 49 reply bytes and 4 request bytes.
            Case "Acadia", "AcadiaR1", "AcadiaR2", "AcadieR0"
                ' The four names get identical sizes here. The request Select gives AcadieR0 a
                ' Case of its own, but with the same 49 and 4.
                readLength = readLength + 49
                writeLength = writeLength + 4

            Case "Baxter"
                ' Baxter and Salem have the same sizes, 72 reply bytes and 5 request bytes, and
                ' their decoders walk the same offsets.
                readLength = readLength + 72
                writeLength = writeLength + 5

            Case "Comanche"
                ' Comanche asks for 56 bytes. Its decoder ends at 56 on both branches of the
                ' loop-2 fallback test.
                readLength = readLength + 56
                writeLength = writeLength + 5

            Case "Katahdin"
                ' Katahdin's three request bytes are the selector, ProductID and bus address. The
                ' reply is 15 bytes, almost all single-byte fields.
                readLength = readLength + 15
                writeLength = writeLength + 3

            Case "Meldara", "MeldaraB"
                ' Meldara and MeldaraB share all sizes. The reply is 28 bytes whatever the part's
                ' loop count.
                readLength = readLength + 28
                writeLength = writeLength + 3

            Case "M2"
                ' M2 sends two PMBus addresses, like Comanche, but its reply is 51 bytes rather
                ' than 56.
                readLength = readLength + 51
                writeLength = writeLength + 5

            Case "Manhattan"
                ' Manhattan's four request bytes are the selector, ProductID, bus address and one
                ' PMBus address.
                readLength = readLength + 14
                writeLength = writeLength + 4

            Case "ManhattanSVID", "ManhattanSVIDR1"
                ' The two SVID names share the smallest reply, 8 bytes. The decode then chooses
                ' between two layouts by PartNumber, not by family name.
                readLength = readLength + 8
                writeLength = writeLength + 4

            Case "Rocky", "RockyR2"
                ' Rocky's fifth request byte is SiliconVersion rather than a second PMBus address,
                ' but the count is still 5.
                readLength = readLength + 76
                writeLength = writeLength + 5

            Case "Salem"
                ' Salem's 72 bytes include a 32-byte block that the decoder copies whole into
                ' MuxedReadOnly, as Baxter's does.
                readLength = readLength + 72
                writeLength = writeLength + 5

        End Select

        ' For a family that no Case names, readLength stays 0 and this gives an empty array. The
        ' request then carries only the four header bytes. myReadDataArray(0) in the SI_Read call
        ' throws inside the Try, so UsbError ends as -1.
        ReDim myReadDataArray(0 To readLength - 1)
        ' Four extra bytes hold the header: a two-byte length at 0 and 1, then the fixed bytes at
        ' 2 and 3.
        ReDim myWriteDataArray(0 To (writeLength + 4) - 1)
        ' Bytes 2 and 3 are the same for every family; the family selector code goes at byte 4.
        myWriteDataArray(2) = 14
        myWriteDataArray(3) = 1
        ' Family bytes start here, straight after the four header bytes. The length in bytes 0 and
        ' 1 is worked out later from where writeIndex stops.
        writeIndex = 4
        ' readLength is zeroed and rebuilt in the next Select. That value is what SI_Read is asked
        ' for, while the value from the first Select sized the read array. A family's two lengths
        ' must match: a larger second value reads past the array, and a smaller one leaves the
        ' decoder short of bytes.
        readLength = 0
        ' Each family adds its wait weight to delayCount. The sleep before the read lasts 5 +
        ' delayCount * DelayFactor milliseconds, rounded by CInt. Example: weight 20 with a
        ' DelayFactor of 1 gives 25 ms.
        delayCount = 0

        ' Fill the buffers:
        ' -----------------
        Select Case Device(SelectedDeviceIndex).Family
            
            ' Request layout: selector code, ProductID, doubled bus address, then the doubled
            ' PMBus address of each loop the family reports on.
            Case "Manhattan"
                ' Selector codes differ between Cases, from 0 here up to 14 for AcadieR0. Names
                ' that share a Case share a code, so RockyR2 sends 3 like Rocky.
                myWriteDataArray(writeIndex) = 0
                writeIndex = writeIndex + 1
                ' ProductID goes at byte 5 in every Case, and the doubled bus address at byte 6.
                ' Only the bytes from 7 on vary between families.
                myWriteDataArray(writeIndex) = Device(deviceIndex).ProductID
                writeIndex = writeIndex + 1
                ' The bus address is doubled (shifted left one bit, leaving bit 0 clear) before
                ' sending. CByte throws OverflowException for addresses above 127. These
                ' assignments run before the Try, so that exception reaches the caller and
                ' UsbError is left unchanged.
                myWriteDataArray(writeIndex) = CByte(Device(deviceIndex).i2cAddress * 2)
                writeIndex = writeIndex + 1
                ' Loop 0's PMBus address is doubled the same way as the bus address. CByte throws
                ' here too for values above 127, again before the Try.
                myWriteDataArray(writeIndex) = CByte(Device(deviceIndex).LoopNumber(0).PMBusAddress * 2)
                writeIndex = writeIndex + 1
                ' Example: delayCount 5 with a DelayFactor of 2 sleeps 5 + 10 = 15 ms before the
                ' read.
                delayCount = delayCount + 5
                ' Must equal the 14 from the first Select. This value, not the array size, is what
                ' SI_Read is told to fetch and what numBytesRW is checked against.
                readLength = readLength + 14

            Case "Comanche"
                ' Comanche, Baxter, Salem and M2 send two PMBus addresses, loop 0 then loop 1.
                ' LoopNumber must therefore have at least two entries for these families.
                myWriteDataArray(writeIndex) = 1
                writeIndex = writeIndex + 1
                myWriteDataArray(writeIndex) = Device(deviceIndex).ProductID
                writeIndex = writeIndex + 1
                myWriteDataArray(writeIndex) = CByte(Device(deviceIndex).i2cAddress * 2)
                writeIndex = writeIndex + 1
                myWriteDataArray(writeIndex) = CByte(Device(deviceIndex).LoopNumber(0).PMBusAddress * 2)
                writeIndex = writeIndex + 1
                myWriteDataArray(writeIndex) = CByte(Device(deviceIndex).LoopNumber(1).PMBusAddress * 2)
                writeIndex = writeIndex + 1
                ' With a DelayFactor of 1, Comanche's weight of 15 gives a 20 ms wait.
                delayCount = delayCount + 15
                readLength = readLength + 56

            Case "Baxter"
                ' Baxter's request matches the Comanche layout byte for byte, with selector 2
                ' instead of 1.
                myWriteDataArray(writeIndex) = 2
                writeIndex = writeIndex + 1
                myWriteDataArray(writeIndex) = Device(deviceIndex).ProductID
                writeIndex = writeIndex + 1
                myWriteDataArray(writeIndex) = CByte(Device(deviceIndex).i2cAddress * 2)
                writeIndex = writeIndex + 1
                myWriteDataArray(writeIndex) = CByte(Device(deviceIndex).LoopNumber(0).PMBusAddress * 2)
                writeIndex = writeIndex + 1
                myWriteDataArray(writeIndex) = CByte(Device(deviceIndex).LoopNumber(1).PMBusAddress * 2)
                writeIndex = writeIndex + 1
                delayCount = delayCount + 20
                readLength = readLength + 72

            Case "Rocky", "RockyR2"
                ' Rocky's request holds selector 3, ProductID, the bus address, loop 0's PMBus
                ' address and then SiliconVersion.
                myWriteDataArray(writeIndex) = 3
                writeIndex = writeIndex + 1
                myWriteDataArray(writeIndex) = Device(deviceIndex).ProductID
                writeIndex = writeIndex + 1
                myWriteDataArray(writeIndex) = CByte(Device(deviceIndex).i2cAddress * 2)
                writeIndex = writeIndex + 1
                myWriteDataArray(writeIndex) = CByte(Device(deviceIndex).LoopNumber(0).PMBusAddress * 2)
                writeIndex = writeIndex + 1
                ' Rocky sends SiliconVersion in the place other families use for a second PMBus
                ' address.
                myWriteDataArray(writeIndex) = CByte(Device(deviceIndex).SiliconVersion)
                ' The SiliconVersion conversion above throws for a value outside 0 to 255. Like
                ' the address conversions, that happens before the Try, so UsbError keeps its
                ' previous value.
                writeIndex = writeIndex + 1
                delayCount = delayCount + 20
                readLength = readLength + 76

            ' Katahdin, and Meldara below, send no PMBus address; their requests are three bytes
            ' after the header.
            Case "Katahdin"
                ' Katahdin's request ends after the address. writeIndex stops at 7, and the length
                ' bytes become 5, 0.
                myWriteDataArray(writeIndex) = 4
                writeIndex = writeIndex + 1
                myWriteDataArray(writeIndex) = Device(deviceIndex).ProductID
                writeIndex = writeIndex + 1
                myWriteDataArray(writeIndex) = CByte(Device(deviceIndex).i2cAddress * 2)
                writeIndex = writeIndex + 1
                ' Katahdin and Meldara have the lowest weight, 4. With a DelayFactor of 1 their
                ' sleep is 9 ms.
                delayCount = delayCount + 4
                readLength = readLength + 15

            Case "Acadia", "AcadiaR1", "AcadiaR2"
                ' Acadia, AcadiaR1 and AcadiaR2 send selector 5. AcadieR0, whose reply is decoded
                ' the same way, sends 14.
                myWriteDataArray(writeIndex) = 5
                writeIndex = writeIndex + 1
                myWriteDataArray(writeIndex) = Device(deviceIndex).ProductID
                writeIndex = writeIndex + 1
                myWriteDataArray(writeIndex) = CByte(Device(deviceIndex).i2cAddress * 2)
                writeIndex = writeIndex + 1
                myWriteDataArray(writeIndex) = CByte(Device(deviceIndex).LoopNumber(0).PMBusAddress * 2)
                writeIndex = writeIndex + 1
                delayCount = delayCount + 20
                readLength = readLength + 49

            Case "Salem"
                ' Salem's request matches Baxter's layout apart from selector 6.
                myWriteDataArray(writeIndex) = 6
                writeIndex = writeIndex + 1
                myWriteDataArray(writeIndex) = Device(deviceIndex).ProductID
                writeIndex = writeIndex + 1
                myWriteDataArray(writeIndex) = CByte(Device(deviceIndex).i2cAddress * 2)
                writeIndex = writeIndex + 1
                myWriteDataArray(writeIndex) = CByte(Device(deviceIndex).LoopNumber(0).PMBusAddress * 2)
                writeIndex = writeIndex + 1
                myWriteDataArray(writeIndex) = CByte(Device(deviceIndex).LoopNumber(1).PMBusAddress * 2)
                writeIndex = writeIndex + 1
                delayCount = delayCount + 20
                readLength = readLength + 72

            Case "Meldara", "MeldaraB"
                ' Meldara sends selector 7 with three family bytes, like Katahdin, so writeIndex
                ' also stops at 7 here.
                myWriteDataArray(writeIndex) = 7
                writeIndex = writeIndex + 1
                myWriteDataArray(writeIndex) = Device(deviceIndex).ProductID
                writeIndex = writeIndex + 1
                myWriteDataArray(writeIndex) = CByte(Device(deviceIndex).i2cAddress * 2)
                writeIndex = writeIndex + 1
                delayCount = delayCount + 4
                readLength = readLength + 28

            Case "ManhattanSVID", "ManhattanSVIDR1"
                ' The SVID names send selector 8 and one PMBus address. Their 8-byte reply is
                ' split by PartNumber when decoded.
                myWriteDataArray(writeIndex) = 8
                writeIndex = writeIndex + 1
                myWriteDataArray(writeIndex) = Device(deviceIndex).ProductID
                writeIndex = writeIndex + 1
                myWriteDataArray(writeIndex) = CByte(Device(deviceIndex).i2cAddress * 2)
                writeIndex = writeIndex + 1
                myWriteDataArray(writeIndex) = CByte(Device(deviceIndex).LoopNumber(0).PMBusAddress * 2)
                writeIndex = writeIndex + 1
                ' Weight 5 with a DelayFactor of 1 gives 10 ms, the same as Manhattan.
                delayCount = delayCount + 5
                readLength = readLength + 8

            Case "M2"
                ' M2 uses selector 10 and the two-address layout shared with Comanche, Baxter and
                ' Salem.
                myWriteDataArray(writeIndex) = 10
                writeIndex = writeIndex + 1
                myWriteDataArray(writeIndex) = Device(deviceIndex).ProductID
                writeIndex = writeIndex + 1
                myWriteDataArray(writeIndex) = CByte(Device(deviceIndex).i2cAddress * 2)
                writeIndex = writeIndex + 1
                myWriteDataArray(writeIndex) = CByte(Device(deviceIndex).LoopNumber(0).PMBusAddress * 2)
                writeIndex = writeIndex + 1
                myWriteDataArray(writeIndex) = CByte(Device(deviceIndex).LoopNumber(1).PMBusAddress * 2)
                writeIndex = writeIndex + 1
                delayCount = delayCount + 20
                readLength = readLength + 51

            ' AcadieR0 sends its own selector code, but its reply is decoded with the Acadia
            ' layout and is also 49 bytes.
            Case "AcadieR0"
                ' AcadieR0 keeps the Acadia request layout and weight; only the selector differs.
                myWriteDataArray(writeIndex) = 14
                writeIndex = writeIndex + 1
                myWriteDataArray(writeIndex) = Device(deviceIndex).ProductID
                writeIndex = writeIndex + 1
                myWriteDataArray(writeIndex) = CByte(Device(deviceIndex).i2cAddress * 2)
                writeIndex = writeIndex + 1
                myWriteDataArray(writeIndex) = CByte(Device(deviceIndex).LoopNumber(0).PMBusAddress * 2)
                writeIndex = writeIndex + 1
                delayCount = delayCount + 20
                ' 49 matches the AcadieR0 entry in the first Select, which sized the array.
                readLength = readLength + 49

        End Select

        ' Add the number of data bytes:
        ' -----------------------------
        myWriteDataArray(0) = (writeIndex - 2) Mod 256
        ' Bytes 0 and 1 hold, little-endian, the number of request bytes after them. Example:
        ' Manhattan ends with writeIndex 8, so the length is 6 and the bytes are 6, 0.
        myWriteDataArray(1) = (writeIndex - 2) \ 256
        ' From here writeLength is the exact count passed to SI_Write and checked against
        ' numBytesRW.
        writeLength = writeIndex

        ' Only the transfer and decoding are guarded; request building above runs outside the Try.
        Try

            ' Specify the number of bytes to write and read and clear the buffers:
            ' --------------------------------------------------------------------
            USBXpressModule.SI_FlushBuffers(USBXpressModule.hUSBDevice, 64, 64)

            ' Write the command into the USBXpress buffer to be passed to the microcontroller:
            ' --------------------------------------------------------------------------------
            numBytesRW = 0
            ' SI_Write receives the buffer from its first element, along with the exact count, and
            ' reports in numBytesRW how many bytes went out. The flush just above runs first, so
            ' bytes still queued from an earlier exchange are not read as this reply.
            writeError = USBXpressModule.SI_Write(USBXpressModule.hUSBDevice, myWriteDataArray(0), writeLength, numBytesRW, 0)
            ' And evaluates both conditions. A failed or short write does not skip the sleep or
            ' the read that follow.
            If numBytesRW = writeLength And writeError = 0 Then
                ' This is overwritten by the read result, so the read alone decides the final
                ' UsbError.
                UsbError = 0
            Else
                UsbError = -1
            End If

            ' Wait for the microcontroller to complete the bus transaction:
            ' ------------------------------------------------------------
            System.Threading.Thread.Sleep(CInt(5 + (delayCount * DelayFactor)))
            
            ' Read the USBXpress buffer:
            ' --------------------------
            numBytesRW = 0
            ' The thread sleeps just before this read. CInt rounds that time half to even: with
            ' delayCount 5 and a DelayFactor of 1.5, 5 + 7.5 = 12.5 becomes 12 ms. SI_Read is
            ' asked for the second Select's readLength and reports the bytes it received in
            ' numBytesRW.
            readError = USBXpressModule.SI_Read(USBXpressModule.hUSBDevice, myReadDataArray(0), readLength, numBytesRW, 0)
            ' Decoding only happens when exactly readLength bytes arrive with no error. On a short
            ' or failed read, nothing in Device is touched, and the values from the previous poll
            ' stay on display. A good read sets UsbError to 0 even if the write step had set it to
            ' -1.
            If numBytesRW = readLength And readError = 0 Then
                ' At this point the array holds exactly readLength fresh bytes. That is what lets
                ' each decoder index fixed offsets without checking bounds.
                UsbError = 0

                ' Reset the read index:
                ' ---------------------
                readIndex = 0

                ' Parse the read buffers:
                ' ---------------------
                Select Case Device(deviceIndex).Family
                
                    ' Manhattan reply, 14 bytes: i2cOK, PMBusOK, three two-byte fields, status
                    ' word, Operation and FailCode.
                    Case "Manhattan"
                        ' Every layout in this Select starts with the i2cOK byte at offset 0. What
                        ' follows it differs by family.
                        Device(deviceIndex).i2cOK = myReadDataArray(readIndex)
                        readIndex = readIndex + 1
                        ' Manhattan has a single PMBusOK byte, for loop 0 only.
                        Device(deviceIndex).LoopNumber(0).PMBusOK = myReadDataArray(readIndex)
                        readIndex = readIndex + 1
                        ' Two-byte little-endian field in the PMBus LINEAR11 layout. The top five
                        ' bits of the high byte (myMant) give the power of two, and the remaining
                        ' three bits plus the low byte (myExp, eleven bits) give the multiplier.
                        ' Example: high byte 00010000, low byte 00000101 give 5 * 2^2 = 20.
                        myExp = Byte2Bin(myReadDataArray(readIndex + 1)).Substring(5, 3) & Byte2Bin(myReadDataArray(readIndex))
                        myMant = Byte2Bin(myReadDataArray(readIndex + 1)).Substring(0, 5)
                        ' The ^ operator yields Double, so the product is formed in Double and
                        ' narrowed once by CSng. Manhattan's reply fills (0), (2), (3) and (4) of
                        ' loop 0. (1) is never written here and keeps whatever it held.
                        Device(deviceIndex).LoopNumber(0)(0) = CSng(Sbin2Sng(myExp) * (2 ^ Sbin2Sng(myMant)))
                        readIndex = readIndex + 2
                        ' Don't worry about the exponents:
                        ' --------------------------------
                        moduloTempFactor = 2 ^ -8
                        ' Fixed scale of 1/256 on a little-endian word. Example: bytes 128, 1 give
                        ' 384 / 256 = 1.5.
                        Device(deviceIndex).LoopNumber(0)(2) = CSng(((CInt(myReadDataArray(readIndex + 1)) * 256) + CInt(myReadDataArray(readIndex))) * moduloTempFactor)
                        readIndex = readIndex + 2
                        myExp = Byte2Bin(myReadDataArray(readIndex + 1)).Substring(5, 3) & Byte2Bin(myReadDataArray(readIndex))
                        myMant = Byte2Bin(myReadDataArray(readIndex + 1)).Substring(0, 5)
                        Device(deviceIndex).LoopNumber(0)(3) = CSng(Sbin2Sng(myExp) * (2 ^ Sbin2Sng(myMant)))
                        readIndex = readIndex + 2
                        myExp = Byte2Bin(myReadDataArray(readIndex + 1)).Substring(5, 3) & Byte2Bin(myReadDataArray(readIndex))
                        myMant = Byte2Bin(myReadDataArray(readIndex + 1)).Substring(0, 5)
                        Device(deviceIndex).LoopNumber(0)(4) = CSng(Sbin2Sng(myExp) * (2 ^ Sbin2Sng(myMant)))
                        readIndex = readIndex + 2
                        ' Status words are little-endian: low byte first.
                        Device(deviceIndex).LoopNumber(0).StatusWord = (CInt(myReadDataArray(readIndex + 1)) * 256) + CInt(myReadDataArray(readIndex))
                        readIndex = readIndex + 2
                        ' Operation and FailCode are stored raw, one byte each. With them
                        ' readIndex reaches 14, the Manhattan reply length.
                        Device(deviceIndex).LoopNumber(0).Operation = myReadDataArray(readIndex)
                        readIndex = readIndex + 1
                        Device(deviceIndex).LoopNumber(0).FailCode = myReadDataArray(readIndex)
                        readIndex = readIndex + 1

                    ' ManhattanSVID reply, 8 bytes.
                    Case "ManhattanSVID", "ManhattanSVIDR1"
                        ' The status byte is still skipped when forced, so the following offsets
                        ' stay aligned.
                        If ForceI2cPMBusOk Then
                            Device(DeviceIndex).I2cOK = 2
                            readIndex = readIndex + 1
                        Else
                            Device(deviceIndex).i2cOK = myReadDataArray(readIndex)
                            readIndex = readIndex + 1
                        End If
                        ' Both branches consume the same eight bytes. The listed parts take (2)
                        ' from the second byte of its pair alone, divided by 64. Case Else joins
                        ' the pair most-significant byte first: bytes 1 and 64 give 320 / 64 =
                        ' 5.0.
                        Select Case Device(deviceIndex).PartNumber
                            ' PartNumber is compared as an exact string, so a part name not
                            ' spelled exactly as listed falls to Case Else.
                            Case "IR38165", "IR38265", "IR38365"
                                ' Single-byte readings scaled by 1/8 and 1/16. Example: 96 / 8 =
                                ' 12.0.
                                Device(deviceIndex).LoopNumber(0)(0) = CSng(myReadDataArray(readIndex) / 8)
                                readIndex = readIndex + 1
                                Device(deviceIndex).LoopNumber(0)(1) = CSng(myReadDataArray(readIndex) / 16)
                                readIndex = readIndex + 1
                                ' Example: a pair of 7 then 128 gives 128 / 64 = 2.0; the 7 is
                                ' passed over but not used.
                                Device(deviceIndex).LoopNumber(0)(2) = CSng(myReadDataArray(readIndex + 1) / 64)
                                readIndex = readIndex + 2
                                ' / on a Byte yields Double before CSng. Example: 40 / 4 = 10.0.
                                Device(deviceIndex).LoopNumber(0)(3) = CSng(myReadDataArray(readIndex) / 4)
                                readIndex = readIndex + 1
                                ' Byte minus an Integer literal is computed as Integer, so raw
                                ' values below 40 give negative temperatures. Example: 25 gives
                                ' -15; the range is -40 to 215.
                                Device(deviceIndex).LoopNumber(0)(4) = CSng(myReadDataArray(readIndex) - 40)
                                readIndex = readIndex + 1
                                ' FailCode is the last byte, and readIndex ends at 8, the SVID
                                ' reply length.
                                Device(deviceIndex).LoopNumber(0).FailCode = myReadDataArray(readIndex)
                                readIndex = readIndex + 1
                            Case Else
                                ' Case Else uses the same single-byte scales as the listed parts:
                                ' 96 / 8 = 12.0 and 80 / 16 = 5.0.
                                Device(deviceIndex).LoopNumber(0)(0) = CSng(myReadDataArray(readIndex) / 8)
                                readIndex = readIndex + 1
                                Device(deviceIndex).LoopNumber(0)(1) = CSng(myReadDataArray(readIndex) / 16)
                                readIndex = readIndex + 1
                                ' Byte times the Integer literal 256 is computed as Integer, so a
                                ' high byte of 255 gives 65280 without overflowing a Byte.
                                Device(deviceIndex).LoopNumber(0)(2) = CSng(((myReadDataArray(readIndex) * 256) + CInt(myReadDataArray(readIndex + 1))) / 64)
                                readIndex = readIndex + 2
                                Device(deviceIndex).LoopNumber(0)(3) = CSng(myReadDataArray(readIndex) / 4)
                                readIndex = readIndex + 1
                                Device(deviceIndex).LoopNumber(0)(4) = CSng(myReadDataArray(readIndex) - 40)
                                readIndex = readIndex + 1
                                Device(deviceIndex).LoopNumber(0).FailCode = myReadDataArray(readIndex)
                                readIndex = readIndex + 1
                        End Select

                    ' Comanche reply, 56 bytes: 3 status bytes, 14 for loop 1, 14 for loop 2, Vcc,
                    ' 2 fail codes, 16 phase bytes, power state, one target register byte and 4
                    ' fallback bytes.
                    Case "Comanche"
                        ' Comanche has three status bytes: i2cOK, then one PMBusOK per loop. Loop
                        ' 2's PMBusOK later decides whether the four fallback bytes at the end are
                        ' used.
                        Device(deviceIndex).i2cOK = myReadDataArray(readIndex)
                        readIndex = readIndex + 1
                        Device(deviceIndex).LoopNumber(0).PMBusOK = myReadDataArray(readIndex)
                        readIndex = readIndex + 1
                        Device(deviceIndex).LoopNumber(1).PMBusOK = myReadDataArray(readIndex)
                        readIndex = readIndex + 1
                        myExp = Byte2Bin(myReadDataArray(readIndex + 1)).Substring(5, 3) & Byte2Bin(myReadDataArray(readIndex))
                        myMant = Byte2Bin(myReadDataArray(readIndex + 1)).Substring(0, 5)
                        ' Loop 1's fields (0) and (1) are LINEAR11, (2) is the three-byte field
                        ' below, and (3) and (4) are LINEAR11 again. Loop 2 repeats this order.
                        Device(deviceIndex).LoopNumber(0)(0) = CSng(Sbin2Sng(myExp) * (2 ^ Sbin2Sng(myMant)))
                        readIndex = readIndex + 2
                        myExp = Byte2Bin(myReadDataArray(readIndex + 1)).Substring(5, 3) & Byte2Bin(myReadDataArray(readIndex))
                        myMant = Byte2Bin(myReadDataArray(readIndex + 1)).Substring(0, 5)
                        Device(deviceIndex).LoopNumber(0)(1) = CSng(Sbin2Sng(myExp) * (2 ^ Sbin2Sng(myMant)))
                        readIndex = readIndex + 2
                        ' Three-byte field: one mode byte whose low five bits give the power of
                        ' two, then an unsigned little-endian 16-bit value. readIndex moves one
                        ' byte for the mode and two for the value. Example: a power field worth -9
                        ' scales a raw 512 to 1.0.
                        myExp = Byte2Bin(myReadDataArray(readIndex)).Substring(3, 5)
                        readIndex = readIndex + 1
                        ' Both bytes are widened with CInt before the multiply, so a high byte of
                        ' 255 gives 65280 plus the low byte without overflow.
                        Device(deviceIndex).LoopNumber(0)(2) = CSng(((CInt(myReadDataArray(readIndex + 1)) * 256) + CInt(myReadDataArray(readIndex))) * (2 ^ Sbin2Sng(myExp)))
                        readIndex = readIndex + 2
                        myExp = Byte2Bin(myReadDataArray(readIndex + 1)).Substring(5, 3) & Byte2Bin(myReadDataArray(readIndex))
                        myMant = Byte2Bin(myReadDataArray(readIndex + 1)).Substring(0, 5)
                        Device(deviceIndex).LoopNumber(0)(3) = CSng(Sbin2Sng(myExp) * (2 ^ Sbin2Sng(myMant)))
                        readIndex = readIndex + 2
                        myExp = Byte2Bin(myReadDataArray(readIndex + 1)).Substring(5, 3) & Byte2Bin(myReadDataArray(readIndex))
                        myMant = Byte2Bin(myReadDataArray(readIndex + 1)).Substring(0, 5)
                        Device(deviceIndex).LoopNumber(0)(4) = CSng(Sbin2Sng(myExp) * (2 ^ Sbin2Sng(myMant)))
                        readIndex = readIndex + 2
                        ' Example: bytes 3, 128 give 128 * 256 + 3 = 32771.
                        Device(deviceIndex).LoopNumber(0).StatusWord = (CInt(myReadDataArray(readIndex + 1)) * 256) + CInt(myReadDataArray(readIndex))
                        readIndex = readIndex + 2
                        Device(deviceIndex).LoopNumber(0).Operation = myReadDataArray(readIndex)
                        readIndex = readIndex + 1
                        myExp = Byte2Bin(myReadDataArray(readIndex + 1)).Substring(5, 3) & Byte2Bin(myReadDataArray(readIndex))
                        myMant = Byte2Bin(myReadDataArray(readIndex + 1)).Substring(0, 5)
                        ' Loop 2's fields follow in the same 14-byte order as loop 1's.
                        Device(deviceIndex).LoopNumber(1)(0) = CSng(Sbin2Sng(myExp) * (2 ^ Sbin2Sng(myMant)))
                        readIndex = readIndex + 2
                        myExp = Byte2Bin(myReadDataArray(readIndex + 1)).Substring(5, 3) & Byte2Bin(myReadDataArray(readIndex))
                        myMant = Byte2Bin(myReadDataArray(readIndex + 1)).Substring(0, 5)
                        Device(deviceIndex).LoopNumber(1)(1) = CSng(Sbin2Sng(myExp) * (2 ^ Sbin2Sng(myMant)))
                        readIndex = readIndex + 2
                        myExp = Byte2Bin(myReadDataArray(readIndex)).Substring(3, 5)
                        readIndex = readIndex + 1
                        Device(deviceIndex).LoopNumber(1)(2) = CSng(((CInt(myReadDataArray(readIndex + 1)) * 256) + CInt(myReadDataArray(readIndex))) * (2 ^ Sbin2Sng(myExp)))
                        readIndex = readIndex + 2
                        myExp = Byte2Bin(myReadDataArray(readIndex + 1)).Substring(5, 3) & Byte2Bin(myReadDataArray(readIndex))
                        myMant = Byte2Bin(myReadDataArray(readIndex + 1)).Substring(0, 5)
                        Device(deviceIndex).LoopNumber(1)(3) = CSng(Sbin2Sng(myExp) * (2 ^ Sbin2Sng(myMant)))
                        readIndex = readIndex + 2
                        myExp = Byte2Bin(myReadDataArray(readIndex + 1)).Substring(5, 3) & Byte2Bin(myReadDataArray(readIndex))
                        myMant = Byte2Bin(myReadDataArray(readIndex + 1)).Substring(0, 5)
                        Device(deviceIndex).LoopNumber(1)(4) = CSng(Sbin2Sng(myExp) * (2 ^ Sbin2Sng(myMant)))
                        readIndex = readIndex + 2
                        ' Loop 2 has its own status word, little-endian like loop 1's.
                        Device(deviceIndex).LoopNumber(1).StatusWord = (CInt(myReadDataArray(readIndex + 1)) * 256) + CInt(myReadDataArray(readIndex))
                        readIndex = readIndex + 2
                        Device(deviceIndex).LoopNumber(0).Operation = myReadDataArray(readIndex)
                        readIndex = readIndex + 1
                        ' One Vcc byte is scaled by 5/256 into (5) of both loops. Example: 128
                        ' gives 2.5.
                        Device(deviceIndex).LoopNumber(0)(5) = CSng((CInt(myReadDataArray(readIndex)) * 5) / 256)
                        ' Both loops get the same Vcc value from one byte, and readIndex advances
                        ' once.
                        Device(deviceIndex).LoopNumber(1)(5) = CSng((CInt(myReadDataArray(readIndex)) * 5) / 256)
                        readIndex = readIndex + 1
                        ' Fail codes are one byte per loop, loop 1 first.
                        Device(deviceIndex).LoopNumber(0).FailCode = myReadDataArray(readIndex)
                        readIndex = readIndex + 1
                        Device(deviceIndex).LoopNumber(1).FailCode = myReadDataArray(readIndex)
                        readIndex = readIndex + 1
                        ' Eight two-byte entries; readIndex passes all 16 bytes after the loop.
                        For insideIndex = 0 To 7
                            ' Each phase value has ten bits: the first byte shifted left two
                            ' places plus the top two bits of the second (\ 64). Example: bytes 25
                            ' and 192 give 25 * 4 + 3 = 103. Reads use index arithmetic from
                            ' readIndex, which does not move inside the loop.
                            Device(deviceIndex).PhaseCurrent(insideIndex) = CInt(myReadDataArray(readIndex + (insideIndex * 2))) * 4 +
                                                                            (myReadDataArray(readIndex + (insideIndex * 2) + 1) \ 64)
                        Next
                        readIndex = readIndex + 16
                        ' The upper four bits give loop 1's power state and the lowest two bits
                        ' give loop 2's. Example: 35 gives 2 and 3.
                        Device(deviceIndex).LoopNumber(0).PowerState = myReadDataArray(readIndex) \ 16
                        ' Bits 2 and 3 of this byte are used by neither loop.
                        Device(deviceIndex).LoopNumber(1).PowerState = myReadDataArray(readIndex) Mod 4
                        readIndex = readIndex + 1
                        ' Register bytes are stored as two hex digits, so 5 becomes "05", matching
                        ' Buffer's format.
                        Device(deviceIndex).Buffer(ComancheRegisterList.Comanche.L1_P_ACTIVE_TARGET.Address) = Hex(myReadDataArray(readIndex)).PadLeft(2, "0")
                        readIndex = readIndex + 1
                        ' When loop 2's PMBusOK byte is 0, loop 2's readings decoded earlier are
                        ' overwritten with four single-byte values from the end of the reply.
                        ' Otherwise those four bytes are skipped. readIndex ends at 56, the
                        ' requested length, on both paths.
                        If Device(deviceIndex).LoopNumber(1).PMBusOK = 0 Then
                            ' Fallback scales are /8 here, then /128, *0.5, and raw for the
                            ' temperature. Example: 40 / 8 = 5.0, which is not above 5, so (1)
                            ' below becomes 0.
                            Device(deviceIndex).LoopNumber(1)(0) = CSng(myReadDataArray(readIndex) / 8)
                            readIndex = readIndex + 1
                            Device(deviceIndex).LoopNumber(1)(2) = CSng(myReadDataArray(readIndex) / 128)
                            readIndex = readIndex + 1
                            ' Example: 50 * 0.5 = 25.0.
                            Device(deviceIndex).LoopNumber(1)(3) = CSng(myReadDataArray(readIndex) * 0.5)
                            readIndex = readIndex + 1
                            ' The temperature byte is stored without CSng or scaling.
                            Device(deviceIndex).LoopNumber(1)(4) = myReadDataArray(readIndex)
                            readIndex = readIndex + 1
                            ' Input power over an output voltage of 5 or less is not computed,
                            ' which avoids a zero or tiny divisor. Example: voltage byte 96 gives
                            ' 12, so with (2) = 1.2 and (3) = 20, (1) = 1.2 * 20 / 12 = 2.0. (0),
                            ' (2) and (3) must be set before this line.
                            If Device(deviceIndex).LoopNumber(1)(0) > 5 Then
                                Device(deviceIndex).LoopNumber(1)(1) = Device(deviceIndex).LoopNumber(1)(2) * Device(deviceIndex).LoopNumber(1)(3) / Device(deviceIndex).LoopNumber(1)(0)
                            Else
                                Device(deviceIndex).LoopNumber(1)(1) = CSng(0)
                            End If
                        Else
                            readIndex = readIndex + 4
                        End If

                    ' M2 reply, 51 bytes: as Comanche up to the fail codes, but with a two-byte
                    ' Vcc, one-byte phase currents, and Vin, Vaux and Vaux2 at the end.
                    Case "M2"
                        ' M2's first 31 bytes follow Comanche's order exactly: three status bytes,
                        ' then 14 per loop.
                        Device(deviceIndex).i2cOK = myReadDataArray(readIndex)
                        readIndex = readIndex + 1
                        Device(deviceIndex).LoopNumber(0).PMBusOK = myReadDataArray(readIndex)
                        readIndex = readIndex + 1
                        Device(deviceIndex).LoopNumber(1).PMBusOK = myReadDataArray(readIndex)
                        readIndex = readIndex + 1
                        myExp = Byte2Bin(myReadDataArray(readIndex + 1)).Substring(5, 3) & Byte2Bin(myReadDataArray(readIndex))
                        myMant = Byte2Bin(myReadDataArray(readIndex + 1)).Substring(0, 5)
                        Device(deviceIndex).LoopNumber(0)(0) = CSng(Sbin2Sng(myExp) * (2 ^ Sbin2Sng(myMant)))
                        readIndex = readIndex + 2
                        myExp = Byte2Bin(myReadDataArray(readIndex + 1)).Substring(5, 3) & Byte2Bin(myReadDataArray(readIndex))
                        myMant = Byte2Bin(myReadDataArray(readIndex + 1)).Substring(0, 5)
                        Device(deviceIndex).LoopNumber(0)(1) = CSng(Sbin2Sng(myExp) * (2 ^ Sbin2Sng(myMant)))
                        readIndex = readIndex + 2
                        ' Three-byte field: a mode byte whose low five bits give the power, then
                        ' an unsigned little-endian word scaled by two to that power.
                        myExp = Byte2Bin(myReadDataArray(readIndex)).Substring(3, 5)
                        readIndex = readIndex + 1
                        Device(deviceIndex).LoopNumber(0)(2) = CSng(((CInt(myReadDataArray(readIndex + 1)) * 256) + CInt(myReadDataArray(readIndex))) * (2 ^ Sbin2Sng(myExp)))
                        readIndex = readIndex + 2
                        myExp = Byte2Bin(myReadDataArray(readIndex + 1)).Substring(5, 3) & Byte2Bin(myReadDataArray(readIndex))
                        myMant = Byte2Bin(myReadDataArray(readIndex + 1)).Substring(0, 5)
                        Device(deviceIndex).LoopNumber(0)(3) = CSng(Sbin2Sng(myExp) * (2 ^ Sbin2Sng(myMant)))
                        readIndex = readIndex + 2
                        myExp = Byte2Bin(myReadDataArray(readIndex + 1)).Substring(5, 3) & Byte2Bin(myReadDataArray(readIndex))
                        myMant = Byte2Bin(myReadDataArray(readIndex + 1)).Substring(0, 5)
                        Device(deviceIndex).LoopNumber(0)(4) = CSng(Sbin2Sng(myExp) * (2 ^ Sbin2Sng(myMant)))
                        readIndex = readIndex + 2
                        Device(deviceIndex).LoopNumber(0).StatusWord = (CInt(myReadDataArray(readIndex + 1)) * 256) + CInt(myReadDataArray(readIndex))
                        readIndex = readIndex + 2
                        Device(deviceIndex).LoopNumber(0).Operation = myReadDataArray(readIndex)
                        readIndex = readIndex + 1
                        myExp = Byte2Bin(myReadDataArray(readIndex + 1)).Substring(5, 3) & Byte2Bin(myReadDataArray(readIndex))
                        myMant = Byte2Bin(myReadDataArray(readIndex + 1)).Substring(0, 5)
                        Device(deviceIndex).LoopNumber(1)(0) = CSng(Sbin2Sng(myExp) * (2 ^ Sbin2Sng(myMant)))
                        readIndex = readIndex + 2
                        myExp = Byte2Bin(myReadDataArray(readIndex + 1)).Substring(5, 3) & Byte2Bin(myReadDataArray(readIndex))
                        myMant = Byte2Bin(myReadDataArray(readIndex + 1)).Substring(0, 5)
                        Device(deviceIndex).LoopNumber(1)(1) = CSng(Sbin2Sng(myExp) * (2 ^ Sbin2Sng(myMant)))
                        readIndex = readIndex + 2
                        myExp = Byte2Bin(myReadDataArray(readIndex)).Substring(3, 5)
                        readIndex = readIndex + 1
                        Device(deviceIndex).LoopNumber(1)(2) = CSng(((CInt(myReadDataArray(readIndex + 1)) * 256) + CInt(myReadDataArray(readIndex))) * (2 ^ Sbin2Sng(myExp)))
                        readIndex = readIndex + 2
                        myExp = Byte2Bin(myReadDataArray(readIndex + 1)).Substring(5, 3) & Byte2Bin(myReadDataArray(readIndex))
                        myMant = Byte2Bin(myReadDataArray(readIndex + 1)).Substring(0, 5)
                        Device(deviceIndex).LoopNumber(1)(3) = CSng(Sbin2Sng(myExp) * (2 ^ Sbin2Sng(myMant)))
                        readIndex = readIndex + 2
                        myExp = Byte2Bin(myReadDataArray(readIndex + 1)).Substring(5, 3) & Byte2Bin(myReadDataArray(readIndex))
                        myMant = Byte2Bin(myReadDataArray(readIndex + 1)).Substring(0, 5)
                        Device(deviceIndex).LoopNumber(1)(4) = CSng(Sbin2Sng(myExp) * (2 ^ Sbin2Sng(myMant)))
                        readIndex = readIndex + 2
                        Device(deviceIndex).LoopNumber(1).StatusWord = (CInt(myReadDataArray(readIndex + 1)) * 256) + CInt(myReadDataArray(readIndex))
                        readIndex = readIndex + 2
                        Device(deviceIndex).LoopNumber(0).Operation = myReadDataArray(readIndex)
                        readIndex = readIndex + 1
                        ' Little-endian word scaled by 5/1024. Example: 512 gives 2.5.
                        vccReading = CSng(((CInt(myReadDataArray(readIndex + 1)) * 256) + CInt(myReadDataArray(readIndex))) * 5 / 1024)
                        Device(deviceIndex).LoopNumber(0)(5) = vccReading
                        Device(deviceIndex).LoopNumber(1)(5) = vccReading
                        readIndex = readIndex + 2
                        Device(deviceIndex).LoopNumber(0).FailCode = myReadDataArray(readIndex)
                        readIndex = readIndex + 1
                        Device(deviceIndex).LoopNumber(1).FailCode = myReadDataArray(readIndex)
                        readIndex = readIndex + 1
                        For insideIndex = 0 To 7
                            ' Phase currents here are single unsigned bytes, not Comanche's
                            ' ten-bit pairs. readIndex moves by 8 only after the loop.
                            Device(deviceIndex).PhaseCurrent(insideIndex) = myReadDataArray(readIndex + insideIndex)
                        Next
                        readIndex = readIndex + 8
                        ' Same split as Comanche: the upper four bits go to loop 1 and the lowest
                        ' two to loop 2.
                        Device(deviceIndex).LoopNumber(0).PowerState = myReadDataArray(readIndex) \ 16
                        Device(deviceIndex).LoopNumber(1).PowerState = myReadDataArray(readIndex) Mod 4
                        readIndex = readIndex + 1
                        ' Stored as two hex digits at the address that M2RegisterList gives.
                        Device(deviceIndex).Buffer(M2RegisterList.M2.L1_P_ACTIVE_TARGET.Address) = Hex(myReadDataArray(readIndex)).PadLeft(2, "0")
                        readIndex = readIndex + 1
                        myExp = Byte2Bin(myReadDataArray(readIndex + 1)).Substring(5, 3) & Byte2Bin(myReadDataArray(readIndex))
                        myMant = Byte2Bin(myReadDataArray(readIndex + 1)).Substring(0, 5)
                        ' Vin, Vaux and Vaux2 use the same LINEAR11 decode as the loop readings.
                        Device(deviceIndex).Vin = CSng(Sbin2Sng(myExp) * (2 ^ Sbin2Sng(myMant)))
                        readIndex = readIndex + 2
                        myExp = Byte2Bin(myReadDataArray(readIndex + 1)).Substring(5, 3) & Byte2Bin(myReadDataArray(readIndex))
                        myMant = Byte2Bin(myReadDataArray(readIndex + 1)).Substring(0, 5)
                        Device(deviceIndex).Vaux = CSng(Sbin2Sng(myExp) * (2 ^ Sbin2Sng(myMant)))
                        readIndex = readIndex + 2
                        myExp = Byte2Bin(myReadDataArray(readIndex + 1)).Substring(5, 3) & Byte2Bin(myReadDataArray(readIndex))
                        myMant = Byte2Bin(myReadDataArray(readIndex + 1)).Substring(0, 5)
                        Device(deviceIndex).Vaux2 = CSng(Sbin2Sng(myExp) * (2 ^ Sbin2Sng(myMant)))
                        ' After Vaux2 readIndex reaches 51. That is 31 loop bytes, 2 Vcc, 2 fail
                        ' codes, 8 phases, 1 power state, 1 target byte and 6 for the three
                        ' voltages.
                        readIndex = readIndex + 2

                    ' Baxter reply, 72 bytes; loop 2 has its own status word here.
                    Case "Baxter"
                        ' Baxter's first 31 bytes follow the same order as Comanche's and M2's.
                        Device(deviceIndex).i2cOK = myReadDataArray(readIndex)
                        readIndex = readIndex + 1
                        Device(deviceIndex).LoopNumber(0).PMBusOK = myReadDataArray(readIndex)
                        readIndex = readIndex + 1
                        Device(deviceIndex).LoopNumber(1).PMBusOK = myReadDataArray(readIndex)
                        readIndex = readIndex + 1
                        myExp = Byte2Bin(myReadDataArray(readIndex + 1)).Substring(5, 3) & Byte2Bin(myReadDataArray(readIndex))
                        myMant = Byte2Bin(myReadDataArray(readIndex + 1)).Substring(0, 5)
                        Device(deviceIndex).LoopNumber(0)(0) = CSng(Sbin2Sng(myExp) * (2 ^ Sbin2Sng(myMant)))
                        readIndex = readIndex + 2
                        myExp = Byte2Bin(myReadDataArray(readIndex + 1)).Substring(5, 3) & Byte2Bin(myReadDataArray(readIndex))
                        myMant = Byte2Bin(myReadDataArray(readIndex + 1)).Substring(0, 5)
                        Device(deviceIndex).LoopNumber(0)(1) = CSng(Sbin2Sng(myExp) * (2 ^ Sbin2Sng(myMant)))
                        readIndex = readIndex + 2
                        myExp = Byte2Bin(myReadDataArray(readIndex)).Substring(3, 5)
                        readIndex = readIndex + 1
                        Device(deviceIndex).LoopNumber(0)(2) = CSng(((CInt(myReadDataArray(readIndex + 1)) * 256) + CInt(myReadDataArray(readIndex))) * (2 ^ Sbin2Sng(myExp)))
                        readIndex = readIndex + 2
                        myExp = Byte2Bin(myReadDataArray(readIndex + 1)).Substring(5, 3) & Byte2Bin(myReadDataArray(readIndex))
                        myMant = Byte2Bin(myReadDataArray(readIndex + 1)).Substring(0, 5)
                        Device(deviceIndex).LoopNumber(0)(3) = CSng(Sbin2Sng(myExp) * (2 ^ Sbin2Sng(myMant)))
                        readIndex = readIndex + 2
                        myExp = Byte2Bin(myReadDataArray(readIndex + 1)).Substring(5, 3) & Byte2Bin(myReadDataArray(readIndex))
                        myMant = Byte2Bin(myReadDataArray(readIndex + 1)).Substring(0, 5)
                        Device(deviceIndex).LoopNumber(0)(4) = CSng(Sbin2Sng(myExp) * (2 ^ Sbin2Sng(myMant)))
                        readIndex = readIndex + 2
                        Device(deviceIndex).LoopNumber(0).StatusWord = (CInt(myReadDataArray(readIndex + 1)) * 256) + CInt(myReadDataArray(readIndex))
                        readIndex = readIndex + 2
                        Device(deviceIndex).LoopNumber(0).Operation = myReadDataArray(readIndex)
                        readIndex = readIndex + 1
                        myExp = Byte2Bin(myReadDataArray(readIndex + 1)).Substring(5, 3) & Byte2Bin(myReadDataArray(readIndex))
                        myMant = Byte2Bin(myReadDataArray(readIndex + 1)).Substring(0, 5)
                        Device(deviceIndex).LoopNumber(1)(0) = CSng(Sbin2Sng(myExp) * (2 ^ Sbin2Sng(myMant)))
                        readIndex = readIndex + 2
                        myExp = Byte2Bin(myReadDataArray(readIndex + 1)).Substring(5, 3) & Byte2Bin(myReadDataArray(readIndex))
                        myMant = Byte2Bin(myReadDataArray(readIndex + 1)).Substring(0, 5)
                        Device(deviceIndex).LoopNumber(1)(1) = CSng(Sbin2Sng(myExp) * (2 ^ Sbin2Sng(myMant)))
                        readIndex = readIndex + 2
                        myExp = Byte2Bin(myReadDataArray(readIndex)).Substring(3, 5)
                        readIndex = readIndex + 1
                        Device(deviceIndex).LoopNumber(1)(2) = CSng(((CInt(myReadDataArray(readIndex + 1)) * 256) + CInt(myReadDataArray(readIndex))) * (2 ^ Sbin2Sng(myExp)))
                        readIndex = readIndex + 2
                        myExp = Byte2Bin(myReadDataArray(readIndex + 1)).Substring(5, 3) & Byte2Bin(myReadDataArray(readIndex))
                        myMant = Byte2Bin(myReadDataArray(readIndex + 1)).Substring(0, 5)
                        Device(deviceIndex).LoopNumber(1)(3) = CSng(Sbin2Sng(myExp) * (2 ^ Sbin2Sng(myMant)))
                        readIndex = readIndex + 2
                        myExp = Byte2Bin(myReadDataArray(readIndex + 1)).Substring(5, 3) & Byte2Bin(myReadDataArray(readIndex))
                        myMant = Byte2Bin(myReadDataArray(readIndex + 1)).Substring(0, 5)
                        Device(deviceIndex).LoopNumber(1)(4) = CSng(Sbin2Sng(myExp) * (2 ^ Sbin2Sng(myMant)))
                        readIndex = readIndex + 2
                        ' Loop 2's status word, little-endian like loop 1's.
                        Device(deviceIndex).LoopNumber(1).StatusWord = (CInt(myReadDataArray(readIndex + 1)) * 256) + CInt(myReadDataArray(readIndex))
                        readIndex = readIndex + 2
                        Device(deviceIndex).LoopNumber(0).Operation = myReadDataArray(readIndex)
                        readIndex = readIndex + 1
                        ' After the Operation byte, readIndex points at the start of a 32-byte
                        ' block that the loop below copies into MuxedReadOnly. Vcc (offset 2) and
                        ' the two fail codes (offsets 19 and 20) sit inside that block, so they
                        ' are read without moving readIndex. Byte count: 31 before the block, 32
                        ' block, 8 phase currents, 1 target register, giving the 72 bytes
                        ' requested.
                        Device(deviceIndex).LoopNumber(0)(5) = CSng((CInt(myReadDataArray(readIndex + 2)) * 5) / 256)
                        Device(deviceIndex).LoopNumber(1)(5) = CSng((CInt(myReadDataArray(readIndex + 2)) * 5) / 256)
                        Device(deviceIndex).LoopNumber(0).FailCode = myReadDataArray(readIndex + 19)
                        Device(deviceIndex).LoopNumber(1).FailCode = myReadDataArray(readIndex + 20)
                        For insideIndex = 0 To 31
                            ' Each of the 32 bytes is stored as two hex digits, so 10 becomes "0A"
                            ' and 255 becomes "FF". Only entries 0 to 31 of MuxedReadOnly are
                            ' refreshed by this reply.
                            Device(deviceIndex).MuxedReadOnly(insideIndex) = Hex(myReadDataArray(readIndex + insideIndex)).PadLeft(2, "0")
                        Next
                        readIndex = readIndex + 32
                        For insideIndex = 0 To 7
                            ' One unsigned byte per phase, as in M2.
                            Device(deviceIndex).PhaseCurrent(insideIndex) = myReadDataArray(readIndex + insideIndex)
                        Next
                        readIndex = readIndex + 8
                        ' The byte lands in Buffer as two hex digits at BaxterRegisterList's
                        ' address. After it readIndex is 72.
                        Device(deviceIndex).Buffer(BaxterRegisterList.Baxter.L1_P_ACTIVE_TARGET.Address) = Hex(myReadDataArray(readIndex)).PadLeft(2, "0")
                        readIndex = readIndex + 1
                        ' Unlike Comanche, no bytes follow the target byte. The fallback reuses
                        ' the muxed block instead.
                        If Device(deviceIndex).LoopNumber(1).PMBusOK = 0 Then
                            ' Fallback for loop 2, taken from the hex strings just stored in
                            ' MuxedReadOnly, so it must stay after the loop that fills them.
                            ' Scales: input voltage /8, output voltage /64, current *0.5,
                            ' temperature raw, input current /16.
                            Device(deviceIndex).LoopNumber(1)(0) = CSng(Bin2Int(Hex2Bin(Device(deviceIndex).MuxedReadOnly(MuxedROModule.MuxedRO.VIN2_SUPPLY.Address), -1), False) / 8)
                            ' The fallback relies on each MuxedRO address lying within the 32
                            ' entries just refreshed. An address outside 0 to 31 would not read
                            ' this reply's data.
                            Device(deviceIndex).LoopNumber(1)(2) = CSng(Bin2Int(Hex2Bin(Device(deviceIndex).MuxedReadOnly(MuxedROModule.MuxedRO.LOOP_2_VCPU.Address), -1), False) / 64)
                            Device(deviceIndex).LoopNumber(1)(3) = CSng(Bin2Int(Hex2Bin(Device(deviceIndex).MuxedReadOnly(MuxedROModule.MuxedRO.LOOP_2_OUTPUT_CURRENT.Address), -1), False) * 0.5)
                            ' The temperature is assigned without CSng or scaling.
                            Device(deviceIndex).LoopNumber(1)(4) = Bin2Int(Hex2Bin(Device(deviceIndex).MuxedReadOnly(MuxedROModule.MuxedRO.TEMP2.Address), -1), False)
                            ' Here (1) is read from its own entry, not computed from (0), (2) and
                            ' (3) as in Comanche's fallback.
                            Device(deviceIndex).LoopNumber(1)(1) = CSng(Bin2Int(Hex2Bin(Device(deviceIndex).MuxedReadOnly(MuxedROModule.MuxedRO.LOOP_2_INPUT_I.Address), -1), False) / 16)
                        End If

                    ' Salem reply, 72 bytes, laid out like Baxter.
                    Case "Salem"
                        ' Salem repeats Baxter's decode step for step. The only difference is the
                        ' register list used for the target byte.
                        Device(deviceIndex).i2cOK = myReadDataArray(readIndex)
                        readIndex = readIndex + 1
                        Device(deviceIndex).LoopNumber(0).PMBusOK = myReadDataArray(readIndex)
                        readIndex = readIndex + 1
                        Device(deviceIndex).LoopNumber(1).PMBusOK = myReadDataArray(readIndex)
                        readIndex = readIndex + 1
                        myExp = Byte2Bin(myReadDataArray(readIndex + 1)).Substring(5, 3) & Byte2Bin(myReadDataArray(readIndex))
                        myMant = Byte2Bin(myReadDataArray(readIndex + 1)).Substring(0, 5)
                        Device(deviceIndex).LoopNumber(0)(0) = CSng(Sbin2Sng(myExp) * (2 ^ Sbin2Sng(myMant)))
                        readIndex = readIndex + 2
                        myExp = Byte2Bin(myReadDataArray(readIndex + 1)).Substring(5, 3) & Byte2Bin(myReadDataArray(readIndex))
                        myMant = Byte2Bin(myReadDataArray(readIndex + 1)).Substring(0, 5)
                        Device(deviceIndex).LoopNumber(0)(1) = CSng(Sbin2Sng(myExp) * (2 ^ Sbin2Sng(myMant)))
                        readIndex = readIndex + 2
                        myExp = Byte2Bin(myReadDataArray(readIndex)).Substring(3, 5)
                        readIndex = readIndex + 1
                        Device(deviceIndex).LoopNumber(0)(2) = CSng(((CInt(myReadDataArray(readIndex + 1)) * 256) + CInt(myReadDataArray(readIndex))) * (2 ^ Sbin2Sng(myExp)))
                        readIndex = readIndex + 2
                        myExp = Byte2Bin(myReadDataArray(readIndex + 1)).Substring(5, 3) & Byte2Bin(myReadDataArray(readIndex))
                        myMant = Byte2Bin(myReadDataArray(readIndex + 1)).Substring(0, 5)
                        Device(deviceIndex).LoopNumber(0)(3) = CSng(Sbin2Sng(myExp) * (2 ^ Sbin2Sng(myMant)))
                        readIndex = readIndex + 2
                        myExp = Byte2Bin(myReadDataArray(readIndex + 1)).Substring(5, 3) & Byte2Bin(myReadDataArray(readIndex))
                        myMant = Byte2Bin(myReadDataArray(readIndex + 1)).Substring(0, 5)
                        Device(deviceIndex).LoopNumber(0)(4) = CSng(Sbin2Sng(myExp) * (2 ^ Sbin2Sng(myMant)))
                        readIndex = readIndex + 2
                        Device(deviceIndex).LoopNumber(0).StatusWord = (CInt(myReadDataArray(readIndex + 1)) * 256) + CInt(myReadDataArray(readIndex))
                        readIndex = readIndex + 2
                        Device(deviceIndex).LoopNumber(0).Operation = myReadDataArray(readIndex)
                        readIndex = readIndex + 1
                        myExp = Byte2Bin(myReadDataArray(readIndex + 1)).Substring(5, 3) & Byte2Bin(myReadDataArray(readIndex))
                        myMant = Byte2Bin(myReadDataArray(readIndex + 1)).Substring(0, 5)
                        Device(deviceIndex).LoopNumber(1)(0) = CSng(Sbin2Sng(myExp) * (2 ^ Sbin2Sng(myMant)))
                        readIndex = readIndex + 2
                        myExp = Byte2Bin(myReadDataArray(readIndex + 1)).Substring(5, 3) & Byte2Bin(myReadDataArray(readIndex))
                        myMant = Byte2Bin(myReadDataArray(readIndex + 1)).Substring(0, 5)
                        Device(deviceIndex).LoopNumber(1)(1) = CSng(Sbin2Sng(myExp) * (2 ^ Sbin2Sng(myMant)))
                        readIndex = readIndex + 2
                        myExp = Byte2Bin(myReadDataArray(readIndex)).Substring(3, 5)
                        readIndex = readIndex + 1
                        Device(deviceIndex).LoopNumber(1)(2) = CSng(((CInt(myReadDataArray(readIndex + 1)) * 256) + CInt(myReadDataArray(readIndex))) * (2 ^ Sbin2Sng(myExp)))
                        readIndex = readIndex + 2
                        myExp = Byte2Bin(myReadDataArray(readIndex + 1)).Substring(5, 3) & Byte2Bin(myReadDataArray(readIndex))
                        myMant = Byte2Bin(myReadDataArray(readIndex + 1)).Substring(0, 5)
                        Device(deviceIndex).LoopNumber(1)(3) = CSng(Sbin2Sng(myExp) * (2 ^ Sbin2Sng(myMant)))
                        readIndex = readIndex + 2
                        myExp = Byte2Bin(myReadDataArray(readIndex + 1)).Substring(5, 3) & Byte2Bin(myReadDataArray(readIndex))
                        myMant = Byte2Bin(myReadDataArray(readIndex + 1)).Substring(0, 5)
                        Device(deviceIndex).LoopNumber(1)(4) = CSng(Sbin2Sng(myExp) * (2 ^ Sbin2Sng(myMant)))
                        readIndex = readIndex + 2
                        Device(deviceIndex).LoopNumber(1).StatusWord = (CInt(myReadDataArray(readIndex + 1)) * 256) + CInt(myReadDataArray(readIndex))
                        readIndex = readIndex + 2
                        Device(deviceIndex).LoopNumber(0).Operation = myReadDataArray(readIndex)
                        readIndex = readIndex + 1
                        ' Same layout as Baxter. Vcc and the fail codes are taken from offsets 2,
                        ' 19 and 20 of the 32-byte muxed block that starts here. readIndex only
                        ' moves once the whole block has been copied.
                        Device(deviceIndex).LoopNumber(0)(5) = CSng((CInt(myReadDataArray(readIndex + 2)) * 5) / 256)
                        Device(deviceIndex).LoopNumber(1)(5) = CSng((CInt(myReadDataArray(readIndex + 2)) * 5) / 256)
                        Device(deviceIndex).LoopNumber(0).FailCode = myReadDataArray(readIndex + 19)
                        Device(deviceIndex).LoopNumber(1).FailCode = myReadDataArray(readIndex + 20)
                        For insideIndex = 0 To 31
                            Device(deviceIndex).MuxedReadOnly(insideIndex) = Hex(myReadDataArray(readIndex + insideIndex)).PadLeft(2, "0")
                        Next
                        readIndex = readIndex + 32
                        For insideIndex = 0 To 7
                            Device(deviceIndex).PhaseCurrent(insideIndex) = myReadDataArray(readIndex + insideIndex)
                        Next
                        readIndex = readIndex + 8
                        ' SalemRegisterList supplies the address, and the byte is stored as two
                        ' hex digits. readIndex is then 72.
                        Device(deviceIndex).Buffer(SalemRegisterList.Salem.L1_P_ACTIVE_TARGET.Address) = Hex(myReadDataArray(readIndex)).PadLeft(2, "0")
                        readIndex = readIndex + 1
                        ' The fallback reads the same MuxedRO addresses as Baxter's, so it too
                        ' must follow the block copy.
                        If Device(deviceIndex).LoopNumber(1).PMBusOK = 0 Then
                            Device(deviceIndex).LoopNumber(1)(0) = CSng(Bin2Int(Hex2Bin(Device(deviceIndex).MuxedReadOnly(MuxedROModule.MuxedRO.VIN2_SUPPLY.Address), -1), False) / 8)
                            Device(deviceIndex).LoopNumber(1)(2) = CSng(Bin2Int(Hex2Bin(Device(deviceIndex).MuxedReadOnly(MuxedROModule.MuxedRO.LOOP_2_VCPU.Address), -1), False) / 64)
                            Device(deviceIndex).LoopNumber(1)(3) = CSng(Bin2Int(Hex2Bin(Device(deviceIndex).MuxedReadOnly(MuxedROModule.MuxedRO.LOOP_2_OUTPUT_CURRENT.Address), -1), False) * 0.5)
                            Device(deviceIndex).LoopNumber(1)(4) = Bin2Int(Hex2Bin(Device(deviceIndex).MuxedReadOnly(MuxedROModule.MuxedRO.TEMP2.Address), -1), False)
                            Device(deviceIndex).LoopNumber(1)(1) = CSng(Bin2Int(Hex2Bin(Device(deviceIndex).MuxedReadOnly(MuxedROModule.MuxedRO.LOOP_2_INPUT_I.Address), -1), False) / 16)
                        End If

                    ' Rocky reply, 76 bytes, with five loops decoded in one pass.
                    Case "Rocky", "RockyR2"
                        ' Rocky decodes five loops, so LoopNumber needs at least five entries for
                        ' this family.
                        Device(deviceIndex).i2cOK = myReadDataArray(readIndex)
                        readIndex = readIndex + 1
                        Device(deviceIndex).LoopNumber(0).PMBusOK = myReadDataArray(readIndex)
                        Device(deviceIndex).LoopNumber(1).PMBusOK = myReadDataArray(readIndex)
                        ' One PMBusOK byte is shared by all five loops.
                        Device(deviceIndex).LoopNumber(2).PMBusOK = myReadDataArray(readIndex)
                        Device(deviceIndex).LoopNumber(3).PMBusOK = myReadDataArray(readIndex)
                        Device(deviceIndex).LoopNumber(4).PMBusOK = myReadDataArray(readIndex)
                        readIndex = readIndex + 1
                        ' A single byte scaled by 1/32 is kept in Exponent and copied into (5) of
                        ' all five loops. Example: 160 gives 5.0.
                        Exponent = CSng(myReadDataArray(readIndex) / 32)
                        readIndex = readIndex + 1
                        ' readIndex carries across passes. Loop 0 starts at offset 3 and each
                        ' later loop 15 bytes on, so loop 4 starts at 3 + 4 * 15 = 63.
                        For insideIndex = 0 To 4
                            myExp = Byte2Bin(myReadDataArray(readIndex + 1)).Substring(5, 3) & Byte2Bin(myReadDataArray(readIndex))
                            myMant = Byte2Bin(myReadDataArray(readIndex + 1)).Substring(0, 5)
                            Device(deviceIndex).LoopNumber(insideIndex)(0) = CSng(Sbin2Sng(myExp) * (2 ^ Sbin2Sng(myMant)))
                            readIndex = readIndex + 2
                            ' The fifth loop has no (1) field. Loops 0 to 3 take 15 bytes each and
                            ' loop 4 takes 13, so with the three leading bytes the reply is 3 + 60
                            ' + 13 = 76.
                            If insideIndex < 4 Then
                                myExp = Byte2Bin(myReadDataArray(readIndex + 1)).Substring(5, 3) & Byte2Bin(myReadDataArray(readIndex))
                                myMant = Byte2Bin(myReadDataArray(readIndex + 1)).Substring(0, 5)
                                Device(deviceIndex).LoopNumber(insideIndex)(1) = CSng(Sbin2Sng(myExp) * (2 ^ Sbin2Sng(myMant)))
                                readIndex = readIndex + 2
                            End If
                            ' The mode byte follows (1) on loops 0 to 3, but follows (0) directly
                            ' on loop 4. Loop 4's (1) keeps whatever it held before.
                            myExp = Byte2Bin(myReadDataArray(readIndex)).Substring(3, 5)
                            readIndex = readIndex + 1
                            Device(deviceIndex).LoopNumber(insideIndex)(2) = CSng(((CInt(myReadDataArray(readIndex + 1)) * 256) + CInt(myReadDataArray(readIndex))) * (2 ^ Sbin2Sng(myExp)))
                            readIndex = readIndex + 2
                            myExp = Byte2Bin(myReadDataArray(readIndex + 1)).Substring(5, 3) & Byte2Bin(myReadDataArray(readIndex))
                            myMant = Byte2Bin(myReadDataArray(readIndex + 1)).Substring(0, 5)
                            Device(deviceIndex).LoopNumber(insideIndex)(3) = CSng(Sbin2Sng(myExp) * (2 ^ Sbin2Sng(myMant)))
                            readIndex = readIndex + 2
                            myExp = Byte2Bin(myReadDataArray(readIndex + 1)).Substring(5, 3) & Byte2Bin(myReadDataArray(readIndex))
                            myMant = Byte2Bin(myReadDataArray(readIndex + 1)).Substring(0, 5)
                            Device(deviceIndex).LoopNumber(insideIndex)(4) = CSng(Sbin2Sng(myExp) * (2 ^ Sbin2Sng(myMant)))
                            readIndex = readIndex + 2
                            ' Each loop has its own status word, low byte first.
                            Device(deviceIndex).LoopNumber(insideIndex).StatusWord = (CInt(myReadDataArray(readIndex + 1)) * 256) + CInt(myReadDataArray(readIndex))
                            readIndex = readIndex + 2
                            Device(deviceIndex).LoopNumber(0).Operation = myReadDataArray(readIndex)
                            readIndex = readIndex + 1
                            ' Every loop gets the same Exponent value, taken from the byte at
                            ' offset 2.
                            Device(deviceIndex).LoopNumber(insideIndex)(5) = Exponent
                            ' FailCode is each loop's last byte. After loop 4 readIndex is 76.
                            Device(deviceIndex).LoopNumber(insideIndex).FailCode = myReadDataArray(readIndex)
                            readIndex = readIndex + 1
                        Next

                    ' Katahdin reply, 15 bytes, all single-byte fields apart from four phase
                    ' currents.
                    Case "Katahdin"
                        Device(deviceIndex).i2cOK = myReadDataArray(readIndex)
                        readIndex = readIndex + 1
                        ' Only the top bit of this byte is used: when set, the current at (3) is
                        ' halved. Example: 40 gives 20.
                        If myReadDataArray(readIndex) > 127 Then
                            moduloTempFactor = 0.5
                        Else
                            moduloTempFactor = 1
                        End If
                        readIndex = readIndex + 1
                        ' Example: 100 / 8 = 12.5.
                        Device(deviceIndex).LoopNumber(0)(0) = CSng(myReadDataArray(readIndex) / 8)
                        readIndex = readIndex + 1
                        ' Same 1/8 scale as (0).
                        Device(deviceIndex).LoopNumber(0)(1) = CSng(myReadDataArray(readIndex) / 8)
                        readIndex = readIndex + 1
                        ' Example: 64 / 64 = 1.0.
                        Device(deviceIndex).LoopNumber(0)(2) = CSng(myReadDataArray(readIndex) / 64)
                        readIndex = readIndex + 1
                        Device(deviceIndex).LoopNumber(0)(3) = myReadDataArray(readIndex) * moduloTempFactor
                        readIndex = readIndex + 1
                        ' The temperature byte is stored raw.
                        Device(deviceIndex).LoopNumber(0)(4) = myReadDataArray(readIndex)
                        readIndex = readIndex + 1
                        ' Scaled by 5/256, so 128 gives 2.5.
                        Device(deviceIndex).LoopNumber(0)(5) = CSng((CInt(myReadDataArray(readIndex)) * 5) / 256)
                        readIndex = readIndex + 1
                        ' One byte supplies both the power state (upper four bits) and the
                        ' DRIVER_1_FAULT entry, so readIndex moves once for both.
                        Device(deviceIndex).LoopNumber(0).PowerState = myReadDataArray(readIndex) \ 16
                        Device(deviceIndex).Buffer(KatahdinRegisterList.Katahdin.DRIVER_1_FAULT.Address) = Hex(myReadDataArray(readIndex)).PadLeft(2, "0")
                        readIndex = readIndex + 1
                        ' One fail code byte for the single loop.
                        Device(deviceIndex).LoopNumber(0).FailCode = myReadDataArray(readIndex)
                        readIndex = readIndex + 1
                        For insideIndex = 0 To 3
                            ' Four single-byte phase currents, fewer than the eight of the other
                            ' families.
                            Device(deviceIndex).PhaseCurrent(insideIndex) = myReadDataArray(readIndex + insideIndex)
                        Next
                        readIndex = readIndex + 4
                        ' This is the last byte; readIndex ends at 15.
                        Device(deviceIndex).Buffer(KatahdinRegisterList.Katahdin.L1_P_ACTIVE_TARGET.Address) = Hex(myReadDataArray(readIndex)).PadLeft(2, "0")
                        readIndex = readIndex + 1

                    ' Acadia reply, 49 bytes: 19 header bytes then 15 per loop. AcadiaR1, AcadiaR2
                    ' and AcadieR0 use the same layout and differ only in the register list that
                    ' gives the CHIP_ENABLES_EFF offset. Each Case is its own block scope, so
                    ' their locals may share names.
                    Case "Acadia"
                        Device(deviceIndex).i2cOK = myReadDataArray(readIndex)
                        readIndex = readIndex + 1
                        ' One PMBusOK byte serves both loops.
                        Device(deviceIndex).LoopNumber(0).PMBusOK = myReadDataArray(readIndex)
                        Device(deviceIndex).LoopNumber(1).PMBusOK = myReadDataArray(readIndex)
                        readIndex = readIndex + 1
                        ' Only the upper four bits are kept: 35 gives 2.
                        Device(deviceIndex).i2cSaddr = CByte(myReadDataArray(readIndex) \ 16)
                        readIndex = readIndex + 1
                        ' Getting SBSRA and SBSRB:
                        ' ------------------------
                        Dim sbsra As Boolean
                        ' The loop reads the same byte twice without moving readIndex; the move
                        ' follows the loop.
                        For insideIndex = 0 To 1
                            ' Loop 0 takes character 6 and loop 1 character 5 of the byte's bit
                            ' string.
                            sbsra = Str2Bln(Byte2Bin(myReadDataArray(readIndex)).Substring(6 - insideIndex, 1))
                            Device(deviceIndex).LoopNumber(insideIndex).smbAlert = sbsra
                        Next
                        readIndex = readIndex + 1
                        ' Getting the Acadia Chip Enables (Loop 0 on the lower bit, Loop 1 on the higher bit):
                        Dim chipenable As String
                        ' Loop 0 reads character Offset + 1 and loop 1 reads character Offset.
                        ' Example: with an Offset of 4, loop 0 uses character 5 and loop 1
                        ' character 4. The offset comes from AcadiaRegisterList, so changing that
                        ' list moves which bits are read.
                        For insideIndex = 0 To 1
                            ' The Boolean goes through CStr and back through CBool, which
                            ' round-trips "True" and "False".
                            chipenable = CStr(Str2Bln(Byte2Bin(myReadDataArray(readIndex)).Substring((AcadiaRegisterList.Acadia.CHIP_ENABLES_EFF.Offset) + (1 - insideIndex), 1)))
                            Device(deviceIndex).LoopNumber(insideIndex).ChipEnable = CBool(chipenable)
                        Next
                        readIndex = readIndex + 1
                        ' Both temperatures are stored as raw bytes.
                        Device(deviceIndex).i2cTemp1 = myReadDataArray(readIndex)
                        readIndex = readIndex + 1
                        Device(deviceIndex).i2cTemp2 = myReadDataArray(readIndex)
                        readIndex = readIndex + 1
                        ' Exponent holds the Vcc reading here, byte * 5/256, and is copied into
                        ' (5) of each loop below.
                        Exponent = CSng(myReadDataArray(readIndex) * 5 / 256)
                        Device(deviceIndex).i2cVcc = Exponent
                        readIndex = readIndex + 1
                        ' Vaux arrives low byte first. readIndex moves between the two reads and
                        ' once more after the conversion.
                        Dim VauxLSbyte As Byte = myReadDataArray(readIndex)
                        readIndex = readIndex + 1
                        Dim VauxMSByte As Byte = myReadDataArray(readIndex)
                        ' Little-endian word scaled by 1/128. Example: bytes 128, 1 give 384 / 128
                        ' = 3.0. Byte times an Integer literal is computed as Integer, so the high
                        ' byte does not overflow.
                        Device(deviceIndex).Vaux = CSng(((VauxMSByte * 256) + VauxLSbyte) / 128)
                        readIndex = readIndex + 1
                        ' phaseFault is stored as the raw byte.
                        Device(deviceIndex).phaseFault = myReadDataArray(readIndex)
                        readIndex = readIndex + 1
                        Dim ph_current As Integer
                        ' Unlike the Comanche-style layouts, these phase bytes are signed, and
                        ' readIndex moves inside the loop rather than after it.
                        For insideIndex = 0 To 7
                            ' Values above 127 wrap to negative: 246 becomes -10.
                            ph_current = myReadDataArray(readIndex)         ' Phase currents are int8_t.
                            If ph_current > &H7F Then ph_current = ph_current - &H100
                            Device(deviceIndex).PhaseCurrent(insideIndex) = ph_current
                            readIndex = readIndex + 1
                        Next
                        ' Two passes of 15 bytes start at offset 19, so loop 2 begins at 34 and
                        ' the reply ends at 49.
                        For insideIndex = 0 To 1
                            myExp = Byte2Bin(myReadDataArray(readIndex + 1)).Substring(5, 3) & Byte2Bin(myReadDataArray(readIndex))
                            myMant = Byte2Bin(myReadDataArray(readIndex + 1)).Substring(0, 5)
                            Device(deviceIndex).LoopNumber(insideIndex)(0) = CSng(Sbin2Sng(myExp) * (2 ^ Sbin2Sng(myMant)))
                            readIndex = readIndex + 2
                            myExp = Byte2Bin(myReadDataArray(readIndex + 1)).Substring(5, 3) & Byte2Bin(myReadDataArray(readIndex))
                            myMant = Byte2Bin(myReadDataArray(readIndex + 1)).Substring(0, 5)
                            Device(deviceIndex).LoopNumber(insideIndex)(1) = CSng(Sbin2Sng(myExp) * (2 ^ Sbin2Sng(myMant)))
                            readIndex = readIndex + 2
                            myExp = Byte2Bin(myReadDataArray(readIndex)).Substring(3, 5)
                            readIndex = readIndex + 1
                            Device(deviceIndex).LoopNumber(insideIndex)(2) = CSng(((CInt(myReadDataArray(readIndex + 1)) * 256) + CInt(myReadDataArray(readIndex))) * (2 ^ Sbin2Sng(myExp)))
                            readIndex = readIndex + 2
                            myExp = Byte2Bin(myReadDataArray(readIndex + 1)).Substring(5, 3) & Byte2Bin(myReadDataArray(readIndex))
                            myMant = Byte2Bin(myReadDataArray(readIndex + 1)).Substring(0, 5)
                            Device(deviceIndex).LoopNumber(insideIndex)(3) = CSng(Sbin2Sng(myExp) * (2 ^ Sbin2Sng(myMant)))
                            readIndex = readIndex + 2
                            myExp = Byte2Bin(myReadDataArray(readIndex + 1)).Substring(5, 3) & Byte2Bin(myReadDataArray(readIndex))
                            myMant = Byte2Bin(myReadDataArray(readIndex + 1)).Substring(0, 5)
                            Device(deviceIndex).LoopNumber(insideIndex)(4) = CSng(Sbin2Sng(myExp) * (2 ^ Sbin2Sng(myMant)))
                            readIndex = readIndex + 2
                            Device(deviceIndex).LoopNumber(insideIndex).StatusWord = (CInt(myReadDataArray(readIndex + 1)) * 256) + CInt(myReadDataArray(readIndex))
                            readIndex = readIndex + 2
                            Device(deviceIndex).LoopNumber(0).Operation = myReadDataArray(readIndex)
                            readIndex = readIndex + 1
                            ' Both loops get the Vcc reading that was stored in Exponent before
                            ' the loop.
                            Device(deviceIndex).LoopNumber(insideIndex)(5) = Exponent
                            Device(deviceIndex).LoopNumber(insideIndex).FailCode = myReadDataArray(readIndex)
                            readIndex = readIndex + 1
                        Next

                    ' Same 49-byte walk as Acadia. The only difference is the register list that
                    ' gives the chip-enable offset.
                    Case "AcadiaR1"
                        Device(deviceIndex).i2cOK = myReadDataArray(readIndex)
                        readIndex = readIndex + 1
                        Device(deviceIndex).LoopNumber(0).PMBusOK = myReadDataArray(readIndex)
                        Device(deviceIndex).LoopNumber(1).PMBusOK = myReadDataArray(readIndex)
                        readIndex = readIndex + 1
                        ' Only the upper four bits are kept, as in Acadia: 35 gives 2.
                        Device(deviceIndex).i2cSaddr = CByte(myReadDataArray(readIndex) \ 16)
                        readIndex = readIndex + 1
                        ' Getting SBSRA and SBSRB:
                        ' ------------------------
                        Dim sbsra As Boolean
                        For insideIndex = 0 To 1
                            ' Loops 0 and 1 read characters 6 and 5 of the bit string, as for
                            ' Acadia.
                            sbsra = Str2Bln(Byte2Bin(myReadDataArray(readIndex)).Substring(6 - insideIndex, 1))
                            Device(deviceIndex).LoopNumber(insideIndex).smbAlert = sbsra
                        Next
                        readIndex = readIndex + 1
                        ' Getting the AcadiaR1 Chip Enables (Loop 0 on the lower bit, Loop 1 on the higher bit):
                        Dim chipenable As String
                        For insideIndex = 0 To 1
                            ' AcadiaR1RegisterList supplies the offset. Where its value differs
                            ' from Acadia's, the chip-enable bits come from different characters
                            ' of the same byte.
                            chipenable = CStr(Str2Bln(Byte2Bin(myReadDataArray(readIndex)).Substring((AcadiaR1RegisterList.AcadiaR1.CHIP_ENABLES_EFF.Offset) + (1 - insideIndex), 1)))
                            Device(deviceIndex).LoopNumber(insideIndex).ChipEnable = CBool(chipenable)
                        Next
                        readIndex = readIndex + 1
                        Device(deviceIndex).i2cTemp1 = myReadDataArray(readIndex)
                        readIndex = readIndex + 1
                        Device(deviceIndex).i2cTemp2 = myReadDataArray(readIndex)
                        readIndex = readIndex + 1
                        ' Example: 128 * 5 / 256 = 2.5, copied into (5) of both loops and into
                        ' i2cVcc.
                        Exponent = CSng(myReadDataArray(readIndex) * 5 / 256)
                        Device(deviceIndex).i2cVcc = Exponent
                        readIndex = readIndex + 1
                        Dim VauxLSbyte As Byte = myReadDataArray(readIndex)
                        readIndex = readIndex + 1
                        Dim VauxMSByte As Byte = myReadDataArray(readIndex)
                        ' Example: low byte 0 and high byte 2 give 512 / 128 = 4.0.
                        Device(deviceIndex).Vaux = CSng(((VauxMSByte * 256) + VauxLSbyte) / 128)
                        readIndex = readIndex + 1
                        Device(deviceIndex).phaseFault = myReadDataArray(readIndex)
                        readIndex = readIndex + 1
                        Dim ph_current As Integer
                        For insideIndex = 0 To 7
                            ph_current = myReadDataArray(readIndex)         ' Phase currents are int8_t.
                            ' Example: 200 becomes 200 - 256 = -56.
                            If ph_current > &H7F Then ph_current = ph_current - &H100
                            Device(deviceIndex).PhaseCurrent(insideIndex) = ph_current
                            readIndex = readIndex + 1
                        Next
                        ' Loop fields start at offset 19, as in Acadia, and each pass consumes 15
                        ' bytes.
                        For insideIndex = 0 To 1
                            myExp = Byte2Bin(myReadDataArray(readIndex + 1)).Substring(5, 3) & Byte2Bin(myReadDataArray(readIndex))
                            myMant = Byte2Bin(myReadDataArray(readIndex + 1)).Substring(0, 5)
                            Device(deviceIndex).LoopNumber(insideIndex)(0) = CSng(Sbin2Sng(myExp) * (2 ^ Sbin2Sng(myMant)))
                            readIndex = readIndex + 2
                            myExp = Byte2Bin(myReadDataArray(readIndex + 1)).Substring(5, 3) & Byte2Bin(myReadDataArray(readIndex))
                            myMant = Byte2Bin(myReadDataArray(readIndex + 1)).Substring(0, 5)
                            Device(deviceIndex).LoopNumber(insideIndex)(1) = CSng(Sbin2Sng(myExp) * (2 ^ Sbin2Sng(myMant)))
                            readIndex = readIndex + 2
                            myExp = Byte2Bin(myReadDataArray(readIndex)).Substring(3, 5)
                            readIndex = readIndex + 1
                            Device(deviceIndex).LoopNumber(insideIndex)(2) = CSng(((CInt(myReadDataArray(readIndex + 1)) * 256) + CInt(myReadDataArray(readIndex))) * (2 ^ Sbin2Sng(myExp)))
                            readIndex = readIndex + 2
                            myExp = Byte2Bin(myReadDataArray(readIndex + 1)).Substring(5, 3) & Byte2Bin(myReadDataArray(readIndex))
                            myMant = Byte2Bin(myReadDataArray(readIndex + 1)).Substring(0, 5)
                            Device(deviceIndex).LoopNumber(insideIndex)(3) = CSng(Sbin2Sng(myExp) * (2 ^ Sbin2Sng(myMant)))
                            readIndex = readIndex + 2
                            myExp = Byte2Bin(myReadDataArray(readIndex + 1)).Substring(5, 3) & Byte2Bin(myReadDataArray(readIndex))
                            myMant = Byte2Bin(myReadDataArray(readIndex + 1)).Substring(0, 5)
                            Device(deviceIndex).LoopNumber(insideIndex)(4) = CSng(Sbin2Sng(myExp) * (2 ^ Sbin2Sng(myMant)))
                            readIndex = readIndex + 2
                            Device(deviceIndex).LoopNumber(insideIndex).StatusWord = (CInt(myReadDataArray(readIndex + 1)) * 256) + CInt(myReadDataArray(readIndex))
                            readIndex = readIndex + 2
                            Device(deviceIndex).LoopNumber(0).Operation = myReadDataArray(readIndex)
                            readIndex = readIndex + 1
                            Device(deviceIndex).LoopNumber(insideIndex)(5) = Exponent
                            Device(deviceIndex).LoopNumber(insideIndex).FailCode = myReadDataArray(readIndex)
                            readIndex = readIndex + 1
                        Next

                    ' Same walk again, with AcadiaR2RegisterList giving the chip-enable offset.
                    Case "AcadiaR2"
                        Device(deviceIndex).i2cOK = myReadDataArray(readIndex)
                        readIndex = readIndex + 1
                        Device(deviceIndex).LoopNumber(0).PMBusOK = myReadDataArray(readIndex)
                        Device(deviceIndex).LoopNumber(1).PMBusOK = myReadDataArray(readIndex)
                        readIndex = readIndex + 1
                        Device(deviceIndex).i2cSaddr = CByte(myReadDataArray(readIndex) \ 16)
                        readIndex = readIndex + 1
                        ' Getting SBSRA and SBSRB:
                        ' ------------------------
                        Dim sbsra As Boolean
                        For insideIndex = 0 To 1
                            sbsra = Str2Bln(Byte2Bin(myReadDataArray(readIndex)).Substring(6 - insideIndex, 1))
                            Device(deviceIndex).LoopNumber(insideIndex).smbAlert = sbsra
                        Next
                        readIndex = readIndex + 1
                        ' Getting the AcadiaR2 Chip Enables (Loop 0 on the lower bit, Loop 1 on the higher bit):
                        Dim chipenable As String
                        For insideIndex = 0 To 1
                            ' The offset from AcadiaR2RegisterList selects the two characters;
                            ' loop 0 takes the one after loop 1's.
                            chipenable = CStr(Str2Bln(Byte2Bin(myReadDataArray(readIndex)).Substring((AcadiaR2RegisterList.AcadiaR2.CHIP_ENABLES_EFF.Offset) + (1 - insideIndex), 1)))
                            Device(deviceIndex).LoopNumber(insideIndex).ChipEnable = CBool(chipenable)
                        Next
                        readIndex = readIndex + 1
                        Device(deviceIndex).i2cTemp1 = myReadDataArray(readIndex)
                        readIndex = readIndex + 1
                        Device(deviceIndex).i2cTemp2 = myReadDataArray(readIndex)
                        readIndex = readIndex + 1
                        ' Example: 204 * 5 / 256 = 3.984375.
                        Exponent = CSng(myReadDataArray(readIndex) * 5 / 256)
                        Device(deviceIndex).i2cVcc = Exponent
                        readIndex = readIndex + 1
                        Dim VauxLSbyte As Byte = myReadDataArray(readIndex)
                        readIndex = readIndex + 1
                        Dim VauxMSByte As Byte = myReadDataArray(readIndex)
                        ' Example: low byte 255 and high byte 0 give 255 / 128, about 1.992.
                        Device(deviceIndex).Vaux = CSng(((VauxMSByte * 256) + VauxLSbyte) / 128)
                        readIndex = readIndex + 1
                        Device(deviceIndex).phaseFault = myReadDataArray(readIndex)
                        readIndex = readIndex + 1
                        Dim ph_current As Integer
                        For insideIndex = 0 To 7
                            ph_current = myReadDataArray(readIndex)         ' Phase currents are int8_t.
                            ' Example: 128 becomes -128, the most negative value a byte can give
                            ' here.
                            If ph_current > &H7F Then ph_current = ph_current - &H100
                            Device(deviceIndex).PhaseCurrent(insideIndex) = ph_current
                            readIndex = readIndex + 1
                        Next
                        For insideIndex = 0 To 1
                            myExp = Byte2Bin(myReadDataArray(readIndex + 1)).Substring(5, 3) & Byte2Bin(myReadDataArray(readIndex))
                            myMant = Byte2Bin(myReadDataArray(readIndex + 1)).Substring(0, 5)
                            Device(deviceIndex).LoopNumber(insideIndex)(0) = CSng(Sbin2Sng(myExp) * (2 ^ Sbin2Sng(myMant)))
                            readIndex = readIndex + 2
                            myExp = Byte2Bin(myReadDataArray(readIndex + 1)).Substring(5, 3) & Byte2Bin(myReadDataArray(readIndex))
                            myMant = Byte2Bin(myReadDataArray(readIndex + 1)).Substring(0, 5)
                            Device(deviceIndex).LoopNumber(insideIndex)(1) = CSng(Sbin2Sng(myExp) * (2 ^ Sbin2Sng(myMant)))
                            readIndex = readIndex + 2
                            myExp = Byte2Bin(myReadDataArray(readIndex)).Substring(3, 5)
                            readIndex = readIndex + 1
                            Device(deviceIndex).LoopNumber(insideIndex)(2) = CSng(((CInt(myReadDataArray(readIndex + 1)) * 256) + CInt(myReadDataArray(readIndex))) * (2 ^ Sbin2Sng(myExp)))
                            readIndex = readIndex + 2
                            myExp = Byte2Bin(myReadDataArray(readIndex + 1)).Substring(5, 3) & Byte2Bin(myReadDataArray(readIndex))
                            myMant = Byte2Bin(myReadDataArray(readIndex + 1)).Substring(0, 5)
                            Device(deviceIndex).LoopNumber(insideIndex)(3) = CSng(Sbin2Sng(myExp) * (2 ^ Sbin2Sng(myMant)))
                            readIndex = readIndex + 2
                            myExp = Byte2Bin(myReadDataArray(readIndex + 1)).Substring(5, 3) & Byte2Bin(myReadDataArray(readIndex))
                            myMant = Byte2Bin(myReadDataArray(readIndex + 1)).Substring(0, 5)
                            Device(deviceIndex).LoopNumber(insideIndex)(4) = CSng(Sbin2Sng(myExp) * (2 ^ Sbin2Sng(myMant)))
                            readIndex = readIndex + 2
                            Device(deviceIndex).LoopNumber(insideIndex).StatusWord = (CInt(myReadDataArray(readIndex + 1)) * 256) + CInt(myReadDataArray(readIndex))
                            readIndex = readIndex + 2
                            Device(deviceIndex).LoopNumber(0).Operation = myReadDataArray(readIndex)
                            readIndex = readIndex + 1
                            Device(deviceIndex).LoopNumber(insideIndex)(5) = Exponent
                            Device(deviceIndex).LoopNumber(insideIndex).FailCode = myReadDataArray(readIndex)
                            ' After the second pass readIndex is 49, the AcadiaR2 reply length.
                            readIndex = readIndex + 1
                        Next

                    ' Meldara reply, 28 bytes. Meldara and MeldaraB differ only in which register list
                    ' supplies the buffer addresses.
                    Case "Meldara", "MeldaraB"
                        ' i2cOK at offset 0, as in every layout.
                        Device(deviceIndex).i2cOK = myReadDataArray(readIndex)
                        readIndex = readIndex + 1
                        ' Bit 3 of this byte picks the current scale at (3): 0.25 when set, 2
                        ' otherwise. Example: 80 gives 20 or 160.
                        If (CInt(myReadDataArray(readIndex)) And 8) = 8 Then
                            moduloTempFactor = 0.25
                        Else
                            moduloTempFactor = 2
                        End If
                        readIndex = readIndex + 1
                        ' Example: 100 / 8 = 12.5.
                        Device(deviceIndex).LoopNumber(0)(0) = CSng(myReadDataArray(readIndex) / 8)
                        ' Loop 2's bytes are skipped rather than decoded on single-loop parts, but
                        ' readIndex still advances past them. The reply is always 28 bytes
                        ' whatever NumberOfLoops is.
                        If Device(SelectedDeviceIndex).NumberOfLoops = 2 Then
                            Device(deviceIndex).LoopNumber(1)(0) = CSng(myReadDataArray(readIndex) / 8)
                        End If
                        readIndex = readIndex + 1
                        ' Ten bits: the low two of the first byte ahead of all eight of the next,
                        ' scaled by 1.25/1024. Example: 10 and 00000000 give 512 * 1.25 / 1024 =
                        ' 0.625. The maximum, 1023, is about 1.249.
                        Device(deviceIndex).Vaux = CSng(Bin2Int(Int2Bin(CInt(myReadDataArray(readIndex)), 8).Substring(6, 2) &
                                                                Int2Bin(CInt(myReadDataArray(readIndex + 1)), 8), False) * 1.25 / 1024)
                        readIndex = readIndex + 2
                        ' Loop 1's (1) uses a 1/8 scale, while loop 2's below uses 1/16. Example:
                        ' 80 gives 10.0 here.
                        Device(deviceIndex).LoopNumber(0)(1) = CSng(myReadDataArray(readIndex) / 8)
                        readIndex = readIndex + 1
                        If Device(SelectedDeviceIndex).NumberOfLoops = 2 Then
                            ' Example: 80 / 16 = 5.0.
                            Device(deviceIndex).LoopNumber(1)(1) = CSng(myReadDataArray(readIndex) / 16)
                        End If
                        readIndex = readIndex + 1
                        ' Most-significant byte first, scaled by 1/2048: bytes 8, 0 give 2048 /
                        ' 2048 = 1.0.
                        Device(deviceIndex).LoopNumber(0)(2) = CSng((((myReadDataArray(readIndex) * 256) + CInt(myReadDataArray(readIndex + 1))) / 2048))
                        readIndex = readIndex + 2
                        If Device(SelectedDeviceIndex).NumberOfLoops = 2 Then
                            ' A single byte scaled by 1/64: 96 gives 1.5.
                            Device(deviceIndex).LoopNumber(1)(2) = CSng(myReadDataArray(readIndex) / 64)
                        End If
                        readIndex = readIndex + 1
                        Device(deviceIndex).LoopNumber(0)(3) = myReadDataArray(readIndex) * moduloTempFactor
                        readIndex = readIndex + 1
                        If Device(SelectedDeviceIndex).NumberOfLoops = 2 Then
                            ' Loop 2's current uses a fixed 0.5 scale, not the flag-selected
                            ' factor. Example: 30 gives 15.0.
                            Device(deviceIndex).LoopNumber(1)(3) = CSng(myReadDataArray(readIndex) * 0.5)
                        End If
                        readIndex = readIndex + 1
                        ' Temperatures are stored raw.
                        Device(deviceIndex).LoopNumber(0)(4) = myReadDataArray(readIndex)
                        readIndex = readIndex + 1
                        If Device(SelectedDeviceIndex).NumberOfLoops = 2 Then
                            Device(deviceIndex).LoopNumber(1)(4) = myReadDataArray(readIndex)
                        End If
                        readIndex = readIndex + 1
                        ' One byte gives (5) for both loops: 128 gives 2.5.
                        Device(deviceIndex).LoopNumber(0)(5) = CSng((CInt(myReadDataArray(readIndex)) * 5) / 256)
                        If Device(SelectedDeviceIndex).NumberOfLoops = 2 Then
                            Device(deviceIndex).LoopNumber(1)(5) = CSng((CInt(myReadDataArray(readIndex)) * 5) / 256)
                        End If
                        readIndex = readIndex + 1
                        ' Fail codes are one byte per loop, loop 1 first.
                        Device(deviceIndex).LoopNumber(0).FailCode = myReadDataArray(readIndex)
                        readIndex = readIndex + 1
                        If Device(SelectedDeviceIndex).NumberOfLoops = 2 Then
                            Device(deviceIndex).LoopNumber(1).FailCode = myReadDataArray(readIndex)
                        End If
                        readIndex = readIndex + 1
                        ' The upper four bits give loop 1's state and the lowest two bits give
                        ' loop 2's.
                        Device(deviceIndex).LoopNumber(0).PowerState = myReadDataArray(readIndex) \ 16
                        If Device(SelectedDeviceIndex).NumberOfLoops = 2 Then
                            Device(deviceIndex).LoopNumber(1).PowerState = myReadDataArray(readIndex) Mod 4
                        End If
                        readIndex = readIndex + 1
                        For insideIndex = 0 To 7
                            ' Eight unsigned single-byte phase currents.
                            Device(deviceIndex).PhaseCurrent(insideIndex) = myReadDataArray(readIndex + insideIndex)
                        Next
                        ' readIndex is 26 here. The target byte and the VAUX_LOW byte follow.
                        readIndex = readIndex + 8
                        ' The target register byte goes to the address from the matching family's
                        ' register list.
                        If Device(deviceIndex).Family = "Meldara" Then
                            Device(deviceIndex).Buffer(MeldaraRegisterList.Meldara.L1_P_ACTIVE_TARGET.Address) = Hex(myReadDataArray(readIndex)).PadLeft(2, "0")
                        Else
                            Device(deviceIndex).Buffer(MeldaraBRegisterList.MeldaraB.L1_P_ACTIVE_TARGET.Address) = Hex(myReadDataArray(readIndex)).PadLeft(2, "0")
                        End If
                        ' readIndex is now 27, which is the last reply byte.
                        readIndex = readIndex + 1
                        If Device(deviceIndex).Family = "Meldara" Then
                            ' The VAUX_LOW flag is read back from the hex string just stored,
                            ' taking the bits at the list's Offset and Length.
                            Device(deviceIndex).Buffer(MeldaraRegisterList.Meldara.VAUX_LOW.Address) = Hex(myReadDataArray(readIndex)).PadLeft(2, "0")
                            ' Only the VAUX_LOW entry of Buffer is written from this reply. VinLow
                            ' and VinHigh are read from Buffer after that write, so they see the
                            ' new byte only if their registers share the VAUX_LOW address.
                            ' Otherwise they show whatever Buffer already held.
                            Device(deviceIndex).VauxLow = CBool(Hex2Bin(Device(deviceIndex).Buffer(MeldaraRegisterList.Meldara.VAUX_LOW.Address), -1).Substring(MeldaraRegisterList.Meldara.VAUX_LOW.Offset, MeldaraRegisterList.Meldara.VAUX_LOW.Length))
                            Device(deviceIndex).VinLow = CBool(Hex2Bin(Device(deviceIndex).Buffer(MeldaraRegisterList.Meldara.V12_LOW.Address), -1).Substring(MeldaraRegisterList.Meldara.V12_LOW.Offset, MeldaraRegisterList.Meldara.V12_LOW.Length))
                            Device(deviceIndex).VinHigh = CBool(Hex2Bin(Device(deviceIndex).Buffer(MeldaraRegisterList.Meldara.V12_HIGH.Address), -1).Substring(MeldaraRegisterList.Meldara.V12_HIGH.Offset, MeldaraRegisterList.Meldara.V12_HIGH.Length))
                        Else
                            ' Only Meldara and MeldaraB reach this Case, so this test holds
                            ' whenever it runs.
                            If Device(deviceIndex).Family = "MeldaraB" Then
                                Device(deviceIndex).Buffer(MeldaraBRegisterList.MeldaraB.VAUX_LOW.Address) = Hex(myReadDataArray(readIndex)).PadLeft(2, "0")
                                ' Same three flags as for Meldara, using MeldaraBRegisterList
                                ' addresses and bit ranges.
                                Device(deviceIndex).VauxLow = CBool(Hex2Bin(Device(deviceIndex).Buffer(MeldaraBRegisterList.MeldaraB.VAUX_LOW.Address), -1).Substring(MeldaraBRegisterList.MeldaraB.VAUX_LOW.Offset, MeldaraBRegisterList.MeldaraB.VAUX_LOW.Length))
                                Device(deviceIndex).VinLow = CBool(Hex2Bin(Device(deviceIndex).Buffer(MeldaraBRegisterList.MeldaraB.V12_LOW.Address), -1).Substring(MeldaraBRegisterList.MeldaraB.V12_LOW.Offset, MeldaraBRegisterList.MeldaraB.V12_LOW.Length))
                                Device(deviceIndex).VinHigh = CBool(Hex2Bin(Device(deviceIndex).Buffer(MeldaraBRegisterList.MeldaraB.V12_HIGH.Address), -1).Substring(MeldaraBRegisterList.MeldaraB.V12_HIGH.Offset, MeldaraBRegisterList.MeldaraB.V12_HIGH.Length))
                            End If
                        End If

                    ' AcadieR0 is decoded exactly as the Acadia cases above.
                    Case "AcadieR0"
                        ' The 19 header bytes come first, in the same order as Acadia's.
                        Device(deviceIndex).i2cOK = myReadDataArray(readIndex)
                        readIndex = readIndex + 1
                        Device(deviceIndex).LoopNumber(0).PMBusOK = myReadDataArray(readIndex)
                        Device(deviceIndex).LoopNumber(1).PMBusOK = myReadDataArray(readIndex)
                        readIndex = readIndex + 1
                        Device(deviceIndex).i2cSaddr = CByte(myReadDataArray(readIndex) \ 16)
                        readIndex = readIndex + 1
                        ' Getting SBSRA and SBSRB:
                        ' ------------------------
                        Dim sbsra As Boolean
                        For insideIndex = 0 To 1
                            sbsra = Str2Bln(Byte2Bin(myReadDataArray(readIndex)).Substring(6 - insideIndex, 1))
                            Device(deviceIndex).LoopNumber(insideIndex).smbAlert = sbsra
                        Next
                        readIndex = readIndex + 1
                        ' Getting the AcadieR0 Chip Enables (Loop 0 on the lower bit, Loop 1 on the higher bit):
                        Dim chipenable As String
                        For insideIndex = 0 To 1
                            ' AcadieR0RegisterList supplies the offset that chooses the
                            ' chip-enable characters.
                            chipenable = CStr(Str2Bln(Byte2Bin(myReadDataArray(readIndex)).Substring((AcadieR0RegisterList.AcadieR0.CHIP_ENABLES_EFF.Offset) + (1 - insideIndex), 1)))
                            Device(deviceIndex).LoopNumber(insideIndex).ChipEnable = CBool(chipenable)
                        Next
                        readIndex = readIndex + 1
                        Device(deviceIndex).i2cTemp1 = myReadDataArray(readIndex)
                        readIndex = readIndex + 1
                        Device(deviceIndex).i2cTemp2 = myReadDataArray(readIndex)
                        readIndex = readIndex + 1
                        ' The Vcc reading is kept in Exponent and copied into (5) of both loops
                        ' below.
                        Exponent = CSng(myReadDataArray(readIndex) * 5 / 256)
                        Device(deviceIndex).i2cVcc = Exponent
                        readIndex = readIndex + 1
                        Dim VauxLSbyte As Byte = myReadDataArray(readIndex)
                        readIndex = readIndex + 1
                        Dim VauxMSByte As Byte = myReadDataArray(readIndex)
                        Device(deviceIndex).Vaux = CSng(((VauxMSByte * 256) + VauxLSbyte) / 128)
                        readIndex = readIndex + 1
                        Device(deviceIndex).phaseFault = myReadDataArray(readIndex)
                        readIndex = readIndex + 1
                        Dim ph_current As Integer
                        For insideIndex = 0 To 7
                            ph_current = myReadDataArray(readIndex)         ' Phase currents are int8_t.
                            If ph_current > &H7F Then ph_current = ph_current - &H100
                            Device(deviceIndex).PhaseCurrent(insideIndex) = ph_current
                            readIndex = readIndex + 1
                        Next
                        ' Loop fields start at offset 19, and each pass consumes 15 bytes.
                        For insideIndex = 0 To 1
                            myExp = Byte2Bin(myReadDataArray(readIndex + 1)).Substring(5, 3) & Byte2Bin(myReadDataArray(readIndex))
                            myMant = Byte2Bin(myReadDataArray(readIndex + 1)).Substring(0, 5)
                            Device(deviceIndex).LoopNumber(insideIndex)(0) = CSng(Sbin2Sng(myExp) * (2 ^ Sbin2Sng(myMant)))
                            readIndex = readIndex + 2
                            myExp = Byte2Bin(myReadDataArray(readIndex + 1)).Substring(5, 3) & Byte2Bin(myReadDataArray(readIndex))
                            myMant = Byte2Bin(myReadDataArray(readIndex + 1)).Substring(0, 5)
                            Device(deviceIndex).LoopNumber(insideIndex)(1) = CSng(Sbin2Sng(myExp) * (2 ^ Sbin2Sng(myMant)))
                            readIndex = readIndex + 2
                            myExp = Byte2Bin(myReadDataArray(readIndex)).Substring(3, 5)
                            readIndex = readIndex + 1
                            Device(deviceIndex).LoopNumber(insideIndex)(2) = CSng(((CInt(myReadDataArray(readIndex + 1)) * 256) + CInt(myReadDataArray(readIndex))) * (2 ^ Sbin2Sng(myExp)))
                            readIndex = readIndex + 2
                            myExp = Byte2Bin(myReadDataArray(readIndex + 1)).Substring(5, 3) & Byte2Bin(myReadDataArray(readIndex))
                            myMant = Byte2Bin(myReadDataArray(readIndex + 1)).Substring(0, 5)
                            Device(deviceIndex).LoopNumber(insideIndex)(3) = CSng(Sbin2Sng(myExp) * (2 ^ Sbin2Sng(myMant)))
                            readIndex = readIndex + 2
                            myExp = Byte2Bin(myReadDataArray(readIndex + 1)).Substring(5, 3) & Byte2Bin(myReadDataArray(readIndex))
                            myMant = Byte2Bin(myReadDataArray(readIndex + 1)).Substring(0, 5)
                            Device(deviceIndex).LoopNumber(insideIndex)(4) = CSng(Sbin2Sng(myExp) * (2 ^ Sbin2Sng(myMant)))
                            readIndex = readIndex + 2
                            Device(deviceIndex).LoopNumber(insideIndex).StatusWord = (CInt(myReadDataArray(readIndex + 1)) * 256) + CInt(myReadDataArray(readIndex))
                            readIndex = readIndex + 2
                            Device(deviceIndex).LoopNumber(0).Operation = myReadDataArray(readIndex)
                            readIndex = readIndex + 1
                            Device(deviceIndex).LoopNumber(insideIndex)(5) = Exponent
                            Device(deviceIndex).LoopNumber(insideIndex).FailCode = myReadDataArray(readIndex)
                            ' After the second pass readIndex is 49, the AcadieR0 reply length.
                            readIndex = readIndex + 1
                        Next

                    End Select

                Else
                    ' A short or failed read leaves the earlier readings in Device.
                    UsbError = -1
                End If

            Catch ex As Exception

                ' Any exception, including an index past the end of the reply when a layout and
                ' its length disagree, ends as UsbError -1. Values assigned to Device before the
                ' exception are kept, so a display can mix new and old readings.
                UsbError = -1

            End Try

    End Sub

#End Region

End Module
