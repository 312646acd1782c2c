Imports ElviNex.AcadiaR1RegisterList

' The shared conversions every job rests on: PMBus Linear11/Linear16 words, SVID VID codes, bit
' strings, bit fields in byte and word register images, and the CRCs of PMBus packets and files.
Public Class ConversionTests

    ' Linear11: five bits of signed exponent over eleven bits of signed mantissa (PMBus part II).
    <Fact>
    Public Sub Linear11WordsDecodeWithSignedExponentAndMantissa()
        Assert.Equal(25.0F, LinearDataFormat2Value("F064"))        ' 100 * 2^-2
        Assert.Equal(-1.5F, LinearDataFormat2Value("FFFD"))        ' -3 * 2^-1
        ' a read word arrives low byte first; a low byte under 0x10 keeps its place
        Assert.Equal(6.0F, LinearDataFormat2Value(New Byte() {&H3, &H8}))   ' 3 * 2^1
    End Sub

    ' Linear16: the whole word is the mantissa, the exponent comes from VOUT_MODE.
    <Fact>
    Public Sub Linear16WordsScaleByTheVoutModeExponent()
        Assert.Equal(12.0F, LinearDataFormat2Vout(New Byte() {&H0, &HC}, -8))
        Assert.Equal(1.5F, LinearDataFormat2Vout(New Byte() {&H80, &H1}, -8))
        Assert.Equal(-1.0F, LinearDataFormat2Vout("FF00", -8, True))
        Assert.Equal(255.0F, LinearDataFormat2Vout("FF00", -8, False))
    End Sub

    ' The PMBus view's decode: VOUT_MODE sets the exponent the VOUT words use; readings are Linear11.
    <Fact>
    Public Sub PmbusDecodeScalesVoutByVoutModeAndReadingsAsLinear11()
        NewAcadiaR1Device()
        Assert.Equal("-9", PMBusDecode(&H20, New Byte() {&H17}))
        Assert.Equal("1.000 V", PMBusDecode(&H21, New Byte() {&H0, &H2}))
        Assert.Equal("25.000 V", PMBusDecode(&H88, New Byte() {&H64, &HF0}))
        Assert.Equal("-1.500 A", PMBusDecode(&H8C, New Byte() {&HFD, &HFF}))
    End Sub

    ' READ_POUT/READ_PIN: power is energy gained over samples elapsed, each command with its own
    ' history; the 3-byte sample count may carry into its top byte or wrap past 0xFFFFFF.
    <Fact>
    Public Sub PmbusDecodePowerCountsSamplesAcrossTheTopByteAndTheWrap()
        NewAcadiaR1Device()
        LastEnergyCountIn = 0 : LastSampleCountIn = &HFF00
        Assert.Equal("10.000 W", PMBusDecode(&H86, New Byte() {0, &H0, &HA, 0, 0, 0, 1}))
        LastEnergyCountIn = 0 : LastSampleCountIn = MaxSampleCount - 100
        Assert.Equal("10.000 W", PMBusDecode(&H86, New Byte() {0, &H0, &HA, 0, 156, 0, 0}))
        LastEnergyCountOut = 0 : LastSampleCountOut = MaxSampleCount - 100 : LastSampleCountIn = 0
        Assert.Equal("10.000 W", PMBusDecode(&H87, New Byte() {0, &H0, &HA, 0, 156, 0, 0}))
    End Sub

    ' A muxed read-only byte is kept as hex text, so a reading with a letter digit decodes too.
    <Fact>
    Public Sub MuxedReadOnlyFieldsDecodeFromHexReadings()
        NewAcadiaR1Device()
        Device(0).MuxedReadOnly(MuxedROModule.MuxedRO.LOOP_1_PS_MODE.Address) = "B2"
        Assert.Equal("PS2", DecodeMuxedRO(MuxedROModule.MuxedRO.LOOP_1_PS_MODE))
    End Sub

    ' SVID VID codes: 0 is off, 1 is 250 mV in 5 mV steps or 500 mV in 10 mV steps.
    <Fact>
    Public Sub VidCodesAndVoltagesMapBothWaysAtBothResolutions()
        Assert.Equal(0.0F, VID2Vout(0))
        Assert.Equal(0.25F, VID2Vout(1))
        Assert.Equal(1.0F, VID2Vout(&H97))
        Assert.Equal(1.0F, VID2Vout(&H33, 10))
        Assert.Equal(&H97, CInt(Vout2VID(1.0F)))
        Assert.Equal(&H33, CInt(Vout2VID(1.0F, 10)))
        Assert.Equal(0, CInt(Vout2VID(0.2F)))
    End Sub

    ' Two's complement bit strings, whole bytes where no length is given.
    <Fact>
    Public Sub SignedBitStringsRoundTrip()
        Assert.Equal("11111011", Int2Bin(-5))
        Assert.Equal("1111111100111000", Int2Bin(-200))
        Assert.Equal("11111111", Int2Bin(-1))
        Assert.Equal("0000000100101100", Int2Bin(300))
        Assert.Equal("1101", Int2Bin(-3, 4))
        Assert.Equal(-3, Bin2Int("1101", True))
        Assert.Equal(13, Bin2Int("1101"))
        Assert.Equal(-3.0F, Sbin2Sng("1101"))
        Assert.Equal("1101", Sng2Bin(-3, 4))
        Assert.Equal("11111011", TwosComplement("00000101"))
    End Sub

    ' Hex text of register images: two digits a byte, bad text is refused.
    <Fact>
    Public Sub HexTextConvertsAndRefusesNonHex()
        Assert.Equal("00000011", Hex2Bin("3", 2))
        Assert.Equal("10100011", Hex2Bin("A3"))
        Assert.Equal("", Hex2Bin("G1"))
        Assert.Equal(31, Hex2Int("1f"))
        Assert.Equal(-1, Hex2Int("1G"))
        Assert.Equal("5", Bin2Hex("101"))
        Assert.Equal("2A", Bin2Hex("00101010"))
    End Sub

    ' A field of a byte image: Offset counts from the MSB, the other bits stay.
    <Fact>
    Public Sub ByteFieldsUpdateOnlyTheirBits()
        Dim image() As String = {"00", "A5"}
        Dim field As New stRegisterList("f", 1, 2, 3)
        UpdateRegisterValue(image, field, 6)
        Assert.Equal("B5", image(1))        ' 10 100 101 -> 10 110 101
        Assert.Equal(6, GetRegisterValue(image, field))
        Assert.Equal(1, GetRegisterValue(image, New stRegisterList("g", 1, 7, 1)))
        Assert.Equal("00", image(0))
    End Sub

    ' A value too large for its field fills the field with ones, from 2^Length on.
    <Fact>
    Public Sub ByteFieldsTakeAllOnesFromTwoToTheLength()
        NewAcadiaR1Device()
        Dim field As New stRegisterList("f", 1, 2, 3)
        Device(0).Buffer(1) = "A5"
        UpdateRegisterValue(field, 8)
        Assert.Equal("BD", Device(0).Buffer(1))   ' 10 100 101 -> 10 111 101
        Dim image() As String = {"00", "A5"}
        UpdateRegisterValue(image, field, 9)
        Assert.Equal("BD", image(1))
    End Sub

    ' A field of a word image: the odd address is the high byte, a field may cross the byte edge.
    <Fact>
    Public Sub WordFieldsCrossTheByteBoundaryAndKeepTheirNeighbours()
        NewAcadiaR1Device()
        Dim buffer() As String = Device(0).Buffer
        buffer(&H24) = "FF" : buffer(&H25) = "FF"
        Dim crossing As New stRegisterList("c", &H25, 4, 8)       ' word bits 11..4
        UpdateWordRegisterValue(0, crossing, &H5A)
        Assert.Equal("F5", Device(0).Buffer(&H25))
        Assert.Equal("AF", Device(0).Buffer(&H24))
        Assert.Equal(&H5A, GetWordRegisterValue(0, crossing))
        Assert.Equal(&H5A, GetRegisterValue(0, crossing))
        Assert.Equal(&HF, GetWordRegisterValue(0, New stRegisterList("lo", &H24, 12, 4)))

        Dim image() As String = {"00", "00"}
        UpdateWordRegisterValue(image, New stRegisterList("top", 1, 0, 1), 1)
        UpdateWordRegisterValue(image, New stRegisterList("bottom", 0, 15, 1), 1)
        Assert.Equal({"01", "80"}, image)
        Assert.Equal(&H8001, GetWordRegisterValue(image, New stRegisterList("all", 0, 0, 16)))
    End Sub

    ' Signed register fields scale to real values and back through the field's length.
    <Fact>
    Public Sub SignedFieldsScaleToValuesAndBack()
        NewAcadiaR1Device()
        Dim field As New stRegisterList("s", &H30, 8, 8)
        UpdateWordRegisterValue(0, field, 200)
        Assert.Equal(-28.0F, RegisterValueToActualValue(field, 0.5F))
        Assert.Equal(100.0F, RegisterValueToActualValue(field, 0.5F, False))
        Assert.Equal(200, ActualValueToRegisterValue(-28.0F, field, 0.5F))
        Assert.Equal(20, ActualValueToRegisterValue(10.0F, field, 0.5F))
    End Sub

    ' A loop's phase count is its ACTIVE_MAX + 1, held to the trim, and 0 once its output is off.
    <Fact>
    Public Sub PhaseCountsFollowActiveMaxTrimAndDisabledOutputs()
        NewAcadiaR1Device()
        UpdateWordRegisterValue(0, AcadiaR1.LOOP_1_PHASE_ACTIVE_MAX, 5)
        UpdateWordRegisterValue(0, AcadiaR1.LOOP_1_PHASE_ACTIVE_MAX_TRIM, 3)
        UpdateWordRegisterValue(0, AcadiaR1.LOOP_2_PHASE_ACTIVE_MAX, 1)
        UpdateWordRegisterValue(0, AcadiaR1.LOOP_2_PHASE_ACTIVE_MAX_TRIM, 3)
        UpdateWordRegisterValue(0, AcadiaR1.DISABLE_OUTPUT, 0)
        UpdatePhaseCount(0)
        Assert.Equal(4, Device(0).LoopNumber(0).NumberOfPhases)
        Assert.Equal(2, Device(0).LoopNumber(1).NumberOfPhases)
        UpdateWordRegisterValue(0, AcadiaR1.DISABLE_OUTPUT, 2)
        UpdatePhaseCount(0)
        Assert.Equal(4, Device(0).LoopNumber(0).NumberOfPhases)
        Assert.Equal(0, Device(0).LoopNumber(1).NumberOfPhases)
    End Sub

    ' Check values of "123456789": CRC-8 (PEC) F4, CRC-8 from FF FB, CRC-32 CBF43926.
    <Fact>
    Public Sub CrcsGiveTheStandardCheckValues()
        Dim data() As Byte = System.Text.Encoding.ASCII.GetBytes("123456789")
        Assert.Equal(&HF4, CInt(CRC8(data, 9)))
        Assert.Equal(&HFB, CInt(CRC8MTP(data, 9)))
        Assert.Equal(&HCBF43926, CRC32ByteArray(data))
        Assert.Equal(&H9BE3E0A3, CRC32ByteArray(data, 4))
        Assert.Equal(&HCBF43926, CalculateCRC32({"1234", "56789", "x"}, 2))
    End Sub

    Private Shared Sub NewAcadiaR1Device()
        Device.Clear()
        Device.Add(New DeviceClass("IR35212R1", False))
        TotalDevice = 1
        SelectedDeviceIndex = 0
    End Sub
End Class
