Imports System.Drawing
Imports ElviNex.AcadiaR2RegisterList

' Acadia R2 family (IR352xxR2): the start-configuration chooser shown when a part is added, its
' register map page and the tools of its Design Tools tiles, on an added device (offline).
Public Class AcadiaR2Tests

    ' Adds an AcadiaR2 part as the Add Device menu does (manual addition), choosing entry choice of
    ' the StandardConfigFileSelect dialog that comes up; returns the entries it offered.
    Private Shared Function AddPart(partNumber As String, choice As Integer) As String()
        Dim offered() As String = Nothing
        OnDialog(Of StandardConfigFileSelect)(Sub() UseDevice(partNumber),
            Sub(f)
                offered = f.cboConfigFileSelector.Items.Cast(Of Object)().Select(Function(x) x.ToString()).ToArray()
                f.cboConfigFileSelector.SelectedIndex = choice
                f.btnOK.PerformClick()
            End Sub)
        Return offered
    End Function

    ' The chooser offers the part's IR352xx presets after the two fixed entries (none for a part
    ' without presets); the preset chosen becomes the image, row by its address.
    <Fact>
    Public Sub StartConfigurationChooserLoadsThePickedPreset()
        Assert.Equal(2, AddPart("IR35209R2", 0).Length)
        Assert.Equal(DeviceClassConstants.AcadiaR2Defaults(&H20), Device(0).Buffer(&H20))
        Dim offered = AddPart("IR35215R2", 3)
        Assert.Equal({IR35215_VCOREVSA_6PLUS1.FileName, IR35215_TRAVELLER_6PLUS1_165W_VR13_SERVER.FileName, IR35215_TDA21470_8PLUS0_PMBUS.FileName}, offered.Skip(2).ToArray())
        Dim preset = IR35215_TRAVELLER_6PLUS1_165W_VR13_SERVER.ConfigurationFile
        For row = 0 To preset.GetUpperBound(0)
            Assert.Equal(preset(row, 1), Device(0).Buffer(CInt("&H" & preset(row, 0))))
        Next
        Assert.Equal(2, Device(0).NumberOfLoops)
    End Sub

    ' The map's Common tree writes a field into the image; Load Standard (IR35215 8+0 VR13) puts
    ' that preset in the image.
    <Fact>
    Public Sub RegisterMapWritesAFieldAndLoadsAStandard()
        AddPart("IR35215R2", 0)
        Using host = Hosted(New AcadiaR2RegisterMapUC)
            Dim map = DirectCast(host.Controls(0), AcadiaR2RegisterMapUC)
            Dim row = Enumerable.Range(0, AcadiaR2RegisterDesigner.AcadiaR2RegDesigner.GetLength(0)).First(Function(i) AcadiaR2RegisterDesigner.AcadiaR2RegDesigner(i, 3) = "pmb_device_addr")
            map.trvRegisterCommon.SelectedNode = FindNode(map.trvRegisterCommon.Nodes, Function(n) n.Level = 1 AndAlso n.Text = AcadiaR2RegisterDesigner.AcadiaR2RegDesigner(row, 2))
            map.nudTreeValue.Value = &H45
            map.btnTreeWrite.PerformClick()
            Assert.Equal(&H45, GetWordRegisterValue(0, AcadiaR2.PMB_DEVICE_ADDR))
            map.tsmIR35215VR1380.PerformClick()
        End Using
        Dim preset = IR35215_8PLUS0_VR13.ConfigurationFile
        For r = 0 To preset.GetUpperBound(0)
            Assert.Equal(preset(r, 1), Device(0).Buffer(CInt("&H" & preset(r, 0))))
        Next
    End Sub

    ' Current Synthesis tile: an inductor in nH is stored as its reciprocal code (21333 / L rounded
    ' to nearest, so it reads back as the same nH), and the P term as given.
    <Fact>
    Public Sub CurrentSynthesisStoresTheInductorReciprocal()
        AddPart("IR35215R2", 0)
        Using host = Hosted(New AcadiaR2DesignToolsUC)
            Dim tiles = DirectCast(host.Controls(0), AcadiaR2DesignToolsUC)
            OnDialog(Of AcadiaR2CurrentSynthesis)(Sub() Click(tiles.PicBox(0)),
                Sub(f)
                    f.nudLoop1Inductor.Value = 150
                    f.nudLoop1PTerm.Value = 6
                    f.btnApply.PerformClick()
                End Sub)
        End Using
        Assert.Equal(142, GetWordRegisterValue(0, AcadiaR2.L0_INDUCTANCE_RECIPROCAL))
        Assert.Equal(6, GetWordRegisterValue(0, AcadiaR2.L0_ISYN_P))
    End Sub

    ' Phase Balance tile: the dialog shows the image's settings (frequency threshold in 46.9 kHz
    ' steps) and Apply writes the changed ones.
    <Fact>
    Public Sub PhaseBalanceShowsAndAppliesTheThresholds()
        AddPart("IR35215R2", 0)
        UpdateWordRegisterValue(0, AcadiaR2.L0_HSPB_FREQ_TH, 2)
        Using host = Hosted(New AcadiaR2DesignToolsUC)
            Dim tiles = DirectCast(host.Controls(0), AcadiaR2DesignToolsUC)
            OnDialog(Of AcadiaR2PhaseBalance)(Sub() Click(tiles.PicBox(2)),
                Sub(f)
                    Assert.Equal(2, f.nudLoop1FreqThr.Value)
                    Assert.Equal("93.8 kHz", f.lblLoop1FreqThr.Text)
                    f.nudLoop1FreqThr.Value = 3
                    f.chkLoop2EnLSPB.Checked = True
                    f.btnApply.PerformClick()
                End Sub)
        End Using
        Assert.Equal(3, GetWordRegisterValue(0, AcadiaR2.L0_HSPB_FREQ_TH))
        Assert.Equal(1, GetWordRegisterValue(0, AcadiaR2.L1_LSPB_EN))
    End Sub

    ' Power Saving tile: the dialog shows loop 2's phase threshold and Apply writes the changes.
    <Fact>
    Public Sub PowerSavingAppliesLoop2Settings()
        AddPart("IR35215R2", 0)
        UpdateWordRegisterValue(0, AcadiaR2.LOOP_2_PHASE1_THRESH, 4)
        Using host = Hosted(New AcadiaR2DesignToolsUC)
            Dim tiles = DirectCast(host.Controls(0), AcadiaR2DesignToolsUC)
            OnDialog(Of AcadiaR2PowerSaving)(Sub() Click(tiles.PicBox(3)),
                Sub(f)
                    Assert.Equal(4, f.tkbLoop2Phase1Thresh.Value)
                    f.tkbLoop2Phase1Thresh.Value = 6
                    f.nudLoop2DePw.Value = 2
                    f.btnApply.PerformClick()
                End Sub)
        End Using
        Assert.Equal(6, GetWordRegisterValue(0, AcadiaR2.LOOP_2_PHASE1_THRESH))
        Assert.Equal(2, GetWordRegisterValue(0, AcadiaR2.L1_DIODE_EMU_PW))
    End Sub

    ' Protection tile: Vin On (quarter volts on the slider) is stored as its PMBus value and shown
    ' again after Apply; the over-temperature warning goes into its register; the top phase
    ' current limit, 127.5 A, means off and is stored as 255. An OC response code the mode combo
    ' does not list (0xC8) opens with no mode shown and is written back unchanged.
    <Fact>
    Public Sub ProtectionStoresVinOnAndTheTemperatureWarning()
        AddPart("IR35215R2", 0)
        UpdateWordRegisterValue(0, AcadiaR2.L0_CMD_IOUT_OC_FAULT_RESPONSE, &HC8)
        Using host = Hosted(New AcadiaR2DesignToolsUC)
            Dim tiles = DirectCast(host.Controls(0), AcadiaR2DesignToolsUC)
            OnDialog(Of AcadiaR2Protection)(Sub() Click(tiles.PicBox(4)),
                Sub(f)
                    f.trkVin1On.Value = 38
                    f.nudLoop2PhaseCurrentLimit.Value = 127.5D
                    Assert.Equal("Disabled", f.lblLoop2PhaseCurrentLimit.Text)
                    Assert.Equal("", f.lblL1OCPMode.Text)
                    f.trkLoop1OvtpThresh.Value = f.trkLoop1OvtpThresh.Minimum + 1
                    f.btnApply.PerformClick()
                    Assert.Equal(38, f.trkVin1On.Value)
                    Assert.Equal(9.5, GetPmbRegisterValue(0, 0, &H35, False))
                    Assert.Equal(f.trkLoop1OvtpThresh.Minimum + 1, GetWordRegisterValue(0, AcadiaR2.L0_CMD_OT_WARN_LIMIT))
                    Assert.Equal(255, GetWordRegisterValue(0, AcadiaR2.L1_PHASE_CURRENT_LIMIT))
                    Assert.Equal(&HC8, GetWordRegisterValue(0, AcadiaR2.L0_CMD_IOUT_OC_FAULT_RESPONSE))
                End Sub)
        End Using
    End Sub

    ' Checker tile (Utilities): a PMBus address of 0 is listed with 0x40, and Fix All writes it.
    <Fact>
    Public Sub CheckerReplacesAZeroPmbusAddress()
        AddPart("IR35215R2", 0)
        UpdateWordRegisterValue(0, AcadiaR2.PMB_DEVICE_ADDR, 0)
        ' settings the checker warns about in a message box are kept as it wants them
        UpdateWordRegisterValue(0, AcadiaR2.AUTO_LOW_POWER_EN, 0)
        UpdateWordRegisterValue(0, AcadiaR2.PS3_ISENSE_SHUTDOWN_DISABLE, 1)
        UpdateWordRegisterValue(0, AcadiaR2.PWM_EN_ATS_LOOP_1, 0)
        UpdateWordRegisterValue(0, AcadiaR2.PWM_EN_ATS_LOOP_2, 0)
        UpdateWordRegisterValue(0, AcadiaR2.POR_SLEEP_MODE_EN, 0)
        Using host = Hosted(New AcadiaR2UtilitiesUC)
            Dim tiles = DirectCast(host.Controls(0), AcadiaR2UtilitiesUC)
            OnDialog(Of AcadiaR2Checker)(Sub() Click(tiles.PicBox(0)),
                Sub(f)
                    f.btnCheck.PerformClick()
                    Assert.Equal("64", RowOf(f.lvwChecker, "pmb_device_addr").SubItems(4).Text)
                    f.btnFixAll.PerformClick()
                End Sub)
        End Using
        Assert.Equal(64, GetWordRegisterValue(0, AcadiaR2.PMB_DEVICE_ADDR))
    End Sub

    ' Checker tile: the set-ups' notes hold; loop 2's 80 A phase limit is 160 (0.5 A per count)
    ' and the 3+1 VDD/VPP loop 1 overcurrent limit of 110% to 115% of 100 A is 2103 to 2105.
    <Fact>
    Public Sub CheckerAcceptsTheLimitsItsNotesGive()
        AddPart("IR35215R2", 0)
        ' settings the checker warns about in a message box are kept as it wants them
        UpdateWordRegisterValue(0, AcadiaR2.AUTO_LOW_POWER_EN, 0)
        UpdateWordRegisterValue(0, AcadiaR2.PS3_ISENSE_SHUTDOWN_DISABLE, 1)
        UpdateWordRegisterValue(0, AcadiaR2.PWM_EN_ATS_LOOP_1, 0)
        UpdateWordRegisterValue(0, AcadiaR2.PWM_EN_ATS_LOOP_2, 0)
        UpdateWordRegisterValue(0, AcadiaR2.POR_SLEEP_MODE_EN, 0)
        UpdateWordRegisterValue(0, AcadiaR2.L1_PHASE_CURRENT_LIMIT, 160)
        UpdateWordRegisterValue(0, AcadiaR2.L0_CMD_IOUT_OC_FAULT_LIMIT, 2104)
        Using host = Hosted(New AcadiaR2UtilitiesUC)
            Dim tiles = DirectCast(host.Controls(0), AcadiaR2UtilitiesUC)
            OnDialog(Of AcadiaR2Checker)(Sub() Click(tiles.PicBox(0)),
                Sub(f)
                    f.radIR3521541PMBUSPOL.Checked = True
                    f.btnCheck.PerformClick()
                    Assert.Null(RowOf(f.lvwChecker, "L1_phase_current_limit"))
                    f.radIR3520731VDDVPPVR13.Checked = True
                    f.btnCheck.PerformClick()
                    Assert.Null(RowOf(f.lvwChecker, "L0_CMD_IOUT_OC_FAULT_LIMIT"))
                End Sub)
        End Using
    End Sub

    ' Comparator tile: the left panel shows the image, the right one a config file; Compare marks
    ' the word where they differ, and only that word. The loaded file goes into the image, so once
    ' the left panel is read again a second Compare takes the mark off.
    <Fact>
    Public Sub ComparatorMarksTheWordsThatDiffer()
        AddPart("IR35215R2", 0)
        Device(0).Buffer(&H20) = "10"
        Dim path = IO.Path.Combine(IO.Path.GetTempPath(), "r2cmp_" & Guid.NewGuid().ToString("N") & ".txt")
        Try
            IO.File.WriteAllLines(path, {"//Part Number : IR35215R2", "0020 77"})
            Using host = Hosted(New AcadiaR2UtilitiesUC)
                Dim tiles = DirectCast(host.Controls(0), AcadiaR2UtilitiesUC)
                OnDialog(Of AcadiaR2Comparator)(Sub() Click(tiles.PicBox(1)),
                    Sub(f)
                        Dim panels = f.Controls.OfType(Of AcadiaR2ComparatorUC)().ToArray()
                        panels(0).btnReadRegisters.PerformClick()
                        ChooseFile(Sub() panels(1).btnLoadConfigFile.PerformClick(), path)
                        Assert.Equal(Device(0).Buffer(&H21) & "77", panels(1).dgvRegisterMap(1, 2).Value)
                        f.btnCompare.PerformClick()
                        Assert.Equal(Color.Tomato, panels(0).dgvRegisterMap(1, 2).Style.BackColor)
                        Assert.Equal(Color.Tomato, panels(1).dgvRegisterMap(1, 2).Style.BackColor)
                        Assert.NotEqual(Color.Tomato, panels(0).dgvRegisterMap(2, 2).Style.BackColor)
                        panels(0).btnReadRegisters.PerformClick()
                        f.btnCompare.PerformClick()
                        Assert.NotEqual(Color.Tomato, panels(1).dgvRegisterMap(1, 2).Style.BackColor)
                    End Sub)
            End Using
        Finally
            IO.File.Delete(path)
        End Try
    End Sub

    ' The chooser's second entry loads a config file from disk over the AcadiaR2 defaults.
    <Fact>
    Public Sub StartConfigurationFromAFileGoesOverTheDefaults()
        Dim path = IO.Path.Combine(IO.Path.GetTempPath(), "r2start_" & Guid.NewGuid().ToString("N") & ".txt")
        Try
            IO.File.WriteAllLines(path, {"//Part Number : IR35212R2", "0020 55"})
            ChooseFile(Sub() AddPart("IR35212R2", 1), path)
            Assert.Equal("55", Device(0).Buffer(&H20))
            Assert.Equal(DeviceClassConstants.AcadiaR2Defaults(&H21), Device(0).Buffer(&H21))
            Assert.Equal(DeviceClassConstants.AcadiaR2Defaults(&H422), Device(0).Buffer(&H422))
        Finally
            IO.File.Delete(path)
        End Try
    End Sub

End Class
