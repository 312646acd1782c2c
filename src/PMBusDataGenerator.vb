''' <summary>
''' Builds lists of candidate PMBus payloads for each command code, per device family, and decodes
''' fault status registers into lists of fault names. GenerateValidPMBusData stores the device mode
''' in a module field and then chooses a family generator by Device(deviceIndex).Family. The Acadia
''' and Rocky generators return a List(Of Byte()) of every payload to try, while the ManhattanSVID
''' generators return one fixed Byte(). Numeric candidates come from helpers that enumerate
''' Linear11-style words, with a 5-bit exponent over an 11-bit mantissa and the low byte first.
''' Other candidates are VOUT codes up to the device's maximum, which first need VOUT_MODE (0x20)
''' and 0x24 read from hardware to set the shared _voutExponent and _voutMax. The fault readers
''' start from the status word 0x79 and fill the shared statusFaults list, and because all of this
''' state is module-wide, each call overwrites what the previous call left.
''' </summary>
Module PMBusDataGenerator

    ''' <summary>
    ''' Upper bound for generated VOUT values. updateVoutMax sets it to the 0x24 word times
    ''' 2^_voutExponent, and generateVoutModeValidData then caps it at 2.56, so its value at any
    ''' moment depends on which of the two ran last.
    ''' </summary>
    Private _voutMax As Single
    Private _returnFullDataSet As Boolean = False
    ''' <summary>
    ''' Payload-format selector for the manufacturer-specific codes in the Acadia generators. Only
    ''' GenerateValidPMBusData assigns it, so a direct call to the public RockyR2 generator, or to
    ''' any generator reached later, uses whatever mode the last dispatch stored.
    ''' </summary>
    Private _deviceMode As String = "STANDARD"
    ''' <summary>
    ''' Lower bound for VOUT candidates: generateVoutModeValidData starts counting codes from it,
    ''' and case 34 filters against it. Nothing in this module reassigns it, so it stays 0.
    ''' </summary>
    Private _voutMin As Single = 0
    ''' <summary>
    ''' Signed VOUT exponent shared by every VOUT helper. It holds -8 only until
    ''' determineVoutExponent first reads the device, and each list generator calls that method
    ''' before any of its cases uses the exponent.
    ''' </summary>
    Private _voutExponent As Integer = -8
    ''' <summary>
    ''' Lets GenerateRandomInteger call Randomize on its first call only; later calls continue the
    ''' same Rnd sequence instead of reseeding.
    ''' </summary>
    Private firstRandom As Boolean = False
    ''' <summary>
    ''' Fault-name list shared by the fault readers. readAcadiaFaults and determineFaults clear and
    ''' refill this same object, and readDeviceFaults returns it by reference, so a caller that
    ''' keeps an earlier result sees it change on the next read.
    ''' </summary>
    Private statusFaults As List(Of String) = New List(Of String)

    ''' <summary>
    ''' Entry point for candidate generation. It stores the caller's flags in module fields and then
    ''' picks a generator by the device's Family string. With no declared return type it returns
    ''' Object: a List(Of Byte()) for the Acadia and Rocky families, but a single fixed Byte() for
    ''' ManhattanSVID and ManhattanSVIDR1. Callers must therefore handle both shapes.
    ''' </summary>
    Public Function GenerateValidPMBusData(ByVal deviceIndex As Integer, ByVal loopIndex As Integer, ByVal command As stPMBusCommand, Optional ByVal ReturnFullDataSet As Boolean = False, Optional ByVal DeviceMode As String = "STANDARD")

        ' The generators read _deviceMode from the field rather than from a parameter, so it has
        ' to be set here, before dispatch.
        _returnFullDataSet = ReturnFullDataSet
        _deviceMode = DeviceMode

        Dim returnData As New List(Of Byte())

        ' A Visual Basic Select Case never falls through. Each empty Case below (Baxter, Comanche,
        ' Katahdin, Meldara, MeldaraB, Manhattan, Salem), and any family not listed, leaves
        ' returnData empty, so the caller gets a list with no candidates.
        Select Case Device(deviceIndex).Family
            Case "Acadia"
                ' Acadia goes through its own wrapper, which hands straight off to the AcadiaR1
                ' generator, so both families receive identical lists.
                Return GenerateValidPMBusDataAcadia(deviceIndex, loopIndex, command)
            Case "AcadiaR1"
                Return GenerateValidPMBusDataAcadiaR1(deviceIndex, loopIndex, command)
            Case "Baxter"
            Case "Comanche"
            Case "Katahdin"
            Case "Meldara"
            Case "MeldaraB"
            Case "Manhattan"
            Case "ManhattanSVID"
                Return GenerateValidPMBusDataManhattanSVID(deviceIndex, loopIndex, command)
            Case "ManhattanSVIDR1"
                Return GenerateValidPMBusDataManhattanSVIDR1(deviceIndex, loopIndex, command)
            ' Rocky and RockyR2 both use the RockyR2 generator. Its list is returned after the
            ' Select, unlike the families above, which return directly from inside it.
            Case "Rocky"
                returnData = GenerateValidPMBusDataRockyR2(deviceIndex, loopIndex, command)
                Exit Select
            Case "RockyR2"
                returnData = GenerateValidPMBusDataRockyR2(deviceIndex, loopIndex, command)
                Exit Select
            Case "Salem"
        End Select

        ' Reached only for the two Rocky families and for the empty or unlisted families; every
        ' other family has already returned inside the Select.
        Return returnData

    End Function

    ''' <summary>
    ''' Acadia shares the AcadiaR1 command list and test routine, so it takes the AcadiaR1
    ''' candidates.
    ''' </summary>
    Private Function GenerateValidPMBusDataAcadia(ByVal deviceIndex As Integer, ByVal loopIndex As Integer, ByVal command As stPMBusCommand)
        Return GenerateValidPMBusDataAcadiaR1(deviceIndex, loopIndex, command)
    End Function

    ''' <summary>
    ''' Builds the candidate list for one Acadia or AcadiaR1 command code. Each case does one of
    ''' three things: it enumerates raw byte values, delegates to the Linear11 or VOUT helpers, or
    ''' leaves the list empty when no candidate set is defined. Some paths read the device
    ''' (VOUT_MODE, command 139 and 0x24), so a working PMBus connection is needed even though
    ''' nothing is written.
    ''' </summary>
    Private Function GenerateValidPMBusDataAcadiaR1(ByVal deviceIndex As Integer, ByVal loopIndex As Integer, ByVal command As stPMBusCommand)

        Dim returnData As New List(Of Byte())
        Dim thisBytes As Byte()
        Dim i, pageCount As Integer

        ' Must run first. It reads VOUT_MODE and sets _voutExponent, which the VOUT cases (33, 34,
        ' 37, 38, 64, 66-68, 94 and 95) pass to the helpers or use to decode words.
        determineVoutExponent(deviceIndex, loopIndex)

        Select Case command.Code

            ' Page candidates: 255 first, which PMBus PAGE uses to address all pages, then one
            ' entry per loop index from 0 to NumberOfLoops - 1. With three loops the list is
            ' {255}, {0}, {1}, {2}. The leading entry is always a one-byte array, whatever
            ' NumberOfBytes is.
            Case 0
                returnData.Add({255})

                For i = 0 To Device(deviceIndex).NumberOfLoops - 1
                    ' Arrays are sized from command.NumberOfBytes and only element 0 is set, so
                    ' any further bytes stay zero. NumberOfBytes must be at least 1, or the
                    ' element 0 write throws.
                    Dim newData(command.NumberOfBytes - 1) As Byte
                    newData(0) = CByte(i)
                    returnData.Add(newData)
                Next
                Exit Select

            ' Three ranges, 0-143, 148-155 and 164-171, give 144 + 8 + 8 = 160 one-byte
            ' candidates. GenerateInvalidPMBusDataAcadiaR1 lists exactly the remaining 96 byte
            ' values for this code.
            Case 1
                For thisByte = 0 To 143
                    Dim newData(command.NumberOfBytes - 1) As Byte
                    newData(0) = CByte(thisByte)
                    returnData.Add(newData)
                Next

                For thisByte = 148 To 155
                    Dim newData(command.NumberOfBytes - 1) As Byte
                    newData(0) = CByte(thisByte)
                    returnData.Add(newData)
                Next

                For thisByte = 164 To 171
                    Dim newData(command.NumberOfBytes - 1) As Byte
                    newData(0) = CByte(thisByte)
                    returnData.Add(newData)
                Next
                Exit Select

            Case 2
                ' any bit setting is okay because they are independent
                Dim unusedBinString As String = "00000000"
                Dim unusedByteVal As Byte = 0

                ' Fourteen one-byte masks, each with bit 1 set and no bit above bit 4. For
                ' example, "00010110" becomes 22. Each string is a full eight characters, so
                ' Bin2Int returns a value that CByte accepts.
                returnData.Add({CByte(Bin2Int("00000010", False))})
                returnData.Add({CByte(Bin2Int("00000011", False))})
                returnData.Add({CByte(Bin2Int("00000110", False))})
                returnData.Add({CByte(Bin2Int("00000111", False))})
                returnData.Add({CByte(Bin2Int("00001010", False))})
                returnData.Add({CByte(Bin2Int("00001011", False))})
                returnData.Add({CByte(Bin2Int("00001110", False))})
                returnData.Add({CByte(Bin2Int("00001111", False))})
                returnData.Add({CByte(Bin2Int("00010110", False))})
                returnData.Add({CByte(Bin2Int("00010111", False))})
                returnData.Add({CByte(Bin2Int("00011010", False))})
                returnData.Add({CByte(Bin2Int("00011011", False))})
                returnData.Add({CByte(Bin2Int("00011110", False))})
                returnData.Add({CByte(Bin2Int("00011111", False))})
                Exit Select

            ' Codes whose case holds only Exit Select, here and further down, add nothing. The
            ' caller receives an empty list and has no candidates to try for them.
            Case 3
                Exit Select

            Case 5
                Exit Select

            Case 6
                Exit Select

            ' Four one-byte values: bit 7, bit 6 and bit 5 each on its own, and zero.
            Case 16
                returnData.Add({CByte(&H80)})
                returnData.Add({CByte(&H40)})
                returnData.Add({CByte(&H20)})
                returnData.Add({CByte(&H0)})
                Exit Select
            Case 18
                Exit Select

            Case 21
                Exit Select

            Case 22
                Exit Select

            Case 25
                Exit Select

            Case 27
                ' Each of these six leading bytes, the same numbers as the codes handled in cases
                ' 122-126 and 128, is paired with every second-byte value from 0 to 255. That
                ' gives 6 x 256 = 1536 candidates, and NumberOfBytes must be at least 2.
                Dim loopBytes As Byte() = {122, 123, 124, 125, 126, 128}

                For Each thisLoop As Byte In loopBytes
                    For thisByte = 0 To 255
                        Dim newData(command.NumberOfBytes - 1) As Byte
                        newData(0) = thisLoop
                        newData(1) = CByte(thisByte)
                        returnData.Add(newData)
                    Next
                Next
                Exit Select

            Case 32
                ' Only the byte values 20, 23 and 24 are offered. The invalid generator removes
                ' exactly these three from the full 0-255 range.
                Dim masks As Byte() = {20, 23, 24}
                For Each thisVal As Byte In masks
                    Dim newData(command.NumberOfBytes - 1) As Byte
                    newData(0) = thisVal
                    returnData.Add(newData)
                Next

                Exit Select

            Case 33
                ' The VOUT helper enumerates every code from _voutMin up to the device's VOUT
                ' maximum, capped at 2.56, in steps of 2^_voutExponent. Codes 37, 38, 64, 66-68,
                ' 94 and 95 receive the same list.
                returnData = generateVoutModeValidData(deviceIndex, loopIndex, _voutExponent)
                Exit Select

            Case 34
                ' The length and code of command 139 are looked up on SelectedDeviceIndex and loop
                ' 0, but the read itself goes to deviceIndex and loopIndex. The decoded reading
                ' becomes the offset that is added to every candidate below.
                Dim voutCmd As stPMBusCommand = CommandCode2Structure(SelectedDeviceIndex, 0, 139, "STANDARD")
                Dim vOutMaxOVByteVal() As Byte = pmbRead(deviceIndex, loopIndex, voutCmd.Code, voutCmd.NumberOfBytes)
                Dim voutMaxOVRaw As Single = LinearDataFormat2Vout(vOutMaxOVByteVal, _voutExponent, False)
                ' Re-reads 0x24 so that _voutMax reflects the device now. This also replaces any
                ' 2.56 cap left in _voutMax by an earlier generateVoutModeValidData call.
                updateVoutMax(deviceIndex, loopIndex)
                'for check the data format:
                ' it should only generate data below VOUT_COMMAND+VOUT_MAX if any (above VOUT_MIN by the resolution of VOUT)
                For thisPage As Integer = 0 To 255
                    ' All 65,536 two-byte words are tried, low byte first: thisByte 0x34 and
                    ' thisPage 0x12 give {0x34, 0x12}, the word 0x1234. That means 65,536
                    ' LinearDataFormat2Vout conversions for each call of this case.
                    For thisByte As Integer = 0 To 255
                        Dim thisValue(command.NumberOfBytes - 1) As Byte
                        thisValue(0) = CByte(thisByte)
                        thisValue(1) = CByte(thisPage)
                        Dim thisVout As Single = LinearDataFormat2Vout(thisValue, _voutExponent, True)

                        ' A word is kept only when the command 139 reading plus the word's decoded
                        ' value lies between _voutMin and _voutMax. Both bounds are inclusive, so
                        ' a sum exactly equal to _voutMax still passes.
                        If (voutMaxOVRaw + thisVout <= _voutMax) And (voutMaxOVRaw + thisVout >= _voutMin) Then
                            returnData.Add(thisValue)
                        End If
                    Next
                Next
                Exit Select

            Case 36
                ' No filter is applied. Every two-byte word is a candidate, with the low byte
                ' counting up inside each high byte, 65,536 entries in all.
                For thisPage As Integer = 0 To 255
                    For thisByte As Integer = 0 To 255
                        Dim thisValue(command.NumberOfBytes - 1) As Byte
                        thisValue(0) = CByte(thisByte)
                        thisValue(1) = CByte(thisPage)
                        returnData.Add(thisValue)
                    Next
                Next
                Exit Select


            Case 37
                returnData = generateVoutModeValidData(deviceIndex, loopIndex, _voutExponent)
                Exit Select

            Case 38
                returnData = generateVoutModeValidData(deviceIndex, loopIndex, _voutExponent)
                Exit Select

            Case 39
                ' 1024 unsigned Linear11 words with exponent -3. Mantissas 0-1023 give values from
                ' 0 to 127.875 in steps of 0.125.
                returnData = generateUnsignedQpointValidData(7, 3)
                Exit Select

            Case 40
                ' 512 words with exponent 0, giving the integers 0 to 511.
                returnData = generateUnsignedQpointValidData(9, 0)
                Exit Select

            Case 41
                Exit Select

            Case 51
                Dim sampleData As List(Of Byte())
                ' Two encodings are concatenated: 1024 words with exponent 0 (values 0 to 1023)
                ' and 1024 words with exponent +1 (0 to 2046 in steps of 2). Many values therefore
                ' appear twice under different exponent fields, 2048 entries in all.
                sampleData = generateUnsignedQpointValidData(10, 0)
                sampleData.AddRange(generateUnsignedQpointValidData(11, -1))

                returnData = sampleData
                Exit Select

            Case 53
                ' 64 words with exponent -2, giving values 0 to 15.75 in steps of 0.25. Case 54
                ' uses the same set.
                Dim samples As List(Of Byte()) = generateUnsignedQpointValidData(4, 2)
                returnData = samples
                Exit Select

            Case 54
                Dim samples As List(Of Byte()) = generateUnsignedQpointValidData(4, 2)
                returnData = samples
                Exit Select

            Case 56
                ' The signed helper with limitSize -1 and exponentSize 7 has 6 mantissa digits, so
                ' mantissas run from -32 to 31. That gives 64 words from -0.25 to 0.2421875 in
                ' steps of 1/128.
                returnData = generateSignedQpointValidData(-1, 7)
                Exit Select

            Case 57
                ' 128 signed words with exponent -2. Mantissas -64 to 63 give values from -16 to
                ' 15.75.
                returnData = generateSignedQpointValidData(5, 2)
                Exit Select

            Case 64
                Dim sampleData As List(Of Byte())
                sampleData = generateVoutModeValidData(deviceIndex, loopIndex, _voutExponent)

                returnData = sampleData
                Exit Select

            Case 65
                ' Only 0x00 and 0x80, that is, bit 7 clear or set. Codes 69, 86 and 99 use the
                ' same pair.
                returnData.Add({CByte(&H0)})
                returnData.Add({CByte(&H80)})
                Exit Select

            Case 66
                Dim sampleData As List(Of Byte())
                sampleData = generateVoutModeValidData(deviceIndex, loopIndex, _voutExponent)

                returnData = sampleData
                Exit Select

            Case 67
                Dim sampleData As List(Of Byte())
                sampleData = generateVoutModeValidData(deviceIndex, loopIndex, _voutExponent)

                returnData = sampleData
                Exit Select

            Case 68
                Dim sampleData As List(Of Byte())
                sampleData = generateVoutModeValidData(deviceIndex, loopIndex, _voutExponent)

                returnData = sampleData
                Exit Select

            Case 69
                returnData.Add({CByte(&H0)})
                returnData.Add({CByte(&H80)})
                Exit Select

            Case 70
                Dim sampleData As List(Of Byte())
                ' Exponent +1 with 8 mantissa digits gives 256 words from 0 to 510 in steps of 2.
                ' Case 74 uses the same set.
                sampleData = generateUnsignedQpointValidData(9, -1)

                returnData = sampleData
                Exit Select

            Case 71
                ' Two ranges, 192-199 and 240-255, give 24 one-byte candidates, all with the top
                ' two bits set. The missing Exit Select does not matter, because the Case ends at
                ' the next label.
                For thisByte = 192 To 199
                    Dim newData(command.NumberOfBytes - 1) As Byte
                    newData(0) = CByte(thisByte)
                    returnData.Add(newData)
                Next

                For thisByte = 240 To 255
                    Dim newData(command.NumberOfBytes - 1) As Byte
                    newData(0) = CByte(thisByte)
                    returnData.Add(newData)
                Next

            Case 74

                Dim sampleData As List(Of Byte())
                sampleData = generateUnsignedQpointValidData(9, -1)

                returnData = sampleData
                Exit Select

            Case 79
                Dim sampleData As List(Of Byte())
                ' 256 words with exponent 0, the integers 0 to 255. Case 81 uses the same set.
                sampleData = generateUnsignedQpointValidData(8, 0)

                returnData = sampleData
                Exit Select

            Case 80
                ' Three values: both top bits clear, bit 7 on its own, and bits 7 and 6 together.
                returnData.Add({CByte(&H0)})
                returnData.Add({CByte(&H80)})
                returnData.Add({CByte(&HC0)})
                Exit Select

            Case 81
                Dim sampleData As List(Of Byte())
                sampleData = generateUnsignedQpointValidData(8, 0)

                returnData = sampleData
                Exit Select

            Case 85

                Dim sampleData As List(Of Byte())
                ' 1024 words with exponent -4, giving values from 0 to 63.9375 in steps of 0.0625.
                ' Case 88 uses the same set.
                sampleData = generateUnsignedQpointValidData(6, 4)

                returnData = sampleData
                Exit Select

            Case 86
                returnData.Add({CByte(&H0)})
                returnData.Add({CByte(&H80)})
                Exit Select

            Case 88

                Dim sampleData As List(Of Byte())
                sampleData = generateUnsignedQpointValidData(6, 4)

                returnData = sampleData
                Exit Select

            Case 93

                Dim sampleData As List(Of Byte())
                ' 256 words with exponent -1, giving values 0 to 127.5 in steps of 0.5.
                sampleData = generateUnsignedQpointValidData(7, 1)

                returnData = sampleData
                Exit Select

            Case 94
                Dim sampleData As List(Of Byte())
                sampleData = generateVoutModeValidData(deviceIndex, loopIndex, _voutExponent)

                returnData = sampleData
                Exit Select

            Case 95
                Dim sampleData As List(Of Byte())
                sampleData = generateVoutModeValidData(deviceIndex, loopIndex, _voutExponent)

                returnData = sampleData
                Exit Select

            Case 96

                Dim sampleData As List(Of Byte())
                ' 128 words with exponent -1, giving values 0 to 63.5. Case 100 uses the same set.
                sampleData = generateUnsignedQpointValidData(6, 1)

                returnData = sampleData
                Exit Select

            Case 97

                Dim sampleData As List(Of Byte())
                ' 128 words with exponent -2, giving values 0 to 31.75 in steps of 0.25. Cases 98
                ' and 101 use the same set.
                sampleData = generateUnsignedQpointValidData(5, 2)

                returnData = sampleData
                Exit Select

            Case 98

                Dim sampleData As List(Of Byte())
                sampleData = generateUnsignedQpointValidData(5, 2)

                returnData = sampleData
                Exit Select

            Case 99
                returnData.Add({CByte(&H0)})
                returnData.Add({CByte(&H80)})
                Exit Select

            Case 100

                Dim sampleData As List(Of Byte())
                sampleData = generateUnsignedQpointValidData(6, 1)

                returnData = sampleData
                Exit Select

            Case 101

                Dim sampleData As List(Of Byte())
                sampleData = generateUnsignedQpointValidData(5, 2)

                returnData = sampleData
                Exit Select

            Case 120
                ' Every one-byte value is a candidate. Cases 122-126 and 128 build the same
                ' 256-entry list.
                For thisByte = 0 To 255
                    Dim newData(command.NumberOfBytes - 1) As Byte
                    newData(0) = CByte(thisByte)
                    returnData.Add(newData)
                Next
                Exit Select

            Case 121
                ' Every two-byte word, low byte first, 65,536 entries. Cases 153, 154, 155, 157,
                ' 176 and 177 build the same set in the same order.
                For thisPage = 0 To 255
                    For thisByte = 0 To 255
                        Dim newData(command.NumberOfBytes - 1) As Byte
                        newData(0) = CByte(thisByte)
                        newData(1) = CByte(thisPage)
                        returnData.Add(newData)
                    Next
                Next
                Exit Select

            Case 122
                For thisByte = 0 To 255
                    Dim newData(command.NumberOfBytes - 1) As Byte
                    newData(0) = CByte(thisByte)
                    returnData.Add(newData)
                Next
                Exit Select

            Case 123
                For thisByte = 0 To 255
                    Dim newData(command.NumberOfBytes - 1) As Byte
                    newData(0) = CByte(thisByte)
                    returnData.Add(newData)
                Next
                Exit Select

            Case 124
                For thisByte = 0 To 255
                    Dim newData(command.NumberOfBytes - 1) As Byte
                    newData(0) = CByte(thisByte)
                    returnData.Add(newData)
                Next
                Exit Select


            Case 125
                For thisByte = 0 To 255
                    Dim newData(command.NumberOfBytes - 1) As Byte
                    newData(0) = CByte(thisByte)
                    returnData.Add(newData)
                Next
                Exit Select

            Case 126
                For thisByte = 0 To 255
                    Dim newData(command.NumberOfBytes - 1) As Byte
                    newData(0) = CByte(thisByte)
                    returnData.Add(newData)
                Next
                Exit Select

            Case 128
                For thisByte = 0 To 255
                    Dim newData(command.NumberOfBytes - 1) As Byte
                    newData(0) = CByte(thisByte)
                    returnData.Add(newData)
                Next
                Exit Select

            Case 134

                Exit Select

            Case 135

                Exit Select

            Case 136

                Exit Select

            Case 137

                Exit Select

            Case 139

                Exit Select

            Case 140

                Exit Select

            Case 141

                Exit Select

            Case 148

                Exit Select

            Case 150

                Exit Select

            Case 151

                Exit Select

            Case 152

                Exit Select

            Case 153
                For thisPage = 0 To 255
                    For thisByte = 0 To 255
                        Dim newData(command.NumberOfBytes - 1) As Byte
                        newData(0) = CByte(thisByte)
                        newData(1) = CByte(thisPage)
                        returnData.Add(newData)
                    Next
                Next
                Exit Select

            Case 154
                ' byte1 drives the outer loop and goes into element 1, the high byte, so the
                ' entries come out in ascending word order: {0,0}, {1,0} ... {255,0}, {0,1}, and
                ' so on.
                For byte1 As Integer = 0 To 255
                    For byte2 As Integer = 0 To 255
                        Dim newData(command.NumberOfBytes - 1) As Byte
                        newData(0) = CByte(byte2)
                        newData(1) = CByte(byte1)
                        returnData.Add(newData)
                    Next
                Next
                Exit Select
            Case 155

                For byte1 As Integer = 0 To 255
                    For byte2 As Integer = 0 To 255
                        Dim newData(command.NumberOfBytes - 1) As Byte
                        newData(0) = CByte(byte2)
                        newData(1) = CByte(byte1)
                        returnData.Add(newData)
                    Next
                Next
                Exit Select
            Case 157

                For byte1 As Integer = 0 To 255
                    For byte2 As Integer = 0 To 255
                        Dim newData(command.NumberOfBytes - 1) As Byte
                        newData(0) = CByte(byte2)
                        newData(1) = CByte(byte1)
                        returnData.Add(newData)
                    Next
                Next
                Exit Select

            Case 173
                Exit Select

            Case 174
                Exit Select

            Case 176
                For byte1 As Integer = 0 To 255
                    For byte2 As Integer = 0 To 255
                        Dim newData(command.NumberOfBytes - 1) As Byte
                        newData(0) = CByte(byte2)
                        newData(1) = CByte(byte1)
                        returnData.Add(newData)
                    Next
                Next
                Exit Select
            Case 177
                For byte1 As Integer = 0 To 255
                    For byte2 As Integer = 0 To 255
                        Dim newData(command.NumberOfBytes - 1) As Byte
                        newData(0) = CByte(byte2)
                        newData(1) = CByte(byte1)
                        returnData.Add(newData)
                    Next
                Next
                Exit Select

            Case 208

                Exit Select

            Case 214
                For byte1 As Integer = 0 To 127
                    ' Address candidates are the 7-bit values 0-127, minus three groups: the
                    ' entries of reservedAddresses, the device's i2cAddress, and loop 0's
                    ' PMBusAddress. The list therefore never offers an address this device already
                    ' answers on through those two fields.
                    If Not reservedAddresses.Contains(CByte(byte1)) And Not byte1 = Device(deviceIndex).i2cAddress _
                        And Not byte1 = Device(deviceIndex).LoopNumber(0).PMBusAddress Then
                        Dim newData(command.NumberOfBytes - 1) As Byte
                        newData(0) = CByte(byte1)
                        returnData.Add(newData)
                    End If
                Next
                Exit Select

            Case 219
                ' Manufacturer specific command codes
                Exit Select

            Case 220
                ' Manufacturer specific command codes
                Exit Select

            Case 221
                ' Manufacturer specific command codes
                Exit Select

            Case 209
                ' WARNING: Manufacturer Specific Command Code
                Select Case _deviceMode
                    Case "HP"
                        ' The customer related data should be flagged in the pmbuscommands.csv file
                        Dim sampleData As List(Of Byte())
                        ' 16 words with exponent 0, the integers 0 to 15.
                        sampleData = generateUnsignedQpointValidData(4, 0)

                        returnData = sampleData
                    Case Else
                        ' Data Format for other customers (unknown)
                End Select

                Exit Select

            Case 210
                ' WARNING: Manufacturer Specific Command Code
                Select Case _deviceMode
                    Case "TORRITIX"
                        ' The customer related data should be flagged in the pmbuscommands.csv file
                        Dim sampleData As List(Of Byte())
                        ' 256 words with exponent 0, the integers 0 to 255.
                        sampleData = generateUnsignedQpointValidData(8, 0)
                        returnData = sampleData
                    Case Else
                        ' Data Format for other customers (unknown)
                End Select

                Exit Select

            Case 212
                ' *** Manufacturer Specific Command Code ***
                ' 9 is a GO BIT SO AN ACTION IS NEEDED
                '     VALUE         DECIMAL
                ' 0000000000       0
                ' ...              ...
                ' 0000000001       1
                Exit Select

            Case 213
                ' WARNING: Manufacturer Specific Command Code
                Select Case _deviceMode
                    Case "HP"
                        ' The customer related data should be flagged in the pmbuscommands.csv file
                        Dim sampleData As List(Of Byte())
                        ' HP and TORRITIX share the same 256 signed words with exponent 0,
                        ' covering -128 to 127.
                        sampleData = generateSignedQpointValidData(8, 0)
                        returnData = sampleData
                    Case "TORRITIX"
                        Dim sampleData As List(Of Byte())
                        sampleData = generateSignedQpointValidData(8, 0)
                        returnData = sampleData
                    Case Else
                        ' Data Format for other customers (unknown)
                End Select

                Exit Select

            Case 216

                Select Case _deviceMode
                    Case "TORRITIX"  ' unknown: assumed data format for this mode
                        ' six bits are X, 7th bit is LOOP_OFF, 8th bit is LOOP_ON
                        For thisByte = 0 To 4
                            Dim newData(command.NumberOfBytes - 1) As Byte
                            newData(0) = CByte(thisByte)
                            returnData.Add(newData)
                        Next
                    Case Else
                        ' Data Format for other customers (unknown)
                End Select

                Exit Select

            Case 225
                ' *** Manufacturer Specific Command Code ***
                ' 0000000000                                       0
                ' ...                                                   ...
                ' 0000999999                                     999
                Exit Select

            Case 226
                ' *** Manufacturer Specific Command Code ***
                ' The best way to define this command is to look into the register definition
                Exit Select

            Case 227
                ' WARNING: Manufacturer Specific Command Code
                Select Case _deviceMode
                    Case "HP"
                        ' Qualification for this mode
                        ' six bits are X, 7th bit is LOOP_OFF, 8th bit is LOOP_ON
                        For thisByte = 0 To 4
                            Dim newData(command.NumberOfBytes - 1) As Byte
                            newData(0) = CByte(thisByte)
                            returnData.Add(newData)
                        Next
                    Case Else
                        ' Data Format for other customers (unknown)
                End Select

                Exit Select

            Case 229
                ' WARNING: Manufacturer Specific Command Code
                Select Case _deviceMode
                    Case "HP"
                        ' The customer related data should be flagged in the pmbuscommands.csv file
                        Dim sampleData As List(Of Byte())
                        ' 8 words with exponent 0, the integers 0 to 7. Case 230 uses the same set
                        ' in HP mode.
                        sampleData = generateUnsignedQpointValidData(3, 0)
                        returnData = sampleData
                    Case Else
                        ' Data Format for other customers (unknown)
                End Select

                Exit Select

            Case 230
                ' WARNING: Manufacturer Specific Command Code
                Select Case _deviceMode
                    Case "HP"
                        ' The customer related data should be flagged in the pmbuscommands.csv file
                        Dim sampleData As List(Of Byte())
                        sampleData = generateUnsignedQpointValidData(3, 0)
                        returnData = sampleData
                    Case Else
                        ' Data Format for other customers (unknown)
                End Select

                Exit Select

            Case 240
                ' WARNING: Manufacturer Specific Command Code
                Select Case _deviceMode
                    Case "HP"
                        ' WARNING: The customer related data should be flagged in the pmbuscommands.csv file
                        Dim sampleData As List(Of Byte())
                        ' Exponent +1 with 7 mantissa digits gives 128 words from 0 to 254 in
                        ' steps of 2.
                        sampleData = generateUnsignedQpointValidData(8, -1)
                        returnData = sampleData
                    Case Else
                        ' Data Format for other customers (unknown)
                End Select
                Exit Select
            Case 243
                ' Each value joins the page (2 characters), the phase number (3) and the phase
                ' type (3) into one bit string, most significant first. The loops run 4 pages by 8
                ' phase numbers by NumberOfPhases types.
                For pageCount = 0 To 3
                    ' Worked example: page 2, phase 5 and type 1 give "10" & "101" & "001" =
                    ' "10101001", stored as 169. Phase numbers stop at 7, because three binary
                    ' characters hold at most 111.
                    Dim msbNibble As String = Int2Bin(pageCount, 2)
                    For phaseCount = 0 To 7
                        Dim phaseNumberStr As String = Int2Bin(phaseCount, 3)

                        ' The inner count comes from the loop's NumberOfPhases, so the list has 4
                        ' x 8 x NumberOfPhases entries, and none at all when NumberOfPhases is 0.
                        For phaseType = 0 To Device(deviceIndex).LoopNumber(loopIndex).NumberOfPhases - 1
                            Dim lsbBin As String = Int2Bin(phaseType, 3)
                            Dim finalStr = msbNibble & phaseNumberStr & lsbBin
                            Dim newData(command.NumberOfBytes - 1) As Byte
                            newData(0) = CType(Bin2Int(finalStr, False), Byte)
                            returnData.Add(newData)
                        Next
                    Next
                Next
                Exit Select

            Case 246
                ' *** Manufacturer Specific Command Code ***
                Exit Select

            Case 247
                Exit Select

            Case 248
                ' WARNING: Manufacturer Specific Command Code, for Device DP set mode
                Exit Select

            Case 249
                ' WARNING: Manufacturer Specific Command Code
                Select Case _deviceMode
                    Case "TORRITIX"
                        ' The customer related data should be flagged in the pmbuscommands.csv file
                        Dim sampleData As List(Of Byte())
                        sampleData = generateSignedQpointValidData(8, 0)
                        returnData = sampleData
                    Case Else
                        ' Data Format for other customers (unknown)
                End Select

                Exit Select

            Case 250
                ' WARNING: Manufacturer Specific Command Code
                Select Case _deviceMode
                    Case "250"
                        Dim sampleData As List(Of Byte())
                        sampleData = generateSignedQpointValidData(8, -1)
                        returnData = sampleData
                    Case Else
                        ' Data Format for other customers (unknown)
                End Select

                Exit Select

            Case 251
                ' *** Manufacturer Specific Command Code ***
                Exit Select

            Case 252
                ' *** Manufacturer Specific Command Code ***
                Exit Select

        End Select

        ' Codes not listed in the Select, such as 4 or 17, also return the empty list.
        Return returnData

    End Function

    ''' <summary>
    ''' Builds Acadia candidate lists that differ from the valid generator's lists for codes 1, 2,
    ''' 32 and 214. Codes 1, 2 and 32 give the complement of the valid values, and 214 gives a wider
    ''' address set. Most other cases build the same lists as the valid generator. Like it, this
    ''' method reads VOUT_MODE first and reads the device again in case 34.
    ''' </summary>
    Private Function GenerateInvalidPMBusDataAcadiaR1(ByVal deviceIndex As Integer, ByVal loopIndex As Integer, ByVal command As stPMBusCommand)

        Dim returnData As New List(Of Byte())
        Dim thisByte As Integer
        Dim thisBytes As Byte()

        Dim i As Integer
        determineVoutExponent(deviceIndex, loopIndex)

        Select Case command.Code

            Case 0
                For thisByte = 0 To 255
                    returnData.Add({thisByte})
                Next

                For thisByte = 0 To 4
                    returnData.RemoveAt(thisByte)
                Next

                returnData.RemoveAt(255)
                Exit Select

            Case 1
                ' The complement of the valid set for this code: 144-147, 156-163 and 172-255, 96
                ' values in all. Unlike the valid lists, these are one-byte arrays whatever
                ' NumberOfBytes is.
                For thisByte = 144 To 147
                    returnData.Add({thisByte})
                Next

                For thisByte = 156 To 163
                    returnData.Add({thisByte})
                Next

                For thisByte = 172 To 255
                    returnData.Add({thisByte})
                Next
                Exit Select

            Case 2
                ' Keeps the 16 values from 0 to 31 whose bit 1 is clear, the opposite of the valid
                ' generator's rule. &B10 masks bit 1, so 5 ("00101") is kept and 6 ("00110") is
                ' not.
                For thisByte = 0 To 31
                    If (thisByte And &B10) = 0 Then
                        returnData.Add({thisByte})
                    End If

                Next
                Exit Select

            Case 3
                Exit Select

            Case 5
                Exit Select

            Case 6
                Exit Select

            Case 16
                returnData.Add({CByte(&H80)})
                returnData.Add({CByte(&H40)})
                returnData.Add({CByte(&H20)})
                returnData.Add({CByte(&H0)})
                Exit Select
            Case 18
                Exit Select

            Case 21
                Exit Select

            Case 22
                Exit Select

            Case 25
                Exit Select

            Case 27

                Exit Select

            Case 32
                For thisByte = 0 To 255
                    returnData.Add({thisByte})
                Next

                ' Removals run from the highest index down, so earlier removals do not shift later
                ' targets. Because index equals value before any removal, this deletes exactly 24,
                ' 23 and 20 and leaves 253 entries.
                returnData.RemoveAt(24)
                returnData.RemoveAt(23)
                returnData.RemoveAt(20)

                Exit Select

            Case 33
                ' From here on, the numeric cases build the same lists as the valid generator's
                ' cases for the same codes, including the device reads in case 34.
                returnData = generateVoutModeValidData(deviceIndex, loopIndex, _voutExponent)
                Exit Select

            Case 34
                Dim voutCmd As stPMBusCommand = CommandCode2Structure(SelectedDeviceIndex, 0, 139, "STANDARD")
                Dim vOutMaxOVByteVal() As Byte = pmbRead(deviceIndex, loopIndex, voutCmd.Code, voutCmd.NumberOfBytes)
                Dim voutMaxOVRaw As Single = LinearDataFormat2Vout(vOutMaxOVByteVal, _voutExponent, False)
                updateVoutMax(deviceIndex, loopIndex)
                'for check the data format:
                ' it should only generate data below VOUT_COMMAND+VOUT_MAX if any (above VOUT_MIN by the resolution of VOUT)
                For thisPage As Integer = 0 To 255
                    For byteValue As Integer = 0 To 255
                        Dim thisValue(command.NumberOfBytes - 1) As Byte
                        thisValue(0) = CByte(byteValue)
                        thisValue(1) = CByte(thisPage)
                        Dim thisVout As Single = LinearDataFormat2Vout(thisValue, _voutExponent, True)

                        If (voutMaxOVRaw + thisVout <= _voutMax) And (voutMaxOVRaw + thisVout >= _voutMin) Then
                            returnData.Add(thisValue)
                        End If
                    Next
                Next
                Exit Select

            Case 36
                For thisPage As Integer = 0 To 255
                    For byteValue As Integer = 0 To 255
                        Dim thisValue(command.NumberOfBytes - 1) As Byte
                        thisValue(0) = CByte(byteValue)
                        thisValue(1) = CByte(thisPage)
                        returnData.Add(thisValue)
                    Next
                Next
                Exit Select

            Case 37
                returnData = generateVoutModeValidData(deviceIndex, loopIndex, _voutExponent)
                Exit Select


            Case 38
                returnData = generateVoutModeValidData(deviceIndex, loopIndex, _voutExponent)
                Exit Select
            Case 39
                returnData = generateUnsignedQpointValidData(7, 3)
                Exit Select

            Case 40
                returnData = generateUnsignedQpointValidData(9, 0)
                Exit Select

            Case 41
                Exit Select

            Case 51
                Dim sampleData As List(Of Byte())
                sampleData = generateUnsignedQpointValidData(10, 0)
                sampleData.AddRange(generateUnsignedQpointValidData(11, -1))

                returnData = sampleData
                Exit Select

            Case 53
                Dim samples As List(Of Byte()) = generateUnsignedQpointValidData(4, 2)
                returnData = samples
                Exit Select

            Case 54
                Dim samples As List(Of Byte()) = generateUnsignedQpointValidData(4, 2)
                returnData = samples
                Exit Select

            Case 56
                returnData = generateSignedQpointValidData(-1, 7)
                Exit Select

            Case 57
                returnData = generateSignedQpointValidData(5, 2)
                Exit Select

            Case 64
                Dim sampleData As List(Of Byte())
                sampleData = generateVoutModeValidData(deviceIndex, loopIndex, _voutExponent)

                returnData = sampleData
                Exit Select

            Case 65
                returnData.Add({CByte(&H0)})
                returnData.Add({CByte(&H80)})
                Exit Select

            Case 66
                Dim sampleData As List(Of Byte())
                sampleData = generateVoutModeValidData(deviceIndex, loopIndex, _voutExponent)

                returnData = sampleData
                Exit Select

            Case 67
                Dim sampleData As List(Of Byte())
                sampleData = generateVoutModeValidData(deviceIndex, loopIndex, _voutExponent)

                returnData = sampleData
                Exit Select

            Case 68
                Dim sampleData As List(Of Byte())
                sampleData = generateVoutModeValidData(deviceIndex, loopIndex, _voutExponent)

                returnData = sampleData
                Exit Select

            Case 69
                returnData.Add({CByte(&H0)})
                returnData.Add({CByte(&H80)})
                Exit Select

            Case 70
                Dim sampleData As List(Of Byte())
                sampleData = generateUnsignedQpointValidData(9, -1)

                returnData = sampleData
                Exit Select

            Case 71
                For byteValue = 192 To 199
                    Dim newData(command.NumberOfBytes - 1) As Byte
                    newData(0) = CByte(byteValue)
                    returnData.Add(newData)
                Next

                For byteValue = 240 To 255
                    Dim newData(command.NumberOfBytes - 1) As Byte
                    newData(0) = CByte(byteValue)
                    returnData.Add(newData)
                Next

            Case 74

                Dim sampleData As List(Of Byte())
                sampleData = generateUnsignedQpointValidData(9, -1)

                returnData = sampleData
                Exit Select

            Case 79
                Dim sampleData As List(Of Byte())
                sampleData = generateUnsignedQpointValidData(8, 0)

                returnData = sampleData
                Exit Select

            Case 80
                returnData.Add({CByte(&H0)})
                returnData.Add({CByte(&H80)})
                returnData.Add({CByte(&HC0)})
                Exit Select

            Case 81
                Dim sampleData As List(Of Byte())
                sampleData = generateUnsignedQpointValidData(8, 0)

                returnData = sampleData
                Exit Select

            Case 85

                Dim sampleData As List(Of Byte())
                sampleData = generateUnsignedQpointValidData(6, 4)

                returnData = sampleData
                Exit Select

            Case 86
                returnData.Add({CByte(&H0)})
                returnData.Add({CByte(&H80)})
                Exit Select

            Case 88

                Dim sampleData As List(Of Byte())
                sampleData = generateUnsignedQpointValidData(6, 4)

                returnData = sampleData
                Exit Select

            Case 93

                Dim sampleData As List(Of Byte())
                sampleData = generateUnsignedQpointValidData(7, 1)

                returnData = sampleData
                Exit Select

            Case 94
                Dim sampleData As List(Of Byte())
                sampleData = generateVoutModeValidData(deviceIndex, loopIndex, _voutExponent)

                returnData = sampleData
                Exit Select

            Case 95
                Dim sampleData As List(Of Byte())
                sampleData = generateVoutModeValidData(deviceIndex, loopIndex, _voutExponent)

                returnData = sampleData
                Exit Select

            Case 96

                Dim sampleData As List(Of Byte())
                sampleData = generateUnsignedQpointValidData(6, 1)

                returnData = sampleData
                Exit Select

            Case 97

                Dim sampleData As List(Of Byte())
                sampleData = generateUnsignedQpointValidData(5, 2)

                returnData = sampleData
                Exit Select

            Case 98

                Dim sampleData As List(Of Byte())
                sampleData = generateUnsignedQpointValidData(5, 2)

                returnData = sampleData
                Exit Select

            Case 99
                returnData.Add({CByte(&H0)})
                returnData.Add({CByte(&H80)})
                Exit Select

            Case 100

                Dim sampleData As List(Of Byte())
                sampleData = generateUnsignedQpointValidData(6, 1)

                returnData = sampleData
                Exit Select

            Case 101

                Dim sampleData As List(Of Byte())
                sampleData = generateUnsignedQpointValidData(5, 2)

                returnData = sampleData
                Exit Select

            Case 120
                For byteValue = 0 To 255
                    Dim newData(command.NumberOfBytes - 1) As Byte
                    newData(0) = CByte(byteValue)
                    returnData.Add(newData)
                Next
                Exit Select

            Case 121
                For thisPage = 0 To 255
                    For byteValue = 0 To 255
                        Dim newData(command.NumberOfBytes - 1) As Byte
                        newData(0) = CByte(byteValue)
                        newData(1) = CByte(thisPage)
                        returnData.Add(newData)
                    Next
                Next
                Exit Select

            Case 122
                For byteValue = 0 To 255
                    Dim newData(command.NumberOfBytes - 1) As Byte
                    newData(0) = CByte(byteValue)
                    returnData.Add(newData)
                Next
                Exit Select

            Case 123
                For byteValue = 0 To 255
                    Dim newData(command.NumberOfBytes - 1) As Byte
                    newData(0) = CByte(byteValue)
                    returnData.Add(newData)
                Next
                Exit Select

            Case 124
                For byteValue = 0 To 255
                    Dim newData(command.NumberOfBytes - 1) As Byte
                    newData(0) = CByte(byteValue)
                    returnData.Add(newData)
                Next
                Exit Select

            Case 125
                For byteValue = 0 To 255
                    Dim newData(command.NumberOfBytes - 1) As Byte
                    newData(0) = CByte(byteValue)
                    returnData.Add(newData)
                Next
                Exit Select

            Case 126
                For byteValue = 0 To 255
                    Dim newData(command.NumberOfBytes - 1) As Byte
                    newData(0) = CByte(byteValue)
                    returnData.Add(newData)
                Next
                Exit Select

            Case 128

                For byteValue = 0 To 255
                    Dim newData(command.NumberOfBytes - 1) As Byte
                    newData(0) = CByte(byteValue)
                    returnData.Add(newData)
                Next
                Exit Select

            Case 134

                Exit Select

            Case 135

                Exit Select

            Case 136

                Exit Select

            Case 137

                Exit Select

            Case 139

                Exit Select

            Case 140

                Exit Select

            Case 141

                Exit Select

            Case 148

                Exit Select

            Case 150

                Exit Select

            Case 151

                Exit Select

            Case 152

                Exit Select

            Case 153
                ' Three-byte candidates, with the outer counter in element 2. That is 256^3 =
                ' 16,777,216 arrays, so NumberOfBytes must be at least 3, and building the list
                ' takes a long time and much memory.
                For thisPage = 0 To 255
                    For byteValue = 0 To 255
                        For thisExtra = 0 To 255
                            Dim newData(command.NumberOfBytes - 1) As Byte
                            newData(0) = CByte(thisExtra)
                            newData(1) = CByte(byteValue)
                            newData(2) = CByte(thisPage)
                            returnData.Add(newData)
                        Next
                    Next
                Next
                Exit Select

            Case 154
                For byte1 As Integer = 0 To 255
                    For byte2 As Integer = 0 To 255
                        For byte3 As Integer = 0 To 255
                            For byte4 As Integer = 0 To 255
                                Dim newData(command.NumberOfBytes - 1) As Byte
                                newData(0) = CByte(byte4)
                                newData(1) = CByte(byte3)
                                newData(2) = CByte(byte2)
                                newData(3) = CByte(byte1)
                                returnData.Add(newData)
                            Next
                        Next
                    Next
                Next

                Exit Select
            Case 155

                For byte1 As Integer = 0 To 255
                    For byte2 As Integer = 0 To 255
                        For byte3 As Integer = 0 To 255
                            For byte4 As Integer = 0 To 255
                                Dim newData(command.NumberOfBytes - 1) As Byte
                                newData(0) = CByte(byte4)
                                newData(1) = CByte(byte3)
                                newData(2) = CByte(byte2)
                                newData(3) = CByte(byte1)
                                returnData.Add(newData)
                            Next
                        Next
                    Next
                Next

                Exit Select
            Case 157

                For byte1 As Integer = 0 To 255
                    For byte2 As Integer = 0 To 255
                        Dim newData(command.NumberOfBytes - 1) As Byte
                        newData(0) = CByte(byte2)
                        newData(1) = CByte(byte1)
                        returnData.Add(newData)
                    Next
                Next
                Exit Select

            Case 173
                Exit Select

            Case 174
                Exit Select

            Case 176
                For byte1 As Integer = 0 To 255
                    For byte2 As Integer = 0 To 255
                        Dim newData(command.NumberOfBytes - 1) As Byte
                        newData(0) = CByte(byte2)
                        newData(1) = CByte(byte1)
                        returnData.Add(newData)
                    Next
                Next
                Exit Select
            Case 177
                For byte1 As Integer = 0 To 255
                    For byte2 As Integer = 0 To 255
                        Dim newData(command.NumberOfBytes - 1) As Byte
                        newData(0) = CByte(byte2)
                        newData(1) = CByte(byte1)
                        returnData.Add(newData)
                    Next
                Next
                Exit Select

            Case 208

                Exit Select

            Case 214
                For byte1 As Integer = 0 To 127
                    ' Unlike valid case 214, only reservedAddresses are filtered out. The device's
                    ' own i2cAddress and loop 0's PMBusAddress stay in the list.
                    If Not reservedAddresses.Contains(CByte(byte1)) Then
                        Dim newData(command.NumberOfBytes - 1) As Byte
                        newData(0) = CByte(byte1)
                        returnData.Add(newData)
                    End If
                Next
                Exit Select

            Case 219
                ' Manufacturer specific command codes
                Exit Select

            Case 220
                ' Manufacturer specific command codes
                Exit Select

            Case 221
                ' Manufacturer specific command codes
                Exit Select

            Case 209
                ' WARNING: Manufacturer Specific Command Code
                Select Case _deviceMode
                    Case "HP"
                        ' The customer related data should be flagged in the pmbuscommands.csv file
                        Dim sampleData As List(Of Byte())
                        sampleData = generateUnsignedQpointValidData(4, 0)

                        returnData = sampleData
                    Case Else
                        ' Data Format for other customers (unknown)
                End Select

                Exit Select

            Case 210
                ' WARNING: Manufacturer Specific Command Code
                Select Case _deviceMode
                    Case "TORRITIX"
                        ' The customer related data should be flagged in the pmbuscommands.csv file
                        Dim sampleData As List(Of Byte())
                        sampleData = generateUnsignedQpointValidData(8, 0)
                        returnData = sampleData
                    Case Else
                        ' Data Format for other customers (unknown)
                End Select

                Exit Select

            Case 212
                ' *** Manufacturer Specific Command Code ***
                ' 9 is a GO BIT SO AN ACTION IS NEEDED
                '     VALUE         DECIMAL
                ' 0000000000       0
                ' ...              ...
                ' 0000000001       1
                Exit Select

            Case 213
                ' WARNING: Manufacturer Specific Command Code
                Select Case _deviceMode
                    Case "HP"
                        ' The customer related data should be flagged in the pmbuscommands.csv file
                        Dim sampleData As List(Of Byte())
                        sampleData = generateSignedQpointValidData(8, 0)
                        returnData = sampleData
                    Case "TORRITIX"
                        Dim sampleData As List(Of Byte())
                        sampleData = generateSignedQpointValidData(8, 0)
                        returnData = sampleData
                    Case Else
                        ' Data Format for other customers (unknown)
                End Select

                Exit Select

            Case 216

                Select Case _deviceMode
                    Case "TORRITIX"  ' unknown: assumed data format for this mode
                        ' six bits are X, 7th bit is LOOP_OFF, 8th bit is LOOP_ON
                        For byteValue = 0 To 4
                            Dim newData(command.NumberOfBytes - 1) As Byte
                            newData(0) = CByte(byteValue)
                            returnData.Add(newData)
                        Next
                    Case Else
                        ' Data Format for other customers (unknown)
                End Select

                Exit Select

            Case 225
                ' *** Manufacturer Specific Command Code ***
                ' 0000000000                                       0
                ' ...                                                   ...
                ' 0000999999                                     999
                Exit Select

            Case 226
                ' *** Manufacturer Specific Command Code ***
                ' The best way to define this command is to look into the register definition
                Exit Select

            Case 227
                ' WARNING: Manufacturer Specific Command Code
                Select Case _deviceMode
                    Case "HP"
                        ' Qualification for this mode
                        ' six bits are X, 7th bit is LOOP_OFF, 8th bit is LOOP_ON
                        For byteValue = 0 To 4
                            Dim newData(command.NumberOfBytes - 1) As Byte
                            newData(0) = CByte(byteValue)
                            returnData.Add(newData)
                        Next
                    Case Else
                        ' Data Format for other customers (unknown)
                End Select

                Exit Select

            Case 229
                ' WARNING: Manufacturer Specific Command Code
                Select Case _deviceMode
                    Case "HP"
                        ' The customer related data should be flagged in the pmbuscommands.csv file
                        Dim sampleData As List(Of Byte())
                        sampleData = generateUnsignedQpointValidData(3, 0)
                        returnData = sampleData
                    Case Else
                        ' Data Format for other customers (unknown)
                End Select

                Exit Select

            Case 230
                ' WARNING: Manufacturer Specific Command Code
                Select Case _deviceMode
                    Case "HP"
                        ' The customer related data should be flagged in the pmbuscommands.csv file
                        Dim sampleData As List(Of Byte())
                        sampleData = generateUnsignedQpointValidData(3, 0)
                        returnData = sampleData
                    Case Else
                        ' Data Format for other customers (unknown)
                End Select

                Exit Select

            Case 240
                ' WARNING: Manufacturer Specific Command Code
                Select Case _deviceMode
                    Case "HP"
                        ' WARNING: The customer related data should be flagged in the pmbuscommands.csv file
                        Dim sampleData As List(Of Byte())
                        sampleData = generateUnsignedQpointValidData(8, -1)
                        returnData = sampleData
                    Case Else
                        ' Data Format for other customers (unknown)
                End Select
                Exit Select
            Case 243
                For pageCount = 0 To 3
                    Dim msbNibble As String = Int2Bin(pageCount, 2)
                    For phaseCount = 0 To 8
                        Dim phaseNumberStr As String = Int2Bin(phaseCount, 3)

                        For phaseType = 0 To Device(deviceIndex).LoopNumber(loopIndex).NumberOfPhases - 1
                            Dim lsbBin As String = Int2Bin(phaseType, 3)
                            Dim finalStr = msbNibble & phaseNumberStr & lsbBin
                            Dim newData(command.NumberOfBytes - 1) As Byte
                            newData(0) = CType(Bin2Int(finalStr, True), Byte)
                            returnData.Add(newData)
                        Next
                    Next
                Next
                Exit Select

            Case 246
                ' *** Manufacturer Specific Command Code ***
                Exit Select

            Case 247
                Exit Select

            Case 248
                ' WARNING: Manufacturer Specific Command Code, for Device DP set mode
                Exit Select

            Case 249
                ' WARNING: Manufacturer Specific Command Code
                Select Case _deviceMode
                    Case "TORRITIX"
                        ' The customer related data should be flagged in the pmbuscommands.csv file
                        Dim sampleData As List(Of Byte())
                        sampleData = generateSignedQpointValidData(8, 0)
                        returnData = sampleData
                    Case Else
                        ' Data Format for other customers (unknown)
                End Select

                Exit Select

            Case 250
                ' WARNING: Manufacturer Specific Command Code
                Select Case _deviceMode
                    Case 250
                        Dim sampleData As List(Of Byte())
                        sampleData = generateSignedQpointValidData(8, -1)
                        returnData = sampleData
                    Case Else
                        ' Data Format for other customers (unknown)
                End Select

                Exit Select

            Case 251
                ' *** Manufacturer Specific Command Code ***
                Exit Select

            Case 252
                ' *** Manufacturer Specific Command Code ***
                Exit Select

        End Select

        Return returnData

    End Function

    Private Function GenerateValidPMBusDataBaxter(ByVal loopIndex As Integer, ByVal commandCode As Byte) As Byte()

    End Function

    Private Function GenerateValidPMBusDataComanche(ByVal loopIndex As Integer, ByVal commandCode As Byte) As Byte()

    End Function

    Private Function GenerateValidPMBusDataKatahdin(ByVal loopIndex As Integer, ByVal commandCode As Byte) As Byte()

    End Function

    Private Function GenerateValidPMBusDataMeldara(ByVal loopIndex As Integer, ByVal commandCode As Byte) As Byte()

    End Function

    Private Function GenerateValidPMBusDataMeldaraB(ByVal loopIndex As Integer, ByVal commandCode As Byte) As Byte()

    End Function

    Private Function GenerateValidPMBusDataManhattan(ByVal loopIndex As Integer, ByVal commandCode As Byte) As Byte()

    End Function

    ''' <summary>
    ''' Returns one fixed payload, not a list: a zero-filled array of command.NumberOfBytes bytes,
    ''' with a preset value written low byte first for the codes that define one. Codes with only
    ''' Exit Select, and codes not listed, return all zeros. Any case that writes element 1 needs
    ''' NumberOfBytes of at least 2.
    ''' </summary>
    Private Function GenerateValidPMBusDataManhattanSVID(ByVal deviceIndex As Integer, ByVal loopIndex As Integer, ByVal command As stPMBusCommand) As Byte()

        Dim returnData(command.NumberOfBytes - 1) As Byte

        Select Case command.Code

            Case 0

                ' The page payload is the loop index itself. CByte throws if loopIndex is outside
                ' 0-255.
                returnData(0) = CByte(loopIndex)
                Exit Select

            Case 1

                returnData(0) = 0
                'the default value
                Exit Select

            Case 2

                ' Cases without Exit Select still end at the next Case label, because a Visual
                ' Basic Select Case does not fall through. Code 2 therefore never reaches code 3.
                returnData(0) = 26

            Case 3


                Exit Select

            Case 16
                returnData(0) = 128


            Case 18


                Exit Select

            Case 21

                Exit Select

            Case 22

                Exit Select

            Case 25

                Exit Select


            Case 27
                ' In two-byte presets, element 0 is the low byte: {126, 165} is the word 165 x 256
                ' + 126 = 42366.
                returnData(0) = 126
                returnData(1) = 165

            Case 32

                returnData(0) = 24

            Case 33
                returnData(0) = 0
                returnData(1) = 1

            Case 34
                returnData(0) = 51
                returnData(1) = 0

            Case 36
                returnData(0) = 0
                returnData(1) = 2

            Case 37
                returnData(0) = 128
                returnData(1) = 1

            Case 38
                returnData(0) = 128
                returnData(1) = 0

            Case 39
                returnData(0) = 80
                returnData(1) = 232

            Case 40

                Exit Select

            Case 51
                returnData(0) = 32
                returnData(1) = 3

            Case 53

                returnData(0) = 19
                returnData(1) = 248

            Case 54

                returnData(0) = 18
                returnData(1) = 248

            Case 56

                Exit Select

            Case 57

                returnData(0) = 1
                returnData(1) = 248

            Case 64

                returnData(0) = 32
                returnData(1) = 1

            Case 65

                returnData(0) = 128

            Case 66

                returnData(0) = 16
                returnData(1) = 1

            Case 67

                returnData(0) = 240
                returnData(1) = 0

            Case 68

                returnData(0) = 224
                returnData(1) = 0

            Case 69

                returnData(0) = 128

            Case 70

                returnData(0) = 60
                returnData(1) = 248

            Case 71

                returnData(0) = 184

            Case 74

                returnData(0) = 16
                returnData(1) = 8

            Case 79

                returnData(0) = 123
                returnData(1) = 0

            Case 80

                returnData(0) = 192

            Case 81

                returnData(0) = 117
                returnData(1) = 0

            Case 85

                returnData(0) = 60
                returnData(1) = 240

            Case 86

                returnData(0) = 128

            Case 88

                returnData(0) = 112
                returnData(1) = 224

            Case 93

                Exit Select

            Case 94

                returnData(0) = 224
                returnData(1) = 0

            Case 95

                returnData(0) = 154
                returnData(1) = 0

            Case 96

                returnData(0) = 3
                returnData(1) = 248

            Case 97

                returnData(0) = 9
                returnData(1) = 240

            Case 98
                returnData(0) = 15
                returnData(1) = 240

            Case 99

                returnData(0) = 128

            Case 100

                returnData(0) = 5
                returnData(1) = 248

            Case 101

                returnData(0) = 11
                returnData(1) = 240

            Case 120

                returnData(0) = 64

            Case 121

                returnData(0) = 0
                returnData(1) = 1

            Case 122

                returnData(0) = 212

            Case 123

                returnData(0) = 136

            Case 124

                returnData(0) = 162

            Case 125

                returnData(0) = 64

            Case 126

                returnData(0) = 98

            Case 128

                returnData(0) = 143

            Case 134

                Exit Select

            Case 135

                Exit Select

            Case 136

                Exit Select

            Case 137

                Exit Select

            Case 139

                Exit Select

            Case 140

                Exit Select

            Case 141

                Exit Select

            Case 148

                Exit Select

            Case 150

                Exit Select

            Case 151

                Exit Select

            Case 152

                Exit Select

            Case 153

                returnData(0) = 18
                returnData(1) = 52
                ' ReDim Preserve shrinks the array to NumberOfBytes - 1 elements, dropping the
                ' last byte and keeping the rest. With NumberOfBytes 3 both preset bytes survive,
                ' but with 2 only element 0 does. Cases 154 and 155 shrink the same way.
                ReDim Preserve returnData(command.NumberOfBytes - 2)


                Exit Select

            Case 154

                returnData(0) = 39
                returnData(1) = 0
                ReDim Preserve returnData(command.NumberOfBytes - 2)
                Exit Select

            Case 155

                returnData(0) = 39
                returnData(1) = 0
                ReDim Preserve returnData(command.NumberOfBytes - 2)
                Exit Select

            Case 173

                Exit Select

            Case 174

                Exit Select

            Case 176

                Exit Select


            Case 177
                Exit Select

            Case 214

                returnData(0) = 32

            Case 217

                returnData(0) = 0

            Case 216

                returnData(0) = 15
                returnData(1) = 0
        End Select

        ' The array is returned exactly as built, so codes missing from the Select return
        ' NumberOfBytes zero bytes.
        Return returnData

    End Function

    ''' <summary>
    ''' Same shape as the ManhattanSVID preset generator, with its own values. It adds a preset for
    ''' code 41 and uses different presets for codes 57, 74, 88, 96-101 and 216. It also returns
    ''' codes 153-155 at full length, without the ReDim shrink.
    ''' </summary>
    Private Function GenerateValidPMBusDataManhattanSVIDR1(ByVal deviceIndex As Integer, ByVal loopIndex As Integer, ByVal command As stPMBusCommand) As Byte()

        Dim returnData(command.NumberOfBytes - 1) As Byte

        Select Case command.Code

            Case 0

                returnData(0) = CByte(loopIndex)
                Exit Select

            Case 1

                returnData(0) = 0
                'the default value
                Exit Select

            Case 2

                returnData(0) = 26

            Case 3


                Exit Select

            Case 16
                returnData(0) = 128


            Case 18


                Exit Select

            Case 21

                Exit Select

            Case 22

                Exit Select

            Case 25

                Exit Select


            Case 27
                returnData(0) = 126
                returnData(1) = 165

            Case 32

                returnData(0) = 24

            Case 33
                returnData(0) = 0
                returnData(1) = 1

            Case 34
                returnData(0) = 51
                returnData(1) = 0

            Case 36
                returnData(0) = 0
                returnData(1) = 2

            Case 37
                returnData(0) = 128
                returnData(1) = 1

            Case 38
                returnData(0) = 128
                returnData(1) = 0

            Case 39
                returnData(0) = 80
                returnData(1) = 232


            Case 41
                ' Code 41 has a preset only in this variant. The ManhattanSVID generator has no
                ' case for it and returns zeros.
                returnData(0) = 4
                returnData(1) = 232

            Case 40

                Exit Select

            Case 51
                returnData(0) = 32
                returnData(1) = 3

            Case 53

                returnData(0) = 19
                returnData(1) = 248

            Case 54

                returnData(0) = 18
                returnData(1) = 248

            Case 56

                Exit Select

            Case 57

                returnData(0) = 1
                returnData(1) = 240

            Case 64

                returnData(0) = 32
                returnData(1) = 1

            Case 65

                returnData(0) = 128

            Case 66

                returnData(0) = 16
                returnData(1) = 1

            Case 67

                returnData(0) = 240
                returnData(1) = 0

            Case 68

                returnData(0) = 224
                returnData(1) = 0

            Case 69

                returnData(0) = 128

            Case 70

                returnData(0) = 60
                returnData(1) = 248

            Case 71

                returnData(0) = 184

            Case 74

                returnData(0) = 16
                returnData(1) = 248

            Case 79

                returnData(0) = 123
                returnData(1) = 0


            Case 80

                returnData(0) = 192

            Case 81

                returnData(0) = 117
                returnData(1) = 0

            Case 85

                returnData(0) = 60
                returnData(1) = 240

            Case 86

                returnData(0) = 128

            Case 88

                returnData(0) = 16
                returnData(1) = 248

            Case 93

                Exit Select

            Case 94

                returnData(0) = 224
                returnData(1) = 0

            Case 95

                returnData(0) = 154
                returnData(1) = 0

            Case 96

                returnData(0) = 4
                returnData(1) = 0

            Case 97

                returnData(0) = 2
                returnData(1) = 0

            Case 98
                returnData(0) = 6
                returnData(1) = 0

            Case 99

                returnData(0) = 128

            Case 100

                returnData(0) = 2
                returnData(1) = 0

            Case 101

                returnData(0) = 3
                returnData(1) = 0

            Case 120

                returnData(0) = 64

            Case 121

                returnData(0) = 0
                returnData(1) = 1

            Case 122

                returnData(0) = 212

            Case 123

                returnData(0) = 136

            Case 124

                returnData(0) = 162

            Case 125

                returnData(0) = 64

            Case 126

                returnData(0) = 98

            Case 128

                returnData(0) = 143

            Case 134

                Exit Select

            Case 135

                Exit Select

            Case 136

                Exit Select

            Case 137

                Exit Select

            Case 139

                Exit Select

            Case 140

                Exit Select

            Case 141

                Exit Select

            Case 148

                Exit Select

            Case 150

                Exit Select

            Case 151

                Exit Select

            Case 152

                Exit Select

            Case 153

                ' There is no ReDim here, so the payloads for 153-155 keep all NumberOfBytes
                ' elements, with the trailing bytes zero.
                returnData(0) = 18
                returnData(1) = 52

                Exit Select

            Case 154

                returnData(0) = 39
                returnData(1) = 0

                Exit Select

            Case 155

                returnData(0) = 39
                returnData(1) = 0

                Exit Select

            Case 173

                Exit Select

            Case 174

                Exit Select

            Case 176

                Exit Select


            Case 177
                Exit Select

            Case 214

                returnData(0) = 32

            Case 217

                returnData(0) = 0

            Case 216

                returnData(0) = 5
                returnData(1) = 0
        End Select

        Return returnData

    End Function

    Private Function GenerateValidPMBusDataRocky(ByVal loopIndex As Integer, ByVal commandCode As Byte) As Byte()

    End Function

    ''' <summary>
    ''' Public candidate-list builder for Rocky and RockyR2 parts. Many cases depend on loopIndex:
    ''' loops 0-3 get one value set and loop 4 another, and loop 0 is further split on whether the
    ''' internal driver is on. Some cases also depend on the loop's SwitcherType. Loop indices
    ''' outside 0-4 match no inner Case and get an empty list for those codes.
    ''' </summary>
    Public Function GenerateValidPMBusDataRockyR2(ByVal deviceIndex As Integer, ByVal loopIndex As Integer, ByVal command As stPMBusCommand) As List(Of Byte())

        Dim returnData As New List(Of Byte())
        Dim phaseCount, loopCount, pageCount, commandCount As Integer

        determineVoutExponent(deviceIndex, loopIndex)

        ' Refreshes Device(deviceIndex).InternalDriver from the SW_A_USE_INTERNAL_DRIVER register
        ' on every call; any non-zero value means True. Cases 57, 70 and 74 read it for loop 0, so
        ' it must be set before the Select.
        Device(deviceIndex).InternalDriver = Not (GetWordRegisterValue(deviceIndex, RockyR2RegisterList.RockyR2.SW_A_USE_INTERNAL_DRIVER) = 0)

        Select Case command.Code

            Case 0
                ' The same page list as the Acadia generator: 255, then one entry per loop index.
                returnData.Add({255})

                For loopCount = 0 To Device(deviceIndex).NumberOfLoops - 1
                    Dim newData(command.NumberOfBytes - 1) As Byte
                    newData(0) = CByte(loopCount)
                    returnData.Add(newData)
                Next
                Exit Select

            Case 1
                ' Loops 0-3 get the same 160 values as the Acadia generator. Loop 4 gets 0-63 and
                ' 128-143, 80 values in all.
                Select Case loopIndex
                    Case 0, 1, 2, 3
                        For thisByte = 0 To 143
                            Dim newData(command.NumberOfBytes - 1) As Byte
                            newData(0) = CByte(thisByte)
                            returnData.Add(newData)
                        Next

                        For thisByte = 148 To 155
                            Dim newData(command.NumberOfBytes - 1) As Byte
                            newData(0) = CByte(thisByte)
                            returnData.Add(newData)
                        Next

                        For thisByte = 164 To 171
                            Dim newData(command.NumberOfBytes - 1) As Byte
                            newData(0) = CByte(thisByte)
                            returnData.Add(newData)
                        Next

                    Case 4
                        For thisByte = 0 To 63
                            Dim newData(command.NumberOfBytes - 1) As Byte
                            newData(0) = CByte(thisByte)
                            returnData.Add(newData)
                        Next
                        For thisByte = 128 To 143
                            Dim newData(command.NumberOfBytes - 1) As Byte
                            newData(0) = CByte(thisByte)
                            returnData.Add(newData)
                        Next
                End Select
                Exit Select

            Case 2
                Select Case loopIndex
                    Case 0, 1, 2, 3
                        For thisByte = 0 To 31
                            ' Int2Bin with width 5 writes the bits most significant first, so
                            ' character 3 is bit 1. Thus 6 ("00110") is kept and 5 ("00101") is
                            ' not, which leaves the 16 values from 0 to 31 with bit 1 set.
                            Dim thisByteAsBin As String = Int2Bin(thisByte, 5)
                            If thisByteAsBin.Substring(3, 1) = "1" Then
                                Dim newData(command.NumberOfBytes - 1) As Byte
                                newData(0) = CByte(thisByte)
                                returnData.Add(newData)
                            End If
                        Next
                    Case 4
                        ' changed following to stay aligned with T104 16
                        returnData.Add({"&H17"})
                        returnData.Add({"&H1B"})
                        returnData.Add({"&H1F"})

                End Select

                Exit Select

            Case 3
                'Not required in R2
                Exit Select

            Case 5
                Exit Select

            Case 6
                Exit Select

            Case 16
                returnData.Add({CByte(&H80)})
                returnData.Add({CByte(&H40)})
                returnData.Add({CByte(&H20)})
                returnData.Add({CByte(&H0)})
                Exit Select

            Case 18
                'Manufacturer specific data
                Exit Select

            Case 21
                Exit Select

            Case 22
                Exit Select

            Case 25
                Exit Select

            Case 27
                ' The same pairing as Acadia case 27, but with five leading bytes and no 128, so 5
                ' x 256 = 1280 candidates.
                Dim loopBytes As Byte() = {122, 123, 124, 125, 126}

                For Each thisLoop As Byte In loopBytes
                    For thisByte = 0 To 255
                        Dim newData(command.NumberOfBytes - 1) As Byte
                        newData(0) = thisLoop
                        newData(1) = CByte(thisByte)
                        returnData.Add(newData)
                    Next
                Next

                Exit Select

            Case 32
                Dim masks As Byte() = {20, 23, 24}
                For Each thisVal As Byte In masks
                    Dim newData(command.NumberOfBytes - 1) As Byte
                    newData(0) = thisVal
                    returnData.Add(newData)
                Next

                Exit Select

            Case 33
                returnData = generateVoutModeValidData(deviceIndex, loopIndex, _voutExponent)

                Exit Select
            Case 34
                Dim voutCmd As stPMBusCommand = CommandCode2Structure(SelectedDeviceIndex, 0, 139, "STANDARD")
                Dim vOutMaxOVByteVal() As Byte = pmbRead(deviceIndex, loopIndex, voutCmd.Code, voutCmd.NumberOfBytes)
                Dim voutMaxOVRaw As Single = LinearDataFormat2Vout(vOutMaxOVByteVal, _voutExponent, False)
                updateVoutMax(deviceIndex, loopIndex)
                'for check the data format:
                ' it should only generate data below VOUT_COMMAND+VOUT_MAX if any (above VOUT_MIN by the resolution of VOUT)
                For thisPage As Integer = 0 To 255
                    For thisByte As Integer = 0 To 255
                        Dim thisValue(command.NumberOfBytes - 1) As Byte
                        thisValue(0) = CByte(thisByte)
                        thisValue(1) = CByte(thisPage)
                        Dim thisVout As Single = LinearDataFormat2Vout(thisValue, _voutExponent, True)

                        If (voutMaxOVRaw + thisVout <= _voutMax) And (voutMaxOVRaw + thisVout >= _voutMin) Then
                            returnData.Add(thisValue)
                        End If
                    Next
                Next
                Exit Select

            Case 36
                For thisPage As Integer = 0 To 255
                    For thisByte As Integer = 0 To 255
                        Dim thisValue(command.NumberOfBytes - 1) As Byte
                        thisValue(0) = CByte(thisByte)
                        thisValue(1) = CByte(thisPage)
                        returnData.Add(thisValue)
                    Next
                Next

                Exit Select

            Case 37
                returnData = generateVoutModeValidData(deviceIndex, loopIndex, _voutExponent)

                Exit Select
            Case 38
                returnData = generateVoutModeValidData(deviceIndex, loopIndex, _voutExponent)

                Exit Select
            Case 39
                returnData = generateUnsignedQpointValidData(7, 3)
                Exit Select

            Case 40

                Exit Select

            Case 41
                ' Two fixed words that share the high byte 0xE8, each written low byte first.
                returnData.Add({CByte(&H8), CByte(&HE8)})
                returnData.Add({CByte(&H4), CByte(&HE8)})

                Exit Select

            Case 51
                Dim sampleData As List(Of Byte())
                sampleData = generateUnsignedQpointValidData(10, 0)
                sampleData.AddRange(generateUnsignedQpointValidData(11, -1))
                returnData = sampleData

                Exit Select

            Case 53
                ' Switcher loops build their words by hand, with a fixed exponent of -2 and
                ' mantissas from 0 to 64 inclusive. That gives 65 words from 0 to 16.0 in steps of
                ' 0.25. Other switcher types get 256 words with exponent -5, from 0 to 7.96875.
                If Device(deviceIndex).LoopNumber(loopIndex).SwitcherType = CONST_SWITCHERTYPE_SWITCHER Then
                    For thisValue = 0 To 64
                        Dim newData(command.NumberOfBytes - 1) As Byte
                        Dim exponentValue As Integer = -2
                        Dim exponentBin As String = Int2Bin(exponentValue, 5)
                        Dim mantissaBin As String = Int2Bin(thisValue, 11)
                        Dim finalStr As String = exponentBin & mantissaBin
                        Dim lowBin As String = finalStr.Substring(8)
                        Dim highBin As String = finalStr.Substring(0, 8)
                        ' Worked example: mantissa 5 gives "11110" & "00000000101". The high eight
                        ' characters, 11110000, become element 1 (0xF0), and the low eight,
                        ' 00000101, become element 0 (5), for a value of 5 x 0.25 = 1.25.
                        newData(0) = CByte(Bin2Int(lowBin, False))
                        newData(1) = CByte(Bin2Int(highBin, False))
                        returnData.Add(newData)
                    Next
                Else
                    Dim samples As List(Of Byte()) = generateUnsignedQpointValidData(3, 5)
                    returnData = samples
                End If
                Exit Select

            Case 54
                If Device(deviceIndex).LoopNumber(loopIndex).SwitcherType = CONST_SWITCHERTYPE_SWITCHER Then
                    For thisValue = 0 To 64
                        Dim newData(command.NumberOfBytes - 1) As Byte
                        Dim exponentValue As Integer = -2
                        Dim exponentBin As String = Int2Bin(exponentValue, 5)
                        Dim mantissaBin As String = Int2Bin(thisValue, 11)
                        Dim finalStr As String = exponentBin & mantissaBin
                        Dim lowBin As String = finalStr.Substring(8)
                        Dim highBin As String = finalStr.Substring(0, 8)
                        newData(0) = CByte(Bin2Int(lowBin, False))
                        newData(1) = CByte(Bin2Int(highBin, False))
                        returnData.Add(newData)
                    Next
                Else
                    Dim samples As List(Of Byte()) = generateUnsignedQpointValidData(3, 5)
                    returnData = samples
                End If
                Exit Select

            Case 56
                Exit Select

            Case 57
                ' Loop 0 depends on InternalDriver. When it is on, the loop gets 2048 words with
                ' exponent -6 (0 to 31.984375); when it is off, it gets 2048 words with exponent
                ' -3 (0 to 255.875). Loops 1-3 always get the first set.
                Select Case loopIndex
                    Case 0
                        If Device(deviceIndex).InternalDriver Then
                            Dim samples As List(Of Byte()) = generateUnsignedQpointValidData(5, 6)
                            returnData = samples
                        Else
                            Dim samples As List(Of Byte()) = generateUnsignedQpointValidData(8, 3)
                            returnData = samples
                        End If
                    Case 1, 2, 3
                        Dim samples As List(Of Byte()) = generateUnsignedQpointValidData(5, 6)
                        returnData = samples
                    Case 4
                        ' Loop 4 gets 2048 signed words with exponent -10: mantissas from -1024 to
                        ' 1023, giving values from -1 to 0.9990234375.
                        Dim samples As List(Of Byte()) = generateSignedQpointValidData(1, 10)
                        returnData = samples

                End Select
                Exit Select

            Case 64
                ' Loop 4 has an empty Case, so VOUT codes 64, 66, 67 and 68 give it no candidates.
                Select Case loopIndex
                    Case 0, 1, 2, 3
                        Dim sampleData As List(Of Byte())
                        sampleData = generateVoutModeValidData(deviceIndex, loopIndex, _voutExponent)

                        returnData = sampleData
                    Case 4

                End Select
                Exit Select

            Case 65
                returnData.Add({CByte(&H0)})
                returnData.Add({CByte(&H80)})
                Exit Select

            Case 66
                Select Case loopIndex
                    Case 0, 1, 2, 3
                        Dim sampleData As List(Of Byte())
                        sampleData = generateVoutModeValidData(deviceIndex, loopIndex, _voutExponent)

                        returnData = sampleData
                    Case 4

                End Select

                Exit Select

            Case 67
                Select Case loopIndex
                    Case 0, 1, 2, 3
                        Dim sampleData As List(Of Byte())
                        sampleData = generateVoutModeValidData(deviceIndex, loopIndex, _voutExponent)

                        returnData = sampleData
                    Case 4

                End Select
                Exit Select

            Case 68
                Select Case loopIndex
                    Case 0, 1, 2, 3
                        Dim sampleData As List(Of Byte())
                        sampleData = generateVoutModeValidData(deviceIndex, loopIndex, _voutExponent)

                        returnData = sampleData
                    Case 4

                End Select
                Exit Select

            Case 69
                returnData.Add({CByte(&H0)})
                returnData.Add({CByte(&H80)})
                Exit Select

            Case 70
                ' Loop 0 with the internal driver, and loops 1-3, get 512 words with exponent -5
                ' (0 to 15.96875). Loop 0 without the driver gets 1024 words with exponent -2 (0
                ' to 255.75), and loop 4 gets none. Case 74 repeats this split except for loop 4.
                Select Case loopIndex
                    Case 0
                        If Device(deviceIndex).InternalDriver Then
                            Dim samples As List(Of Byte()) = generateUnsignedQpointValidData(4, 5)
                            returnData = samples
                        Else
                            Dim samples As List(Of Byte()) = generateUnsignedQpointValidData(8, 2)
                            returnData = samples
                        End If
                    Case 1, 2, 3
                        Dim samples As List(Of Byte()) = generateUnsignedQpointValidData(4, 5)
                        returnData = samples
                    Case 4
                End Select

                Exit Select

            Case 71
                Select Case loopIndex
                    Case 0, 1, 2, 3
                        For thisByte = 192 To 199
                            Dim newData(command.NumberOfBytes - 1) As Byte
                            newData(0) = CByte(thisByte)
                            returnData.Add(newData)
                        Next

                        For thisByte = 240 To 255
                            Dim newData(command.NumberOfBytes - 1) As Byte
                            newData(0) = CByte(thisByte)
                            returnData.Add(newData)
                        Next
                    Case 4
                        ' For loop 4 only 0x00 and 0xC0 are offered, converted from hex strings at
                        ' run time.
                        returnData.Add({CByte("&H00")})
                        returnData.Add({CByte("&HC0")})
                End Select
                Exit Select

            Case 74
                Select Case loopIndex
                    Case 0
                        If Device(deviceIndex).InternalDriver Then
                            Dim samples As List(Of Byte()) = generateUnsignedQpointValidData(4, 5)
                            returnData = samples
                        Else
                            Dim samples As List(Of Byte()) = generateUnsignedQpointValidData(8, 2)
                            returnData = samples
                        End If
                    Case 1, 2, 3
                        Dim samples As List(Of Byte()) = generateUnsignedQpointValidData(4, 5)
                        returnData = samples
                    Case 4
                        ' Loop 4 gets 256 words with exponent -8 and no integer part: 0 to
                        ' 0.99609375 in steps of 1/256.
                        Dim samples As List(Of Byte()) = generateUnsignedQpointValidData(0, 8)
                        returnData = samples

                End Select

                Exit Select

            Case 79
                Dim sampleData As List(Of Byte())
                sampleData = generateUnsignedQpointValidData(8, 0)

                returnData = sampleData
                Exit Select

            Case 80
                returnData.Add({CByte(&H0)})
                returnData.Add({CByte(&H80)})
                returnData.Add({CByte(&HC0)})
                Exit Select

            Case 81
                Dim sampleData As List(Of Byte())
                sampleData = generateUnsignedQpointValidData(8, 0)

                returnData = sampleData
                Exit Select

            Case 85
                Select Case loopIndex
                    Case 0, 1, 2, 3

                        Dim sampleData As List(Of Byte())
                        sampleData = generateUnsignedQpointValidData(6, 4)

                        returnData = sampleData
                    Case 4
                        Dim sampleData As List(Of Byte())
                        ' Loop 4 gets 1024 words with exponent -7, from 0 to 7.9921875. Case 88
                        ' repeats this loop split.
                        sampleData = generateUnsignedQpointValidData(3, 7)

                        returnData = sampleData
                End Select

                Exit Select

            Case 86
                returnData.Add({CByte(&H0)})
                returnData.Add({CByte(&H80)})
                Exit Select

            Case 88
                Select Case loopIndex
                    Case 0, 1, 2, 3
                        Dim sampleData As List(Of Byte())
                        sampleData = generateUnsignedQpointValidData(6, 4)

                        returnData = sampleData
                    Case 4
                        Dim sampleData As List(Of Byte())
                        sampleData = generateUnsignedQpointValidData(3, 7)

                        returnData = sampleData
                End Select


                Exit Select

            Case 93

                Exit Select

            Case 94
                Dim sampleData As List(Of Byte())
                sampleData = generateVoutModeValidData(deviceIndex, loopIndex, _voutExponent)

                returnData = sampleData
                Exit Select

            Case 95
                Dim sampleData As List(Of Byte())
                sampleData = generateVoutModeValidData(deviceIndex, loopIndex, _voutExponent)

                returnData = sampleData
                Exit Select

            Case 96

                Dim sampleData As List(Of Byte())
                sampleData = generateUnsignedQpointValidData(6, 1)

                returnData = sampleData
                Exit Select

            Case 97

                Dim sampleData As List(Of Byte())
                sampleData = generateUnsignedQpointValidData(5, 2)

                returnData = sampleData
                Exit Select

            Case 98

                Dim sampleData As List(Of Byte())
                sampleData = generateUnsignedQpointValidData(5, 2)

                returnData = sampleData
                Exit Select

            Case 99
                returnData.Add({CByte(&H0)})
                returnData.Add({CByte(&H80)})
                Exit Select

            Case 100

                Dim sampleData As List(Of Byte())
                sampleData = generateUnsignedQpointValidData(6, 1)

                returnData = sampleData
                Exit Select

            Case 101

                Dim sampleData As List(Of Byte())
                sampleData = generateUnsignedQpointValidData(5, 2)

                returnData = sampleData
                Exit Select

            Case 120
                For thisByte = 0 To 255
                    Dim newData(command.NumberOfBytes - 1) As Byte
                    newData(0) = CByte(thisByte)
                    returnData.Add(newData)
                Next
                Exit Select

            Case 121
                For thisPage = 0 To 255
                    For thisByte = 0 To 255
                        Dim newData(command.NumberOfBytes - 1) As Byte
                        newData(0) = CByte(thisByte)
                        newData(1) = CByte(thisPage)
                        returnData.Add(newData)
                    Next
                Next
                Exit Select

            Case 122
                For thisByte = 0 To 255
                    Dim newData(command.NumberOfBytes - 1) As Byte
                    newData(0) = CByte(thisByte)
                    returnData.Add(newData)
                Next
                Exit Select

            Case 123
                For thisByte = 0 To 255
                    Dim newData(command.NumberOfBytes - 1) As Byte
                    newData(0) = CByte(thisByte)
                    returnData.Add(newData)
                Next
                Exit Select

            Case 124
                For thisByte = 0 To 255
                    Dim newData(command.NumberOfBytes - 1) As Byte
                    newData(0) = CByte(thisByte)
                    returnData.Add(newData)
                Next
                Exit Select

            Case 125
                For thisByte = 0 To 255
                    Dim newData(command.NumberOfBytes - 1) As Byte
                    newData(0) = CByte(thisByte)
                    returnData.Add(newData)
                Next
                Exit Select

            Case 126
                For thisByte = 0 To 255
                    Dim newData(command.NumberOfBytes - 1) As Byte
                    newData(0) = CByte(thisByte)
                    returnData.Add(newData)
                Next
                Exit Select

            ' Unlike the Acadia generator, code 128 yields no candidates here.
            Case 128

                Exit Select

            Case 134

                Exit Select

            Case 135

                Exit Select

            Case 136

                Exit Select

            Case 137

                Exit Select

            Case 139

                Exit Select

            Case 140

                Exit Select

            Case 141

                Exit Select

            Case 148

                Exit Select

            Case 150

                Exit Select

            Case 151

                Exit Select

            Case 152

                Exit Select

            Case 153
                ' Three-byte candidates, as in the Acadia invalid generator's case 153. That is
                ' 16,777,216 arrays, and NumberOfBytes must be at least 3.
                For thisPage = 0 To 255
                    For thisByte = 0 To 255
                        For thisExtra = 0 To 255
                            Dim newData(command.NumberOfBytes - 1) As Byte
                            newData(0) = CByte(thisExtra)
                            newData(1) = CByte(thisByte)
                            newData(2) = CByte(thisPage)
                            returnData.Add(newData)
                        Next
                    Next
                Next
                Exit Select


            Case 154

                Dim xrand(3) As Byte
                ' A single random four-byte candidate. The array always has four bytes, whatever
                ' command.NumberOfBytes says. Random.Next excludes its upper bound, so each byte
                ' is between 0 and 254.
                Dim rand As Random = New Random
                xrand(0) = CByte(rand.Next(0, 255))
                xrand(1) = CByte(rand.Next(0, 255))
                xrand(2) = CByte(rand.Next(0, 255))
                xrand(3) = CByte(rand.Next(0, 255))

                returnData.Add(xrand)
                Exit Select

            Case 155
                Dim xrand(3) As Byte
                Dim rand As Random = New Random
                xrand(0) = CByte(rand.Next(0, 255))
                xrand(1) = CByte(rand.Next(0, 255))
                xrand(2) = CByte(rand.Next(0, 255))
                xrand(3) = CByte(rand.Next(0, 255))

                returnData.Add(xrand)
                Exit Select

            Case 157

                Exit Select

            Case 173
                Exit Select

            Case 174
                Exit Select

            Case 176
                Exit Select
            Case 177
                Exit Select

            Case 208
                Exit Select

            Case 214
                ' Only reservedAddresses are excluded, unlike Acadia valid case 214, which also
                ' skips the device's own addresses.
                For thisByte = 0 To 127
                    If Not reservedAddresses.Contains(CByte(thisByte)) Then
                        Dim newData(command.NumberOfBytes - 1) As Byte
                        newData(0) = CByte(thisByte)
                        returnData.Add(newData)
                    End If
                Next
                Exit Select

            Case 216
                ' 16 words with exponent 0, the integers 0 to 15.
                Dim samples As List(Of Byte()) = generateUnsignedQpointValidData(4, 0)
                returnData = samples
                Exit Select
            Case 217
                returnData.Add({CByte(&H0)})
                returnData.Add({CByte(&H1)})
                Exit Select
            Case 219
                'Manufacturer specific data
                Exit Select

            Case 220
                ' Manufacturer specific command codes
                Exit Select

            Case 221
                ' Manufacturer specific command codes
                Exit Select

            Case 222
                ' Only LDO loops get candidates: 256 signed words with exponent 0, from -128 to
                ' 127. Loops of any other switcher type get an empty list.
                If Device(deviceIndex).LoopNumber(loopIndex).SwitcherType = CONST_SWITCHERTYPE_LDO Then
                    Dim samples As List(Of Byte()) = generateSignedQpointValidData(8, 0)
                    returnData = samples
                End If
                Exit Select


        End Select

        Return returnData

    End Function

    Private Function GenerateValidPMBusDataSalem(ByVal loopIndex As Integer, ByVal commandCode As Byte) As Byte()

    End Function

    ''' <summary>
    ''' Enumerates every signed mantissa that fits in d = limitSize + exponentSize digits, from
    ''' -2^(d-1) to 2^(d-1) - 1, under the fixed exponent -exponentSize. Each one is packed as a
    ''' two-byte word: a 5-character exponent field over an 11-character mantissa, low byte first.
    ''' Every call in this module keeps d at 11 or below, so the range fits the mantissa field.
    ''' </summary>
    Private Function generateSignedQpointValidData(ByVal limitSize As Integer, ByVal exponentSize As Integer) As List(Of Byte())

        ' Negating exponentSize means a positive argument gives a fractional step: exponentSize 2
        ' stores exponent -2, so each mantissa step is 0.25. A negative exponentSize stores a
        ' positive exponent, giving steps of 2 or more.
        Dim correspondingBinExponent As String = Int2Bin(-1 * exponentSize, 5)
        Dim digitsNumber As Integer = limitSize + exponentSize
        ' With limitSize 5 and exponentSize 2, digitsNumber is 7, so mantissas run from -64 to 63
        ' and the words span -16 to 15.75.
        Dim minLimit As Integer = CInt(-1 * Math.Pow(2, digitsNumber - 1))
        Dim maxLimit As Integer = CInt(Math.Pow(2, digitsNumber - 1) - 1)

        Dim returnData As New List(Of Byte())

        For thisInt As Integer = minLimit To maxLimit
            Dim thisStr As String = Int2Bin(thisInt, 11)
            Dim finalStr As String = correspondingBinExponent & thisStr

            Dim thisByteArray(1) As Byte
            ' Characters 8-15 of the 16-character string become element 0 and characters 0-7
            ' become element 1, so every word goes out low byte first.
            thisByteArray(0) = CByte(Bin2Int(finalStr.Substring(8), False))
            thisByteArray(1) = CByte(Bin2Int(finalStr.Substring(0, 8), False))

            returnData.Add(thisByteArray)

        Next

        Return returnData

    End Function

    ''' <summary>
    ''' The unsigned counterpart. Mantissas run from 0 to 2^(limitSize + exponentSize) - 1 under the
    ''' fixed exponent -exponentSize. The words therefore cover 0 up to just under 2^limitSize, in
    ''' steps of 2^-exponentSize.
    ''' </summary>
    Private Function generateUnsignedQpointValidData(ByVal limitSize As Integer, ByVal exponentSize As Integer) As List(Of Byte())

        Dim correspondingBinExponent As String = Int2Bin(-1 * exponentSize, 5)
        Dim digitsNumber As Integer = limitSize + exponentSize
        ' Example: limitSize 4 and exponentSize 2 give maxLimit 64. The loop emits 64 words, the
        ' last with mantissa 63 and value 63 x 0.25 = 15.75, and mantissa 5 packs as {0x05, 0xF0}.
        Dim maxLimit As Integer = CInt(Math.Pow(2, digitsNumber))

        Dim returnData As New List(Of Byte())

        For thisInt As Integer = 0 To maxLimit - 1
            Dim thisStr As String = Int2Bin(thisInt, 11)
            Dim finalStr As String = correspondingBinExponent & thisStr

            Dim thisByteArray(1) As Byte
            thisByteArray(0) = CByte(Bin2Int(finalStr.Substring(8), False))
            thisByteArray(1) = CByte(Bin2Int(finalStr.Substring(0, 8), False))

            returnData.Add(thisByteArray)

        Next

        Return returnData

    End Function

    ''' <summary>
    ''' Enumerates consecutive VOUT codes as unsigned 16-bit words, low byte first. It starts at the
    ''' code for _voutMin and stops at the last code whose value, code x 2^voutModeExponent, does
    ''' not exceed the device's VOUT maximum capped at 2.56.
    ''' </summary>
    Private Function generateVoutModeValidData(ByVal deviceIndex As Integer, ByVal loopIndex As Integer, ByVal voutModeExponent As Integer) As List(Of Byte())

        Dim voutMin As Single = _voutMin
        ' The starting code is _voutMin divided by the step, so with _voutMin at 0 the first code
        ' is 0.
        Dim voutMaxOVDouble As Single = CSng(voutMin / (2 ^ voutModeExponent))

        ' Reads 0x24 and refreshes _voutExponent, but the step used below still comes from the
        ' voutModeExponent argument passed in.
        updateVoutMax(deviceIndex, loopIndex)

        Dim voutMaxOVBinValue As String
        Dim returnData As New List(Of Byte())

        ' The cap is written into the shared _voutMax. It stays in force for anything that reads
        ' _voutMax before the next updateVoutMax call.
        If (_voutMax > 2.56) Then
            _voutMax = 2.56
        End If

        ' Worked example: exponent -8 and a maximum of 2.56 give steps of 1/256. Code 655 is
        ' 2.5586 and is kept, and code 656 is 2.5625 and ends the loop, so 656 words (codes 0-655)
        ' are returned. If _voutMax is below _voutMin, the list is empty.
        Do While voutMin <= _voutMax
            Dim thisByteArray(1) As Byte
            voutMaxOVBinValue = Int2Bin(CInt(voutMaxOVDouble), 16)
            thisByteArray(0) = CByte(Bin2Int(voutMaxOVBinValue.Substring(8, 8), False))
            thisByteArray(1) = CByte(Bin2Int(voutMaxOVBinValue.Substring(0, 8), False))
            returnData.Add(thisByteArray)
            voutMaxOVDouble += 1
            ' The next value is recomputed from the integer code rather than accumulated, so
            ' rounding error does not build up over hundreds of steps.
            voutMin = CSng((voutMaxOVDouble * (2 ^ voutModeExponent)))
        Loop
        Return returnData

    End Function

    ''' <summary>
    ''' Reads the two-byte 0x24 word, refreshes _voutExponent from VOUT_MODE, and stores word x
    ''' 2^_voutExponent in _voutMax. Example: bytes {0x00, 0x02} give 512, which with exponent -8 is
    ''' 2.0.
    ''' </summary>
    Private Sub updateVoutMax(ByVal deviceIndex As Integer, ByVal loopIndex As Integer)

        Dim voutMaxCodeByteArray() As Byte = pmbRead(deviceIndex, loopIndex, &H24, 2)
        ' Element 1 is the high byte, so the reply is read as an unsigned little-endian word from
        ' 0 to 65535.
        Dim voutMaxOVCodeDouble As Integer = voutMaxCodeByteArray(1) * 256 + voutMaxCodeByteArray(0)

        determineVoutExponent(deviceIndex, loopIndex)

        _voutMax = CSng(voutMaxOVCodeDouble * (2 ^ _voutExponent))

    End Sub

    ''' <summary>
    ''' Reads VOUT_MODE (0x20) unless a value other than 0xFF is passed, then keeps its low five
    ''' bits as a signed exponent in _voutExponent. Because 0xFF is the default, a caller cannot
    ''' pass 0xFF itself to skip the read.
    ''' </summary>
    Private Sub determineVoutExponent(Optional ByVal deviceIndex As Integer = 0, Optional ByVal loopIndex As Integer = 0, Optional ByVal voutModeValue As Byte = &HFF)

        If (voutModeValue = CByte(&HFF)) Then
            voutModeValue = pmbReadFast(deviceIndex, loopIndex, &H20, 1)(0)
        End If

        ' When Int2Bin returns eight characters, Substring(3) keeps bits 4 to 0, and Bin2Int with
        ' True reads them as signed. For example, 0x18 gives "00011000", then "11000", then -8.
        Dim voutModeBin As String = Int2Bin(CInt(voutModeValue), -1)
        Dim voutExponentBin As String = voutModeBin.Substring(3)
        _voutExponent = Bin2Int(voutExponentBin, True)

    End Sub

    ''' <summary>
    ''' Computes Int(Rnd() * maxVal) + 1. With maxVal 6, a Rnd of 0.999 gives Int(5.994) + 1 = 6,
    ''' and a Rnd of 0 gives 1. A maxVal of 0 always yields 1.
    ''' </summary>
    Private Function GenerateRandomInteger(ByVal maxVal As Integer) As Integer

        ' Randomize seeds the Rnd sequence from the system timer. Doing it only once keeps later
        ' calls on one sequence rather than reseeding each time.
        If (firstRandom = False) Then
            Randomize()
            firstRandom = True
        End If

        ' This function returns a random integer in the range
        ' 1 to max, inclusive.
        Return CInt(Int(Rnd() * maxVal) + 1)

    End Function

    ''' <summary>
    ''' Reads the two-byte status word 0x79 from SelectedDeviceIndex and SelectedLoopIndex and maps
    ''' at most one fault per byte into a new list. Each byte is tested from bit 7 down to bit 0 in
    ''' an ElseIf chain, so only its highest set bit is acted on, and several branches add nothing.
    ''' The returned list never holds more than two names.
    ''' </summary>
    Public Function readDeviceFaults() As List(Of String)

        Dim allFaults As New List(Of String)

        Dim thisByteArray() As Byte
        thisByteArray = pmbRead(SelectedDeviceIndex, SelectedLoopIndex, &H79, 2)

        ' Each byte becomes eight characters, most significant first, so Substring(0, 1) is bit 7
        ' and Substring(7, 1) is bit 0. The bare tests rely on Visual Basic converting "1" and "0"
        ' to True and False.
        Dim strFaultByte1 As String = Int2Bin(thisByteArray(0), 8)
        Dim strFaultByte2 As String = Int2Bin(thisByteArray(1), 8)

        ' Example: a first byte of 0x44 ("01000100") skips the bit 7 branch and stops at bit 6,
        ' which calls determineFaults for 0x7E; bit 2 is never examined. A set bit 7 stops the
        ' chain without adding anything.
        If strFaultByte1.Substring(0, 1) = 1 Then
            'VOUT Fault
        ElseIf strFaultByte1.Substring(1, 1) Then
            'IOUT/POUT fault
            determineFaults(allFaults, STATUS_REG_CML, CByte(&H7E))
        ElseIf strFaultByte1.Substring(2, 1) Then
            determineFaults(allFaults, STATUS_REG_TEMP, CByte(&H7D))
        ElseIf strFaultByte1.Substring(3, 1) Then
            'VIN_UV_FAULT
        ElseIf strFaultByte1.Substring(4, 1) Then
            'IIN_OC_FAULT
        ElseIf strFaultByte1.Substring(5, 1) Then
            'PGOOD negated
        ElseIf strFaultByte1.Substring(6, 1) Then
            allFaults.Add("Unit Is Off")
        ElseIf strFaultByte1.Substring(7, 1) Then
            'Undefined
        End If

        ' The second byte is tested the same way and independently of the first. Its bit 3 adds a
        ' fixed name, and bits 3 down to 0 are the only ones that lead to an entry.
        If strFaultByte2.Substring(0, 1) = 1 Then
            'Undefined
        ElseIf strFaultByte2.Substring(1, 1) Then
            'Other
        ElseIf strFaultByte2.Substring(2, 1) Then
            'FEnergy
        ElseIf strFaultByte2.Substring(3, 1) Then
            allFaults.Add("POWER_GOOD Negated")
        ElseIf strFaultByte2.Substring(4, 1) Then
            determineFaults(allFaults, STATUS_REG_MFR_SPECIFIC, &H80)
        ElseIf strFaultByte2.Substring(5, 1) Then
            determineFaults(allFaults, STATUS_REG_INPUT, &H7C)
        ElseIf strFaultByte2.Substring(6, 1) Then
            determineFaults(allFaults, STATUS_REG_IOUT, &H7B)
        ElseIf strFaultByte2.Substring(7, 1) Then
            determineFaults(allFaults, STATUS_REG_VOUT, &H7A)
        End If

        Return allFaults

    End Function

    ''' <summary>
    ''' Reads one status byte by command code from the selected device and loop, and adds the
    ''' statusReg name for its highest set bit only: index 0 for bit 7, down to index 7 for bit 0. A
    ''' zero byte adds nothing, and statusReg needs eight entries.
    ''' </summary>
    Private Sub determineFaults(ByRef statusFaults As List(Of String), ByVal statusReg As String(), ByVal cmdCode As Byte)

        Dim thisByteArray As Byte() = pmbRead(SelectedDeviceIndex, SelectedLoopIndex, cmdCode, 1)
        Dim thisBitString As String = Int2Bin(thisByteArray(0), 8)

        If (thisBitString.Substring(0, 1) = 1) Then
            statusFaults.Add(statusReg(0))
        ElseIf (thisBitString.Substring(1, 1)) Then
            statusFaults.Add(statusReg(1))
        ElseIf (thisBitString.Substring(2, 1)) Then
            statusFaults.Add(statusReg(2))
        ElseIf (thisBitString.Substring(3, 1)) Then
            statusFaults.Add(statusReg(3))
        ElseIf (thisBitString.Substring(4, 1)) Then
            statusFaults.Add(statusReg(4))
        ElseIf (thisBitString.Substring(5, 1)) Then
            statusFaults.Add(statusReg(5))
        ElseIf (thisBitString.Substring(6, 1)) Then
            statusFaults.Add(statusReg(6))
        ElseIf (thisBitString.Substring(7, 1)) Then
            statusFaults.Add(statusReg(7))
        End If

    End Sub

    ''' <summary>
    ''' Family-aware fault reader that decodes only Acadia and AcadiaR1. For any other family, the
    ''' shared statusFaults list is returned as the last read left it. deviceIndex only selects the
    ''' family, because readAcadiaFaults reads from SelectedDeviceIndex.
    ''' </summary>
    Public Function readDeviceFaults(ByVal deviceIndex As Integer, ByVal loopIndex As Integer) As List(Of String)

        Select Case Device(deviceIndex).Family
            Case "Acadia", "AcadiaR1"
                statusFaults = readAcadiaFaults(loopIndex)
            Case Else


        End Select

        Return statusFaults

    End Function

    ''' <summary>
    ''' Decodes the 0x79 status word into an ordered list in which each set status-word bit's name
    ''' is followed by the detail names from its category register. The result is the shared
    ''' statusFaults object itself, cleared at the start of the call.
    ''' </summary>
    Public Function readAcadiaFaults(ByVal loopIndex As Integer) As List(Of String)

        Dim thisByteArray() As Byte
        thisByteArray = pmbRead(SelectedDeviceIndex, loopIndex, &H79, 2)

        Dim faultBitStream As String
        ' The first byte read supplies characters 0-7 and the second supplies 8-15, each most
        ' significant first. So index 0 is bit 7 of the first byte and index 8 is bit 7 of the
        ' second, and ACADIA_STATUS_WORD must list its 16 names in that order.
        faultBitStream = Int2Bin(thisByteArray(0), 8) & Int2Bin(thisByteArray(1), 8)

        ' Cleared first so that names from an earlier read do not carry over into this one.
        statusFaults.Clear()

        For i As Integer = 0 To 15
            If (faultBitStream.Substring(i, 1) = 1) Then

                ' The status-word name is added before its details, so it comes first within its
                ' group in the final order.
                statusFaults.Add(PMBusStatusModule.ACADIA_STATUS_WORD(i))
                ' determineFaults clears statusFaults before filling in the category details, so
                ' the list so far is copied here and put back ahead of the details. Trace with
                ' bits a and b set: the list grows to [Wa], then [Wa, Da...], then [Wa, Da..., Wb,
                ' Db...].
                Dim collectedFaults As New List(Of String)(statusFaults)
                determineFaults(loopIndex, PMBusStatusModule.ACADIA_STATUS_WORD(i))
                statusFaults.InsertRange(0, collectedFaults)

            End If
        Next

        Return statusFaults

    End Function

    ''' <summary>
    ''' Clears the shared list and fills it with the detail names for one status category. Only the
    ''' Acadia families have a decoder, so for every other family the list is simply left empty. The
    ''' family comes from SelectedDeviceIndex, not from a parameter.
    ''' </summary>
    Private Sub determineFaults(ByVal loopIndex As Integer, ByVal status As String)

        statusFaults.Clear()

        Select Case Device(SelectedDeviceIndex).Family
            Case "Acadia", "AcadiaR1"
                determineAcadiaFaults(loopIndex, status)
            Case "Baxter"

            Case "Comanche"

            Case "Manhattan", "ManhattanSVID"
            Case "Rocky"
            Case "RockyR2"
        End Select

    End Sub

    ''' <summary>
    ''' Maps a category name to its status register: CML 0x7E, TEMPERATURE 0x7D, MFR_SPECIFIC 0x80,
    ''' INPUT 0x7C, IOUT 0x7B and VOUT 0x7A. Unlike the other determineFaults overload, it adds a
    ''' name for every set bit, with index 0 for bit 7. A name that matches no Case adds nothing, so
    ''' status-word entries without a register here get no details.
    ''' </summary>
    Private Sub determineAcadiaFaults(ByVal loopIndex As Integer, ByVal status As String)

        Select Case status
            Case "CML"
                Dim thisByteArray() As Byte = pmbRead(SelectedDeviceIndex, loopIndex, &H7E, 1)
                Dim thisBitString As String = Int2Bin(thisByteArray(0), -1)
                ' Substring(i, 1) with i up to 7 needs Int2Bin with width -1 to return at least
                ' eight characters, or Substring throws. Example: a register value of 0x81 adds
                ' the entries at index 0 and index 7.
                For i As Integer = 0 To 7
                    If (thisBitString.Substring(i, 1) = 1) Then
                        statusFaults.Add(PMBusStatusModule.ACADIA_STATUS_CML(i))
                    End If
                Next
                Exit Sub
            Case "TEMPERATURE"
                Dim thisByteArray() As Byte = pmbRead(SelectedDeviceIndex, loopIndex, &H7D, 1)
                Dim thisBitString As String = Int2Bin(thisByteArray(0), -1)
                For i As Integer = 0 To 7
                    If (thisBitString.Substring(i, 1) = 1) Then
                        statusFaults.Add(PMBusStatusModule.ACADIA_STATUS_TEMP(i))
                    End If
                Next
                Exit Sub
            Case "MFR_SPECIFIC"
                Dim thisByteArray() As Byte = pmbRead(SelectedDeviceIndex, loopIndex, &H80, 1)
                Dim thisBitString As String = Int2Bin(thisByteArray(0), -1)
                For i As Integer = 0 To 7
                    If (thisBitString.Substring(i, 1) = 1) Then
                        statusFaults.Add(PMBusStatusModule.ACADIA_STATUS_MFR_SPECIFIC(i))
                    End If
                Next
                Exit Sub
            Case "INPUT"
                Dim thisByteArray() As Byte = pmbRead(SelectedDeviceIndex, loopIndex, &H7C, 1)
                Dim thisBitString As String = Int2Bin(thisByteArray(0), -1)
                For i As Integer = 0 To 7
                    If (thisBitString.Substring(i, 1) = 1) Then
                        statusFaults.Add(PMBusStatusModule.ACADIA_STATUS_INPUT(i))
                    End If
                Next
                Exit Sub
            Case "IOUT"
                Dim thisByteArray() As Byte = pmbRead(SelectedDeviceIndex, loopIndex, &H7B, 1)
                Dim thisBitString As String = Int2Bin(thisByteArray(0), -1)
                For i As Integer = 0 To 7
                    If (thisBitString.Substring(i, 1) = 1) Then
                        statusFaults.Add(PMBusStatusModule.ACADIA_STATUS_IOUT(i))
                    End If
                Next
                Exit Sub
            Case "VOUT"
                Dim thisByteArray() As Byte = pmbRead(SelectedDeviceIndex, loopIndex, &H7A, 1)
                Dim thisBitString As String = Int2Bin(thisByteArray(0), -1)
                For i As Integer = 0 To 7
                    If (thisBitString.Substring(i, 1) = 1) Then
                        statusFaults.Add(PMBusStatusModule.ACADIA_STATUS_VOUT(i))
                    End If
                Next
                Exit Sub
        End Select


    End Sub

End Module
