Imports ElviNex.RockyR2RegisterList

' Rocky (IRPS5401) and RockyR2 (IRPS5401R2) 5-output PMICs: the register map of the device panel
' and the tools of its Design Tools, Utilities and Design Wizard tiles, on an added device (offline:
' the 6144-byte image, words low byte first) and on the dongle stand-in's RockyR2 chip at 0x10.
Public Class RockyTests
    Implements IDisposable

    Public Sub Dispose() Implements IDisposable.Dispose
        Environment.SetEnvironmentVariable("SIUSBXP_CHIPS", Nothing)
        OpenUsbDevice()
        OnlineMode = False
    End Sub

    ' The map's tree writes a field into its word of the image; the word box reads the word back.
    <Fact>
    Public Sub RockyMapTreeWritesAFieldAndTheWordBoxReadsItBack()
        UseDevice("IRPS5401")
        Using host = Hosted(New RockyRegisterMapUC)
            Dim map = DirectCast(host.Controls(0), RockyRegisterMapUC)
            Dim node = FindNode(map.trvRegister.Nodes, Function(n) n.Tag IsNot Nothing AndAlso map.FieldRegister(CInt(n.Tag)).Length = 8)
            Dim field = map.FieldRegister(CInt(node.Tag))
            map.trvRegister.SelectedNode = node
            map.nudTreeValue.Value = &HA5
            map.btnTreeWrite.PerformClick()
            Assert.Equal(&HA5, GetWordRegisterValue(0, field))
            map.txtRegisterAddress.Text = Hex(field.Address)
            map.btnReadRegister.PerformClick()
            Assert.Equal(Device(0).Buffer(field.Address + 1) & Device(0).Buffer(field.Address), map.txtRegisterData.Text)
            Assert.Equal(&HA5, (CInt("&H" & map.txtRegisterData.Text) >> (16 - field.Offset - 8)) And &HFF)
        End Using
    End Sub

    ' On the dongle stand-in: Write All Registers puts the RockyR2 image into the chip's pages,
    ' Read All Registers brings it back into the image.
    <Fact>
    Public Sub RockyR2MapWritesAllToTheChipAndReadsAllBack()
        UseDevice("IRPS5401R2")
        Environment.SetEnvironmentVariable("SIUSBXP_CHIPS", "0x10:RockyR2:0x52:0x40,0x41,0x42,0x43,0x44")
        OnlineMode = True
        Assert.True(OpenUsbDevice())
        Dim vout = RockyR2.L0_CMD_VOUT_COMMAND
        Using host = Hosted(New RockyR2RegisterMapUC)
            Dim map = DirectCast(host.Controls(0), RockyR2RegisterMapUC)
            UpdateWordRegisterValue(0, vout, &H133)
            map.btnWriteAllRegister.PerformClick()
            Assert.Equal("Write All done.", map.tssMessage.Text)
            UpdateWordRegisterValue(0, vout, 0)
            map.btnReadAllRegister.PerformClick()
            Assert.Equal("Read All done.", map.tssMessage.Text)
            Assert.Equal(&H133, GetWordRegisterValue(0, vout))
        End Using
    End Sub

    ' Save Config File then Load Config File: the whole image comes back.
    <Fact>
    Public Sub ConfigFileSavedAndLoadedBringsBackTheImage()
        UseDevice("IRPS5401")
        Dim temp = IO.Path.GetTempFileName()
        Dim path = temp & ".txt"
        Try
            Using host = Hosted(New RockyRegisterMapUC)
                Dim map = DirectCast(host.Controls(0), RockyRegisterMapUC)
                Device(0).Buffer(1602) = "33" : Device(0).Buffer(6143) = "7E"
                ChooseFile(Sub() map.btnSaveConfigFile.PerformClick(), path)
                Device(0).Buffer(1602) = "00" : Device(0).Buffer(6143) = "00"
                ChooseFile(Sub() map.btnLoadConfigFile.PerformClick(), path)
            End Using
            Assert.Equal("33", Device(0).Buffer(1602))
            Assert.Equal("7E", Device(0).Buffer(6143))
            Assert.Equal(path, Device(0).ConfigFile)
        Finally
            IO.File.Delete(path)
            IO.File.Delete(temp)
        End Try
    End Sub

    ' A RockyR2 config file is saved with the user password asked for: the file carries that
    ' password, the image keeps its own.
    <Fact>
    Public Sub RockyR2ConfigFileCarriesThePasswordAskedFor()
        UseDevice("IRPS5401R2")
        UpdateWordRegisterValue(0, RockyRegisterMapUC.USER_PASSWORD, &H1234)
        Dim temp = IO.Path.GetTempFileName()
        Dim path = temp & ".txt"
        Try
            Using host = Hosted(New RockyR2RegisterMapUC)
                Dim map = DirectCast(host.Controls(0), RockyR2RegisterMapUC)
                ChooseFile(Sub() OnDialog(Of RockyR2RegMapPassword)(Sub() map.btnSaveConfigFile.PerformClick(),
                                                                    Sub(p)
                                                                        Assert.Equal("1234", p.txtPassword.Text)
                                                                        p.txtPassword.Text = "BEEF"
                                                                        p.btnOK.PerformClick()
                                                                    End Sub), path)
            End Using
            Dim regmap(6143) As String
            Assert.True(RockyRegisterMapUC.ReadConfigFile(path, regmap))
            Assert.Equal(&HBEEF, GetWordRegisterValue(regmap, RockyRegisterMapUC.USER_PASSWORD))
            Assert.Equal(&H1234, GetWordRegisterValue(0, RockyRegisterMapUC.USER_PASSWORD))
        Finally
            IO.File.Delete(path)
            IO.File.Delete(temp)
        End Try
    End Sub

    ' Advanced Vout/Vin tile (started from scratch): with auto-generate on, the Vout limits follow
    ' VOUT_COMMAND; Set Values with switcher A at 1.2 V and VOUT_MODE -8 gives VOUT_COMMAND 0x0133
    ' and VOUT_MODE 0x18 in the image.
    <Fact>
    Public Sub AdvancedVoutVinSetValuesWritesVoutCommandAndMode()
        UseDevice("IRPS5401R2")
        Using tiles = Hosted(New RockyR2DesignToolsUC)
            ' The tool asks how to start in its Load; it is driven once that dialog has closed.
            Dim started As Boolean = False, done As Boolean = False
            Dim failure As Exception = Nothing
            Using poll As New Timer With {.Interval = 50}
                AddHandler poll.Tick, Sub(sender, e)
                                          Dim f = Application.OpenForms.OfType(Of RockyR2VoutVinAdvancedDesignWizard)().FirstOrDefault(Function(x) x.Visible)
                                          If started And Not done And f IsNot Nothing Then
                                              done = True
                                              Try
                                                  f.radSWAModeNeg8.Checked = True
                                                  f.chkFollowAutoValuesVout.Checked = True
                                                  ' above 2 V each warning still comes before its fault
                                                  f.nudSWAVoutCommand.Value = 3.3D
                                                  Assert.True(f.nudSWAOvWarnLimit.Value < f.nudSWAOvFaultLimit.Value And f.nudSWAUvFaultLimit.Value < f.nudSWAUvWarnLimit.Value)
                                                  f.nudSWAVoutCommand.Value = 1.2D
                                                  ' auto-generated: faults 0.4 V off the command, margins 10 %, power good 0.1 V below
                                                  Assert.Equal(1.6D, f.nudSWAOvFaultLimit.Value)
                                                  Assert.Equal(1.32D, f.nudSWAMarginHigh.Value)
                                                  Assert.Equal(1.1D, f.nudSWAPowerGoodOn.Value)
                                                  f.btnSetValues.PerformClick()
                                              Catch ex As Exception
                                                  failure = ex
                                              End Try
                                              f.Close()
                                          End If
                                          For Each s In Application.OpenForms.OfType(Of RockyR2AdvancedVinVoutSettingsStartUp)().Where(Function(x) x.Visible).ToList()
                                              s.btnStartFromScratch.PerformClick()
                                              started = True
                                          Next
                                      End Sub
                poll.Start()
                Click(Find(tiles, "picBox0"))
            End Using
            Assert.True(done)
            If failure IsNot Nothing Then Throw failure
        End Using
        Assert.Equal(&H133, GetWordRegisterValue(0, RockyR2.L0_CMD_VOUT_COMMAND))
        Assert.Equal(&H18, GetWordRegisterValue(0, RockyR2.L0_CMD_VOUT_MODE))
    End Sub

    ' Efficiency tile: a sweep shows the result charts, whose junction temperature and allowed
    ' dissipation follow one thermal resistance: (Tj - Ta) / Pdiss = (125 - Ta) / Pmax. The tool
    ' takes each switcher's frequency from FREQUENCY_SWITCH (600 kHz here, Linear11 0x0258).
    <Fact>
    Public Sub EfficiencySweepShowsConsistentThermalResults()
        UseDevice("IRPS5401R2")
        For Each fsw In {RockyR2.L0_CMD_FREQUENCY_SWITCH, RockyR2.L1_CMD_FREQUENCY_SWITCH, RockyR2.L2_CMD_FREQUENCY_SWITCH, RockyR2.L3_CMD_FREQUENCY_SWITCH}
            UpdateWordRegisterValue(0, fsw, &H258)
        Next
        Using tiles = Hosted(New RockyR2DesignToolsUC)
            OnDialog(Of RockyR2EfficiencyTool)(Sub() Click(Find(tiles, "picBox1")),
                Sub(f)
                    f.nudTambient.Value = 25
                    f.btnEfficiencySweep.PerformClick()
                    Dim charts = Application.OpenForms.OfType(Of RockyR2EfficiencyResultCharts)().Single()
                    Dim tj = CDbl(charts.txtTempJunction.Text), pdiss = CDbl(charts.txtPdiss.Text), pmax = CDbl(charts.txtMaxDiss.Text)
                    Assert.True(pdiss > 0)
                    Assert.InRange((tj - 25) / pdiss, (125 - 25) / pmax * 0.98, (125 - 25) / pmax * 1.02)
                    Assert.StartsWith("Ta = 25", charts.lblTaAirFlow.Text)
                End Sub)
        End Using
    End Sub

    ' Efficiency tile: the sweep is allowed only with at least 0.5 V between the LDO's Vin and Vout.
    <Fact>
    Public Sub EfficiencySweepNeedsLdoHeadroom()
        UseDevice("IRPS5401R2")
        Using tiles = Hosted(New RockyR2DesignToolsUC)
            OnDialog(Of RockyR2EfficiencyTool)(Sub() Click(Find(tiles, "picBox1")),
                Sub(f)
                    f.nudLDOVin.Value = 3.3D
                    f.nudLDOVout.Value = 3D
                    Assert.False(f.btnEfficiencySweep.Enabled)
                    f.nudLDOVout.Value = 2.5D
                    Assert.True(f.btnEfficiencySweep.Enabled)
                End Sub)
        End Using
    End Sub

    ' Loop Gain tile: Apply writes switcher A's Kp/Ki from the user boxes, or the recommended
    ' values when "use recommended" is checked.
    <Fact>
    Public Sub LoopGainAppliesUserOrRecommendedKpKi()
        UseDevice("IRPS5401R2")
        Using tiles = Hosted(New RockyR2DesignToolsUC)
            OnDialog(Of RockyR2LoopGain)(Sub() Click(Find(tiles, "picBox4")),
                Sub(f)
                    Dim swa = AllControls(f).OfType(Of RockyR2LoopGainUC)().First()
                    swa.chkUseRecommendedValues.Checked = False
                    swa.nudUserKp.Value = 12
                    swa.nudUserKi.Value = 7
                    f.btnApply.PerformClick()
                    Assert.Equal(12, GetWordRegisterValue(0, RockyR2.L0_KP))
                    Assert.Equal(7, GetWordRegisterValue(0, RockyR2.L0_KI))
                    swa.chkUseRecommendedValues.Checked = True
                    f.btnApply.PerformClick()
                    Assert.Equal(CInt(swa.nudRecKp.Value), GetWordRegisterValue(0, RockyR2.L0_KP))
                    Assert.Equal(CInt(swa.nudRecKi.Value), GetWordRegisterValue(0, RockyR2.L0_KI))
                End Sub)
        End Using
    End Sub

    ' MIC File Generator tile: with four images, the config file chosen for image 3 also fills
    ' images 0-2; the .mic saved with CRC8 reads back through the register map's MIC reader.
    <Fact>
    Public Sub MicGeneratorWritesImagesTheMapReadsBack()
        UseDevice("IRPS5401R2")
        Dim config = IO.Path.GetTempFileName()
        Dim temp = IO.Path.GetTempFileName()
        Dim mic = temp & ".mic"
        Try
            IO.File.WriteAllLines(config, {"// test", "0642 33", "0643 01"})
            Using tiles = Hosted(New RockyR2UtilitiesUC)
                OnDialog(Of RockyR2MultipleConfigFileGenerator)(Sub() Click(Find(tiles, "picBox1")),
                    Sub(f)
                        f.nudProgMax.Value = 4
                        Dim image3 = AllControls(f).OfType(Of RockyR2ConfigFileListUC)().First(Function(u) u.lblConfigNo.Text = "3")
                        ChooseFile(Sub() Click(image3.lblConfigFile), config)
                        ChooseFile(Sub() Click(f.btnSaveFileWithCRC8), mic)
                    End Sub)
            End Using
            Dim images = RockyRegisterMapUC.ReadMicImages(mic)
            Assert.Equal({0, 1, 2, 3}, images.Keys.ToArray())
            Assert.Equal("33", images(3)(&H642))
            Assert.Equal("01", images(0)(&H643))
            Assert.Contains(IO.File.ReadAllLines(mic), Function(l) l.StartsWith("[Image 03] - 0x"))
        Finally
            IO.File.Delete(config) : IO.File.Delete(temp) : IO.File.Delete(mic)
        End Try
    End Sub

    ' Design Wizard tab: Save to File writes the design in hand as a .pcd (here from the tile, after
    ' the disable-the-device warning); Load Existing Design File reads it and goes to the first
    ' step, whose I2C address, stored by Next, is saved and loaded again.
    <Fact>
    Public Sub DesignWizardSavesAPcdThatLoadsBack()
        UseDevice("IRPS5401R2")
        Dim temp = IO.Path.GetTempFileName()
        Dim first = temp & ".pcd", second = temp & "2.pcd"
        Try
            Using tiles = Hosted(New RockyR2DesignWizardUC)
                OnWizard(Sub() Click(Find(tiles, "picBox0")), Sub(w) ChooseFile(Sub() Click(w.btnSaveToFile), first))
            End Using
            Assert.StartsWith("// IXLAVO GardeTo Design File - Version 4", IO.File.ReadAllLines(first)(0))
            Using w As New RockyR2DesignWizard
                w.Show()
                ChooseFile(Sub() Click(w.btnLoadExistingDesignFile), first)
                Assert.Equal(1, w.tabDesignWizard.SelectedIndex)
                w.nudI2cAddress.Value = &H15
                Click(w.btnNext)
                ChooseFile(Sub() Click(w.btnSaveToFile), second)
            End Using
            Using w As New RockyR2DesignWizard
                w.Show()
                ChooseFile(Sub() Click(w.btnLoadExistingDesignFile), second)
                Assert.Equal(21D, w.nudI2cAddress.Value)
            End Using
        Finally
            IO.File.Delete(first) : IO.File.Delete(second) : IO.File.Delete(temp)
        End Try
    End Sub

    ' Checker tile: a PMBus address other than the default 0x40 is listed with its suggestion (the
    ' right I2C address is not), and Fix All writes the suggestion.
    <Fact>
    Public Sub CheckerListsAWrongAddressAndFixAllRepairsIt()
        UseDevice("IRPS5401R2")
        UpdateWordRegisterValue(0, RockyR2.I2C_DEVICE_ADDR, &H10)
        UpdateWordRegisterValue(0, RockyR2.PMB_DEVICE_ADDR, &H22)
        Using tiles = Hosted(New RockyR2UtilitiesUC)
            OnDialog(Of RockyR2Checker)(Sub() Click(Find(tiles, "picBox0")),
                Sub(f)
                    f.btnCheck.PerformClick()
                    Dim row = RowOf(f.lvwChecker, RockyR2.PMB_DEVICE_ADDR.Name)
                    Assert.NotNull(row)
                    Assert.Equal("34", row.SubItems(3).Text)
                    Assert.Equal("64", row.SubItems(4).Text)
                    Assert.Null(RowOf(f.lvwChecker, RockyR2.I2C_DEVICE_ADDR.Name))
                    f.btnFixAll.PerformClick()
                End Sub)
        End Using
        Assert.Equal(&H40, GetWordRegisterValue(0, RockyR2.PMB_DEVICE_ADDR))
    End Sub

    ' Checker tile: limits that match their commanded voltage exactly (2.6 V + 0.4 V = &H300, 1.4 V
    ' - 0.4 V = &H100) are not listed.
    <Fact>
    Public Sub CheckerAcceptsLimitsOnAWholeHighByte()
        UseDevice("IRPS5401R2")
        UpdateWordRegisterValue(0, RockyR2.L0_CMD_VOUT_COMMAND, 666)
        UpdateWordRegisterValue(0, RockyR2.L0_CMD_VOUT_OV_FAULT_LIMIT, &H300)
        UpdateWordRegisterValue(0, RockyR2.L1_CMD_VOUT_COMMAND, 359)
        UpdateWordRegisterValue(0, RockyR2.L1_CMD_VOUT_UV_FAULT_LIMIT, &H100)
        Using tiles = Hosted(New RockyR2UtilitiesUC)
            OnDialog(Of RockyR2Checker)(Sub() Click(Find(tiles, "picBox0")),
                Sub(f)
                    f.btnCheck.PerformClick()
                    Assert.Null(RowOf(f.lvwChecker, "L0_" & RockyR2.L0_CMD_VOUT_OV_FAULT_LIMIT.Name))
                    Assert.Null(RowOf(f.lvwChecker, "L1_" & RockyR2.L1_CMD_VOUT_UV_FAULT_LIMIT.Name))
                End Sub)
        End Using
    End Sub

    ' Rocky Device Mode tile: C+D combined and the external driver of switcher A go into their
    ' registers, and the tool shows them again when it opens next.
    <Fact>
    Public Sub DeviceModeWritesCombinedCdAndExternalDriver()
        UseDevice("IRPS5401")
        UpdateWordRegisterValue(0, RockyRegisterList.Rocky.L0_INTERNAL_DRIVER, 1)
        Using tiles = Hosted(New RockyrDesignToolsUC)
            OnDialog(Of RockyDeviceMode)(Sub() Click(Find(tiles, "picBox0")),
                Sub(f)
                    Assert.False(f.chkExternalDriver.Checked)
                    f.chkCombineCD.Checked = True
                    f.chkExternalDriver.Checked = True
                    f.btnApply.PerformClick()
                End Sub)
            Assert.Equal(1, GetWordRegisterValue(0, RockyRegisterList.Rocky.COMBINE_OUTPUTS_C_D))
            Assert.Equal(0, GetWordRegisterValue(0, RockyRegisterList.Rocky.L0_INTERNAL_DRIVER))
            Assert.True(Device(0).CombinedCD)
            OnDialog(Of RockyDeviceMode)(Sub() Click(Find(tiles, "picBox0")), Sub(f) Assert.True(f.chkCombineCD.Checked And f.chkExternalDriver.Checked))
        End Using
    End Sub

    ' A Rocky device node shows without a licence the restricted map, for an FAE the full device
    ' panel; a RockyR2 node always shows its device panel.
    <Fact>
    Public Sub DeviceNodeShowsTheRestrictedOrFullPanelByUserLevel()
        Using f As New MainForm
            f.Show()
            ShowFloatingStatus = False ' the floating status window's timer stays off when a device node is shown
            f.AddDevice("IRPS5401", True)
            f.AddDevice("IRPS5401R2", True)
            Dim boardNode As TreeNode = f.trvDeviceMgr.Nodes("Board")
            Dim shown = Function(node As TreeNode) As Control
                            f.trvDeviceMgr.SelectedNode = boardNode
                            f.trvDeviceMgr.SelectedNode = node
                            Return f.SplitContainer1.Panel2.Controls.OfType(Of Panel)().Single(Function(p) p.Visible).Controls(0)
                        End Function
            Board.UserLevel = ""
            Assert.IsType(Of RockyRegisterMapPolUC)(shown(boardNode.Nodes(0)))
            Assert.IsType(Of RockyR2DeviceUC)(shown(boardNode.Nodes(1)))
            Board.UserLevel = "FAE"
            Assert.IsType(Of RockyDeviceUC)(shown(boardNode.Nodes(0)))
            Board.UserLevel = ""
            f.Text = f.Text.Replace("*", "") ' so that closing does not ask to save
        End Using
    End Sub

    ' ON_OFF_CONFIG on the LDO, whose stop mode box offers Hard Stop only: a soft-stop value (0x1A)
    ' opens the editor with a warning, showing Hard Stop, and Write stores the hard-stop code 0x1B.
    <Fact>
    Public Sub OnOffConfigOnTheLdoShowsASoftStopAsHardStop()
        UseDevice("IRPS5401R2")
        SelectedLoopIndex = 4
        Device(0).LoopNumber(4).PMBusReadBuffer(CommandName2Index(0, 4, "ON_OFF_CONFIG"), 1) = &H1A
        Using host = Hosted(New PMBusCommandUC)
            Dim uc = DirectCast(host.Controls(0), PMBusCommandUC)
            uc.LoadPMBusCommand("RockyR2 LDO")
            uc.AdjustCommand()
            Assert.Contains("Soft Stop is not supported", PMBusCommandTests.MessagesDuring(Sub() uc.SetPMBusCommand("ON_OFF_CONFIG")).Single())
            Dim c = uc.Controls.OfType(Of C02UC)().Single()
            Assert.Equal("Hard Stop", c.cboStopMode.Text)
            c.btnWrite.PerformClick()
        End Using
        Assert.Equal("1B", Device(0).Buffer(5 * 1024 + 512 + 2 * 2))
    End Sub

    ' Opens the design wizard (answering Yes to its warning), runs job on it and closes it.
    Private Shared Sub OnWizard(open As Action, job As Action(Of RockyR2DesignWizard))
        Dim done As Boolean = False
        Dim failure As Exception = Nothing
        Using poll As New Timer With {.Interval = 50}
            AddHandler poll.Tick, Sub(sender, e)
                                      For Each box In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Visible AndAlso x.GetType().Name.Contains("MessageBox")).ToList()
                                          AllControls(box).OfType(Of Button)().First(Function(c) c.Text.Replace("&", "") = "Yes").PerformClick()
                                      Next
                                      Dim w = Application.OpenForms.OfType(Of RockyR2DesignWizard)().FirstOrDefault(Function(x) x.Visible)
                                      If done Or w Is Nothing Then Exit Sub
                                      done = True
                                      Try
                                          job(w)
                                      Catch ex As Exception
                                          failure = ex
                                      End Try
                                      w.Close()
                                  End Sub
            poll.Start()
            open()
        End Using
        Assert.True(done, "the design wizard did not open")
        If failure IsNot Nothing Then Throw failure
    End Sub

End Class
