Imports ElviNex.ManhattanSVIDRegisterList
Imports ElviNex.ManhattanSVIDR1RegisterList

' Manhattan (IR38060/62/63/64), ManhattanSVID (IR38163/65, 263/65, 363/65) and ManhattanSVIDR1
' families: the register map of the device panel and the tools of its tiles, on an added device
' (offline: the register image) and on the dongle stand-in's Manhattan chip at 0x10.
Public Class ManhattanTests
    Implements IDisposable

    ' The program opens the USB layer at its start (offline here, with no chip), which fills the
    ' Manhattan PMBus address maps the wizards read.
    Public Sub New()
        Environment.SetEnvironmentVariable("SIUSBXP_CHIPS", Nothing)
        OpenUsbDevice()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Environment.SetEnvironmentVariable("SIUSBXP_CHIPS", Nothing)
        OpenUsbDevice()
        OnlineMode = False
        Board.UserLevel = ""
    End Sub

    ' The map's tree writes a field into the image; the address box reads its register back.
    <Fact>
    Public Sub SvidMapTreeWritesAFieldAndTheAddressBoxReadsItBack()
        UseDevice("IR38163")
        Board.UserLevel = ""
        Using host = Hosted(New ManhattanSVIDRegisterMapUC)
            Dim map = DirectCast(host.Controls(0), ManhattanSVIDRegisterMapUC)
            map.trvRegister.SelectedNode = FindNode(map.trvRegister.Nodes, Function(n) n.Tag IsNot Nothing AndAlso map.FieldRegister(CInt(n.Tag)).Name = "svid_vboot")
            map.nudTreeValue.Value = &H8A
            map.btnTreeWrite.PerformClick()
            Assert.Equal(&H8A, GetRegisterValue(0, ManhattanSVID.SVID_VBOOT))
            map.txtRegisterAddress.Text = "75"
            map.txtRegisterData.Text = ""
            map.btnReadRegister.PerformClick()
            Assert.Equal("8A", map.txtRegisterData.Text)
        End Using
    End Sub

    ' On the dongle stand-in: Write All Registers puts the image into the chip, Read All Registers
    ' brings the chip's bytes back into the image.
    <Fact>
    Public Sub ManhattanMapWritesAllToTheChipAndReadsAllBack()
        UseDevice("IR38064")
        Assert.True(DongleTests.OpenDongleWithManhattan())
        Using host = Hosted(New ManhattanRegisterMapUC)
            Dim map = DirectCast(host.Controls(0), ManhattanRegisterMapUC)
            Device(0).Buffer(&H40) = "5A"
            map.btnWriteAllRegister.PerformClick()
            Assert.Equal("Write All done.", map.tssMessage.Text)
            Assert.Equal(CByte(&H5A), I2cReadReg(&H10, &H40))
            Device(0).Buffer(&H40) = "00"
            map.btnReadAllRegister.PerformClick()
            Assert.Equal("Read All done.", map.tssMessage.Text)
            Assert.Equal("5A", Device(0).Buffer(&H40))
        End Using
    End Sub

    ' The restricted page (no licence) on the dongle stand-in: after Read All, Write All puts the
    ' image into the chip and the device keeps its I2C address.
    <Fact>
    Public Sub RestrictedPageWritesAllToTheChipAtItsAddress()
        UseDevice("IR38064")
        Board.UserLevel = ""
        Assert.True(DongleTests.OpenDongleWithManhattan())
        ForceI2cPMBusOk = True
        Using host = Hosted(New ManhattanRegisterMapPolUC)
            Dim page = DirectCast(host.Controls(0), ManhattanRegisterMapPolUC)
            page.btnReadAllRegister.PerformClick()
            Device(0).Buffer(&H40) = "5A"
            page.btnWriteAllRegister.PerformClick()
        End Using
        ForceI2cPMBusOk = False
        Assert.Equal(&H10, CInt(Device(0).i2cAddress))
        Assert.Equal(CByte(&H5A), I2cReadReg(&H10, &H40))
    End Sub

    ' The restricted page online on the dongle stand-in, Load Config File with Options > Automatically
    ' Write Config File After Loading: the file's bytes go into the chip and the device keeps its
    ' I2C and PMBus addresses.
    <Fact>
    Public Sub RestrictedPageLoadConfigAutoWritesTheChipAtItsAddress()
        UseDevice("IR38064")
        Board.UserLevel = ""
        Assert.True(DongleTests.OpenDongleWithManhattan())
        AutoWrite = True
        Device(0).i2cOK = 2 ' as the status poll reports the chip
        Dim temp = IO.Path.GetTempFileName()
        Dim path = temp & ".txt"
        Try
            IO.File.WriteAllLines(path, {"20 80 FF", "40 5A FF"}) ' 0x20 bit 7: FCCM, so no question after the load
            Using host = Hosted(New ManhattanRegisterMapPolUC)
                ChooseFile(Sub() DirectCast(host.Controls(0), ManhattanRegisterMapPolUC).btnLoadConfig.PerformClick(), path)
            End Using
        Finally
            AutoWrite = False
            IO.File.Delete(path)
            IO.File.Delete(temp)
        End Try
        Assert.Equal(&H10, CInt(Device(0).i2cAddress))
        Assert.Equal(&H40, CInt(Device(0).LoopNumber(0).PMBusAddress))
        Assert.Equal(CByte(&H5A), I2cReadReg(&H10, &H40))
    End Sub

    ' Save Config File then Load Config File (3-column file, user level): the MTP user area comes
    ' back, an address outside it keeps the image's value.
    <Fact>
    Public Sub ConfigFileSavedAndLoadedBringsBackTheUserArea()
        UseDevice("IR38064")
        Board.UserLevel = ""
        Dim layout = ManhattanRegisterMapUC.ManhattanLayout()
        Dim temp = IO.Path.GetTempFileName()
        Dim path = temp & ".txt"
        Try
            Using host = Hosted(New ManhattanRegisterMapUC)
                Dim map = DirectCast(host.Controls(0), ManhattanRegisterMapUC)
                Device(0).Buffer(layout.UserStart) = "3C"
                Device(0).Buffer(layout.UserEnd + 1) = "11"
                ChooseFile(Sub() map.btnSaveConfigFile.PerformClick(), path)
                Device(0).Buffer(layout.UserStart) = "00"
                Device(0).Buffer(layout.UserEnd + 1) = "22"
                ChooseFile(Sub() map.btnLoadConfigFile.PerformClick(), path)
            End Using
            Assert.Equal("3C", Device(0).Buffer(layout.UserStart))
            Assert.Equal("22", Device(0).Buffer(layout.UserEnd + 1))
            Assert.Equal(path, Device(0).ConfigFile)
        Finally
            IO.File.Delete(path)
            IO.File.Delete(temp)
        End Try
    End Sub

    ' The other two formats of the map: ATE (CRC32) and Intel HEX (power users, all 256 bytes
    ' written) bring back the user area less the special registers; other addresses stay.
    <Fact>
    Public Sub AteAndIntelHexConfigFilesRoundTrip()
        UseDevice("IR38163")
        Dim layout = ManhattanSVIDRegisterMapUC.SVIDLayout()
        Dim image = CType(Device(0).Buffer.Clone, String())
        Dim plain = Enumerable.Range(layout.UserStart, layout.UserEnd - layout.UserStart + 1).First(Function(a) Not layout.Special.Contains(a))
        image(plain) = "A7" : image(layout.Special(0)) = "B8" : image(5) = "C9"
        Dim path = IO.Path.GetTempFileName()
        Try
            ManhattanSVIDRegisterMapUC.WriteConfigFile(image, path, CONST_ATE_FILE, layout, False)
            Dim regmap = CType(Device(0).Buffer.Clone, String())
            Assert.Equal("", ManhattanSVIDRegisterMapUC.ReadConfigFile(path, regmap, layout, False))
            Assert.Equal("A7", regmap(plain))
            Assert.Equal(Device(0).Buffer(layout.Special(0)), regmap(layout.Special(0)))

            Assert.Equal(Device(0).Buffer(5), regmap(5))

            ManhattanSVIDRegisterMapUC.WriteConfigFile(image, path, CONST_INTEL_HEX_FILE, layout, True)
            Assert.Equal(17, IO.File.ReadAllLines(path).Length) ' 16 records of 16 bytes and the end record
            regmap = CType(Device(0).Buffer.Clone, String())
            Assert.Equal("", ManhattanSVIDRegisterMapUC.ReadConfigFile(path, regmap, layout, True))
            Assert.Equal("A7", regmap(plain))
            Assert.Equal(Device(0).Buffer(layout.Special(0)), regmap(layout.Special(0)))
            Assert.Equal(Device(0).Buffer(5), regmap(5))
        Finally
            IO.File.Delete(path)
        End Try
    End Sub

    ' SVID design wizard from the Design Wizard tile (after the disable-the-device warning), on the
    ' dongle stand-in's ManhattanSVID chip at 0x10: Next stores the settings, Finish writes them
    ' into the image and the chip (the I2C address 0x10 without offset keeps the chip where it is).
    <Fact>
    Public Sub SvidWizardStoresAndWritesVbootToTheChip()
        UseDevice("IR38163")
        Environment.SetEnvironmentVariable("SIUSBXP_CHIPS", "0x10:ManhattanSVID:0x63:0x40")
        OnlineMode = True
        Assert.True(OpenUsbDevice())
        Dim messages As New List(Of String)
        Using tiles As New ManhattanSVIDDesignToolsUC
            Dim f = DirectCast(AnswerYes(Function() tiles.ToolForm(0)), SvidWizard)
            Using f
                f.Show()
                Dim page = DirectCast(f.ucExtended, SvidWizardExtendedUC)
                page.nudVboot.Value = &H8C
                page.nudI2cAddress.Value = &H10
                page.chkAddressOffset.Checked = False
                AnswerYes(Function() PerformClick(f.btnNext))
                Assert.False(f.btnNext.Enabled)
                messages = PMBusCommandTests.MessagesDuring(Sub() f.btnFinish.PerformClick())
            End Using
        End Using
        Assert.Empty(messages)
        Assert.Equal(&H8C, GetRegisterValue(0, ManhattanSVID.SVID_VBOOT))
        Assert.Equal(CByte(&H8C), I2cReadReg(&H10, ManhattanSVID.SVID_VBOOT.Address))
    End Sub

    ' PVID design wizard (IR38263): the parallel VID code 0 goes into its register, and the VID
    ' table the page opens lists each code's voltage at 5 mV and 10 mV steps.
    <Fact>
    Public Sub PvidWizardStoresTheVidCodeAndShowsTheVidTable()
        UseDevice("IR38263")
        Using tiles As New ManhattanSVIDDesignToolsUC
            Dim f = DirectCast(AnswerYes(Function() tiles.ToolForm(0)), PvidWizard)
            Using f
                f.Show()
                Dim page = DirectCast(f.ucExtended, PvidWizardExtendedUC)
                page.nudPvidVoltage0.Value = &H64
                OnDialog(Of VIDTable)(Sub() Click(Button(page, "btnVIDTable")),
                                      Sub(t)
                                          Assert.Equal(256, t.lvwRegDecode.Items.Count)
                                          Assert.Equal("0.250", t.lvwRegDecode.Items(1).SubItems(1).Text)
                                          Assert.Equal("3.040", t.lvwRegDecode.Items(255).SubItems(2).Text)
                                      End Sub)
                AnswerYes(Function() PerformClick(f.btnNext))
                f.btnFinish.PerformClick()
            End Using
        End Using
        Assert.Equal(&H64, GetRegisterValue(0, ManhattanSVID.PVID_V0))
    End Sub

    ' The SVID page's Vboot rules: codes 0x00, 0x01 and 0xFF are refused with their own warning and
    ' mark the wizard in error; a code above Vout Max gets the range warning.
    <Fact>
    Public Sub SvidWizardRefusesReservedAndOutOfRangeVbootCodes()
        UseDevice("IR38163")
        Using f As New SvidWizard
            f.Show()
            Dim page = DirectCast(f.ucExtended, SvidWizardExtendedUC)
            page.nudVboot.Value = 1
            page.CheckWarnings()
            Assert.True(VbootWarning(page).Active)
            Assert.StartsWith("0x00, 0x01 and 0xFF are not allowed", VbootWarning(page).GetToolTip(page.picVbootWarning))
            Assert.True(Device(0).WizardError)
            page.nudVoutMax.Value = page.nudVoutMax.Minimum
            page.nudVboot.Value = &HFD
            page.CheckWarnings()
            Assert.True(VbootWarning(page).Active)
            Assert.StartsWith("The range for vboot is", VbootWarning(page).GetToolTip(page.picVbootWarning))
        End Using
    End Sub

    ' The SVID page takes 0xFE, the 0 V code its own warning advises, without a warning, and shows a
    ' transition rate stored with the 0.25 step at that step, keeping its fraction.
    <Fact>
    Public Sub SvidWizardTakesTheZeroVoltVbootCodeAndKeepsTheStoredRateStep()
        UseDevice("IR38163")
        Dim address = ManhattanAddressDict(&H27)
        Dim word = SvidWizard.Linear11Word(2.75, -2)
        Device(0).Buffer(address) = Hex(word >> 8).PadLeft(2, "0"c)
        Device(0).Buffer(address + 1) = Hex(word And &HFF).PadLeft(2, "0"c)
        Using f As New SvidWizard
            f.Show()
            Dim page = DirectCast(f.ucExtended, SvidWizardExtendedUC)
            Assert.Equal(2, page.cboResolution.SelectedIndex)
            Assert.Equal(2.75D, page.nudTransitionRate.Value)
            page.nudVboot.Value = &HFE
            page.CheckWarnings()
            Assert.False(VbootWarning(page).Active)
        End Using
    End Sub

    ' The R1 SVID page shows a transition rate stored with the 0.25 step at that step, keeping its
    ' fraction.
    <Fact>
    Public Sub R1SvidWizardKeepsTheStoredRateStep()
        UseDevice("IR38164")
        Dim address = ManhattanAddressDict(&H27)
        Dim word = SvidWizard.Linear11Word(2.75, -2)
        Device(0).Buffer(address) = Hex(word >> 8).PadLeft(2, "0"c)
        Device(0).Buffer(address + 1) = Hex(word And &HFF).PadLeft(2, "0"c)
        Using f As New SvidR1Wizard
            f.Show()
            Dim page = DirectCast(f.ucExtended, SvidR1WizardExtendedUC)
            Assert.Equal(2, page.cboResolution.SelectedIndex)
            Assert.Equal(2.75D, page.nudTransitionRate.Value)
        End Using
    End Sub

    ' R1 Config Checker tile (IR38164 in SVID mode): a reserved high byte that is not 0 is listed
    ' with 00 as its value, and Fix All writes it.
    <Fact>
    Public Sub R1CheckerFlagsAReservedByteAndFixAllClearsIt()
        UseDevice("IR38164")
        Device(0).DeviceMode = "SVIDPmbus"
        UpdateRegisterValue(ManhattanSVIDR1.SVID_PVID_MODE, 1)
        UpdateRegisterValue(ManhattanSVIDR1.OT_FAULT_LIMIT_HIGH, 5)
        Using tiles As New ManhattanSVIDR1DesignToolsUC, f = tiles.ToolForm(1)
            f.Show()
            Button(f, "btnCheck").PerformClick()
            Dim row = RowOf(DirectCast(Find(f, "lvwChecker"), ListView), ManhattanSVIDR1.OT_FAULT_LIMIT_HIGH.Name)
            Assert.NotNull(row)
            Assert.Equal("05", row.SubItems(3).Text)
            Assert.Equal("00", row.SubItems(4).Text)
            Button(f, "btnFixAll").PerformClick()
        End Using
        Assert.Equal(0, GetRegisterValue(0, ManhattanSVIDR1.OT_FAULT_LIMIT_HIGH))
    End Sub

    ' R1 Config Checker tile: a zero SVID_VBOOT is listed with its default 0x76 as the new value.
    <Fact>
    Public Sub R1CheckerProposesTheDefaultForAZeroVboot()
        UseDevice("IR38164")
        Device(0).DeviceMode = "SVIDPmbus"
        UpdateRegisterValue(ManhattanSVIDR1.SVID_PVID_MODE, 1)
        UpdateRegisterValue(ManhattanSVIDR1.SVID_VBOOT, 0)
        Using tiles As New ManhattanSVIDR1DesignToolsUC, f = tiles.ToolForm(1)
            f.Show()
            Button(f, "btnCheck").PerformClick()
            Dim row = RowOf(DirectCast(Find(f, "lvwChecker"), ListView), ManhattanSVIDR1.SVID_VBOOT.Name)
            Assert.NotNull(row)
            Assert.Equal("76", row.SubItems(4).Text)
        End Using
    End Sub

    ' Configuration Comparator tile: two config files that differ in one byte mark that byte, and
    ' only that byte, in both grids.
    <Fact>
    Public Sub ComparatorMarksTheByteTwoFilesDifferIn()
        UseDevice("IR38064")
        Dim a = IO.Path.GetTempFileName(), b = IO.Path.GetTempFileName()
        Try
            IO.File.WriteAllLines(a, {"40 12", "41 55"})
            IO.File.WriteAllLines(b, {"40 34", "41 55"})
            Using tiles As New ManhattanUtilitiesUC, f = tiles.ToolForm(0)
                f.Show()
                ChooseFile(Sub() Button(f, "btnLoadConfig1").PerformClick(), a)
                ChooseFile(Sub() Button(f, "btnLoadConfig2").PerformClick(), b)
                Button(f, "btnCompare").PerformClick()
                Dim grid1 = DirectCast(f.GetType().GetField("lblRegMap1", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f), Label())
                Dim grid2 = DirectCast(f.GetType().GetField("lblRegMap2", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f), Label())
                Assert.Equal(System.Drawing.Color.Tomato, grid1(&H40).BackColor)
                Assert.Equal(System.Drawing.Color.Tomato, grid2(&H40).BackColor)
                Assert.NotEqual(System.Drawing.Color.Tomato, grid1(&H41).BackColor)
            End Using
        Finally
            IO.File.Delete(a) : IO.File.Delete(b)
        End Try
    End Sub

    ' The page's Vboot warning (its tooltip is active while the warning icon shows).
    Private Shared Function VbootWarning(page As SvidWizardExtendedUC) As ToolTip
        Return DirectCast(GetType(SvidWizardExtendedUC).GetField("vbootWarningMsg", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(page), ToolTip)
    End Function

    ' Map View Comparator tile: both grids read from the device image, the second then loaded from
    ' an ATE (CRC32) file; Compare marks the byte the file changes, and only that byte.
    <Fact>
    Public Sub MapViewComparatorMarksTheByteACrc32FileChanges()
        UseDevice("IR38064")
        Dim layout = ManhattanRegisterMapUC.ManhattanLayout()
        Dim image = CType(Device(0).Buffer.Clone, String())
        image(layout.UserStart) = "A5"
        Dim path = IO.Path.GetTempFileName()
        Try
            ManhattanSVIDRegisterMapUC.WriteConfigFile(image, path, CONST_ATE_FILE, layout, False)
            Using tiles As New ManhattanUtilitiesUC, f = DirectCast(tiles.ToolForm(1), ManhattanMapViewComparator)
                f.Show()
                f.btnReadReg1.PerformClick()
                f.btnReadReg2.PerformClick()
                ChooseFile(Sub() f.btnLoadCRC322.PerformClick(), path)
                f.btnCompare.PerformClick()
                Dim grid1 = DirectCast(f.GetType().GetField("lblRegMap1", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f), Label())
                Dim grid2 = DirectCast(f.GetType().GetField("lblRegMap2", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f), Label())
                Assert.Equal("A5", grid2(layout.UserStart).Text)
                Assert.Equal(System.Drawing.Color.Tomato, grid1(layout.UserStart).BackColor)
                Assert.NotEqual(System.Drawing.Color.Tomato, grid1(layout.UserStart + 1).BackColor)
            End Using
        Finally
            IO.File.Delete(path)
        End Try
    End Sub

    ' R1 SVID wizard from the R1 Design Wizard tile: the OCP fault limit goes into
    ' IOUT_OC_FAULT_LIMIT_LOW in 0.5 A units, from the list for users and from the number box for
    ' MOUNTAIN.
    <Fact>
    Public Sub R1SvidWizardStoresTheOcpLimitFromListOrNumberBox()
        UseDevice("IR38164")
        For Each level In {"", "MOUNTAIN"}
            Board.UserLevel = level
            Using tiles As New ManhattanSVIDR1DesignToolsUC
                Dim f = DirectCast(AnswerYes(Function() tiles.ToolForm(0)), SvidR1Wizard)
                Using f
                    f.Show()
                    Dim page = DirectCast(f.ucExtended, SvidR1WizardExtendedUC)
                    page.cboOCPFaultLimit.SelectedItem = "36"
                    page.nudOCPFaultLimit.Value = 20.5D
                    AnswerYes(Function() PerformClick(f.btnNext))
                    f.btnFinish.PerformClick()
                End Using
            End Using
            Assert.Equal(If(level = "", 72, 41), GetRegisterValue(0, ManhattanSVIDR1.IOUT_OC_FAULT_LIMIT_LOW))
        Next
    End Sub

    ' Manhattan Design Wizard tile (old wizard): inputs that are not positive numbers keep it on
    ' the first page; valid ones lead to the summary, whose limits follow Vout, Iout and Vin (OV
    ' fault 120 % of Vout, UV fault 80 %, OC fault 120 % of Iout, VIN_ON 90 % of Vin).
    <Fact>
    Public Sub OldDesignWizardRefusesBadInputsAndDerivesTheLimits()
        UseDevice("IR38064")
        Using tiles As New ManhattanDesignToolsUC
            Dim f = DirectCast(AnswerYes(Function() tiles.ToolForm(0)), ManhattanDesignWizardOld)
            Using f
                f.Show()
                Dim inputs = AllControls(f).OfType(Of UserInputs)().Single()
                inputs.txtVin.Text = "-5"
                f.btnNext.PerformClick()
                Assert.Equal(System.Drawing.Color.Pink, inputs.txtVin.BackColor)
                Assert.Empty(AllControls(f).OfType(Of UserSetup)())
                inputs.txtVin.Text = "12"
                inputs.txtVout.Text = "1.5"
                inputs.txtIout.Text = "20"
                f.btnNext.PerformClick()
                f.btnNext.PerformClick()
                Dim summary = AllControls(f).OfType(Of UserValidation)().Single()
                Assert.Equal("1.800", summary.lblVOUT_OV_FAULT_LIMIT.Text)
                Assert.Equal("1.200", summary.lblVOUT_UV_FAULT_LIMIT.Text)
                Assert.Equal("24", summary.lblIOUT_OC_FAULT_LIMIT.Text)
                Assert.Equal("10.8", summary.lblVIN_ON.Text)
                Assert.Equal("Close", f.btnNext.Text)
            End Using
        End Using
    End Sub

    ' ManhattanSVID Configuration Comparator tile on the dongle stand-in: Read Reg of the second map
    ' offline takes the device image, Read Reg of the first map online reads the chip; Compare marks
    ' the byte where chip and image differ.
    <Fact>
    Public Sub SvidComparatorReadsChipAndImageAndMarksTheDifference()
        UseDevice("IR38163")
        Dim address = ManhattanSVID.MtpUserStart
        Device(0).Buffer(address) = "11"
        Using tiles As New ManhattanSVIDUtilitiesUC, f = tiles.ToolForm(0)
            f.Show()
            Button(f, "btnReadReg2").PerformClick()
            Environment.SetEnvironmentVariable("SIUSBXP_CHIPS", "0x10:ManhattanSVID:0x63:0x40")
            OnlineMode = True
            Assert.True(OpenUsbDevice())
            ForceI2cPMBusOk = True
            Assert.Equal(0, i2cWriteReg(&H10, address, &H22))
            Button(f, "btnReadReg1").PerformClick()
            ForceI2cPMBusOk = False
            Button(f, "btnCompare").PerformClick()
            Dim grid1 = DirectCast(f.GetType().GetField("lblRegMap1", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f), Label())
            Dim grid2 = DirectCast(f.GetType().GetField("lblRegMap2", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f), Label())
            Assert.Equal("22", grid1(address).Text)
            Assert.Equal("11", grid2(address).Text)
            Assert.Equal(System.Drawing.Color.Tomato, grid1(address).BackColor)
            Assert.NotEqual(System.Drawing.Color.Tomato, grid1(address + 1).BackColor)
        End Using
    End Sub

    ' A device node shows, without a licence, the restricted page of its part (the non-PMBus page
    ' for IR38165, the POL map for IR38163 and for the R1 IR38164), and for an FAE the full device
    ' panel of its family.
    <Fact>
    Public Sub DeviceNodeShowsTheRestrictedOrFullPanelByUserLevel()
        Using f As New MainForm
            f.Show()
            ShowFloatingStatus = False ' the floating status window's timer stays off when a device node is shown
            f.AddDevice("IR38165", True)
            f.AddDevice("IR38163", True)
            f.AddDevice("IR38164", True)
            Dim boardNode As TreeNode = f.trvDeviceMgr.Nodes("Board")
            Dim shown = Function(node As TreeNode) As Control
                            f.trvDeviceMgr.SelectedNode = boardNode
                            f.trvDeviceMgr.SelectedNode = node
                            Return f.SplitContainer1.Panel2.Controls.OfType(Of Panel)().Single(Function(p) p.Visible).Controls(0)
                        End Function
            Board.UserLevel = ""
            Assert.IsType(Of ManhattanSVIDRegMapNonPMBusUC)(shown(boardNode.Nodes(0)))
            Assert.IsType(Of ManhattanSVIDRegisterMapPolUC)(shown(boardNode.Nodes(1)))
            Assert.IsType(Of ManhattanSVIDR1RegisterMapPolUC)(shown(boardNode.Nodes(2)))
            Board.UserLevel = "FAE"
            Assert.IsType(Of ManhattanSVIDDeviceUC)(shown(boardNode.Nodes(1)))
            Assert.IsType(Of ManhattanSVIDR1DeviceUC)(shown(boardNode.Nodes(2)))
            f.Text = f.Text.Replace("*", "") ' so that closing does not ask to save
        End Using
    End Sub

    ' The restricted page of a non-PMBus part (IR38165, no licence): a config file it saved compares
    ' as Pass with the image, and as Fail once a user-area byte of the image changes. (Each file
    ' dialog is used on the page as shown afresh: a page's second dialog starts from the last
    ' file's folder, found by its last "\", which a path without one does not have.)
    <Fact>
    Public Sub RestrictedPageSavesAConfigFileAndComparesIt()
        UseDevice("IR38165")
        Board.UserLevel = ""
        Dim layout = ManhattanSVIDRegisterMapUC.SVIDLayout()
        Dim address = Enumerable.Range(layout.UserStart, layout.UserEnd - layout.UserStart + 1).First(Function(a) Not layout.Special.Contains(a))
        Dim temp = IO.Path.GetTempFileName()
        Dim path = temp & ".txt"
        Dim compare = Function() As String
                          Using host = Hosted(New ManhattanSVIDRegMapNonPMBusUC)
                              Dim page = DirectCast(host.Controls(0), ManhattanSVIDRegMapNonPMBusUC)
                              ChooseFile(Sub() page.btnCompareConfig.PerformClick(), path)
                              Return page.lblPassFail.Text
                          End Using
                      End Function
        Try
            Using host = Hosted(New ManhattanSVIDRegMapNonPMBusUC)
                ChooseFile(Sub() DirectCast(host.Controls(0), ManhattanSVIDRegMapNonPMBusUC).btnSaveConfig.PerformClick(), path)
            End Using
            Assert.Equal("Pass", compare())
            Device(0).Buffer(address) = Hex(CInt("&H" & Device(0).Buffer(address)) Xor &H5A).PadLeft(2, "0"c)
            Assert.Equal("Fail", compare())
        Finally
            IO.File.Delete(path)
            IO.File.Delete(temp)
        End Try
    End Sub

    ' Register Map Decoder tile: Export to CSV writes the header and one row per decoded register.
    <Fact>
    Public Sub DecoderExportsTheDecodedRowsToCsv()
        UseDevice("IR38064")
        Dim temp = IO.Path.GetTempFileName()
        Dim path = temp & ".csv"
        Try
            Using tiles As New ManhattanUtilitiesUC, f = DirectCast(tiles.ToolForm(2), ManhattanRegMapDecoder)
                f.Show()
                ChooseFile(Sub() f.btnExport.PerformClick(), path)
                Dim lines = IO.File.ReadAllLines(path)
                Assert.Equal("Register,Register Value,Register Decoded", lines(0))
                Assert.NotEqual(0, f.lvwRegDecode.Items.Count)
                Assert.Equal(f.lvwRegDecode.Items.Count + 1, lines.Length)
                Assert.StartsWith(f.lvwRegDecode.Items(0).Text & ",", lines(1))
            End Using
        Finally
            IO.File.Delete(path)
            IO.File.Delete(temp)
        End Try
    End Sub

    ' The decoder reads Vout Max and the VID and Vout offsets in 5 mV VID steps: Vout Max code 151
    ' is 1 V, VID offset code 7 is 40 mV and Vout offset code 255 is one step down.
    <Fact>
    Public Sub DecoderShowsVoutMaxAndOffsetsInVidSteps()
        UseDevice("IR38163")
        Assert.Equal("1 V", DecodeRegisterValue("ManhattanSVID", "loop_1_VoutMax", 151))
        Assert.Equal("40 mV", DecodeRegisterValue("ManhattanSVID", "loop_1_vid_offset", 7))
        Assert.Equal("-5 mV", DecodeRegisterValue("ManhattanSVID", "loop_1_vout_offset", 255))
    End Sub

    Private Shared Function PerformClick(b As Button) As Object
        b.PerformClick()
        Return Nothing
    End Function

    ' Runs make, answering Yes to each message box shown meanwhile (the wizard's warnings).
    Private Shared Function AnswerYes(Of T)(make As Func(Of T)) As T
        Using poll As New Timer With {.Interval = 50}
            AddHandler poll.Tick, Sub(s, e)
                                      For Each box In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Visible AndAlso x.GetType().Name.Contains("MessageBox")).ToList()
                                          AllControls(box).OfType(Of Button)().First(Function(c) c.Text.Replace("&", "") = "Yes").PerformClick()
                                      Next
                                  End Sub
            poll.Start()
            Return make()
        End Using
    End Function

End Class
