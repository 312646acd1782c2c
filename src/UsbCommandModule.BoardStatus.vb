' Polls every entry of GlobalVariables.Device in one USB exchange and writes the decoded readings
' back into those entries. GetBoardStatus first walks the device list to size both buffers, then
' builds a request with a 4-byte header and one short record per device. It writes the request,
' waits a delay scaled by the mix of families, and reads one reply that holds a fixed-size block
' per device in list order. A single cursor then walks that reply, and each family's case must
' consume exactly the bytes its sizing step counted. UsbError ends as 0 on success, or -1 on a
' short transfer, a nonzero driver result or any exception.
Partial Module UsbCommandModule

    '----------------------------------------------------------------------------
    '
    '	Procedure:	GetBoardStatus()
    '
    '	Purpose:	Polls all CySBC devices to for the current status and loads it into the
    '               GlobalVariables.Device() structure.
    '
    '	Inputs:	    GlobalVariables.Device() structure
    '
    '	Outputs:    GlobalVariables.Device() structure
    '
    '----------------------------------------------------------------------------
    Private Sub GetBoardStatus()
        ' k indexes devices in the request and decode passes. m indexes devices in the sizing pass
        ' and is reused for the per-loop PMBus status bytes. TotalErr is not an error count but a
        ' per-device weight that sets the wait before reading. uval holds each driver call's
        ' return code.
        Dim k As Integer, m As Integer, TotalErr As Integer, uval As Integer
        ' inptr is the one cursor for both buffers: first it moves through InBuf while the request
        ' is built, then it is reset to 0 and moves through OutBuf while decoding. regval and
        ' expstr carry the mantissa and exponent bit strings of a LINEAR11 word from Byte2Bin to
        ' Sbin2Sng.
        Dim inptr As Integer, regval As String, expstr As String
        ' vref is read once per device before the loop blocks in the Acadia group, Rocky and
        ' TerminatorR0 replies, then copied into slot 5 of each loop. iscale holds the IOUT
        ' multiplier that Katahdin and Meldara pick from a flag byte. vrefraw holds M2's 16-bit
        ' reference before scaling.
        Dim expval As Single, vref As Single, iscale As Single, vrefraw As Single
        ' InBuf holds the request that SI_Write sends and OutBuf receives the reply from SI_Read,
        ' so the names run opposite to the direction each buffer travels.
        Dim OutBuf() As Byte, InBuf() As Byte
        Dim TotalBytes As Integer
        ' countfactor is used twice. In the sizing pass it totals reply bytes to size OutBuf. It
        ' is then reset and totalled again in the request pass, and that second total is the
        ' length handed to SI_Read.
        Dim BytesTransferred As Integer, p2 As Integer, p1 As Integer, countfactor As Integer

        ' TotalBytes collects request payload bytes per device (family code, ProductID, I2C
        ' address and up to two more bytes), and countfactor collects the fixed reply size per
        ' device. Both totals must match, family by family, the byte-by-byte work of the two later
        ' passes.
        TotalBytes = 0
        countfactor = 0
        ' A TotalDevice of 0 skips this loop and leaves countfactor at 0, so OutBuf below becomes
        ' an empty array.
        For m = 0 To GlobalVariables.TotalDevice - 1
            ' Family strings are matched exactly and with case. A family missing here is also
            ' missing from the two later Select blocks, so it adds no bytes, gets no request
            ' record and is passed over when decoding.
            Select Case GlobalVariables.Device(m).Family
                ' AcadieR0 is sized with this group because its request (4 bytes) and reply (36
                ' bytes) match theirs. Only its family code byte differs in the request pass.
                Case "Acadia", "AcadiaR1", "AcadiaR2", "AcadieR0", "Evsanor"
                    ' 36 is 4 shared bytes (I2C status, one PMBus status, vref, chip enables) plus
                    ' two 16-byte loop blocks, matching what the decode pass reads.
                    countfactor = countfactor + 36
                    TotalBytes = TotalBytes + 4
                Case "Baxter"
                    ' 66 is 1 I2C byte, 2 PMBus bytes, two 15-byte loop blocks, 32 MUXED_RO bytes
                    ' and 1 chip-enable byte. The vref and FailCode bytes are read from inside the
                    ' MUXED_RO block, so they add nothing.
                    countfactor = countfactor + 66
                    TotalBytes = TotalBytes + 5
                Case "Comanche"
                    ' 41 is 3 status bytes, two 14-byte loop blocks, a vref byte, two FailCode
                    ' bytes, two ON_OFF_CONFIG bytes, a chip-enable byte, and four
                    ' ripple-eliminator bytes that are consumed on both branches.
                    countfactor = countfactor + 41
                    TotalBytes = TotalBytes + 5
                Case "Katahdin"
                    ' 11 single-byte fields, read one after another with no PMBus status byte.
                    countfactor = countfactor + 11
                    TotalBytes = TotalBytes + 3
                Case "Meldara", "MeldaraB"
                    ' 16 is fifteen one-byte fields plus loop 0's two-byte VOUT. Loop 1's bytes
                    ' are counted whether or not the part is dual.
                    countfactor = countfactor + 16
                    TotalBytes = TotalBytes + 3
                Case "M2"
                    ' 42 is 3 status bytes, two 14-byte loop blocks, a 2-byte vref, two FailCode
                    ' bytes, a chip-enable byte and three 2-byte device-wide LINEAR11 words.
                    countfactor = countfactor + 42
                    TotalBytes = TotalBytes + 5
                Case "Manhattan"
                    ' 15 is the I2C and PMBus status bytes, five 2-byte fields (VIN, VOUT, IIN,
                    ' IOUT, status word), then OPERATION, ON_OFF_CONFIG and FailCode. There is no
                    ' VOUT_MODE byte in this layout.
                    countfactor = countfactor + 15
                    TotalBytes = TotalBytes + 4
                Case "ManhattanSVID", "ManhattanSVIDR1"
                    ' The reply size here depends on ProductID, but the decode pass picks its
                    ' layout by PartNumber: IR38165, IR38265 and IR38365 read 8 bytes, and all
                    ' other parts read 16. Product IDs 100, 102 and 104 and those part numbers
                    ' must name the same parts, or the cursor falls out of step for every later
                    ' device.
                    Select Case GlobalVariables.Device(m).ProductID
                        Case 100, 102, 104
                            countfactor = countfactor + 8
                        Case Else
                            countfactor = countfactor + 16
                    End Select
                    TotalBytes = TotalBytes + 5
                Case "Rocky", "RockyR2"
                    ' 82 is 4 shared bytes, four 16-byte loop blocks and a fifth 14-byte block
                    ' with no VOUT field: 4 + 64 + 14.
                    countfactor = countfactor + 82
                    TotalBytes = TotalBytes + 5
                Case "Salem"
                    ' Salem's reply has the same 66-byte layout as Baxter's.
                    countfactor = countfactor + 66
                    TotalBytes = TotalBytes + 5
                Case "TerminatorR0"
                    ' 36 is 4 shared bytes, one decoded 16-byte loop block and a second 16-byte
                    ' block that is stepped over.
                    countfactor = countfactor + 36
                    TotalBytes = TotalBytes + 4
            End Select
        Next m

        ' OutBuf is sized to the exact reply length. A decode case that reads beyond its counted
        ' bytes on the last device raises IndexOutOfRangeException, which the Catch turns into
        ' UsbError = -1. With no devices, 0 To -1 makes an empty array, and the later OutBuf(0)
        ' reference throws the same way.
        ReDim OutBuf(0 To countfactor - 1)
        ' 0 To TotalBytes + 3 gives TotalBytes + 4 elements: two length bytes, the command byte,
        ' the device count, then the records. ReDim without Preserve gives a fresh zero-filled
        ' array, so no clearing is needed.
        ReDim InBuf(0 To (TotalBytes + 3))

        '   Send command to get all device status
        InBuf(2) = 7
        ' CByte throws OverflowException when TotalDevice is above 255. This runs before the Try,
        ' so that exception reaches the caller instead of setting UsbError.
        InBuf(3) = CByte(GlobalVariables.TotalDevice)
        ' Records start right after the 4-byte header. When the request pass ends, inptr equals
        ' the total request length.
        inptr = 4
        ' Cleared so the request pass can total the reply bytes again. SI_Read uses this second
        ' total, not the sizing-pass value.
        countfactor = 0
        ' Weights per device for the delay before reading: 20 for the Acadia group, AcadieR0,
        ' Baxter, M2, Rocky, Salem and TerminatorR0; 15 for Comanche; 5 for Manhattan and
        ' ManhattanSVID; 4 for Katahdin and Meldara.
        TotalErr = 0

        '   Do all devices in GlobalVariables.Device() list
        For k = 0 To GlobalVariables.TotalDevice - 1
            ' Each record is a family code byte, ProductID and the I2C address, followed by zero,
            ' one or two more bytes that depend on the family. Each byte goes into a Byte element,
            ' so each value must fit in 0 to 255.
            Select Case GlobalVariables.Device(k).Family
                Case "Acadia", "AcadiaR1", "AcadiaR2", "Evsanor"
                    ' The first byte of each device record is a family code. Acadia, AcadiaR1,
                    ' AcadiaR2, Evsanor and TerminatorR0 all send 5, and AcadieR0 sends &HE.
                    InBuf(inptr) = 5
                    inptr = inptr + 1
                    InBuf(inptr) = GlobalVariables.Device(k).ProductID
                    inptr = inptr + 1
                    ' Multiplying by 2 shifts the 7-bit I2C address left one bit into its 8-bit
                    ' bus form with the low bit clear. For example, address &H40 is sent as &H80.
                    ' PMBus addresses get the same shift.
                    InBuf(inptr) = GlobalVariables.Device(k).i2cAddress * 2
                    inptr = inptr + 1
                    ' The Acadia group sends only loop 0's PMBus address, even though its reply
                    ' carries two loop blocks.
                    InBuf(inptr) = GlobalVariables.Device(k).LoopNumber(0).PMBusAddress * 2
                    inptr = inptr + 1
                    ' Same weight and reply size as the Acadia group.
                    TotalErr = TotalErr + 20
                    countfactor = countfactor + 36
                Case "AcadieR0"
                    InBuf(inptr) = &HE
                    inptr = inptr + 1
                    InBuf(inptr) = GlobalVariables.Device(k).ProductID
                    inptr = inptr + 1
                    InBuf(inptr) = GlobalVariables.Device(k).i2cAddress * 2
                    inptr = inptr + 1
                    InBuf(inptr) = GlobalVariables.Device(k).LoopNumber(0).PMBusAddress * 2
                    inptr = inptr + 1
                    TotalErr = TotalErr + 20
                    countfactor = countfactor + 36
                Case "Baxter"
                    InBuf(inptr) = 2
                    inptr = inptr + 1
                    InBuf(inptr) = GlobalVariables.Device(k).ProductID
                    inptr = inptr + 1
                    InBuf(inptr) = GlobalVariables.Device(k).i2cAddress * 2
                    inptr = inptr + 1
                    InBuf(inptr) = GlobalVariables.Device(k).LoopNumber(0).PMBusAddress * 2
                    inptr = inptr + 1
                    ' Baxter, Comanche, M2 and Salem add loop 1's PMBus address, which makes
                    ' 5-byte records.
                    InBuf(inptr) = GlobalVariables.Device(k).LoopNumber(1).PMBusAddress * 2
                    inptr = inptr + 1
                    TotalErr = TotalErr + 20
                    countfactor = countfactor + 66
                Case "Comanche"
                    InBuf(inptr) = 1
                    inptr = inptr + 1
                    InBuf(inptr) = GlobalVariables.Device(k).ProductID
                    inptr = inptr + 1
                    InBuf(inptr) = GlobalVariables.Device(k).i2cAddress * 2
                    inptr = inptr + 1
                    InBuf(inptr) = GlobalVariables.Device(k).LoopNumber(0).PMBusAddress * 2
                    inptr = inptr + 1
                    InBuf(inptr) = GlobalVariables.Device(k).LoopNumber(1).PMBusAddress * 2
                    inptr = inptr + 1
                    ' Comanche has the only weight of 15.
                    TotalErr = TotalErr + 15
                    countfactor = countfactor + 41
                Case "Katahdin"
                    InBuf(inptr) = 4
                    inptr = inptr + 1
                    InBuf(inptr) = GlobalVariables.Device(k).ProductID
                    inptr = inptr + 1
                    InBuf(inptr) = GlobalVariables.Device(k).i2cAddress * 2
                    inptr = inptr + 1
                    ' Katahdin and Meldara requests carry no PMBus address: 3 bytes each, matching
                    ' the sizing pass.
                    TotalErr = TotalErr + 4
                    ' Both counts here must equal the sizing pass's Katahdin values, or OutBuf's
                    ' length and the read length disagree.
                    countfactor = countfactor + 11
                Case "Meldara", "MeldaraB"
                    InBuf(inptr) = 7
                    inptr = inptr + 1
                    InBuf(inptr) = GlobalVariables.Device(k).ProductID
                    inptr = inptr + 1
                    InBuf(inptr) = GlobalVariables.Device(k).i2cAddress * 2
                    inptr = inptr + 1
                    TotalErr = TotalErr + 4
                    ' Meldara's reply size is fixed at 16 whether the part is dual or single.
                    countfactor = countfactor + 16
                Case "M2"
                    InBuf(inptr) = 10
                    inptr = inptr + 1
                    InBuf(inptr) = GlobalVariables.Device(k).ProductID
                    inptr = inptr + 1
                    InBuf(inptr) = GlobalVariables.Device(k).i2cAddress * 2
                    inptr = inptr + 1
                    InBuf(inptr) = GlobalVariables.Device(k).LoopNumber(0).PMBusAddress * 2
                    inptr = inptr + 1
                    InBuf(inptr) = GlobalVariables.Device(k).LoopNumber(1).PMBusAddress * 2
                    inptr = inptr + 1
                    TotalErr = TotalErr + 20
                    countfactor = countfactor + 42
                Case "Manhattan"
                    InBuf(inptr) = 0
                    inptr = inptr + 1
                    InBuf(inptr) = GlobalVariables.Device(k).ProductID
                    inptr = inptr + 1
                    InBuf(inptr) = GlobalVariables.Device(k).i2cAddress * 2
                    inptr = inptr + 1
                    InBuf(inptr) = GlobalVariables.Device(k).LoopNumber(0).PMBusAddress * 2
                    inptr = inptr + 1
                    TotalErr = TotalErr + 5
                    ' Manhattan sends loop 0's PMBus address only, giving a 4-byte record and a
                    ' 15-byte reply.
                    countfactor = countfactor + 15
                Case "ManhattanSVID", "ManhattanSVIDR1"
                    InBuf(inptr) = 8
                    inptr = inptr + 1
                    InBuf(inptr) = GlobalVariables.Device(k).ProductID
                    inptr = inptr + 1
                    InBuf(inptr) = GlobalVariables.Device(k).i2cAddress * 2
                    inptr = inptr + 1
                    InBuf(inptr) = GlobalVariables.Device(k).LoopNumber(0).PMBusAddress * 2
                    inptr = inptr + 1
                    ' ManhattanSVID and Rocky send SiliconVersion as the fifth byte in place of a
                    ' second PMBus address.
                    InBuf(inptr) = GlobalVariables.Device(k).SiliconVersion
                    inptr = inptr + 1
                    TotalErr = TotalErr + 5
                    ' This Select must give the same count as the one in the sizing pass, so that
                    ' the length passed to SI_Read equals OutBuf's length.
                    Select Case GlobalVariables.Device(k).ProductID
                        Case 100, 102, 104
                            countfactor = countfactor + 8
                        Case Else
                            countfactor = countfactor + 16
                    End Select
                Case "Rocky", "RockyR2"
                    InBuf(inptr) = 3
                    inptr = inptr + 1
                    InBuf(inptr) = GlobalVariables.Device(k).ProductID
                    inptr = inptr + 1
                    InBuf(inptr) = GlobalVariables.Device(k).i2cAddress * 2
                    inptr = inptr + 1
                    InBuf(inptr) = GlobalVariables.Device(k).LoopNumber(0).PMBusAddress * 2
                    inptr = inptr + 1
                    InBuf(inptr) = GlobalVariables.Device(k).SiliconVersion
                    inptr = inptr + 1
                    TotalErr = TotalErr + 20
                    ' Rocky and RockyR2 share one request case and the 82-byte size, but the
                    ' decode pass handles them in separate cases.
                    countfactor = countfactor + 82
                Case "Salem"
                    InBuf(inptr) = 6
                    inptr = inptr + 1
                    InBuf(inptr) = GlobalVariables.Device(k).ProductID
                    inptr = inptr + 1
                    InBuf(inptr) = GlobalVariables.Device(k).i2cAddress * 2
                    inptr = inptr + 1
                    InBuf(inptr) = GlobalVariables.Device(k).LoopNumber(0).PMBusAddress * 2
                    inptr = inptr + 1
                    InBuf(inptr) = GlobalVariables.Device(k).LoopNumber(1).PMBusAddress * 2
                    inptr = inptr + 1
                    TotalErr = TotalErr + 20
                    countfactor = countfactor + 66
                Case "TerminatorR0"
                    InBuf(inptr) = 5
                    inptr = inptr + 1
                    InBuf(inptr) = GlobalVariables.Device(k).ProductID
                    inptr = inptr + 1
                    InBuf(inptr) = GlobalVariables.Device(k).i2cAddress * 2
                    inptr = inptr + 1
                    InBuf(inptr) = GlobalVariables.Device(k).LoopNumber(0).PMBusAddress * 2
                    inptr = inptr + 1
                    TotalErr = TotalErr + 20
                    ' TerminatorR0 sends family code 5 like the Acadia group and uses the same
                    ' 4-byte record and 36-byte reply size.
                    countfactor = countfactor + 36
            End Select
        Next k

        ' The length is little-endian and counts every byte after the two length bytes: the
        ' command byte, the device count and the records. For example, one Katahdin device ends
        ' the pass with inptr = 7, giving InBuf(0) = 5, InBuf(1) = 0 and a 7-byte write.
        InBuf(0) = ((inptr - 2) Mod 256)
        InBuf(1) = ((inptr - 2) \ 256)
        ' TotalBytes now holds the real request length. It equals the sizing total plus 4 only
        ' while the two passes agree for every family.
        TotalBytes = inptr

        ' Everything from the flush to the end of decoding sits inside the Try. A driver exception
        ' or an out-of-range OutBuf index ends the poll with UsbError = -1, and devices decoded
        ' before the exception keep their new values.
        Try

            '   Send command to get all device status
            SI_FlushBuffers(hUSBDevice, 64, 64)
            ' Cleared before each call so a count left from an earlier call cannot pass the length
            ' check.
            BytesTransferred = 0
            ' The first array element is passed as the start of the buffer, with TotalBytes giving
            ' the length. A return value of 0 means success, as the check below expects.
            uval = SI_Write(hUSBDevice, InBuf(0), TotalBytes, BytesTransferred, 0)
            ' A failed write is only recorded here. The code still waits and reads, and the read's
            ' result overwrites UsbError, so the final value reflects the read.
            If (BytesTransferred <> TotalBytes) Or (uval <> 0) Then
                UsbError = -1
            Else
                UsbError = 0
            End If

            '   Delay for updating
            System.Threading.Thread.Sleep(CInt(5 + (TotalErr * DelayFactor)))

            '   Get device status
            BytesTransferred = 0
            ' Exactly countfactor bytes are requested. A short or failed read skips decoding
            ' entirely, so every device keeps the values from its last successful poll.
            uval = SI_Read(hUSBDevice, OutBuf(0), countfactor, BytesTransferred, 0)
            If (BytesTransferred <> countfactor) Or (uval <> 0) Then
                UsbError = -1
            Else
                UsbError = 0
                ' The cursor restarts at the first reply byte. Each case below must move inptr by
                ' exactly the amount its family added to countfactor, so that the next device
                ' starts at its own block.
                inptr = 0

                '   Set status to GlobalVariables.Device() list
                For k = 0 To GlobalVariables.TotalDevice - 1
                    Select Case GlobalVariables.Device(k).Family
                        ' Four shared bytes come first, then two 16-byte loop blocks. The PMBus
                        ' status and chip-enable bytes each serve both loops.
                        Case "Acadia", "AcadiaR1", "AcadiaR2", "AcadieR0", "Evsanor"
                            '   These parts all have identical status definitions

                            '   Read device i2c status (avail)
                            If ForceI2cPMBusOk Then
                                GlobalVariables.Device(k).i2cOK = 2
                            Else
                                GlobalVariables.Device(k).i2cOK = OutBuf(inptr)
                            End If
                            inptr = inptr + 1

                            '   Read device PMBus status (avail)
                            For m = 0 To GlobalVariables.Device(k).NumberOfLoops - 1
                                If ForceI2cPMBusOk Then
                                    GlobalVariables.Device(k).LoopNumber(m).PMBusOK = 2
                                Else
                                    GlobalVariables.Device(k).LoopNumber(m).PMBusOK = OutBuf(inptr)
                                End If
                            Next
                            inptr = inptr + 1

                            '   Set voltage reference (5v/256)
                            vref = OutBuf(inptr) * 5 / 256
                            inptr = inptr + 1

                            '   Get chip enable status register
                            For p2 = 0 To 1
                                Select Case GlobalVariables.Device(k).Family
                                    Case "Acadia"
                                        GlobalVariables.Device(k).LoopNumber(p2).ChipEnable = CBool(Byte2Bin(OutBuf(inptr)).Substring(AcadiaRegisterList.Acadia.CHIP_ENABLES_EFF.Offset + (1 - p2), 1))
                                    Case "AcadiaR1", "Evsanor"
                                        GlobalVariables.Device(k).LoopNumber(p2).ChipEnable = CBool(Byte2Bin(OutBuf(inptr)).Substring(AcadiaR1RegisterList.AcadiaR1.CHIP_ENABLES_EFF.Offset + (1 - p2), 1))
                                    Case "AcadiaR2"
                                        GlobalVariables.Device(k).LoopNumber(p2).ChipEnable = CBool(Byte2Bin(OutBuf(inptr)).Substring(AcadiaR2RegisterList.AcadiaR2.CHIP_ENABLES_EFF.Offset + (1 - p2), 1))
                                    Case "AcadieR0"
                                        GlobalVariables.Device(k).LoopNumber(p2).ChipEnable = CBool(Byte2Bin(OutBuf(inptr)).Substring(AcadieR0RegisterList.AcadieR0.CHIP_ENABLES_EFF.Offset + (1 - p2), 1))
                                End Select
                            Next
                            ' Both loops' enable bits came from this one byte, so the cursor moves
                            ' once after both are taken.
                            inptr = inptr + 1

                            '   Do two loops
                            For p1 = 0 To 1
                                '   Read VIN
                                regval = Byte2Bin(OutBuf(inptr + 1)).Substring(5, 3) & Byte2Bin(OutBuf(inptr))
                                expstr = Byte2Bin(OutBuf(inptr + 1)).Substring(0, 5)
                                ' LoopNumber slots are positional, and their meaning differs by
                                ' family. Here slot 0 is VIN, slot 1 VAUX, slot 2 VOUT, slot 3
                                ' IIN, slot 4 IOUT and slot 5 vref, while Comanche and M2 put a
                                ' different word in slot 1.
                                GlobalVariables.Device(k).LoopNumber(p1)(0) = Sbin2Sng(regval) * (2 ^ Sbin2Sng(expstr))
                                inptr = inptr + 2

                                '   Read VAUX
                                regval = Byte2Bin(OutBuf(inptr + 1)).Substring(5, 3) & Byte2Bin(OutBuf(inptr))
                                expstr = Byte2Bin(OutBuf(inptr + 1)).Substring(0, 5)
                                GlobalVariables.Device(k).LoopNumber(p1)(1) = Sbin2Sng(regval) * (2 ^ Sbin2Sng(expstr))
                                inptr = inptr + 2

                                '   Read VOUT LINEAR FORMAT : V = mantissa * (2 ^ exponent)
                                '   In our case, V = VOUT_OV_FAULT_LIMIT * (2 ^ VOUT_MODE-5)
                                expval = Sbin2Sng(Byte2Bin(OutBuf(inptr)).Substring(3, 5))
                                inptr = inptr + 1
                                GlobalVariables.Device(k).LoopNumber(p1)(2) = ((OutBuf(inptr + 1) * 256) + OutBuf(inptr)) * (2 ^ expval)
                                inptr = inptr + 2

                                '   Read IIN
                                regval = Byte2Bin(OutBuf(inptr + 1)).Substring(5, 3) & Byte2Bin(OutBuf(inptr))
                                expstr = Byte2Bin(OutBuf(inptr + 1)).Substring(0, 5)
                                GlobalVariables.Device(k).LoopNumber(p1)(3) = Sbin2Sng(regval) * (2 ^ Sbin2Sng(expstr))
                                inptr = inptr + 2

                                '   Read IOUT
                                regval = Byte2Bin(OutBuf(inptr + 1)).Substring(5, 3) & Byte2Bin(OutBuf(inptr))
                                expstr = Byte2Bin(OutBuf(inptr + 1)).Substring(0, 5)
                                GlobalVariables.Device(k).LoopNumber(p1)(4) = Sbin2Sng(regval) * (2 ^ Sbin2Sng(expstr))
                                inptr = inptr + 2

                                '   Read device status word
                                GlobalVariables.Device(k).LoopNumber(p1).StatusWord = (OutBuf(inptr + 1) * 256) + OutBuf(inptr)
                                inptr = inptr + 2

                                '   Read device status operation
                                GlobalVariables.Device(k).LoopNumber(p1).Operation = OutBuf(inptr)
                                inptr = inptr + 1

                                '   Read device on/off config
                                GlobalVariables.Device(k).LoopNumber(p1).OnOffConfig = OutBuf(inptr)
                                inptr = inptr + 1

                                '   Set voltage reference
                                GlobalVariables.Device(k).LoopNumber(p1)(5) = vref
                                GlobalVariables.Device(k).LoopNumber(p1).FailCode = OutBuf(inptr)
                                inptr = inptr + 1
                            Next p1

                        ' Baxter's block holds the I2C status, one PMBus byte per loop, two
                        ' 15-byte loop blocks, a 32-byte MUXED_RO block and a chip-enable byte.
                        ' The loop blocks carry no per-loop FailCode byte.
                        Case "Baxter"
                            If ForceI2cPMBusOk Then
                                GlobalVariables.Device(k).i2cOK = 2
                            Else
                                GlobalVariables.Device(k).i2cOK = OutBuf(inptr)
                            End If
                            inptr = inptr + 1

                            '   Read device PMBus status (avail)
                            For m = 0 To GlobalVariables.Device(k).NumberOfLoops - 1
                                If ForceI2cPMBusOk Then
                                    GlobalVariables.Device(k).LoopNumber(m).PMBusOK = 2
                                Else
                                    GlobalVariables.Device(k).LoopNumber(m).PMBusOK = OutBuf(inptr)
                                End If
                                inptr = inptr + 1
                            Next

                            '   Read VIN LINEAR FORMAT : V = mantissa * (2 ^ exponent)
                            regval = Byte2Bin(OutBuf(inptr + 1)).Substring(5, 3) & Byte2Bin(OutBuf(inptr))
                            expstr = Byte2Bin(OutBuf(inptr + 1)).Substring(0, 5)
                            GlobalVariables.Device(k).LoopNumber(0)(0) = Sbin2Sng(regval) * (2 ^ Sbin2Sng(expstr))
                            inptr = inptr + 2

                            '   Read VAUX LINEAR FORMAT : V = mantissa * (2 ^ exponent)
                            regval = Byte2Bin(OutBuf(inptr + 1)).Substring(5, 3) & Byte2Bin(OutBuf(inptr))
                            expstr = Byte2Bin(OutBuf(inptr + 1)).Substring(0, 5)
                            GlobalVariables.Device(k).LoopNumber(0)(1) = Sbin2Sng(regval) * (2 ^ Sbin2Sng(expstr))
                            inptr = inptr + 2

                            '   Read VOUT LINEAR FORMAT : V = mantissa * (2 ^ exponent)
                            '   In our case, V = VOUT_OV_FAULT_LIMIT * (2 ^ VOUT_MODE-5)
                            expval = Sbin2Sng(Byte2Bin(OutBuf(inptr)).Substring(3, 5))
                            inptr = inptr + 1
                            GlobalVariables.Device(k).LoopNumber(0)(2) = ((OutBuf(inptr + 1) * 256) + OutBuf(inptr)) * (2 ^ expval)
                            inptr = inptr + 2

                            '   Read IIN LINEAR FORMAT : V = mantissa * (2 ^ exponent)
                            regval = Byte2Bin(OutBuf(inptr + 1)).Substring(5, 3) & Byte2Bin(OutBuf(inptr))
                            expstr = Byte2Bin(OutBuf(inptr + 1)).Substring(0, 5)
                            GlobalVariables.Device(k).LoopNumber(0)(3) = Sbin2Sng(regval) * (2 ^ Sbin2Sng(expstr))
                            inptr = inptr + 2

                            '   Read IOUT LINEAR FORMAT : V = mantissa * (2 ^ exponent)
                            regval = Byte2Bin(OutBuf(inptr + 1)).Substring(5, 3) & Byte2Bin(OutBuf(inptr))
                            expstr = Byte2Bin(OutBuf(inptr + 1)).Substring(0, 5)
                            GlobalVariables.Device(k).LoopNumber(0)(4) = Sbin2Sng(regval) * (2 ^ Sbin2Sng(expstr))
                            inptr = inptr + 2

                            '   Read device status word
                            GlobalVariables.Device(k).LoopNumber(0).StatusWord = (OutBuf(inptr + 1) * 256) + OutBuf(inptr)
                            inptr = inptr + 2

                            '   Read device status operation
                            GlobalVariables.Device(k).LoopNumber(0).Operation = OutBuf(inptr)
                            inptr = inptr + 1

                            '   Read device on/off config
                            GlobalVariables.Device(k).LoopNumber(0).OnOffConfig = OutBuf(inptr)
                            inptr = inptr + 1

                            '   Read VIN
                            regval = Byte2Bin(OutBuf(inptr + 1)).Substring(5, 3) & Byte2Bin(OutBuf(inptr))
                            expstr = Byte2Bin(OutBuf(inptr + 1)).Substring(0, 5)
                            GlobalVariables.Device(k).LoopNumber(1)(0) = Sbin2Sng(regval) * (2 ^ Sbin2Sng(expstr))
                            inptr = inptr + 2

                            '   Read VAUX LINEAR FORMAT : V = mantissa * (2 ^ exponent)
                            regval = Byte2Bin(OutBuf(inptr + 1)).Substring(5, 3) & Byte2Bin(OutBuf(inptr))
                            expstr = Byte2Bin(OutBuf(inptr + 1)).Substring(0, 5)
                            GlobalVariables.Device(k).LoopNumber(1)(1) = Sbin2Sng(regval) * (2 ^ Sbin2Sng(expstr))
                            inptr = inptr + 2

                            '   Read VOUT LINEAR FORMAT : V = mantissa * (2 ^ exponent)
                            '   In our case, V = VOUT_OV_FAULT_LIMIT * (2 ^ VOUT_MODE-5)
                            expval = Sbin2Sng(Byte2Bin(OutBuf(inptr)).Substring(3, 5))
                            inptr = inptr + 1
                            GlobalVariables.Device(k).LoopNumber(1)(2) = ((OutBuf(inptr + 1) * 256) + OutBuf(inptr)) * (2 ^ expval)
                            inptr = inptr + 2

                            '   Read IIN LINEAR FORMAT : V = mantissa * (2 ^ exponent)
                            regval = Byte2Bin(OutBuf(inptr + 1)).Substring(5, 3) & Byte2Bin(OutBuf(inptr))
                            expstr = Byte2Bin(OutBuf(inptr + 1)).Substring(0, 5)
                            GlobalVariables.Device(k).LoopNumber(1)(3) = Sbin2Sng(regval) * (2 ^ Sbin2Sng(expstr))
                            inptr = inptr + 2

                            '   Read IOUT LINEAR FORMAT : V = mantissa * (2 ^ exponent)
                            regval = Byte2Bin(OutBuf(inptr + 1)).Substring(5, 3) & Byte2Bin(OutBuf(inptr))
                            expstr = Byte2Bin(OutBuf(inptr + 1)).Substring(0, 5)
                            GlobalVariables.Device(k).LoopNumber(1)(4) = Sbin2Sng(regval) * (2 ^ Sbin2Sng(expstr))
                            inptr = inptr + 2

                            '   Read device status word
                            GlobalVariables.Device(k).LoopNumber(1).StatusWord = (OutBuf(inptr + 1) * 256) + OutBuf(inptr)
                            inptr = inptr + 2

                            '   Read device status operation
                            GlobalVariables.Device(k).LoopNumber(1).Operation = OutBuf(inptr)
                            inptr = inptr + 1

                            '   Read device on/off config
                            GlobalVariables.Device(k).LoopNumber(1).OnOffConfig = OutBuf(inptr)
                            inptr = inptr + 1

                            '   Set voltage reference for loop 1
                            GlobalVariables.Device(k).LoopNumber(0)(5) = OutBuf(inptr + 2) * 5 / 256

                            '   Set voltage reference for loop 2
                            GlobalVariables.Device(k).LoopNumber(1)(5) = OutBuf(inptr + 2) * 5 / 256

                            '   Read the device fault code
                            GlobalVariables.Device(k).LoopNumber(0).FailCode = OutBuf(inptr + 19)
                            GlobalVariables.Device(k).LoopNumber(1).FailCode = OutBuf(inptr + 20)

                            '   Read the 32 MUXED_RO status words
                            For p1 = 0 To 31
                                GlobalVariables.Device(k).MuxedReadOnly(p1) = Hex(OutBuf(inptr + p1)).PadLeft(2, "0"c)
                            Next p1
                            inptr = inptr + 32

                            '   Get device chip enable reg
                            '   Loop 1 and 2
                            GlobalVariables.Device(k).LoopNumber(0).ChipEnable = Str2Bln(Byte2Bin(OutBuf(inptr)).Substring(BaxterRegisterList.Baxter.LOOP_1_CHIP_ENABLE.Offset, BaxterRegisterList.Baxter.LOOP_1_CHIP_ENABLE.Length))
                            GlobalVariables.Device(k).LoopNumber(1).ChipEnable = Str2Bln(Byte2Bin(OutBuf(inptr)).Substring(BaxterRegisterList.Baxter.LOOP_2_CHIP_ENABLE.Offset, BaxterRegisterList.Baxter.LOOP_2_CHIP_ENABLE.Length))
                            inptr = inptr + 1

                            '   No good way to get the third read back from a ripple eliminator
                            If GlobalVariables.Device(k).LoopNumber(1).PMBusOK = 0 Then
                                GlobalVariables.Device(k).LoopNumber(1)(0) = Bin2Int(Hex2Bin(GlobalVariables.Device(k).MuxedReadOnly(MuxedROModule.MuxedRO.VIN2_SUPPLY.Address), -1), False) / 8
                                GlobalVariables.Device(k).LoopNumber(1)(2) = Bin2Int(Hex2Bin(GlobalVariables.Device(k).MuxedReadOnly(MuxedROModule.MuxedRO.LOOP_2_VCPU.Address), -1), False) / 64
                                GlobalVariables.Device(k).LoopNumber(1)(3) = Bin2Int(Hex2Bin(GlobalVariables.Device(k).MuxedReadOnly(MuxedROModule.MuxedRO.LOOP_2_OUTPUT_CURRENT.Address), -1), False) * 0.5
                                GlobalVariables.Device(k).LoopNumber(1)(4) = Bin2Int(Hex2Bin(GlobalVariables.Device(k).MuxedReadOnly(MuxedROModule.MuxedRO.TEMP2.Address), -1), False)
                                GlobalVariables.Device(k).LoopNumber(1)(1) = Bin2Int(Hex2Bin(GlobalVariables.Device(k).MuxedReadOnly(MuxedROModule.MuxedRO.LOOP_2_INPUT_I.Address), -1), False) / 16
                            End If

                        ' Comanche's block is read strictly in sequence with no fixed-offset
                        ' reads: status bytes, two 14-byte loop blocks, a shared vref, two
                        ' FailCode bytes, two ON_OFF_CONFIG bytes, a chip-enable byte and four
                        ' ripple-eliminator bytes.
                        Case "Comanche"
                            If ForceI2cPMBusOk Then
                                GlobalVariables.Device(k).i2cOK = 2
                            Else
                                GlobalVariables.Device(k).i2cOK = OutBuf(inptr)
                            End If
                            inptr = inptr + 1

                            '   Read device PMBus status (avail)
                            For m = 0 To GlobalVariables.Device(k).NumberOfLoops - 1
                                If ForceI2cPMBusOk Then
                                    GlobalVariables.Device(k).LoopNumber(m).PMBusOK = 2
                                Else
                                    GlobalVariables.Device(k).LoopNumber(m).PMBusOK = OutBuf(inptr)
                                End If
                                inptr = inptr + 1
                            Next

                            '   Read VIN LINEAR FORMAT : V = mantissa * (2 ^ exponent)
                            regval = Byte2Bin(OutBuf(inptr + 1)).Substring(5, 3) & Byte2Bin(OutBuf(inptr))
                            expstr = Byte2Bin(OutBuf(inptr + 1)).Substring(0, 5)
                            GlobalVariables.Device(k).LoopNumber(0)(0) = Sbin2Sng(regval) * (2 ^ Sbin2Sng(expstr))
                            inptr = inptr + 2

                            '   Read IIN LINEAR FORMAT : V = mantissa * (2 ^ exponent)
                            regval = Byte2Bin(OutBuf(inptr + 1)).Substring(5, 3) & Byte2Bin(OutBuf(inptr))
                            expstr = Byte2Bin(OutBuf(inptr + 1)).Substring(0, 5)
                            GlobalVariables.Device(k).LoopNumber(0)(1) = Sbin2Sng(regval) * (2 ^ Sbin2Sng(expstr))
                            inptr = inptr + 2

                            '   Read VOUT LINEAR FORMAT : V = mantissa * (2 ^ exponent)
                            '   In our case, V = VOUT_OV_FAULT_LIMIT * (2 ^ VOUT_MODE-5)
                            expval = Sbin2Sng(Byte2Bin(OutBuf(inptr)).Substring(3, 5))
                            inptr = inptr + 1
                            GlobalVariables.Device(k).LoopNumber(0)(2) = ((OutBuf(inptr + 1) * 256) + OutBuf(inptr)) * (2 ^ expval)
                            inptr = inptr + 2

                            regval = Byte2Bin(OutBuf(inptr + 1)).Substring(5, 3) & Byte2Bin(OutBuf(inptr))
                            expstr = Byte2Bin(OutBuf(inptr + 1)).Substring(0, 5)
                            GlobalVariables.Device(k).LoopNumber(0)(3) = Sbin2Sng(regval) * (2 ^ Sbin2Sng(expstr))
                            inptr = inptr + 2

                            '   Read IOUT LINEAR FORMAT : V = mantissa * (2 ^ exponent)
                            regval = Byte2Bin(OutBuf(inptr + 1)).Substring(5, 3) & Byte2Bin(OutBuf(inptr))
                            expstr = Byte2Bin(OutBuf(inptr + 1)).Substring(0, 5)
                            GlobalVariables.Device(k).LoopNumber(0)(4) = Sbin2Sng(regval) * (2 ^ Sbin2Sng(expstr))
                            inptr = inptr + 2

                            '   Read device status word
                            GlobalVariables.Device(k).LoopNumber(0).StatusWord = (OutBuf(inptr + 1) * 256) + OutBuf(inptr)
                            inptr = inptr + 2

                            '   Read device status operation
                            GlobalVariables.Device(k).LoopNumber(0).Operation = OutBuf(inptr)
                            inptr = inptr + 1

                            '   Read VIN LINEAR FORMAT : V = mantissa * (2 ^ exponent)
                            regval = Byte2Bin(OutBuf(inptr + 1)).Substring(5, 3) & Byte2Bin(OutBuf(inptr))
                            expstr = Byte2Bin(OutBuf(inptr + 1)).Substring(0, 5)
                            GlobalVariables.Device(k).LoopNumber(1)(0) = Sbin2Sng(regval) * (2 ^ Sbin2Sng(expstr))
                            inptr = inptr + 2

                            '   Read IIN LINEAR FORMAT : V = mantissa * (2 ^ exponent)
                            regval = Byte2Bin(OutBuf(inptr + 1)).Substring(5, 3) & Byte2Bin(OutBuf(inptr))
                            expstr = Byte2Bin(OutBuf(inptr + 1)).Substring(0, 5)
                            GlobalVariables.Device(k).LoopNumber(1)(1) = Sbin2Sng(regval) * (2 ^ Sbin2Sng(expstr))
                            inptr = inptr + 2

                            '   Read VOUT LINEAR FORMAT : V = mantissa * (2 ^ exponent)
                            '   In our case, V = VOUT_OV_FAULT_LIMIT * (2 ^ VOUT_MODE-5)
                            expval = Sbin2Sng(Byte2Bin(OutBuf(inptr)).Substring(3, 5))
                            inptr = inptr + 1
                            GlobalVariables.Device(k).LoopNumber(1)(2) = ((OutBuf(inptr + 1) * 256) + OutBuf(inptr)) * (2 ^ expval)
                            inptr = inptr + 2

                            '   Read IOUT LINEAR FORMAT : V = mantissa * (2 ^ exponent)
                            regval = Byte2Bin(OutBuf(inptr + 1)).Substring(5, 3) & Byte2Bin(OutBuf(inptr))
                            expstr = Byte2Bin(OutBuf(inptr + 1)).Substring(0, 5)
                            GlobalVariables.Device(k).LoopNumber(1)(3) = Sbin2Sng(regval) * (2 ^ Sbin2Sng(expstr))
                            inptr = inptr + 2

                            regval = Byte2Bin(OutBuf(inptr + 1)).Substring(5, 3) & Byte2Bin(OutBuf(inptr))
                            expstr = Byte2Bin(OutBuf(inptr + 1)).Substring(0, 5)
                            GlobalVariables.Device(k).LoopNumber(1)(4) = Sbin2Sng(regval) * (2 ^ Sbin2Sng(expstr))
                            inptr = inptr + 2

                            '   Read device status word
                            GlobalVariables.Device(k).LoopNumber(1).StatusWord = (OutBuf(inptr + 1) * 256) + OutBuf(inptr)
                            inptr = inptr + 2

                            '   Read device status operation
                            GlobalVariables.Device(k).LoopNumber(1).Operation = OutBuf(inptr)
                            inptr = inptr + 1

                            '   Set voltage reference for loop 1
                            GlobalVariables.Device(k).LoopNumber(0)(5) = OutBuf(inptr) * 5 / 256

                            '   Set voltage reference for loop 2
                            GlobalVariables.Device(k).LoopNumber(1)(5) = OutBuf(inptr) * 5 / 256
                            inptr = inptr + 1

                            '   Read the device fault code
                            GlobalVariables.Device(k).LoopNumber(0).FailCode = OutBuf(inptr)
                            inptr = inptr + 1
                            GlobalVariables.Device(k).LoopNumber(1).FailCode = OutBuf(inptr)
                            inptr = inptr + 1

                            '   Read device ON_OFF_CONFIG register
                            '   Loop 1 and 2
                            GlobalVariables.Device(k).LoopNumber(0).OnOffConfig = OutBuf(inptr)
                            inptr = inptr + 1
                            GlobalVariables.Device(k).LoopNumber(1).OnOffConfig = OutBuf(inptr)
                            inptr = inptr + 1

                            '   Get device chip enable reg
                            '   Loop 1 and 2
                            GlobalVariables.Device(k).LoopNumber(0).ChipEnable = Str2Bln(Byte2Bin(OutBuf(inptr)).Substring(ComancheRegisterList.Comanche.LOOP_1_CHIP_ENABLE.Offset, ComancheRegisterList.Comanche.LOOP_1_CHIP_ENABLE.Length))
                            GlobalVariables.Device(k).LoopNumber(1).ChipEnable = Str2Bln(Byte2Bin(OutBuf(inptr)).Substring(ComancheRegisterList.Comanche.LOOP_2_CHIP_ENABLE.Offset, ComancheRegisterList.Comanche.LOOP_2_CHIP_ENABLE.Length))
                            inptr = inptr + 1

                            '   No good way to get the third read back from a ripple eliminator
                            If GlobalVariables.Device(k).LoopNumber(1).PMBusOK = 0 Then
                                GlobalVariables.Device(k).LoopNumber(1)(0) = OutBuf(inptr) / 8
                                inptr = inptr + 1
                                GlobalVariables.Device(k).LoopNumber(1)(2) = OutBuf(inptr) / 128
                                inptr = inptr + 1
                                GlobalVariables.Device(k).LoopNumber(1)(3) = OutBuf(inptr) * 0.5
                                inptr = inptr + 1
                                GlobalVariables.Device(k).LoopNumber(1)(4) = OutBuf(inptr)
                                inptr = inptr + 1
                                ' Slot 1 is derived, not read: slot 2 times slot 3 divided by VIN,
                                ' and only when VIN is above 5, which keeps the divisor well away
                                ' from zero. For example, bytes 96, 128, 24 give VIN 12, slot 2
                                ' 1.0 and slot 3 12, so slot 1 = 1.0 * 12 / 12 = 1.0. With VIN at
                                ' 5 or below, slot 1 is 0.
                                If GlobalVariables.Device(k).LoopNumber(1)(0) > 5 Then
                                    GlobalVariables.Device(k).LoopNumber(1)(1) = ((GlobalVariables.Device(k).LoopNumber(1)(2) * GlobalVariables.Device(k).LoopNumber(1)(3)) / GlobalVariables.Device(k).LoopNumber(1)(0))
                                Else
                                    GlobalVariables.Device(k).LoopNumber(1)(1) = 0
                                End If
                            Else
                                inptr = inptr + 4
                            End If

                        ' Katahdin has one loop and no PMBus status byte. Every field is a single
                        ' byte scaled by a fixed factor written in this code, not a LINEAR11 word.
                        Case "Katahdin"
                            If ForceI2cPMBusOk Then
                                GlobalVariables.Device(k).i2cOK = 2
                            Else
                                GlobalVariables.Device(k).i2cOK = OutBuf(inptr)
                            End If
                            inptr = inptr + 1

                            '   Read IOUT_CAL_OFFSET
                            If OutBuf(inptr) > 127 Then
                                iscale = 0.5
                            Else
                                iscale = 1
                            End If
                            inptr = inptr + 1

                            '   Read VIN LINEAR FORMAT : V = mantissa * (2 ^ exponent)
                            GlobalVariables.Device(k).LoopNumber(0)(0) = OutBuf(inptr) / 8
                            inptr = inptr + 1
                            '   Read VOUT LINEAR FORMAT : V = mantissa * (2 ^ exponent)
                            '   In our case, V = VOUT_LIMIT * (2 ^ VOUT_MODE)
                            GlobalVariables.Device(k).LoopNumber(0)(1) = OutBuf(inptr) / 8
                            inptr = inptr + 1
                            GlobalVariables.Device(k).LoopNumber(0)(2) = OutBuf(inptr) / 64
                            inptr = inptr + 1
                            '   Read IOUT LINEAR FORMAT : V = mantissa * (2 ^ exponent)
                            GlobalVariables.Device(k).LoopNumber(0)(3) = OutBuf(inptr) * iscale
                            inptr = inptr + 1
                            '   Read IIN LINEAR FORMAT : V = mantissa * (2 ^ exponent)
                            GlobalVariables.Device(k).LoopNumber(0)(4) = OutBuf(inptr)
                            inptr = inptr + 1
                            '   Read voltage reference
                            GlobalVariables.Device(k).LoopNumber(0)(5) = OutBuf(inptr) * 5 / 256
                            inptr = inptr + 1
                            '   Read OPERATION
                            GlobalVariables.Device(k).LoopNumber(0).Operation = OutBuf(inptr)
                            inptr = inptr + 1
                            '   Read MFR_COMMON
                            GlobalVariables.Device(k).LoopNumber(0).FailCode = OutBuf(inptr)
                            inptr = inptr + 1
                            '   Read CHIP_ENABLE
                            GlobalVariables.Device(k).LoopNumber(0).ChipEnable = Str2Bln(Byte2Bin(OutBuf(inptr)).Substring(KatahdinRegisterList.Katahdin.LOOP_1_CHIP_ENABLE.Offset, KatahdinRegisterList.Katahdin.LOOP_1_CHIP_ENABLE.Length))
                            inptr = inptr + 1

                        Case "Meldara", "MeldaraB"
                            Dim isdual As Boolean
                            ' Reset on every device. A Dim inside the For k loop keeps its value
                            ' between iterations, so without this line one dual part would make
                            ' every later Meldara device count as dual.
                            isdual = False
                            ' Only IR3595 and IR3595B count as dual. Every other Meldara or
                            ' MeldaraB part fills loop 0 only, but loop 1's bytes are still
                            ' stepped over so the 16-byte block stays aligned.
                            If (GlobalVariables.Device(k).PartNumber = "IR3595") Or (GlobalVariables.Device(k).PartNumber = "IR3595B") Then isdual = True

                            If ForceI2cPMBusOk Then
                                GlobalVariables.Device(k).i2cOK = 2
                            Else
                                GlobalVariables.Device(k).i2cOK = OutBuf(inptr)
                            End If
                            inptr = inptr + 1
                            ' Bit 3 of this byte sets loop 0's IOUT scale: set gives 0.25 per
                            ' count, clear gives 2. For example, &H08 with an IOUT byte of 40
                            ' gives 10, and &H00 gives 80. Loop 1 always uses a fixed 0.5.
                            If (OutBuf(inptr) And &H8) = &H8 Then
                                iscale = 0.25
                            Else
                                iscale = 2
                            End If
                            inptr = inptr + 1
                            ' From here, loop 0 and loop 1 fields alternate one byte each. Slot 0
                            ' for both loops comes from one shared byte, and vref and the
                            ' chip-enable byte are shared too.
                            GlobalVariables.Device(k).LoopNumber(0)(0) = OutBuf(inptr) / 8
                            If isdual Then GlobalVariables.Device(k).LoopNumber(1)(0) = OutBuf(inptr) / 8
                            inptr = inptr + 1
                            GlobalVariables.Device(k).LoopNumber(0)(1) = OutBuf(inptr) / 8
                            inptr = inptr + 1
                            If isdual Then GlobalVariables.Device(k).LoopNumber(1)(1) = OutBuf(inptr) / 16
                            inptr = inptr + 1
                            ' This is the only two-byte field here, and it is read high byte
                            ' first, unlike the low-byte-first words elsewhere. For example, bytes
                            ' &H08, &H00 give 2048 / 2048 = 1.0.
                            GlobalVariables.Device(k).LoopNumber(0)(2) = ((OutBuf(inptr) * 256) + OutBuf(inptr + 1)) / 2048
                            inptr = inptr + 2
                            If isdual Then GlobalVariables.Device(k).LoopNumber(1)(2) = OutBuf(inptr) / 64
                            inptr = inptr + 1
                            GlobalVariables.Device(k).LoopNumber(0)(3) = OutBuf(inptr) * iscale
                            inptr = inptr + 1
                            If isdual Then GlobalVariables.Device(k).LoopNumber(1)(3) = OutBuf(inptr) * 0.5
                            inptr = inptr + 1
                            GlobalVariables.Device(k).LoopNumber(0)(4) = OutBuf(inptr)
                            inptr = inptr + 1
                            If isdual Then GlobalVariables.Device(k).LoopNumber(1)(4) = OutBuf(inptr)
                            inptr = inptr + 1
                            GlobalVariables.Device(k).LoopNumber(0)(5) = OutBuf(inptr) * 5 / 256
                            If isdual Then GlobalVariables.Device(k).LoopNumber(1)(5) = OutBuf(inptr) * 5 / 256
                            inptr = inptr + 1
                            GlobalVariables.Device(k).LoopNumber(0).FailCode = OutBuf(inptr)
                            inptr = inptr + 1
                            If isdual Then GlobalVariables.Device(k).LoopNumber(1).FailCode = OutBuf(inptr)
                            inptr = inptr + 1
                            GlobalVariables.Device(k).LoopNumber(0).ChipEnable = Str2Bln(Byte2Bin(OutBuf(inptr)).Substring(MeldaraRegisterList.Meldara.LOOP_1_CHIP_ENABLE.Offset, MeldaraRegisterList.Meldara.LOOP_1_CHIP_ENABLE.Length))
                            If isdual Then GlobalVariables.Device(k).LoopNumber(1).ChipEnable = Str2Bln(Byte2Bin(OutBuf(inptr)).Substring(MeldaraRegisterList.Meldara.LOOP_1_CHIP_ENABLE.Offset, MeldaraRegisterList.Meldara.LOOP_1_CHIP_ENABLE.Length))
                            inptr = inptr + 1

                        ' M2's block is the status bytes, two 14-byte loop blocks in Comanche's
                        ' order, a 16-bit vref, two FailCode bytes and a shared chip-enable byte.
                        ' It ends with three LINEAR11 words stored on the device itself rather
                        ' than on a loop.
                        Case "M2"
                            If ForceI2cPMBusOk Then
                                GlobalVariables.Device(k).i2cOK = 2
                            Else
                                GlobalVariables.Device(k).i2cOK = OutBuf(inptr)
                            End If
                            inptr = inptr + 1

                            '   Read device PMBus status (avail)
                            For m = 0 To GlobalVariables.Device(k).NumberOfLoops - 1
                                If ForceI2cPMBusOk Then
                                    GlobalVariables.Device(k).LoopNumber(m).PMBusOK = 2
                                Else
                                    GlobalVariables.Device(k).LoopNumber(m).PMBusOK = OutBuf(inptr)
                                End If
                                inptr = inptr + 1
                            Next

                            '   Read VIN LINEAR FORMAT : V = mantissa * (2 ^ exponent)
                            regval = Byte2Bin(OutBuf(inptr + 1)).Substring(5, 3) & Byte2Bin(OutBuf(inptr))
                            expstr = Byte2Bin(OutBuf(inptr + 1)).Substring(0, 5)
                            GlobalVariables.Device(k).LoopNumber(0)(0) = Sbin2Sng(regval) * (2 ^ Sbin2Sng(expstr))
                            inptr = inptr + 2

                            regval = Byte2Bin(OutBuf(inptr + 1)).Substring(5, 3) & Byte2Bin(OutBuf(inptr))
                            expstr = Byte2Bin(OutBuf(inptr + 1)).Substring(0, 5)
                            GlobalVariables.Device(k).LoopNumber(0)(1) = Sbin2Sng(regval) * (2 ^ Sbin2Sng(expstr))
                            inptr = inptr + 2

                            '   Read VOUT LINEAR FORMAT : V = mantissa * (2 ^ exponent)
                            '   In our case, V = VOUT_OV_FAULT_LIMIT * (2 ^ VOUT_MODE-5)
                            expval = Sbin2Sng(Byte2Bin(OutBuf(inptr)).Substring(3, 5))
                            inptr = inptr + 1
                            GlobalVariables.Device(k).LoopNumber(0)(2) = ((OutBuf(inptr + 1) * 256) + OutBuf(inptr)) * (2 ^ expval)
                            inptr = inptr + 2

                            regval = Byte2Bin(OutBuf(inptr + 1)).Substring(5, 3) & Byte2Bin(OutBuf(inptr))
                            expstr = Byte2Bin(OutBuf(inptr + 1)).Substring(0, 5)
                            GlobalVariables.Device(k).LoopNumber(0)(3) = Sbin2Sng(regval) * (2 ^ Sbin2Sng(expstr))
                            inptr = inptr + 2

                            '   Read IIN LINEAR FORMAT : V = mantissa * (2 ^ exponent)
                            regval = Byte2Bin(OutBuf(inptr + 1)).Substring(5, 3) & Byte2Bin(OutBuf(inptr))
                            expstr = Byte2Bin(OutBuf(inptr + 1)).Substring(0, 5)
                            GlobalVariables.Device(k).LoopNumber(0)(4) = Sbin2Sng(regval) * (2 ^ Sbin2Sng(expstr))
                            inptr = inptr + 2

                            '   Read device status word
                            GlobalVariables.Device(k).LoopNumber(0).StatusWord = (OutBuf(inptr + 1) * 256) + OutBuf(inptr)
                            inptr = inptr + 2

                            '   Read device status operation
                            GlobalVariables.Device(k).LoopNumber(0).Operation = OutBuf(inptr)
                            inptr = inptr + 1

                            '   Read VIN LINEAR FORMAT : V = mantissa * (2 ^ exponent)
                            regval = Byte2Bin(OutBuf(inptr + 1)).Substring(5, 3) & Byte2Bin(OutBuf(inptr))
                            expstr = Byte2Bin(OutBuf(inptr + 1)).Substring(0, 5)
                            GlobalVariables.Device(k).LoopNumber(1)(0) = Sbin2Sng(regval) * (2 ^ Sbin2Sng(expstr))
                            inptr = inptr + 2

                            regval = Byte2Bin(OutBuf(inptr + 1)).Substring(5, 3) & Byte2Bin(OutBuf(inptr))
                            expstr = Byte2Bin(OutBuf(inptr + 1)).Substring(0, 5)
                            GlobalVariables.Device(k).LoopNumber(1)(1) = Sbin2Sng(regval) * (2 ^ Sbin2Sng(expstr))
                            inptr = inptr + 2

                            '   Read VOUT LINEAR FORMAT : V = mantissa * (2 ^ exponent)
                            '   In our case, V = VOUT_OV_FAULT_LIMIT * (2 ^ VOUT_MODE-5)
                            expval = Sbin2Sng(Byte2Bin(OutBuf(inptr)).Substring(3, 5))
                            inptr = inptr + 1
                            GlobalVariables.Device(k).LoopNumber(1)(2) = ((OutBuf(inptr + 1) * 256) + OutBuf(inptr)) * (2 ^ expval)
                            inptr = inptr + 2

                            '   Read IIN LINEAR FORMAT : V = mantissa * (2 ^ exponent)
                            regval = Byte2Bin(OutBuf(inptr + 1)).Substring(5, 3) & Byte2Bin(OutBuf(inptr))
                            expstr = Byte2Bin(OutBuf(inptr + 1)).Substring(0, 5)
                            GlobalVariables.Device(k).LoopNumber(1)(3) = Sbin2Sng(regval) * (2 ^ Sbin2Sng(expstr))
                            inptr = inptr + 2

                            regval = Byte2Bin(OutBuf(inptr + 1)).Substring(5, 3) & Byte2Bin(OutBuf(inptr))
                            expstr = Byte2Bin(OutBuf(inptr + 1)).Substring(0, 5)
                            GlobalVariables.Device(k).LoopNumber(1)(4) = Sbin2Sng(regval) * (2 ^ Sbin2Sng(expstr))
                            inptr = inptr + 2

                            '   Read device status word
                            GlobalVariables.Device(k).LoopNumber(1).StatusWord = (OutBuf(inptr + 1) * 256) + OutBuf(inptr)
                            inptr = inptr + 2

                            '   Read device status operation
                            GlobalVariables.Device(k).LoopNumber(1).Operation = OutBuf(inptr)
                            inptr = inptr + 1

                            ' vref is a 16-bit value, low byte first, on a 5 V / 1024 scale: 512
                            ' gives 2.5. Both loops get the same value.
                            vrefraw = OutBuf(inptr + 1) * 256 + OutBuf(inptr)
                            GlobalVariables.Device(k).LoopNumber(0)(5) = vrefraw * 5 / 1024
                            GlobalVariables.Device(k).LoopNumber(1)(5) = vrefraw * 5 / 1024
                            inptr = inptr + 2

                            '   Read MFR_FAULT_LOG[7:0]
                            GlobalVariables.Device(k).LoopNumber(0).FailCode = OutBuf(inptr)
                            inptr = inptr + 1
                            GlobalVariables.Device(k).LoopNumber(1).FailCode = OutBuf(inptr)
                            inptr = inptr + 1

                            '   Read OPERATION
                            GlobalVariables.Device(k).LoopNumber(0).ChipEnable = Str2Bln(Byte2Bin(OutBuf(inptr)).Substring(M2RegisterList.M2.CHIP_ENABLE.Offset, M2RegisterList.M2.CHIP_ENABLE.Length))
                            GlobalVariables.Device(k).LoopNumber(1).ChipEnable = Str2Bln(Byte2Bin(OutBuf(inptr)).Substring(M2RegisterList.M2.CHIP_ENABLE.Offset, M2RegisterList.M2.CHIP_ENABLE.Length))
                            inptr = inptr + 1

                            '   Read VIN LINEAR FORMAT : V = mantissa * (2 ^ exponent)
                            regval = Byte2Bin(OutBuf(inptr + 1)).Substring(5, 3) & Byte2Bin(OutBuf(inptr))
                            expstr = Byte2Bin(OutBuf(inptr + 1)).Substring(0, 5)
                            ' These three words use the same LINEAR11 decoding as the loop fields
                            ' but are stored as Vin, Vaux and Vaux2 on the device, and they close
                            ' M2's 42 bytes.
                            GlobalVariables.Device(k).Vin = Sbin2Sng(regval) * (2 ^ Sbin2Sng(expstr))
                            inptr = inptr + 2
                            '   Read VAUX LINEAR FORMAT : V = mantissa * (2 ^ exponent)
                            regval = Byte2Bin(OutBuf(inptr + 1)).Substring(5, 3) & Byte2Bin(OutBuf(inptr))
                            expstr = Byte2Bin(OutBuf(inptr + 1)).Substring(0, 5)
                            GlobalVariables.Device(k).Vaux = Sbin2Sng(regval) * (2 ^ Sbin2Sng(expstr))
                            inptr = inptr + 2
                            '   Read VAUX2 LINEAR FORMAT : V = mantissa * (2 ^ exponent)
                            regval = Byte2Bin(OutBuf(inptr + 1)).Substring(5, 3) & Byte2Bin(OutBuf(inptr))
                            expstr = Byte2Bin(OutBuf(inptr + 1)).Substring(0, 5)
                            GlobalVariables.Device(k).Vaux2 = Sbin2Sng(regval) * (2 ^ Sbin2Sng(expstr))
                            inptr = inptr + 2

                        ' Manhattan has a single loop and a fixed 15-byte layout with no VOUT_MODE
                        ' byte.
                        Case "Manhattan"
                            If ForceI2cPMBusOk Then
                                GlobalVariables.Device(k).i2cOK = 2
                            Else
                                GlobalVariables.Device(k).i2cOK = OutBuf(inptr)
                            End If
                            inptr = inptr + 1

                            '   Read device PMBus status (avail)
                            If ForceI2cPMBusOk Then
                                GlobalVariables.Device(k).LoopNumber(0).PMBusOK = 2
                            Else
                                GlobalVariables.Device(k).LoopNumber(0).PMBusOK = OutBuf(inptr)
                            End If
                            inptr = inptr + 1

                            '   Read VIN LINEAR FORMAT : V = mantissa * (2 ^ exponent)
                            regval = Byte2Bin(OutBuf(inptr + 1)).Substring(5, 3) & Byte2Bin(OutBuf(inptr))
                            expstr = Byte2Bin(OutBuf(inptr + 1)).Substring(0, 5)
                            GlobalVariables.Device(k).LoopNumber(0)(0) = Sbin2Sng(regval) * (2 ^ Sbin2Sng(expstr))
                            inptr = inptr + 2

                            '   Read VOUT LINEAR FORMAT : V = mantissa * (2 ^ exponent)
                            '   In our case, V = VOUT_OV_FAULT_LIMIT * (2 ^ VOUT_MODE-5)
                            expval = -8
                            GlobalVariables.Device(k).LoopNumber(0)(2) = ((OutBuf(inptr + 1) * 256) + OutBuf(inptr)) * (2 ^ expval)
                            inptr = inptr + 2

                            '   Read IIN LINEAR FORMAT : V = mantissa * (2 ^ exponent)
                            regval = Byte2Bin(OutBuf(inptr + 1)).Substring(5, 3) & Byte2Bin(OutBuf(inptr))
                            expstr = Byte2Bin(OutBuf(inptr + 1)).Substring(0, 5)
                            GlobalVariables.Device(k).LoopNumber(0)(3) = Sbin2Sng(regval) * (2 ^ Sbin2Sng(expstr))
                            inptr = inptr + 2

                            '   Read IOUT LINEAR FORMAT : V = mantissa * (2 ^ exponent)
                            regval = Byte2Bin(OutBuf(inptr + 1)).Substring(5, 3) & Byte2Bin(OutBuf(inptr))
                            expstr = Byte2Bin(OutBuf(inptr + 1)).Substring(0, 5)
                            GlobalVariables.Device(k).LoopNumber(0)(4) = Sbin2Sng(regval) * (2 ^ Sbin2Sng(expstr))
                            inptr = inptr + 2

                            '   Read device status word
                            GlobalVariables.Device(k).LoopNumber(0).StatusWord = (OutBuf(inptr + 1) * 256) + OutBuf(inptr)
                            inptr = inptr + 2

                            '   Read device status operation
                            GlobalVariables.Device(k).LoopNumber(0).Operation = OutBuf(inptr)
                            inptr = inptr + 1

                            '   Read device on/off config
                            GlobalVariables.Device(k).LoopNumber(0).OnOffConfig = OutBuf(inptr)
                            inptr = inptr + 1

                            '   Read fault code
                            GlobalVariables.Device(k).LoopNumber(0).FailCode = OutBuf(inptr)
                            inptr = inptr + 1

                        ' The sizing pass chose 8 or 16 bytes by ProductID, while here the layout
                        ' is chosen by PartNumber. Each branch below consumes exactly one of those
                        ' sizes: 1 + 7 or 1 + 15 bytes.
                        Case "ManhattanSVID", "ManhattanSVIDR1"
                            '   These parts all have identical status definitions

                            '   Read device i2c status (avail)
                            If ForceI2cPMBusOk Then
                                GlobalVariables.Device(k).i2cOK = 2
                            Else
                                GlobalVariables.Device(k).i2cOK = OutBuf(inptr)
                            End If
                            inptr = inptr + 1

                            Select Case GlobalVariables.Device(k).PartNumber
                                Case "IR38165", "IR38265", "IR38365"
                                    ' These three parts send only short fields and no PMBus
                                    ' status, so PMBusOK keeps its previous value.
                                    GlobalVariables.Device(k).LoopNumber(0)(0) = OutBuf(inptr) / 8
                                    inptr = inptr + 1
                                    GlobalVariables.Device(k).LoopNumber(0)(1) = OutBuf(inptr) / 16
                                    inptr = inptr + 1
                                    ' Only the second byte of this two-byte field is used, divided
                                    ' by 64; the first byte is stepped over. For example, &H00,
                                    ' &H60 gives 96 / 64 = 1.5.
                                    GlobalVariables.Device(k).LoopNumber(0)(2) = OutBuf(inptr + 1) / 64
                                    inptr = inptr + 2
                                    GlobalVariables.Device(k).LoopNumber(0)(3) = OutBuf(inptr) / 4
                                    inptr = inptr + 1
                                    ' Slot 4 is the raw byte minus 40, so 65 gives 25 and any byte
                                    ' below 40 gives a negative value.
                                    GlobalVariables.Device(k).LoopNumber(0)(4) = OutBuf(inptr) - 40
                                    inptr = inptr + 1
                                    GlobalVariables.Device(k).LoopNumber(0).FailCode = OutBuf(inptr)
                                    inptr = inptr + 1
                                Case Else
                                    If ForceI2cPMBusOk Then
                                        GlobalVariables.Device(k).LoopNumber(0).PMBusOK = 2
                                    Else
                                        GlobalVariables.Device(k).LoopNumber(0).PMBusOK = OutBuf(inptr)
                                    End If
                                    inptr = inptr + 1
                                    '   Read VIN LINEAR FORMAT : V = mantissa * (2 ^ exponent)
                                    regval = Byte2Bin(OutBuf(inptr + 1)).Substring(5, 3) & Byte2Bin(OutBuf(inptr))
                                    expstr = Byte2Bin(OutBuf(inptr + 1)).Substring(0, 5)
                                    GlobalVariables.Device(k).LoopNumber(0)(0) = Sbin2Sng(regval) * (2 ^ Sbin2Sng(expstr))
                                    inptr = inptr + 2

                                    ' Slot 1 is a single byte divided by 16, even in the full
                                    ' layout: 48 gives 3.0.
                                    GlobalVariables.Device(k).LoopNumber(0)(1) = OutBuf(inptr) / 16
                                    inptr = inptr + 1

                                    '   Read VOUT LINEAR FORMAT : V = mantissa * (2 ^ exponent)
                                    '   In our case, V = VOUT_OV_FAULT_LIMIT * (2 ^ VOUT_MODE-5)
                                    expval = -8
                                    GlobalVariables.Device(k).LoopNumber(0)(2) = ((OutBuf(inptr + 1) * 256) + OutBuf(inptr)) * (2 ^ expval)
                                    inptr = inptr + 2

                                    '   Read IIN LINEAR FORMAT : V = mantissa * (2 ^ exponent)
                                    regval = Byte2Bin(OutBuf(inptr + 1)).Substring(5, 3) & Byte2Bin(OutBuf(inptr))
                                    expstr = Byte2Bin(OutBuf(inptr + 1)).Substring(0, 5)
                                    GlobalVariables.Device(k).LoopNumber(0)(3) = Sbin2Sng(regval) * (2 ^ Sbin2Sng(expstr))
                                    inptr = inptr + 2

                                    '   Read IOUT LINEAR FORMAT : V = mantissa * (2 ^ exponent)
                                    regval = Byte2Bin(OutBuf(inptr + 1)).Substring(5, 3) & Byte2Bin(OutBuf(inptr))
                                    expstr = Byte2Bin(OutBuf(inptr + 1)).Substring(0, 5)
                                    GlobalVariables.Device(k).LoopNumber(0)(4) = Sbin2Sng(regval) * (2 ^ Sbin2Sng(expstr))
                                    inptr = inptr + 2

                                    '   Read device status word
                                    GlobalVariables.Device(k).LoopNumber(0).StatusWord = (OutBuf(inptr + 1) * 256) + OutBuf(inptr)
                                    inptr = inptr + 2

                                    '   Read device status operation
                                    GlobalVariables.Device(k).LoopNumber(0).Operation = OutBuf(inptr)
                                    inptr = inptr + 1

                                    '   Read device on/off config
                                    GlobalVariables.Device(k).LoopNumber(0).OnOffConfig = OutBuf(inptr)
                                    inptr = inptr + 1

                                    '   Read fault code
                                    GlobalVariables.Device(k).LoopNumber(0).FailCode = OutBuf(inptr)
                                    inptr = inptr + 1
                            End Select

                        ' Rocky's block is four shared bytes, then five loop blocks. Only the
                        ' fifth lacks a VOUT field, so loops 0 to 3 use 16 bytes each and loop 4
                        ' uses 14, making 82.
                        Case "Rocky"
                            '   Read device i2c status (avail)
                            If ForceI2cPMBusOk Then
                                GlobalVariables.Device(k).i2cOK = 2
                            Else
                                GlobalVariables.Device(k).i2cOK = OutBuf(inptr)
                            End If
                            inptr = inptr + 1

                            '   Read device PMBus status (avail)
                            For m = 0 To GlobalVariables.Device(k).NumberOfLoops - 1
                                If ForceI2cPMBusOk Then
                                    GlobalVariables.Device(k).LoopNumber(m).PMBusOK = 2
                                Else
                                    GlobalVariables.Device(k).LoopNumber(m).PMBusOK = OutBuf(inptr)
                                End If
                            Next
                            inptr = inptr + 1

                            '   Set voltage reference
                            vref = CSng(OutBuf(inptr) / 32)
                            inptr = inptr + 1

                            '   Get chip enable status register
                            '   Loops 1 to 5
                            For p2 = 0 To 4
                                GlobalVariables.Device(k).LoopNumber(p2).ChipEnable = CBool(Byte2Bin(OutBuf(inptr)).Substring(RockyRegisterList.Rocky.CHIP_ENABLES.Offset + (4 - p2), 1))
                            Next
                            inptr = inptr + 1

                            '   Do five loops
                            For p1 = 0 To 4
                                '   Read VIN
                                regval = Byte2Bin(OutBuf(inptr + 1)).Substring(5, 3) & Byte2Bin(OutBuf(inptr))
                                expstr = Byte2Bin(OutBuf(inptr + 1)).Substring(0, 5)
                                GlobalVariables.Device(k).LoopNumber(p1)(0) = Sbin2Sng(regval) * (2 ^ Sbin2Sng(expstr))
                                inptr = inptr + 2

                                '   Read VOUT if supported
                                If (p1 < 4) Then
                                    regval = Byte2Bin(OutBuf(inptr + 1)).Substring(5, 3) & Byte2Bin(OutBuf(inptr))
                                    expstr = Byte2Bin(OutBuf(inptr + 1)).Substring(0, 5)
                                    GlobalVariables.Device(k).LoopNumber(p1)(1) = Sbin2Sng(regval) * (2 ^ Sbin2Sng(expstr))
                                    inptr = inptr + 2
                                End If

                                '   Read VOUT LINEAR FORMAT : V = mantissa * (2 ^ exponent)
                                '   In our case, V = VOUT_OV_FAULT_LIMIT * (2 ^ VOUT_MODE-5)
                                expval = Sbin2Sng(Byte2Bin(OutBuf(inptr)).Substring(3, 5))
                                inptr = inptr + 1
                                GlobalVariables.Device(k).LoopNumber(p1)(2) = ((OutBuf(inptr + 1) * 256) + OutBuf(inptr)) * (2 ^ expval)
                                inptr = inptr + 2

                                '   Read IIN
                                regval = Byte2Bin(OutBuf(inptr + 1)).Substring(5, 3) & Byte2Bin(OutBuf(inptr))
                                expstr = Byte2Bin(OutBuf(inptr + 1)).Substring(0, 5)
                                GlobalVariables.Device(k).LoopNumber(p1)(3) = Sbin2Sng(regval) * (2 ^ Sbin2Sng(expstr))
                                inptr = inptr + 2

                                '   Read IOUT
                                regval = Byte2Bin(OutBuf(inptr + 1)).Substring(5, 3) & Byte2Bin(OutBuf(inptr))
                                expstr = Byte2Bin(OutBuf(inptr + 1)).Substring(0, 5)
                                GlobalVariables.Device(k).LoopNumber(p1)(4) = Sbin2Sng(regval) * (2 ^ Sbin2Sng(expstr))
                                inptr = inptr + 2

                                '   Read device status word
                                GlobalVariables.Device(k).LoopNumber(p1).StatusWord = (OutBuf(inptr + 1) * 256) + OutBuf(inptr)
                                inptr = inptr + 2

                                '   Read device status operation
                                GlobalVariables.Device(k).LoopNumber(p1).Operation = OutBuf(inptr)
                                inptr = inptr + 1

                                '   Read device on/off config
                                GlobalVariables.Device(k).LoopNumber(p1).OnOffConfig = OutBuf(inptr)
                                inptr = inptr + 1

                                '   Set voltage reference
                                GlobalVariables.Device(k).LoopNumber(p1)(5) = vref
                                GlobalVariables.Device(k).LoopNumber(p1).FailCode = OutBuf(inptr)
                                inptr = inptr + 1
                            Next p1

                        ' RockyR2 shares Rocky's 82-byte layout. It differs in turning chip-enable
                        ' bits into Booleans with Str2Bln instead of CBool, and in zeroing IIN for
                        ' disabled loops.
                        Case "RockyR2"
                            '   Read device i2c status (avail)
                            If ForceI2cPMBusOk Then
                                GlobalVariables.Device(k).i2cOK = 2
                            Else
                                GlobalVariables.Device(k).i2cOK = OutBuf(inptr)
                            End If
                            inptr = inptr + 1

                            '   Read device PMBus status (avail)
                            For m = 0 To GlobalVariables.Device(k).NumberOfLoops - 1
                                If ForceI2cPMBusOk Then
                                    GlobalVariables.Device(k).LoopNumber(m).PMBusOK = 2
                                Else
                                    GlobalVariables.Device(k).LoopNumber(m).PMBusOK = OutBuf(inptr)
                                End If
                            Next
                            inptr = inptr + 1

                            '   Set voltage reference
                            vref = CSng(OutBuf(inptr) / 32)
                            inptr = inptr + 1

                            '   Get chip enable status register
                            '   Loops 1 to 5
                            For p2 = 0 To 4
                                GlobalVariables.Device(k).LoopNumber(p2).ChipEnable = Str2Bln(Byte2Bin(OutBuf(inptr)).Substring(RockyRegisterList.Rocky.CHIP_ENABLES.Offset + (4 - p2), 1))
                            Next
                            inptr = inptr + 1

                            '   Do five loops
                            For p1 = 0 To 4
                                '   Read VIN
                                regval = Byte2Bin(OutBuf(inptr + 1)).Substring(5, 3) & Byte2Bin(OutBuf(inptr))
                                expstr = Byte2Bin(OutBuf(inptr + 1)).Substring(0, 5)
                                GlobalVariables.Device(k).LoopNumber(p1)(0) = Sbin2Sng(regval) * (2 ^ Sbin2Sng(expstr))
                                inptr = inptr + 2

                                '   Read VOUT if supported
                                If (p1 < 4) Then
                                    regval = Byte2Bin(OutBuf(inptr + 1)).Substring(5, 3) & Byte2Bin(OutBuf(inptr))
                                    expstr = Byte2Bin(OutBuf(inptr + 1)).Substring(0, 5)
                                    GlobalVariables.Device(k).LoopNumber(p1)(1) = Sbin2Sng(regval) * (2 ^ Sbin2Sng(expstr))
                                    inptr = inptr + 2
                                End If

                                '   Read VOUT LINEAR FORMAT : V = mantissa * (2 ^ exponent)
                                '   In our case, V = VOUT_OV_FAULT_LIMIT * (2 ^ VOUT_MODE-5)
                                expval = Sbin2Sng(Byte2Bin(OutBuf(inptr)).Substring(3, 5))
                                inptr = inptr + 1
                                GlobalVariables.Device(k).LoopNumber(p1)(2) = ((OutBuf(inptr + 1) * 256) + OutBuf(inptr)) * (2 ^ expval)
                                inptr = inptr + 2

                                '   Read IIN, only for enabled loops
                                regval = Byte2Bin(OutBuf(inptr + 1)).Substring(5, 3) & Byte2Bin(OutBuf(inptr))
                                expstr = Byte2Bin(OutBuf(inptr + 1)).Substring(0, 5)
                                ' ChipEnable was decoded from the byte before the loop blocks, so
                                ' it is current here. A disabled loop gets an IIN of 0, but its
                                ' two bytes are still consumed.
                                If GlobalVariables.Device(k).LoopNumber(p1).ChipEnable Then
                                    GlobalVariables.Device(k).LoopNumber(p1)(3) = Sbin2Sng(regval) * (2 ^ Sbin2Sng(expstr))
                                Else
                                    GlobalVariables.Device(k).LoopNumber(p1)(3) = 0
                                End If
                                inptr = inptr + 2

                                '   Read IOUT
                                regval = Byte2Bin(OutBuf(inptr + 1)).Substring(5, 3) & Byte2Bin(OutBuf(inptr))
                                expstr = Byte2Bin(OutBuf(inptr + 1)).Substring(0, 5)
                                GlobalVariables.Device(k).LoopNumber(p1)(4) = Sbin2Sng(regval) * (2 ^ Sbin2Sng(expstr))
                                inptr = inptr + 2

                                '   Read device status word
                                GlobalVariables.Device(k).LoopNumber(p1).StatusWord = (OutBuf(inptr + 1) * 256) + OutBuf(inptr)
                                inptr = inptr + 2

                                '   Read device status operation
                                GlobalVariables.Device(k).LoopNumber(p1).Operation = OutBuf(inptr)
                                inptr = inptr + 1

                                '   Read device on/off config
                                GlobalVariables.Device(k).LoopNumber(p1).OnOffConfig = OutBuf(inptr)
                                inptr = inptr + 1

                                '   Set voltage reference
                                GlobalVariables.Device(k).LoopNumber(p1)(5) = vref
                                GlobalVariables.Device(k).LoopNumber(p1).FailCode = OutBuf(inptr)
                                inptr = inptr + 1
                            Next p1

                        ' Salem's layout and decoding match Baxter's byte for byte, except that
                        ' the chip-enable bits come from Salem's register list.
                        Case "Salem"
                            If ForceI2cPMBusOk Then
                                GlobalVariables.Device(k).i2cOK = 2
                            Else
                                GlobalVariables.Device(k).i2cOK = OutBuf(inptr)
                            End If
                            inptr = inptr + 1

                            '   Read device PMBus status (avail)
                            For m = 0 To GlobalVariables.Device(k).NumberOfLoops - 1
                                If ForceI2cPMBusOk Then
                                    GlobalVariables.Device(k).LoopNumber(m).PMBusOK = 2
                                Else
                                    GlobalVariables.Device(k).LoopNumber(m).PMBusOK = OutBuf(inptr)
                                End If
                                inptr = inptr + 1
                            Next

                            '   Read VIN LINEAR FORMAT : V = mantissa * (2 ^ exponent)
                            regval = Byte2Bin(OutBuf(inptr + 1)).Substring(5, 3) & Byte2Bin(OutBuf(inptr))
                            expstr = Byte2Bin(OutBuf(inptr + 1)).Substring(0, 5)
                            GlobalVariables.Device(k).LoopNumber(0)(0) = Sbin2Sng(regval) * (2 ^ Sbin2Sng(expstr))
                            inptr = inptr + 2

                            regval = Byte2Bin(OutBuf(inptr + 1)).Substring(5, 3) & Byte2Bin(OutBuf(inptr))
                            expstr = Byte2Bin(OutBuf(inptr + 1)).Substring(0, 5)
                            GlobalVariables.Device(k).LoopNumber(0)(1) = Sbin2Sng(regval) * (2 ^ Sbin2Sng(expstr))
                            inptr = inptr + 2

                            '   Read VOUT LINEAR FORMAT : V = mantissa * (2 ^ exponent)
                            '   In our case, V = VOUT_OV_FAULT_LIMIT * (2 ^ VOUT_MODE-5)
                            expval = Sbin2Sng(Byte2Bin(OutBuf(inptr)).Substring(3, 5))
                            inptr = inptr + 1
                            GlobalVariables.Device(k).LoopNumber(0)(2) = ((OutBuf(inptr + 1) * 256) + OutBuf(inptr)) * (2 ^ expval)
                            inptr = inptr + 2

                            regval = Byte2Bin(OutBuf(inptr + 1)).Substring(5, 3) & Byte2Bin(OutBuf(inptr))
                            expstr = Byte2Bin(OutBuf(inptr + 1)).Substring(0, 5)
                            GlobalVariables.Device(k).LoopNumber(0)(3) = Sbin2Sng(regval) * (2 ^ Sbin2Sng(expstr))
                            inptr = inptr + 2

                            regval = Byte2Bin(OutBuf(inptr + 1)).Substring(5, 3) & Byte2Bin(OutBuf(inptr))
                            expstr = Byte2Bin(OutBuf(inptr + 1)).Substring(0, 5)
                            GlobalVariables.Device(k).LoopNumber(0)(4) = Sbin2Sng(regval) * (2 ^ Sbin2Sng(expstr))
                            inptr = inptr + 2

                            '   Read device status word
                            GlobalVariables.Device(k).LoopNumber(0).StatusWord = (OutBuf(inptr + 1) * 256) + OutBuf(inptr)
                            inptr = inptr + 2

                            '   Read device status operation
                            GlobalVariables.Device(k).LoopNumber(0).Operation = OutBuf(inptr)
                            inptr = inptr + 1

                            '   Read device on/off config
                            GlobalVariables.Device(k).LoopNumber(0).OnOffConfig = OutBuf(inptr)
                            inptr = inptr + 1

                            '   Read VIN LINEAR FORMAT : V = mantissa * (2 ^ exponent)
                            regval = Byte2Bin(OutBuf(inptr + 1)).Substring(5, 3) & Byte2Bin(OutBuf(inptr))
                            expstr = Byte2Bin(OutBuf(inptr + 1)).Substring(0, 5)
                            GlobalVariables.Device(k).LoopNumber(1)(0) = Sbin2Sng(regval) * (2 ^ Sbin2Sng(expstr))
                            inptr = inptr + 2

                            regval = Byte2Bin(OutBuf(inptr + 1)).Substring(5, 3) & Byte2Bin(OutBuf(inptr))
                            expstr = Byte2Bin(OutBuf(inptr + 1)).Substring(0, 5)
                            GlobalVariables.Device(k).LoopNumber(1)(1) = Sbin2Sng(regval) * (2 ^ Sbin2Sng(expstr))
                            inptr = inptr + 2

                            '   Read VOUT LINEAR FORMAT : V = mantissa * (2 ^ exponent)
                            '   In our case, V = VOUT_OV_FAULT_LIMIT * (2 ^ VOUT_MODE-5)
                            expval = Sbin2Sng(Byte2Bin(OutBuf(inptr)).Substring(3, 5))
                            inptr = inptr + 1
                            GlobalVariables.Device(k).LoopNumber(1)(2) = ((OutBuf(inptr + 1) * 256) + OutBuf(inptr)) * (2 ^ expval)
                            inptr = inptr + 2

                            regval = Byte2Bin(OutBuf(inptr + 1)).Substring(5, 3) & Byte2Bin(OutBuf(inptr))
                            expstr = Byte2Bin(OutBuf(inptr + 1)).Substring(0, 5)
                            GlobalVariables.Device(k).LoopNumber(1)(3) = Sbin2Sng(regval) * (2 ^ Sbin2Sng(expstr))
                            inptr = inptr + 2

                            regval = Byte2Bin(OutBuf(inptr + 1)).Substring(5, 3) & Byte2Bin(OutBuf(inptr))
                            expstr = Byte2Bin(OutBuf(inptr + 1)).Substring(0, 5)
                            GlobalVariables.Device(k).LoopNumber(1)(4) = Sbin2Sng(regval) * (2 ^ Sbin2Sng(expstr))
                            inptr = inptr + 2

                            '   Read device status word
                            GlobalVariables.Device(k).LoopNumber(1).StatusWord = (OutBuf(inptr + 1) * 256) + OutBuf(inptr)
                            inptr = inptr + 2

                            '   Read device status operation
                            GlobalVariables.Device(k).LoopNumber(1).Operation = OutBuf(inptr)
                            inptr = inptr + 1

                            '   Read device on/off config
                            GlobalVariables.Device(k).LoopNumber(1).OnOffConfig = OutBuf(inptr)
                            inptr = inptr + 1

                            '   Set voltage reference for loop 1
                            GlobalVariables.Device(k).LoopNumber(0)(5) = OutBuf(inptr + 2) * 5 / 256

                            '   Set voltage reference for loop 2
                            GlobalVariables.Device(k).LoopNumber(1)(5) = OutBuf(inptr + 2) * 5 / 256

                            '   Read the device fault code
                            GlobalVariables.Device(k).LoopNumber(0).FailCode = OutBuf(inptr + 19)
                            GlobalVariables.Device(k).LoopNumber(1).FailCode = OutBuf(inptr + 20)

                            '   Read the 32 MUXED_RO status words
                            For p1 = 0 To 31
                                GlobalVariables.Device(k).MuxedReadOnly(p1) = Hex(OutBuf(inptr + p1)).PadLeft(2, "0"c)
                            Next p1
                            inptr = inptr + 32

                            '   Get device chip enable reg
                            '   Loop 1 and 2
                            GlobalVariables.Device(k).LoopNumber(0).ChipEnable = Str2Bln(Byte2Bin(OutBuf(inptr)).Substring(SalemRegisterList.Salem.LOOP_1_CHIP_ENABLE.Offset, SalemRegisterList.Salem.LOOP_1_CHIP_ENABLE.Length))
                            GlobalVariables.Device(k).LoopNumber(1).ChipEnable = Str2Bln(Byte2Bin(OutBuf(inptr)).Substring(SalemRegisterList.Salem.LOOP_2_CHIP_ENABLE.Offset, SalemRegisterList.Salem.LOOP_2_CHIP_ENABLE.Length))
                            inptr = inptr + 1

                            '   No good way to get the third read back from a ripple eliminator
                            If GlobalVariables.Device(k).LoopNumber(1).PMBusOK = 0 Then
                                GlobalVariables.Device(k).LoopNumber(1)(0) = Bin2Int(Hex2Bin(GlobalVariables.Device(k).MuxedReadOnly(MuxedROModule.MuxedRO.VIN2_SUPPLY.Address), -1), False) / 8
                                GlobalVariables.Device(k).LoopNumber(1)(2) = Bin2Int(Hex2Bin(GlobalVariables.Device(k).MuxedReadOnly(MuxedROModule.MuxedRO.LOOP_2_VCPU.Address), -1), False) / 64
                                GlobalVariables.Device(k).LoopNumber(1)(3) = Bin2Int(Hex2Bin(GlobalVariables.Device(k).MuxedReadOnly(MuxedROModule.MuxedRO.LOOP_2_OUTPUT_CURRENT.Address), -1), False) * 0.5
                                GlobalVariables.Device(k).LoopNumber(1)(4) = Bin2Int(Hex2Bin(GlobalVariables.Device(k).MuxedReadOnly(MuxedROModule.MuxedRO.TEMP2.Address), -1), False)
                                GlobalVariables.Device(k).LoopNumber(1)(1) = Bin2Int(Hex2Bin(GlobalVariables.Device(k).MuxedReadOnly(MuxedROModule.MuxedRO.LOOP_2_INPUT_I.Address), -1), False) / 16
                            End If

                        ' A single-loop layout: i2c status, the shared PMBus byte, vref, the
                        ' chip-enable byte, one 16-byte loop block, then a second 16-byte block
                        ' that is not decoded.
                        Case "TerminatorR0"
                            If ForceI2cPMBusOk Then
                                GlobalVariables.Device(k).i2cOK = 2
                            Else
                                GlobalVariables.Device(k).i2cOK = OutBuf(inptr)
                            End If
                            inptr = inptr + 1

                            '   Read device PMBus status (avail)
                            For m = 0 To GlobalVariables.Device(k).NumberOfLoops - 1
                                If ForceI2cPMBusOk Then
                                    GlobalVariables.Device(k).LoopNumber(m).PMBusOK = 2
                                Else
                                    GlobalVariables.Device(k).LoopNumber(m).PMBusOK = OutBuf(inptr)
                                End If
                            Next
                            inptr = inptr + 1

                            '   Set voltage reference (5v/256)
                            vref = OutBuf(inptr) * 5 / 256
                            inptr = inptr + 1

                            '   Get chip enable status register
                            '   Loops 1
                            For p2 = 0 To 0
                                GlobalVariables.Device(k).LoopNumber(p2).ChipEnable = CBool(Byte2Bin(OutBuf(inptr)).Substring(TerminatorR0RegisterList.TerminatorR0.CHIP_ENABLES_EFF.Offset + (1 - p2), 1))
                            Next
                            inptr = inptr + 1

                            '   Do one loop
                            For p1 = 0 To 0
                                '   Read VIN
                                regval = Byte2Bin(OutBuf(inptr + 1)).Substring(5, 3) & Byte2Bin(OutBuf(inptr))
                                expstr = Byte2Bin(OutBuf(inptr + 1)).Substring(0, 5)
                                GlobalVariables.Device(k).LoopNumber(p1)(0) = Sbin2Sng(regval) * (2 ^ Sbin2Sng(expstr))
                                inptr = inptr + 2

                                '   Read VAUX
                                regval = Byte2Bin(OutBuf(inptr + 1)).Substring(5, 3) & Byte2Bin(OutBuf(inptr))
                                expstr = Byte2Bin(OutBuf(inptr + 1)).Substring(0, 5)
                                GlobalVariables.Device(k).LoopNumber(p1)(1) = Sbin2Sng(regval) * (2 ^ Sbin2Sng(expstr))
                                inptr = inptr + 2

                                '   Read VOUT LINEAR FORMAT : V = mantissa * (2 ^ exponent)
                                '   In our case, V = VOUT_OV_FAULT_LIMIT * (2 ^ VOUT_MODE-5)
                                expval = Sbin2Sng(Byte2Bin(OutBuf(inptr)).Substring(3, 5))
                                inptr = inptr + 1
                                GlobalVariables.Device(k).LoopNumber(p1)(2) = ((OutBuf(inptr + 1) * 256) + OutBuf(inptr)) * (2 ^ expval)
                                inptr = inptr + 2

                                '   Read IIN
                                regval = Byte2Bin(OutBuf(inptr + 1)).Substring(5, 3) & Byte2Bin(OutBuf(inptr))
                                expstr = Byte2Bin(OutBuf(inptr + 1)).Substring(0, 5)
                                GlobalVariables.Device(k).LoopNumber(p1)(3) = Sbin2Sng(regval) * (2 ^ Sbin2Sng(expstr))
                                inptr = inptr + 2

                                '   Read IOUT
                                regval = Byte2Bin(OutBuf(inptr + 1)).Substring(5, 3) & Byte2Bin(OutBuf(inptr))
                                expstr = Byte2Bin(OutBuf(inptr + 1)).Substring(0, 5)
                                GlobalVariables.Device(k).LoopNumber(p1)(4) = Sbin2Sng(regval) * (2 ^ Sbin2Sng(expstr))
                                inptr = inptr + 2

                                '   Read device status word
                                GlobalVariables.Device(k).LoopNumber(p1).StatusWord = (OutBuf(inptr + 1) * 256) + OutBuf(inptr)
                                inptr = inptr + 2

                                '   Read device status operation
                                GlobalVariables.Device(k).LoopNumber(p1).Operation = OutBuf(inptr)
                                inptr = inptr + 1

                                '   Read device on/off config
                                GlobalVariables.Device(k).LoopNumber(p1).OnOffConfig = OutBuf(inptr)
                                inptr = inptr + 1

                                '   Set voltage reference
                                GlobalVariables.Device(k).LoopNumber(p1)(5) = vref
                                GlobalVariables.Device(k).LoopNumber(p1).FailCode = OutBuf(inptr)
                                inptr = inptr + 1
                            Next p1
                            ' Pass over the second loop block so the 36 counted bytes are consumed.
                            inptr = inptr + 16

                    End Select
                Next k
            End If

        Catch ex As Exception
            ' Any exception in the Try, from the driver calls, the delay or a decode step, lands
            ' here. It is recorded without being rethrown, so callers learn of it only through
            ' UsbError.
            UsbError = -1
        End Try
    End Sub

End Module
