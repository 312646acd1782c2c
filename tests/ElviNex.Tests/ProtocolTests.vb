' The request frames UsbCommandModule sends for every dongle job, checked against what reaches the
' chips of the dongle stand-in (stubs/SiUSBXp) and what comes back; and the part table of
' DeviceClass that those frames are built from.
Public Class ProtocolTests
    Implements IDisposable

    Public Sub Dispose() Implements IDisposable.Dispose
        Environment.SetEnvironmentVariable("SIUSBXP_CHIPS", Nothing)
        OpenUsbDevice()
        Device.Clear()
        TotalDevice = 0
        SelectedDeviceIndex = 0
    End Sub

    ' Puts the chips on the bus, opens the dongle and lists the parts, the first one selected.
    Private Shared Sub Board(chips As String, ParamArray parts() As String)
        Environment.SetEnvironmentVariable("SIUSBXP_CHIPS", chips)
        OnlineMode = True
        Assert.True(OpenUsbDevice())
        Device.Clear()
        For Each pn In parts
            Device.Add(New DeviceClass(pn, False))
        Next
        TotalDevice = parts.Length
        SelectedDeviceIndex = 0
    End Sub

    ' Reads one byte of a paged chip's register file over I2C, through its page register.
    Private Shared Function PagedByte(i2c As Byte, address As Integer) As Byte
        Assert.Equal(0, i2cWriteReg(i2c, &HFF, CByte(address \ 256)))
        Return I2cReadReg(i2c, CByte(address Mod 256))
    End Function

    Private Shared Function StatusPoll(name As String) As Reflection.MethodInfo
        Return GetType(UsbCommandModule).GetMethod(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static)
    End Function

    ' On an 8-bit family each PMBus form (byte, word, block, and the generic write/read) goes
    ' straight to the loop's address, and what is written reads back in the same order.
    <Fact>
    Public Sub PMBusTransfersOnAnEightBitFamilyReadBack()
        Board("0x10:Manhattan:0x34:0x40", "IR38064")
        Assert.Equal(0, pmbWriteByte(&H80, 0, &H1, &H80))
        Assert.Equal(CByte(&H80), pmbReadByte(&H80, 0, &H1))
        Assert.Equal(0, pmbWriteWord(&H80, 0, &H21, &H34, &H12))
        Assert.Equal(New Byte() {&H34, &H12}, pmbReadWord(&H80, 0, &H21))
        Assert.Equal(0, pmbWriteBlock(0, 0, CByte(&H99), New Byte() {1, 2, 3}))
        Assert.Equal(New Byte() {1, 2, 3}, pmbReadBlock(0, 0, CByte(&H99), 3))
        Assert.Equal(0, pmbWrite(0, 0, &H24, New Byte() {5, 6}))
        Assert.Equal(New Byte() {5, 6}, pmbRead(0, 0, &H24, 2))
    End Sub

    ' The paged families reach PMBus through the 0x09 pass-through, PAGE = loop first: a loop's
    ' word lands in the chip at (loop+1)*1024+512+2*cmd, the other loop's slot stays blank, and
    ' PAGE itself reads back the loop last addressed.
    <Fact>
    Public Sub PagedFamiliesSetThePageAndKeepWordsAtTheLoopLocation()
        Board("0x10:AcadiaR1:0x5A:0x40", "IR35212R1")
        Assert.Equal(0, pmbWriteWord(&H80, 1, &H21, &H34, &H12))
        Assert.Equal(CByte(&H34), PagedByte(&H10, 2 * 1024 + 512 + &H42))
        Assert.Equal(CByte(&H12), PagedByte(&H10, 2 * 1024 + 512 + &H43))
        Assert.Equal(New Byte() {&H34, &H12}, pmbReadWord(&H80, 1, &H21))
        Assert.Equal(New Byte() {0, 0}, pmbReadWord(&H80, 0, &H21))
        Assert.Equal(0, pmbWriteByte(&H80, 0, &H1, &H80))
        Assert.Equal(CByte(&H80), PagedByte(&H10, 1024 + 512 + 2))
        Assert.Equal(New Byte() {&H80}, pmbRead(0, 0, &H1, 1))
        Assert.Equal(0, pmbWriteBlock(0, 1, CByte(&HAD), New Byte() {1, 2, 3, 4, 5}))
        Assert.Equal(New Byte() {1, 2, 3, 4, 5}, pmbReadBlock(0, 1, CByte(&HAD), 5))
        Assert.Equal(0, pmbWrite(0, 1, &H24, New Byte() {7, 8}))
        Assert.Equal(CByte(1), pmbRead(0, 1, 0, 1)(0))
        Assert.Equal(New Byte() {7, 8}, pmbPageReadWord(&H80, 1, &H24))
    End Sub

    ' 8-bit families reach a register through the PMBus address: D1 reg,data writes the byte the
    ' image holds, D0 reg reads it back into the image.
    <Fact>
    Public Sub RegisterAccessOfAnEightBitFamilyGoesThroughD1AndD0()
        Board("0x10:Manhattan:0x34:0x40", "IR38064")
        Device(0).Buffer(&H30) = "5A"
        Assert.Equal(0, pmbWriteRegister(&H30))
        Assert.Equal(CByte(&H5A), I2cReadReg(&H10, &H30))
        Assert.Equal(0, i2cWriteReg(&H10, &H31, &H77))
        Assert.Equal(0, pmbReadRegister(&H31))
        Assert.Equal("77", Device(0).Buffer(&H31))
    End Sub

    ' A field of an 8-bit family is decoded from the image of the device asked for, not the
    ' selected one's.
    <Fact>
    Public Sub AnEightBitFieldIsDecodedFromItsOwnDevice()
        Board("0x08:Baxter:0x47:0x70,0x71", "IR3580", "IR3580")
        Device(0).Buffer(59) = "00"
        Device(1).Buffer(59) = "2D"
        Assert.Equal(45, GetRegisterValue(1, BaxterRegisterList.Baxter.LOOP_1_KP))
    End Sub

    ' A PMBus word is kept in the image of the device asked for, and a Vout word is scaled by
    ' that device's VOUT_MODE, not the selected one's.
    <Fact>
    Public Sub AVoutWordIsKeptAndScaledInItsOwnDevice()
        Board("0x10:Acadia:0x5A:0x40", "IR35212", "IR35212")
        UpdatePmbRegisterValue(0, 0, &H20, &H18, 0)
        UpdatePmbRegisterValue(1, 0, &H20, &H17, 0)
        UpdatePmbRegisterValue(1, 0, &H21, 0, 2)
        Assert.Equal(1.0, GetPmbRegisterValue(1, 0, &H21, True), 3)
    End Sub

    ' The 16-bit families write a whole word at a 16-bit address (Acadia with D0, Rocky with D1),
    ' rounded down to the even address, and D0 lo,hi reads the pair back.
    <Fact>
    Public Sub RegisterAccessOfAWordFamilyMovesTheAlignedPair()
        Board("0x10:Acadia:0x5A:0x40;0x30:Rocky:0x52:0x70", "IR35212", "IRPS5401")
        Device(0).Buffer(&H324) = "12"
        Device(0).Buffer(&H325) = "34"
        Assert.Equal(0, pmbWriteRegister(&H325))
        Assert.Equal(CByte(&H12), PagedByte(&H10, &H324))
        Assert.Equal(CByte(&H34), PagedByte(&H10, &H325))
        Device(0).Buffer(&H324) = "00"
        Device(0).Buffer(&H325) = "00"
        Assert.Equal(0, pmbReadRegister(&H324))
        Assert.Equal("12", Device(0).Buffer(&H324))
        Assert.Equal("34", Device(0).Buffer(&H325))

        SelectedDeviceIndex = 1
        Device(1).Buffer(&HB34) = "A5"
        Device(1).Buffer(&HB35) = "5A"
        Assert.Equal(0, pmbWriteRegister(&HB34))
        Assert.Equal(CByte(&HA5), PagedByte(&H30, &HB34))
        Assert.Equal(CByte(&H5A), PagedByte(&H30, &HB35))
    End Sub

    ' Over I2C a paged family selects the page through register 0xFF before the word goes out, and
    ' Rocky reads back through the same page.
    <Fact>
    Public Sub APagedI2cWordSelectsItsPage()
        Board("0x30:Rocky:0x52:0x70", "IRPS5401")
        Device(0).Buffer(&HB34) = "A5"
        Device(0).Buffer(&HB35) = "5A"
        Assert.Equal(0, i2cWriteRegister(&HB34))
        Assert.Equal(CByte(&H5A), PagedByte(&H30, &HB35))
        Assert.Equal(CByte(0), PagedByte(&H30, &H35))
        Device(0).Buffer(&HB35) = "00"
        Assert.Equal(0, i2cWriteReg(&H30, &HFF, 0))
        Assert.Equal(0, I2cReadRegister(&HB35))
        Assert.Equal("5A", Device(0).Buffer(&HB35))
    End Sub

    ' The whole image of an 8-bit family comes in one request, register n at Buffer(n).
    <Fact>
    Public Sub AReadAllFillsTheImageOfAnEightBitFamily()
        Board("0x08:Baxter:0x47:0x70,0x71", "IR3580")
        Assert.Equal(0, i2cWriteReg(&H8, &H40, &H3C))
        Assert.Equal(0, i2cReadAllRegister())
        Assert.Equal("3C", Device(0).Buffer(&H40))
        Assert.Equal("47", Device(0).Buffer(&HFB))
    End Sub

    ' A Baxter image written through its PMBus address (D1 reg,data per register) reaches the chip.
    <Fact>
    Public Sub APMBusWriteAllSendsTheImageOfABaxter()
        Board("0x08:Baxter:0x47:0x70,0x71", "IR3580")
        Device(0).Buffer(&H40) = "3C"
        Device(0).Buffer(&HF0) = "A5"
        Assert.Equal(0, pmbWriteAllRegister())
        Assert.Equal(CByte(&H3C), I2cReadReg(&H8, &H40))
        Assert.Equal(CByte(&HA5), I2cReadReg(&H8, &HF0))
    End Sub

    ' The paged families write and read their image in whole pages: what the image holds reaches
    ' the chip's page and comes back into an emptied image.
    <Fact>
    Public Sub APagedImageWrittenToTheChipReadsBackWhole()
        Board("0x10:Acadia:0x5A:0x40;0x30:Rocky:0x52:0x70", "IR35212", "IRPS5401")
        Device(0).Buffer(&H623) = "5C"
        Device(0).Buffer(&HB10) = "A1"
        Assert.Equal(0, i2cWriteAcadiaDevice())
        Assert.Equal(CByte(&HA1), PagedByte(&H10, &HB10))
        Device(0).Buffer(&H623) = "00"
        Device(0).Buffer(&HB10) = "00"
        Assert.Equal(0, i2cReadAcadiaDevice())
        Assert.Equal("5C", Device(0).Buffer(&H623))
        Assert.Equal("A1", Device(0).Buffer(&HB10))

        SelectedDeviceIndex = 1
        Device(1).Buffer(&H1710) = "3D"
        Assert.Equal(0, i2cWriteRockyDevice())
        Assert.Equal(CByte(&H3D), PagedByte(&H30, &H1710))
        Device(1).Buffer(&H1710) = "00"
        Assert.Equal(0, i2cReadRockyDevice())
        Assert.Equal("3D", Device(1).Buffer(&H1710))
    End Sub

    ' One board status poll covers every listed device in order: each answering chip and its
    ' loops read 2, an absent one 0, and the devices after it still decode from their own bytes.
    ' The device status poll of the selected device reports the same.
    <Fact>
    Public Sub TheStatusPollsMarkEachAnsweringDeviceAndLoop()
        Board("0x10:Acadia:0x5A:0x40;0x08:Baxter:0x47:0x70,0x71;0x30:Rocky:0x52;0x0A:M2:0x05;0x0C:Comanche:0x2D;" &
              "0x0E:Salem:0x4D;0x14:Katahdin:0x3E;0x16:Meldara:0x27;0x18:ManhattanSVID:0x63;0x1A:AcadieR0:0x77;0x1C:RockyR2:0x52;0x1E:TerminatorR0:0x5A",
              "IR35212", "IR3580", "IRPS5401", "IR38064", "IR3541", "IR36021", "IR35201", "IR3588", "IR3595", "IR38163", "XDPE11280AR0", "IRPS5401R2", "TERMINATORFPGA")
        Dim addresses() As Byte = {&H10, &H8, &H30, &H12, &HA, &HC, &HE, &H14, &H16, &H18, &H1A, &H1C, &H1E}
        For k = 0 To addresses.Length - 1
            Device(k).i2cAddress = addresses(k)
        Next
        StatusPoll("GetBoardStatus").Invoke(Nothing, Nothing)
        For Each k In {0, 1, 2, 4, 5, 6, 7, 8, 9, 10, 11, 12}
            Assert.Equal(Device(k).Family & " 2", Device(k).Family & " " & Device(k).i2cOK)
        Next
        For Each k In {0, 1, 2, 4, 5, 6, 9, 10, 11, 12}
            For m = 0 To Device(k).NumberOfLoops - 1
                Assert.Equal(Device(k).Family & m & " 2", Device(k).Family & m & " " & Device(k).LoopNumber(m).PMBusOK)
            Next
        Next
        Assert.Equal(CByte(0), Device(3).i2cOK)

        For Each k In {0, 1, 2, 4, 5, 6, 7, 8, 9, 10, 11}
            Device(k).i2cOK = 0
            Device(k).LoopNumber(Device(k).NumberOfLoops - 1).PMBusOK = 0
            SelectedDeviceIndex = k
            StatusPoll("GetDeviceStatus").Invoke(Nothing, Nothing)
            Assert.Equal(Device(k).Family & " 2", Device(k).Family & " " & Device(k).i2cOK)
            If k < 7 Or k > 9 Then Assert.Equal(Device(k).Family & " 2", Device(k).Family & " " & Device(k).LoopNumber(Device(k).NumberOfLoops - 1).PMBusOK)
        Next
    End Sub

    ' A TerminatorR0 answers the board poll with 36 bytes, so a device listed after it still
    ' decodes from its own bytes.
    <Fact>
    Public Sub ADevicePolledAfterATerminatorDecodesFromItsOwnBytes()
        Board("0x1E:TerminatorR0:0x5A;0x08:Baxter:0x47:0x70,0x71", "TERMINATORFPGA", "IR3580")
        Device(0).i2cAddress = &H1E
        StatusPoll("GetBoardStatus").Invoke(Nothing, Nothing)
        Assert.Equal(CByte(2), Device(1).i2cOK)
        Assert.Equal(CByte(2), Device(1).LoopNumber(1).PMBusOK)
    End Sub

    ' The board poll's pre-bias check of an AcadiaR2: a loop 1 in soft-start state 4 whose
    ' calibrated VID equals its boot voltage (0, then 0.33 V) leaves the warning for the main window.
    ' The test bus is driven on the checked chip, not on the selected device's.
    <Fact>
    Public Sub APreBiasOvpOfAnAcadiaR2IsKeptForTheWarning()
        Board("0x10:AcadiaR2:0x5A:0x40,0x41;0x12:AcadiaR2:0x5A:0x42,0x43", "IR35209R2", "IR35209R2")
        Device(1).i2cAddress = &H12
        Device(1).i2cOK = 2
        UpdateWordRegisterValue(1, AcadiaR2RegisterList.AcadiaR2.L0_SEL_SVID_OR_PMBUS, 0)
        UpdateWordRegisterValue(1, AcadiaR2RegisterList.AcadiaR2.L0_SVID_VBOOT, 0)
        Assert.Equal(0, i2cWriteReg(&H12, &HFF, 4))
        Assert.Equal(0, i2cWriteReg(&H12, &H67, 4))
        AcadiaPreBiasWarningShown = False
        Try
            StatusPoll("CalranexRequest").Invoke(Nothing, Nothing)
            Assert.StartsWith("Device 1 Loop 1: Pre-bias OVP detected.", CalranexPrebiasError)
            Assert.Equal(CByte(&H8E), PagedByte(&H12, &H8C))
            Assert.Equal(CByte(0), PagedByte(&H10, &H8C))
            ' Boot code 17 at 5 mV steps and calibration code 66 are both 0.33 V.
            UpdateWordRegisterValue(1, AcadiaR2RegisterList.AcadiaR2.L0_SVID_VID_STEP_SEL, 0)
            UpdateWordRegisterValue(1, AcadiaR2RegisterList.AcadiaR2.L0_SVID_VBOOT, 17)
            Assert.Equal(0, i2cWriteReg(&H12, &HFF, 0))
            Assert.Equal(0, i2cWriteReg(&H12, &H71, 66))
            CalranexPrebiasError = ""
            StatusPoll("CalranexRequest").Invoke(Nothing, Nothing)
            Assert.StartsWith("Device 1 Loop 1: Pre-bias OVP detected.", CalranexPrebiasError)
        Finally
            CalranexPrebiasError = ""
        End Try
    End Sub

    ' Each part is built in its family, with the family code the status polls send for it, its
    ' loops, default addresses and the size of its register image.
    <Theory>
    <InlineData("IR35215", "Acadia", 5, 2, &H10, &H40, 3072)>
    <InlineData("IR35212R1", "AcadiaR1", 5, 2, &H10, &H40, 3072)>
    <InlineData("IR35209R2", "AcadiaR2", 5, 2, &H10, &H40, 3072)>
    <InlineData("XDPE11280AR0", "AcadieR0", 14, 2, &H10, &H40, 3584)>
    <InlineData("TERMINATORFPGA", "TerminatorR0", 5, 1, &H10, &H40, 3072)>
    <InlineData("IR35221", "Evsanor", 9, 2, &H10, &H40, 3072)>
    <InlineData("IRPS5401", "Rocky", 3, 5, &H30, &H70, 6144)>
    <InlineData("IRPS5401R2", "RockyR2", 3, 5, &H10, &H40, 6144)>
    <InlineData("IR3580", "Baxter", 2, 2, &H8, &H70, 256)>
    <InlineData("IR36021", "Comanche", 1, 2, &H8, &H70, 256)>
    <InlineData("IR3588", "Katahdin", 4, 1, &H8, &H70, 256)>
    <InlineData("IR3595", "Meldara", 7, 2, &H8, &H70, 256)>
    <InlineData("IR35201", "Salem", 6, 2, &H8, &H70, 256)>
    <InlineData("IR3541", "M2", 10, 2, &H8, &H70, 256)>
    <InlineData("IR38064", "Manhattan", 0, 1, &H10, &H40, 256)>
    <InlineData("IR38163", "ManhattanSVID", 8, 1, &H10, &H40, 256)>
    <InlineData("IR38165R1", "ManhattanSVIDR1", 8, 1, &H10, 0, 256)>
    Public Sub APartIsBuiltInItsFamilyWithItsPollCodeLoopsAndAddresses(pn As String, family As String, code As Integer, loops As Integer, i2c As Integer, pmbus As Integer, imageSize As Integer)
        Dim d As New DeviceClass(pn, False)
        Assert.Equal(family, d.Family)
        Assert.Equal(code, CInt(d.FamilyCode))
        Assert.Equal(loops, d.NumberOfLoops)
        Assert.Equal(loops, d.LoopNumber.Length)
        Assert.Equal(i2c, CInt(d.i2cAddress))
        Assert.Equal(pmbus, CInt(d.LoopNumber(0).PMBusAddress))
        Assert.Equal(imageSize, d.Buffer.Length)
    End Sub

    ' The product ID each part is built with names that part again (IDtoPN), so a scanned chip and
    ' the device made from it agree; the IDs checked are those the bus scan accepts and that name
    ' one part alone.
    <Fact>
    Public Sub EachPartCarriesTheProductIdThatNamesIt()
        OpenUsbDevice()
        Dim byName = Enumerable.Range(1, 254).Where(Function(i)
                                                        ScanBuffer(&H80) = CByte(i)
                                                        Return ValidPartNumber(0)
                                                    End Function).Select(Function(i) New With {.Id = CByte(i), .Pn = IDtoPN(CByte(i))}).
            Where(Function(x) x.Pn <> "").GroupBy(Function(x) x.Pn).Where(Function(g) g.Count() = 1).Select(Function(g) g.First()).ToList()
        Assert.True(byName.Count >= 40)
        Dim wrong = byName.Where(Function(x) New DeviceClass(x.Pn, False).ProductID <> x.Id).Select(Function(x) x.Pn & " " & Hex(New DeviceClass(x.Pn, False).ProductID)).ToList()
        Assert.Empty(wrong)
    End Sub
End Class
