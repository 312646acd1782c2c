' The dongle layer: UsbCommandModule opens the dongle and carries the I2C transfers to the chips on
' its bus, here the dongle stand-in (stubs/SiUSBXp, found on LD_LIBRARY_PATH) with one Manhattan
' chip at I2C address 0x10 and PMBus address 0x40.
Public Class DongleTests
    Implements IDisposable

    ' Leaves the bus without chips, and the program offline, for the tests that follow.
    Public Sub Dispose() Implements IDisposable.Dispose
        Environment.SetEnvironmentVariable("SIUSBXP_CHIPS", Nothing)
        OpenUsbDevice()
    End Sub

    Friend Shared Function OpenDongleWithManhattan() As Boolean
        Environment.SetEnvironmentVariable("SIUSBXP_CHIPS", "0x10:Manhattan:0x34:0x40")
        OnlineMode = True
        Return OpenUsbDevice()
    End Function

    <Fact>
    Public Sub ARegisterWrittenOverI2cReadsBack()
        Assert.True(OpenDongleWithManhattan())
        Assert.Equal(0, i2cWriteReg(&H10, &H30, &H5A))
        Assert.Equal(CByte(&H5A), I2cReadReg(&H10, &H30))
    End Sub

    <Fact>
    Public Sub TheBusScanFindsTheChipWithItsProductAndPMBusAddress()
        Assert.True(OpenDongleWithManhattan())
        Assert.Equal(0, I2cScanAddress(True))
        Assert.NotEqual(CByte(0), ScanBuffer(&H10))
        Assert.Equal(CByte(0), ScanBuffer(&H11))
        Assert.Equal(CByte(&H34), ScanBuffer(&H80 + &H10))
        Assert.Equal(CByte(&H40), ScanBuffer(&H180 + &H10))
        Assert.Equal(CByte(0), ScanBuffer(&H200 + &H10))
    End Sub

    ' At its start the main window shows the dongle it found (part, revision and firmware), and
    ' the USB timer's board status poll marks an added device whose chip answers.
    <Fact>
    Public Sub TheMainWindowShowsTheDongleAndThePollFindsTheChip()
        Environment.SetEnvironmentVariable("SIUSBXP_CHIPS", "0x10:Manhattan:0x34:0x40")
        Using f As New MainForm
            f.Show()
            Assert.Equal("HW: USB006B", f.tssHardware.Text)
            Assert.Equal("FW : ver 1.8", f.tssFirmware.Text)
            f.AddDevice("IR38064", True)
            Dim giveUp As Date = Now.AddSeconds(5)
            While Device(0).i2cOK <> 2 And Now < giveUp
                Application.DoEvents()
                Threading.Thread.Sleep(20)
            End While
            Assert.Equal(CByte(2), Device(0).i2cOK)
            f.Text = f.Text.Replace("*", "") ' so that closing does not ask to save
        End Using
    End Sub

    ' The word-addressed families page their image through register 0xFF: a loop field written
    ' word-wise reads back from its page, and the word at the same offset of page 0 stays blank.
    <Fact>
    Public Sub AWordFieldWrittenToItsPageReadsBack()
        Environment.SetEnvironmentVariable("SIUSBXP_CHIPS", "0x10:AcadiaR1:0x5A:0x40,0x41")
        Assert.True(OpenUsbDevice())
        Device.Clear()
        Device.Add(New DeviceClass("IR35212R1", False))
        TotalDevice = 1
        SelectedDeviceIndex = 0
        Assert.Equal(0, WriteWordRegister(0, AcadiaR1.L1_KPOLE2, 9))
        UpdateWordRegisterValue(0, AcadiaR1.L1_KPOLE2, 0)
        Assert.Equal(0, ReadRegister(0, AcadiaR1.L1_KPOLE2))
        Assert.Equal(9, GetWordRegisterValue(0, AcadiaR1.L1_KPOLE2))
        Assert.Equal(0, ReadRegister(0, AcadiaR1.LOOP_1_PHASE_ACTIVE_MAX))
        Assert.Equal("00", Device(0).Buffer(&H24))
        Assert.Equal("00", Device(0).Buffer(&H25))
    End Sub

    ' A chip that does not answer is reported, and with no chip on the bus there is no dongle, so
    ' the program runs offline.
    <Fact>
    Public Sub AnAbsentChipIsReportedAndNoChipMeansOffline()
        Assert.True(OpenDongleWithManhattan())
        Assert.Equal(-2, i2cWriteReg(&H11, &H30, &H5A))
        Environment.SetEnvironmentVariable("SIUSBXP_CHIPS", Nothing)
        Assert.False(OpenUsbDevice())
        Assert.False(UsbOk)
    End Sub
End Class
