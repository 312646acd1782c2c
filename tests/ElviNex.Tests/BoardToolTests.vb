' Board-level tools: the I2C/PMBus debugger, the SVID double-frame emulator and the AVS
' emulator against the dongle stand-in (stubs/SiUSBXp), the CRC8 calculator and the Manhattan SVID
' config-file converter on data and files.
Public Class BoardToolTests
    Implements IDisposable

    ' Leaves the bus without chips, the dongle as the USB006 and the program offline.
    Public Sub Dispose() Implements IDisposable.Dispose
        Environment.SetEnvironmentVariable("SIUSBXP_CHIPS", Nothing)
        Environment.SetEnvironmentVariable("SIUSBXP_PART", Nothing)
        OpenUsbDevice()
        Board.UserLevel = ""
    End Sub

    ' Group command list: a VOUT_COMMAND row added and sent as one PMBus group command reaches the
    ' chip at 0x40, and the debugger's Read returns its two bytes.
    <Fact>
    Public Sub I2cDebuggerGroupCommandReachesTheChipAndReadsBack()
        Board.UserLevel = "POWERUSER"
        Assert.True(DongleTests.OpenDongleWithManhattan())
        Using f As New I2CBusDebugger
            f.Show()
            f.txtGroupCmdAddress.Text = "80"
            f.txtGroupCmdCommand.Text = "21"
            f.txtGroupCmdLowByte.Text = "34"
            f.txtGroupCmdHighByte.Text = "12"
            f.nudGroupCmdNoByte.Value = 2
            ShowTabOf(Button(f, "btnGroupCmdAdd"))
            Button(f, "btnGroupCmdAdd").PerformClick()
            f.radGroup.Checked = True
            Button(f, "btnGroupCmdSend").PerformClick()
            Assert.Equal("Group command sent", f.tssMessage.Text)

            f.txtSlaveAddress.Text = "40"
            f.chkEnablePEC.Checked = False
            f.nudNoTxData.Value = 1
            f.txtTxData1.Text = "21"
            f.nudNoRxData.Value = 2
            ShowTabOf(Button(f, "btnRead"))
            Button(f, "btnRead").PerformClick()
            Assert.Equal("34", f.txtRxData1.Text)
            Assert.Equal("12", f.txtRxData2.Text)
        End Using
    End Sub

    ' Brings the tab page that holds c to the front (a button on a hidden page does not click).
    Private Shared Sub ShowTabOf(c As Control)
        Dim p = c.Parent
        While p IsNot Nothing
            If TypeOf p Is TabPage Then DirectCast(p.Parent, TabControl).SelectedTab = DirectCast(p, TabPage)
            p = p.Parent
        End While
    End Sub

    ' CRC8 calculator: the PMBus PEC (CRC-8, polynomial 07, start 00) and the MTP check byte
    ' (start FF) of "123456789", bytes given with and without 0x and with mixed separators.
    <Fact>
    Public Sub Crc8CalculatesPecAndMtpCheckBytes()
        Using f As New CRC8Check
            f.txtData.Text = "31 32,33;0x34 35 36 37 38 0X39"
            Assert.Equal(CByte(&HF4), f.Calculate())
            f.radOTP.Checked = True
            Assert.Equal(CByte(&HFB), f.Calculate())
        End Using
    End Sub

    ' Manhattan SVID config-file converter: a 3-column file converted to ATE and back keeps its
    ' user-area value.
    <Fact>
    Public Sub SvidConfigFileConverterRoundTripsThroughAte()
        Board.UserLevel = ""
        Dim layout = ManhattanSVIDRegisterMapUC.SVIDLayout()
        Dim address = Enumerable.Range(layout.UserStart, layout.UserEnd - layout.UserStart + 1).First(Function(a) Not layout.Special.Contains(a))
        Dim source = IO.Path.GetTempFileName(), ate = IO.Path.GetTempFileName(), back = IO.Path.GetTempFileName()
        Try
            IO.File.WriteAllLines(source, {Hex(address).PadLeft(2, "0"c) & " A5 FF"})
            Using f As New ManhattanSVIDConfigFileConverter
                f.cboTargetFormat.SelectedIndex = 1
                Assert.Equal("", f.ConvertFile(source, ate))
                Assert.StartsWith("//", IO.File.ReadAllLines(ate)(0))
                f.cboTargetFormat.SelectedIndex = 0
                Assert.Equal("", f.ConvertFile(ate, back))
            End Using
            Assert.Contains(Hex(address).PadLeft(2, "0"c) & " A5 ", IO.File.ReadAllLines(back).First(Function(l) l.StartsWith(Hex(address).PadLeft(2, "0"c) & " ")) & " ")
        Finally
            IO.File.Delete(source) : IO.File.Delete(ate) : IO.File.Delete(back)
        End Try
    End Sub

    ' The converter's reader refuses an ATE file whose CRC32 does not match its rows, an Intel HEX
    ' file for a user who is not a power user, and a row that is not hex.
    <Fact>
    Public Sub SvidConfigFileConverterRefusesCorruptAteAndHexForUsers()
        Board.UserLevel = ""
        Dim layout = ManhattanSVIDRegisterMapUC.SVIDLayout()
        Dim source = IO.Path.GetTempFileName(), target = IO.Path.GetTempFileName()
        Try
            Using f As New ManhattanSVIDConfigFileConverter
                IO.File.WriteAllLines(source, {"//Initialize Important Registers", "//CRC32=0x00000000", "//NVM Configuration Data",
                                               "0x" & Hex(layout.UserStart).PadLeft(2, "0"c) & " 0x12 0xFF"})
                Assert.Equal("CRC mismatches. Config file is corrupted", f.ConvertFile(source, target))
                IO.File.WriteAllLines(source, {":0100000012ED", ":00000001FF"})
                Assert.Equal("Intel hex file format is not supported", f.ConvertFile(source, target))
                IO.File.WriteAllLines(source, {"ZZ 12 FF"})
                Assert.Equal("Invalid config file.", f.ConvertFile(source, target))
            End Using
        Finally
            IO.File.Delete(source) : IO.File.Delete(target)
        End Try
    End Sub

    ' SVID double-frame emulator on the SVID002 dongle: Send Frame loads the frame into the FPGA
    ' and sets its frame count (register 14), speed (15: 0x10 at 50 MHz) and start (10) registers.
    <Fact>
    Public Sub SvidFrameSetsTheFpgaRegisters()
        Environment.SetEnvironmentVariable("SIUSBXP_PART", "2")
        Assert.True(DongleTests.OpenDongleWithManhattan())
        Using f As New SvidDFEmulator
            f.Show()
            f.rad50MHz.Checked = True
            f.nudSvidAddress.Value = 0
            f.nudSvidCommand.Value = 1
            f.nudSvidPayload.Value = &H80
            Button(f, "btnSendSvidFrame").PerformClick()
            Assert.NotEqual(System.Drawing.Color.Red, f.tssMessage.ForeColor)
            Assert.Equal("00", f.lblSvidRxAck.Text)
        End Using
        Assert.Equal(0, ReadFpgaReg(14))
        Assert.Equal(CByte(0), FpgaRxData(0))
        Assert.Equal(0, ReadFpgaReg(15))
        Assert.Equal(CByte(&H10), FpgaRxData(0))
        Assert.Equal(0, ReadFpgaReg(10))
        Assert.Equal(CByte(1), FpgaRxData(0))
    End Sub

    ' AVS emulator: the Read frame of rail 0 carries start code 01, command 11 and its 3-bit CRC
    ' (x^3 + x + 1 from 111; 2 for 0x70000000, worked by polynomial division), and the CRC sees a
    ' change in any of the 29 bits before it.
    <Fact>
    Public Sub AvsFrameCarriesItsCrc()
        Using f As New AVSEmulator
            Assert.Equal(&H70000002UI, f.AvsFrame())
        End Using
        Assert.Equal(5, AVSEmulator.AvsCrc(&H7FFFFFF8UI))
        For bit = 3 To 31
            Assert.NotEqual(2, AVSEmulator.AvsCrc(&H70000000UI Xor (1UI << bit)))
        Next
    End Sub

    ' Config file converter (toolbar): an Acadia config file converted to AcadiaR2 carries each
    ' register both families share (here the first one) into the AcadiaR2 word and bits of that
    ' register, in a CRC32-headed AcadiaR2 file; the registers new to AcadiaR2 are left as they are.
    ' A value too wide for its AcadiaR2 field (L0_diode_emu_pw 15, 4 bits on Acadia, 3 on
    ' AcadiaR2) becomes the largest that fits, 7.
    <Fact>
    Public Sub ConfigFileConverterCarriesSharedRegistersFromAcadiaToAcadiaR2()
        Dim targetList = AcadiaR2RegisterList.AcadiaR2.ConversionRegisterList
        Dim common = AcadiaRegisterList.Acadia.ConversionRegisterList.First(Function(r) r.Length > 1 AndAlso targetList.Any(Function(t) t.Name = r.Name))
        Dim target = targetList.First(Function(t) t.Name = common.Name)
        Dim image = Enumerable.Repeat("00", 3072).ToArray()
        UpdateWordRegisterValue(image, common, 2)
        UpdateWordRegisterValue(image, AcadiaRegisterList.Acadia.L0_DIODE_EMU_PW, 15)
        Dim lines = ConvertAcadia(image, "AcadiaR2")
        Assert.Contains(lines, Function(l) l.StartsWith("//CRC32 : 0x"))
        Assert.Contains(lines, Function(l) l = "//Device Family : AcadiaR2")
        Dim result = Enumerable.Repeat("00", 3072).ToArray()
        For Each line In lines.Where(Function(l) Not l.StartsWith("//") And l.Length >= 7)
            result(CInt("&H" & line.Substring(0, 4))) = line.Substring(5, 2)
        Next
        Assert.Equal(2, GetWordRegisterValue(result, target))
        Assert.Equal(7, GetWordRegisterValue(result, AcadiaR2RegisterList.AcadiaR2.L0_DIODE_EMU_PW))
    End Sub

    ' The converter to ManhattanSVID with no device added: the user skips through every register
    ' new to ManhattanSVID (each shown once, its decoder text read for the target family) and gets
    ' the 256-row ManhattanSVID file.
    <Fact>
    Public Sub ConfigFileConverterToManhattanSvidSkipsThroughItsNewRegistersWithNoDevice()
        Device.Clear() : TotalDevice = 0 : SelectedDeviceIndex = 0
        Assert.Equal(256, ConvertAcadia(Enumerable.Repeat("00", 3072).ToArray(), "ManhattanSVID").Length)
    End Sub

    ' The converter says so, and writes nothing, when the target is a listed family it has no
    ' register list for (Rocky) or when the chosen file cannot be opened (held by another process).
    <Fact>
    Public Sub ConfigFileConverterReportsAnUnsupportedTargetAndAFileItCannotOpen()
        Dim temp = IO.Path.GetTempFileName()
        Dim source = temp & ".txt", converted = temp & "-Rocky.txt"
        Try
            IO.File.WriteAllLines(source, Enumerable.Range(0, 3072).Select(Function(a) Hex(a).PadLeft(4, "0"c) & " 00 FF"))
            Using f As New ConfigFileConverter
                f.Show()
                f.cboTargetFamily.SelectedItem = "Rocky"
                Assert.Contains("not supported", ChooseFiles(Sub() f.btnConvert.PerformClick(), source, converted))
                Assert.False(IO.File.Exists(converted))
                Using New IO.FileStream(source, IO.FileMode.Open, IO.FileAccess.ReadWrite, IO.FileShare.None)
                    Assert.Contains("corrupted", ChooseFiles(Sub() f.btnConvert.PerformClick(), source))
                End Using
            End Using
        Finally
            IO.File.Delete(source) : IO.File.Delete(temp)
        End Try
    End Sub

    ' Converts an Acadia image to targetFamily with the toolbar's converter, the files chosen in its
    ' dialogs, and returns the lines of the converted file.
    Private Shared Function ConvertAcadia(image As String(), targetFamily As String) As String()
        Dim temp = IO.Path.GetTempFileName()
        Dim source = temp & ".txt", converted = temp & "-" & targetFamily & ".txt" ' the converter reads .txt and .mic; saving over a file asks first
        Try
            IO.File.WriteAllLines(source, Enumerable.Range(0, 3072).Select(Function(a) Hex(a).PadLeft(4, "0"c) & " " & image(a) & " FF"))
            Using f As New ConfigFileConverter
                f.Show()
                f.cboSourceFamily.SelectedItem = "Acadia"
                f.cboTargetFamily.SelectedItem = targetFamily
                Assert.Null(ChooseFiles(Sub() f.btnConvert.PerformClick(), source, converted))
            End Using
            Return IO.File.ReadAllLines(converted)
        Finally
            IO.File.Delete(source) : IO.File.Delete(converted) : IO.File.Delete(temp)
        End Try
    End Function

    ' I2C debugger, Read OTP CRC8: shows the CRC byte the chip holds (here 3C in register B1 of a
    ' ManhattanSVID chip), read into the device image.
    <Fact>
    Public Sub I2cDebuggerShowsTheOtpCrcByteOfTheChip()
        UseChip("0x10:ManhattanSVID:0x63:0x40", "IR38163")
        Assert.Equal(0, i2cWriteReg(&H10, ManhattanSVID.OTP_CRC_BYTE.Address, &H3C))
        Using f As New I2CBusDebugger
            f.Show()
            ShowTabOf(Button(f, "btnReadOTPCRC8"))
            Button(f, "btnReadOTPCRC8").PerformClick()
            Assert.Equal("0x3C", f.Label51.Text)
        End Using
    End Sub

    ' SVP - PMBus on an Acadia (R0) device: the valid-data run of the word command VOUT_COMMAND
    ' writes each generated word to both loops and reads the whole word back.
    <Fact>
    Public Sub SvpPMBusWritesAndReadsBackAWordOnAnAcadia()
        UseChip("0x10:Acadia:0x5A:0x40,0x41", "IR35212")
        Using f As New SvpPMBus
            f.Show()
            f.cboPMBusCommands.SelectedIndex = f.cboPMBusCommands.Items.IndexOf("21 - VOUT_COMMAND")
            Button(f, "btnRunPMBusTest").PerformClick()
            Assert.Equal(2, f.txtTestResults.Lines.Count(Function(l) l.StartsWith("read successful")))
            Assert.DoesNotContain(f.txtTestResults.Lines, Function(l) l.StartsWith("read failed"))
        End Using
    End Sub

    ' SVID register map (Power User > Baxter Debug), Run Test of the write protection on an
    ' Acadia device, in the program's offline mode: the run writes its report to its end, the
    ' registers it left untested included.
    <Fact>
    Public Sub SvidRegisterMapRunTestReportsOnAcadia()
        Environment.SetEnvironmentVariable("SIUSBXP_CHIPS", Nothing)
        OpenUsbDevice() ' as the program starts: no dongle
        UseDevice("IR35212")
        Dim report = RunProtectionTest("Acadia", &H10, "Write Protection", "Password", "Configuration")
        Assert.Contains("Device: Acadia", report)
        Assert.Contains(report, Function(l) l.StartsWith("Registers not tested by the write protection test:"))
    End Sub

    ' SVID register map, Run Test on the SVID002 dongle stand-in: the protection byte takes each
    ' field at the offset and width its register list gives, and the device image holds it as hex
    ' text. Acadia read-write Pin / Configuration: 0x35 at 0x2B; Baxter read Pin / No Protection:
    ' 0x10 at 0x61 (its read mode; the read section is 0).
    <Fact>
    Public Sub SvidRegisterMapRunTestWritesTheProtectionByte()
        Environment.SetEnvironmentVariable("SIUSBXP_PART", "2")
        UseChip("0x10:Acadia:0x5A:0x40,0x41", "IR35212")
        RunProtectionTest("Acadia", &H10, "Read-Write Protection", "Pin", "Configuration")
        Assert.Equal("35", Device(0).Buffer(&H2B))
        Assert.Equal(CByte(&H35), I2cReadReg(&H10, &H2B))
        UseChip("0x08:Baxter:0x47:0x70,0x71", "IR3580")
        RunProtectionTest("Baxter", &H8, "Read Protection", "Pin", "No Protection")
        Assert.Equal("10", Device(0).Buffer(&H61))
        Assert.Equal(CByte(&H10), I2cReadReg(&H8, &H61))
    End Sub

    ' SVID register map, Run Test of the write protection, offline: each write check ends by
    ' putting the initial image back, and the image keeps two hex digits per byte (Acadia,
    ' Baxter), so the device opens after the run.
    <Fact>
    Public Sub SvidRegisterMapWriteRunKeepsTwoHexDigitsPerByte()
        OpenUsbDevice() ' as the program starts: no dongle
        UseDevice("IR35212")
        RunProtectionTest("Acadia", &H10, "Write Protection", "Password", "Configuration")
        Assert.All(Device(0).Buffer, Sub(b) Assert.Equal(2, b.Length))
        UseDevice("IR3580")
        RunProtectionTest("Baxter", &H8, "Write Protection", "Password", "No Protection")
        Assert.All(Device(0).Buffer, Sub(b) Assert.Equal(2, b.Length))
    End Sub

    ' Run Test of the SVID register map on the device at address, with one mode and one section for
    ' both writing and reading; returns the report the run leaves on the desktop.
    Private Shared Function RunProtectionTest(family As String, address As Integer, type As String, mode As String, section As String) As String()
        Dim desktop = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())
        IO.Directory.CreateDirectory(desktop)
        Environment.SetEnvironmentVariable("XDG_DESKTOP_DIR", desktop) ' where Mono puts the desktop
        Try
            Using f As New SvidRegMapControls
                f.Show()
                f.cboDeviceFamily.SelectedItem = family
                f.txtDeviceAddress.Text = Hex(address)
                f.cboProtectionType.SelectedItem = type
                f.cboReadProtectionMode.SelectedItem = mode
                f.cboWriteProtectionMode.SelectedItem = mode
                f.cboReadProtectionSection.SelectedItem = section
                f.cboWriteProtectionSection.SelectedItem = section
                Button(f, "btnRunTest").PerformClick()
            End Using
            Return IO.File.ReadAllLines(IO.Path.Combine(desktop, "Protection_Test.txt"))
        Finally
            Environment.SetEnvironmentVariable("XDG_DESKTOP_DIR", Nothing)
            IO.Directory.Delete(desktop, True)
        End Try
    End Function

    ' SVID register map, Write All: writes each byte of the device image over SVID with the 16-bit
    ' register write (FPGA register 14 = 5); the last frames carry the last address and its byte.
    ' (A three-byte image keeps the run short: each byte takes six SVID frames.)
    <Fact>
    Public Sub SvidRegisterMapWriteAllWritesTheImageOverSvid()
        UseChip("0x10:Manhattan:0x34:0x40", "IR38064")
        Device(0).BufferLoadDesign = {"00", "5A", "A5"}
        Using f As New SvidRegMapControls
            f.Show()
            Button(f, "btnWriteAllRegister").PerformClick()
        End Using
        Assert.Equal(0, ReadFpgaReg(14))
        Assert.Equal(CByte(5), FpgaRxData(0))
        Assert.Equal(2, (FpgaTxFrame(3, 1) And &HF) << 4 Or FpgaTxFrame(3, 0) >> 4)
        Assert.Equal(&HA5, (FpgaTxFrame(5, 1) And &HF) << 4 Or FpgaTxFrame(5, 0) >> 4)
    End Sub

    ' Opens the dongle with chips on its bus and makes partNumber the one device, selected.
    Private Shared Sub UseChip(chips As String, partNumber As String)
        Environment.SetEnvironmentVariable("SIUSBXP_CHIPS", chips)
        OnlineMode = True
        Assert.True(OpenUsbDevice())
        Device.Clear()
        Device.Add(New DeviceClass(partNumber, False))
        TotalDevice = 1 : SelectedDeviceIndex = 0 : SelectedLoopIndex = 0
    End Sub

    ' Answers the file dialogs open shows, one name each in turn, and skips through the
    ' converter's new-register dialog; returns the text of the message box it closed, if any.
    Private Shared Function ChooseFiles(open As Action, ParamArray names As String()) As String
        Dim answered As Integer = 0
        Dim message As String = Nothing
        Using poll As New Timer With {.Interval = 50}
            AddHandler poll.Tick, Sub(sender, e)
                                      For Each dialog As Form In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Visible).ToList()
                                          If dialog.GetType().Name.Contains("MessageBox") Then
                                              message = CStr(dialog.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(dialog))
                                              dialog.Close()
                                              Exit For
                                          End If
                                          If TypeOf dialog Is ConfigFileConverterNewRegisters Then
                                              While dialog.Visible
                                                  Button(dialog, "btnSkipRegister").PerformClick()
                                              End While
                                              Exit For
                                          End If
                                          Dim name = AllControls(dialog).OfType(Of ComboBox)().FirstOrDefault(Function(c) c.DropDownStyle <> ComboBoxStyle.DropDownList)
                                          Dim ok = AllControls(dialog).OfType(Of Button)().FirstOrDefault(Function(b) b.Text.Replace("&", "") = "Save" Or b.Text.Replace("&", "") = "Open")
                                          If name Is Nothing Or ok Is Nothing Then Continue For
                                          If answered = names.Length Then dialog.Close() : Exit For
                                          name.Text = names(answered)
                                          answered += 1
                                          ok.PerformClick()
                                          Exit For
                                      Next
                                  End Sub
            poll.Start()
            open()
        End Using
        Assert.Equal(names.Length, answered)
        Return message
    End Function

End Class
